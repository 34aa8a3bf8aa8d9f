' Lists the vouchers of one type between two dates and lets the user open, create, delete, cancel,
' print or export them. The text of the tree node the user selects decides the voucher type.
' FillGrid combines that text with the two date pickers into a SELECT, runs it through obj and
' binds the first result table to grd. Every row action reads the record ID from grid column 1 of
' the active row and branches again on the same node text, so the tree captions must match the
' Case labels exactly. The picture box pbx covers the grid until a node is first selected.
Imports System.Data.SqlClient
''' <summary>
''' Besides the controls, the class keeps only the last result set and the last opened ID. The date
''' limits come from FyStartDate, FyEndDate and LoginDate, and the deletes use Trans and cn; all of
''' these are declared outside this class.
''' </summary>
Public Class frmSearchWindow
    ''' <summary>
    ''' Holds the result of the most recent FillGrid query. Each matching branch replaces it, and
    ''' grd is bound to its first table, so the grid shows whatever this set held at the last
    ''' successful search.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' Data helper built with an empty string argument. It runs every select, delete, update and
    ''' log call in this form, so all database traffic from the search window goes through this one
    ''' instance.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' ID of the record that ShowWindow last handed to an editor. Each open overwrites it with the
    ''' value from column 1 of the active row. A zero stops the open before any form is created.
    ''' </summary>
    Dim RefId As Integer


#Region "TreeView"


    ''' <summary>
    ''' Selecting a node moves the startup picture behind the grid and reloads the list for the new
    ''' voucher type. The dates already in the pickers are used, so switching types keeps the chosen
    ''' range.
    ''' </summary>
    Private Sub trvMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
        pbx.SendToBack()
        FillGrid()
    End Sub


    ''' <summary>
    ''' Escape closes the search window. F5 reruns the current search with whatever dates the
    ''' pickers now hold, the same as btnShow.
    ''' </summary>
    Private Sub frmEditWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F5 Then FillGrid()
    End Sub


    ''' <summary>
    ''' Expands every tree node so all voucher types are visible at once, then limits both pickers
    ''' to the span from FyStartDate to FyEndDate.
    ''' </summary>
    Private Sub frmEditWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        trvMain.ExpandAll()
        ' MinDate and MaxDate are set before Value because DateTimePicker throws when Value falls
        ' outside its range. If LoginDate lies outside FyStartDate to FyEndDate, the last
        ' assignment throws, the empty catch ignores it, and dtpTo keeps whatever value it had.
        Try
            dtpFrom.MinDate = FyStartDate
            dtpFrom.MaxDate = FyEndDate
            dtpTo.MinDate = FyStartDate
            dtpTo.MaxDate = FyEndDate
            dtpFrom.Value = FyStartDate
            dtpTo.Value = LoginDate
        Catch ex As Exception

        End Try
        ' Brings pbx in front so it hides the still empty grid. trvMain_AfterSelect sends it back
        ' the first time a node is chosen.
        pbx.BringToFront()
    End Sub

    ''' <summary>
    ''' Skipped while minimized, so the form is neither resized nor moved in that state.
    ''' </summary>
    Private Sub frmEditWindow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' The form width is the screen width less 130 pixels and the height is unchanged; on a
        ' 1366-pixel screen the form becomes 1236 wide. grd is then stretched to end 10 pixels
        ' short of the form's right edge, keeping its height.
        Me.Size = New Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
        grd.Size = New Size(Me.Width - grd.Location.X - 10, grd.Size.Height)
        ' Centres the form on frmMain's size, then shifts it 60 pixels left and 45 pixels up. The
        ' halved sizes are Doubles that Visual Basic rounds implicitly to Integer for Left and
        ' Top.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 60
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 45
    End Sub

    ''' <summary>
    ''' Applies the dates now in the pickers to the selected node's search.
    ''' </summary>
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        FillGrid()
    End Sub

    ''' <summary>
    ''' Left arrow sends focus back to the tree and Enter opens the active row. Together with
    ''' trvMain_KeyDown this lets the keyboard move between the two panes and open records without
    ''' the mouse.
    ''' </summary>
    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyCode = Keys.Left Then
            trvMain.[Select]()
        End If
        If e.KeyCode = Keys.Enter Then
            ShowWindow()
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the active row in its editor, the same path as Enter and the Open
    ''' button.
    ''' </summary>
    Private Sub grd_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        ShowWindow()
    End Sub

#End Region


    ''' <summary>
    ''' Runs one SELECT for the selected node over the picker range and binds its first table to
    ''' grd. Each branch filters by a VchType code, which is the node text without spaces, and by
    ''' its table's date column, newest ID first. Production and Service Receipt filter by date
    ''' only, and Service Receipt lists the oldest first. Unknown nodes leave the grid untouched.
    ''' Any failure, including no selected node, shows in a message box.
    ''' </summary>
    Sub FillGrid()
        ' Both bounds start at midnight, then the end is moved to 23:59:59 so BETWEEN takes in
        ' vouchers stamped at any time on the last day. From and To on the same day therefore
        ' cover that whole day, not just its first instant.
        Dim TrDate As Date = dtpFrom.Value.Date
        Dim ToDate As Date = dtpTo.Value.Date
        ToDate = ToDate.AddHours(23)
        ToDate = ToDate.AddMinutes(59)
        ToDate = ToDate.AddSeconds(59)
        Dim KeyField As String = ""
        Try
            ' These Case labels must equal the tree captions character for character. ShowWindow,
            ' DeleteToolStripButton_Click, CancelToolStripButton_Click and
            ' NewToolStripButton_Click match on the same strings, so renaming a node means
            ' changing all five.
            Select Case trvMain.SelectedNode.Text
                Case "Sales Order"
                    ' Sales Order, Sales, Petty Sales, POS, Quotation and Delivery Note all read
                    ' tblSales with this column list and differ only in VchType. Counting InvId as
                    ' column 1, column 4 is Party, which is widened to 150.
                    ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate],[Party],[MOP],[TaxType],[GrossAmt] as [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] as [Taxable Amt],[TaxAmt] AS [Tax Amount],[NetAmt],[SalesMan],[OtherExpense],[Discount],[RoundOff],[BillAmt] as [Bill Amount] FROM [tblSales] WHERE [VchType]='SalesOrder' AND [InvDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [InvId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "Sales" 'Sales
                    ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate],[Party],[MOP],[TaxType],[GrossAmt] as [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] as [Taxable Amt],[TaxAmt] AS [Tax Amount],[NetAmt],[SalesMan],[OtherExpense],[Discount],[RoundOff],[BillAmt] as [Bill Amount] FROM [tblSales] WHERE [VchType]='Sales' AND [InvDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [InvId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "Petty Sales" 'PettySales
                    ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate],[Party],[MOP],[TaxType],[GrossAmt] as [Gross Amount],[ItemDiscount] as [Item Discount],[TaxableAmt] as [Taxable Amt],[TaxAmt] AS [Tax Amount],[NetAmt],[SalesMan],[OtherExpense],[Discount],[RoundOff],[BillAmt] as [Bill Amount] FROM [tblSales] WHERE [VchType]='PettySales' AND [InvDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [InvId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "POS" 'POS
                    ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate],[Party],[MOP],[TaxType],[GrossAmt] as [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] as [Taxable Amt],[TaxAmt] AS [Tax Amount],[NetAmt],[SalesMan],[OtherExpense],[Discount],[RoundOff],[BillAmt] as [Bill Amount] FROM [tblSales] WHERE [VchType]='POS' AND [InvDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [InvId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "Quotation" 'Quotation
                    ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate],[Party],[MOP],[TaxType],[GrossAmt] as [Gross Amount],[ItemDiscount] as [Item Discount],[TaxableAmt] as [Taxable Amt],[TaxAmt] AS [Tax Amount],[NetAmt],[SalesMan],[OtherExpense],[Discount],[RoundOff],[BillAmt] as [Bill Amount] FROM [tblSales] WHERE [VchType]='Quotation' AND [InvDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [InvId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "Sales Return" 'Sales Return
                    ' Sales and purchase returns come from tblStockJournal rather than the sales
                    ' or purchase tables. They use the VchID, VchNo and VchDate column set, in
                    ' which column 4 is again Party.
                    ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate],[Party],[MOP],[TaxType],[GrossAmt],[TaxableAmt],[TaxAmt],[NetAmt],[OtherExp] as [Other Expense],[Discount],[RoundOff],[BillAmount] FROM [tblStockJournal] WHERE [VchType]='SalesReturn' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchID] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "Purchase Order" 'Purchase Order
                    ' Purchase Order, Purchase and Receipt Note read tblPurchase with the same
                    ' columns as the returns, so the same Party width applies.
                    ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate],[Party],[MOP],[TaxType],[GrossAmt],[TaxableAmt],[TaxAmt],[NetAmt],[OtherExp] as [Other Expense],[Discount],[RoundOff],[BillAmount] FROM [tblPurchase] WHERE [VchType]='PurchaseOrder' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchID] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "Purchase" 'Purchase
                    ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate],[Party],[MOP],[TaxType],[GrossAmt],[TaxableAmt],[TaxAmt],[NetAmt],[OtherExp] as [Other Expense],[Discount],[RoundOff],[BillAmount] FROM [tblPurchase] WHERE [VchType]='Purchase' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchID] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "Purchase Return" 'Purchase Return 
                    ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate],[Party],[MOP],[TaxType],[GrossAmt],[TaxableAmt],[TaxAmt],[NetAmt],[OtherExp] as [Other Expense],[Discount],[RoundOff],[BillAmount] FROM [tblStockJournal] WHERE [VchType]='PurchaseReturn' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchID] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "Opening Stock" 'Opening Stock
                    ' Opening stock rows list quantities instead of a party, so no column is
                    ' widened for them.
                    ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate],[QtyIN],[QtyOut],[FreeIN],[FreeOut],[GrossAmt] FROM [tblStockJournal] WHERE [VchType]='OpeningStock' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchID] DESC")
                    grd.DataSource = ds.Tables(0)
                Case "Delivery Note" 'Delivery Note
                    ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate],[Party],[MOP],[TaxType],[GrossAmt] as [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] as [Taxable Amt],[TaxAmt] AS [Tax Amount],[NetAmt],[SalesMan],[OtherExpense],[Discount],[RoundOff],[BillAmt] as [Bill Amount] FROM [tblSales] WHERE [VchType]='DeliveryNote' AND [InvDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [InvId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "Receipt Note" 'Receipt Note
                    ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate],[Party],[MOP],[TaxType],[GrossAmt],[TaxableAmt],[TaxAmt],[NetAmt],[OtherExp] as [Other Expense],[Discount],[RoundOff],[BillAmount] FROM [tblPurchase] WHERE [VchType]='ReceiptNote' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchID] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                Case "Receipt" 'Receipt
                    ' Receipt, Payment, Credit Note and Debit Note share tblAccountsVoucher.
                    ' Counting VchId as column 1, columns 4, 6 and 7 are Ledger, SalesMan and
                    ' Narration, which receive the widths below.
                    ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[Vchdate],[Ledger],[Amount],[SalesMan],[Narration] FROM [tblAccountsVoucher] WHERE [VchType]='Receipt' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                    grd.Column(6).Width = 150
                    grd.Column(7).Width = 200
                Case "Payment" 'Payment
                    ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[Vchdate],[Ledger],[Amount],[SalesMan],[Narration]  FROM [tblAccountsVoucher] WHERE [VchType]='Payment' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                    grd.Column(6).Width = 150
                    grd.Column(7).Width = 200
                Case "Journal" 'Journal
                    ' Journal and Contra share tblJournal and differ only in VchType. Column 6 is
                    ' Narration, given 250 pixels.
                    ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[VchDate],[VchType],[Amount],[Narration] FROM [tblJournal] WHERE [VchType]='Journal' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(6).Width = 250
                Case "Contra" 'Contra
                    ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[VchDate],[VchType],[Amount],[Narration] FROM [tblJournal] WHERE [VchType]='Contra' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(6).Width = 250
                Case "Credit Note" 'Credit Note
                    ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[Vchdate],[Ledger],[Amount],[SalesMan],[Narration] FROM [tblAccountsVoucher] WHERE [VchType]='CreditNote' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                    grd.Column(6).Width = 150
                    grd.Column(7).Width = 200
                Case "Debit Note" 'Debit Note
                    ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[Vchdate],[Ledger],[Amount],[SalesMan],[Narration]  FROM [tblAccountsVoucher] WHERE [VchType]='DebitNote' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchId] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(4).Width = 150
                    grd.Column(6).Width = 150
                    grd.Column(7).Width = 200
                Case "Physical Stock" 'Physical Stock
                    ' Physical stock lists quantity and free-quantity movements. In this wider
                    ' column set, columns 8 and 10 are SalesMan and Narration.
                    ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate],[QtyIN],[QtyOut],[FreeIN],[FreeOut],[SalesMan],[GrossAmt],[Narration] FROM [tblStockJournal] WHERE [VchType]='PhysicalStock' AND [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchID] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(8).Width = 150
                    grd.Column(10).Width = 200
                Case "Production" 'Production
                    ' Production has no VchType filter, so every tblProduction row in the range is
                    ' listed. Columns 6 and 8 are SalesMan and Narration.
                    ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate],[QtyIN],[QtyOut],[SalesMan],[Amount],[Narration]  FROM [tblProduction] WHERE [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchID] DESC")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(6).Width = 150
                    grd.Column(8).Width = 200
                Case "Service Receipt" '"Service Receipt"
                    ' Service Receipt also lists every row in the range, but in ascending VchId
                    ' order, unlike the other branches.
                    ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[VchDate],[ServiceTax],[Amount],[Narration] FROM [tblService] WHERE  [VchDate] BETWEEN '" & TrDate & "' AND '" & ToDate & "' ORDER BY [VchId]")
                    grd.DataSource = ds.Tables(0)
                    grd.Column(6).Width = 250
                Case Else
                    ' An unknown node leaves grd and ds as they were and skips the column setup
                    ' below.
                    Exit Sub
            End Select
            ' Column 1 holds the record ID and is hidden, yet the delete, cancel and open actions
            ' all read it from the active row. Every query above must therefore keep its ID field
            ' first.
            grd.Column(1).Visible = False
            ' Locks all visible columns so the list cannot be edited in place. Changes to a
            ' voucher go through the editor forms that ShowWindow opens.
            For I As Integer = 2 To grd.Cols - 1
                grd.Column(I).Locked = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the active row's voucher and its dependent rows for the selected node, then reloads
    ''' the list. If any ExecuteQuery step returns 0, IsRowAffected is set and the transaction is
    ''' rolled back instead of committed. A voucher is therefore committed only when every step
    ''' reported a non-zero result. The log entry is written before that decision is made.
    ''' </summary>
    Private Sub DeleteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click
        Try
            ' A general permission check runs before anything is read from the grid. Each branch
            ' then repeats the check under its own voucher name.
            If CheckPermission(3, 3, True) = False Then Exit Sub
            ' A grid with fewer than three rows is treated as an empty list, and nothing is
            ' deleted.
            If grd.Rows < 3 Then Exit Sub
            Dim IsRowAffected As Boolean
            Dim IsDeleted As Boolean
            ' Val returns 0 for blank or non-numeric text, and Nothing compared with an Integer is
            ' 0. A row without an ID therefore stops here, before the confirmation prompt appears.
            Dim VchId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
            If VchId = Nothing Then Exit Sub
            If MsgBox("Are you sure want to delete", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            ' The transaction starts only after the user confirms, so answering No leaves cn
            ' without an open transaction.
            Trans = cn.BeginTransaction
            Select Case trvMain.SelectedNode.Text
                Case "Sales"
                    If CheckPermission("Sales", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' The header row is removed first, then its detail lines, then the stock
                    ' movements keyed by RefId and VchType, then the ledger postings keyed by
                    ' TrType and VchId. Every step uses the same ID from column 1.
                    If obj.ExecuteQuery("DELETE FROM [tblSales] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblSalesDetails] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='Sales' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='Sales' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "Sales  VchNo: " & VchNo)
                    IsDeleted = True
                ' Petty sales delete exactly like Sales. Only the VchType and TrType tags on the
                ' stock and ledger rows differ.
                Case "Petty Sales" 'PettySales
                    If CheckPermission("PettySales", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblSales] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblSalesDetails] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='PettySales' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='PettySales' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "PettySales  VchNo: " & VchNo)
                    IsDeleted = True
                ' Quotations remove only the header and the detail lines. No stock history or
                ' ledger rows are touched for them.
                Case "Quotation" 'Quotation
                    If CheckPermission("Quotation", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblSales] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblSalesDetails] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "Quotation  VchNo: " & VchNo)
                    IsDeleted = True
                ' Returns live in tblStockJournal with their lines in tblStockJournalDetails, so
                ' these tables are cleared instead of the sales ones.
                Case "Sales Return" 'Sales Return
                    If CheckPermission("SalesReturn", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblStockJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='SalesReturn' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='SalesReturn' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "SalesReturn  VchNo: " & VchNo)
                    IsDeleted = True
                ' A purchase clears tblPurchase and tblPurchaseDetails, then its stock history and
                ' ledger rows tagged 'Purchase'.
                Case "Purchase" 'Purchase
                    If CheckPermission("Purchase", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblPurchase] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblPurchaseDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='Purchase' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='Purchase' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "Purchase  VchNo: " & VchNo)
                    IsDeleted = True
                Case "Purchase Return" 'Purchase Return
                    If CheckPermission("PurchaseReturn", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblStockJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='PurchaseReturn' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='PurchaseReturn' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "PurchaseReturn  VchNo: " & VchNo)
                    IsDeleted = True
                ' Opening stock clears the journal, its details and its stock history, but has no
                ' ledger step.
                Case "Opening Stock" 'Opening Stock
                    If CheckPermission("OpeningStock", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblStockJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='OpeningStock' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "OpeningStock  VchNo: " & VchNo)
                    IsDeleted = True
                Case "Receipt" 'Receipt
                    If CheckPermission("Receipt", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' Before the receipt is deleted, its amount is taken back off the tblSales
                    ' rows linked through ReceiptId. Any error in this adjustment is ignored, and
                    ' the deletes below still run.
                    Try
                        ' ReceiptAmt ends up holding the value from the last matching row read. If
                        ' no row matches, ReceiptAmtUpdated stays False and no update is made.
                        Dim dt As DataTable = obj.GetDataTable("SELECT [ReceiptAmt] FROM [tblSales] WHERE [ReceiptId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                        Dim ReceiptAmt As Double
                        Dim ReceiptAmtUpdated As Boolean
                        For Each dr As DataRow In dt.Rows
                            ReceiptAmt = Val(dr.Item("ReceiptAmt"))
                            ReceiptAmtUpdated = True
                        Next
                        If ReceiptAmtUpdated = True Then
                            ' rptAmt ends up holding the Amount of the last detail line read for
                            ' this voucher.
                            dt = obj.GetDataTable("SELECT [Amount] FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                            Dim rptAmt As Double
                            For Each dr As DataRow In dt.Rows
                                rptAmt = Val(dr.Item("Amount"))
                            Next
                            ' Every tblSales row with this ReceiptId is set to the same
                            ' difference. For example, with ReceiptAmt 500 and rptAmt 200, each is
                            ' set to 300.
                            obj.ExecuteQuery("UPDATE [tblSales] SET [ReceiptAmt] =" & ReceiptAmt - rptAmt & " WHERE [ReceiptId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                        End If
                    Catch ex As Exception
                    End Try
                    ' Then the voucher header, its detail lines and the ledger postings tagged
                    ' 'Receipt' are removed.
                    If obj.ExecuteQuery("DELETE FROM [tblAccountsVoucher] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='Receipt' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "Receipt  VchNo: " & VchNo)
                    IsDeleted = True
                Case "Payment" 'Payment
                    If CheckPermission("Payment", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' This is the same give-back as for Receipt, but against PaymentAmt and
                    ' PaymentId in tblPurchase. The local variables keep their Receipt names.
                    Try
                        Dim dt As DataTable = obj.GetDataTable("SELECT [PaymentAmt] FROM [tblPurchase] WHERE [PaymentId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                        Dim ReceiptAmt As Double
                        Dim ReceiptAmtUpdated As Boolean
                        For Each dr As DataRow In dt.Rows
                            ReceiptAmt = Val(dr.Item("PaymentAmt"))
                            ReceiptAmtUpdated = True
                        Next
                        If ReceiptAmtUpdated = True Then
                            dt = obj.GetDataTable("SELECT [Amount] FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                            Dim rptAmt As Double
                            For Each dr As DataRow In dt.Rows
                                rptAmt = Val(dr.Item("Amount"))
                            Next
                            ' With PaymentAmt 800 and a detail Amount of 300, each linked
                            ' tblPurchase row is set to 500.
                            obj.ExecuteQuery("UPDATE [tblPurchase] SET [PaymentAmt] =" & ReceiptAmt - rptAmt & " WHERE [PaymentId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                        End If
                    Catch ex As Exception
                    End Try
                    If obj.ExecuteQuery("DELETE FROM [tblAccountsVoucher] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='Payment' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "Payment  VchNo: " & VchNo)
                    IsDeleted = True
                ' A journal clears its header, its detail lines and the ledger rows tagged
                ' 'Journal'.
                Case "Journal" 'Journal
                    If CheckPermission("Journal", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='Journal' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "Journal  VchNo: " & VchNo)
                    IsDeleted = True
                Case "Contra" 'Contra
                    ' Contra is checked under the Journal permission name and uses the journal
                    ' tables. Only the ledger TrType differs from Journal.
                    If CheckPermission("Journal", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='Contra' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "Contra  VchNo: " & VchNo)
                    IsDeleted = True
                ' Credit and debit notes delete like receipts but do not adjust any invoice
                ' amount.
                Case "Credit Note" 'Credit Note
                    If CheckPermission("CreditNote", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblAccountsVoucher] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='CreditNote' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "CreditNote  VchNo: " & VchNo)
                    IsDeleted = True
                Case "Debit Note" 'Debit Note
                    If CheckPermission("DebitNote", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblAccountsVoucher] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='DebitNote' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "DebitNote  VchNo: " & VchNo)
                    IsDeleted = True
                ' Physical stock clears the journal, its details and its stock history, with no
                ' ledger step.
                Case "Physical Stock" 'Physical Stock
                    If CheckPermission("PhysicalStock", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblStockJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='PhysicalStock' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "PhysicalStock  VchNo: " & VchNo)
                    IsDeleted = True
                Case "Production" 'Production
                    If CheckPermission("Production", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' Production removes its header plus the rows in tblPurchaseItem and
                    ' tblSalesItem that carry the same VchId.
                    If obj.ExecuteQuery("DELETE FROM [tblProduction] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblPurchaseItem] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblSalesItem] WHERE  [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "Production  VchNo: " & VchNo)
                    IsDeleted = True
                ' Service Receipt removes only tblService and tblServiceDetails rows.
                Case "Service Receipt" 'Service
                    If CheckPermission("Service", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If obj.ExecuteQuery("DELETE FROM [tblService] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    If obj.ExecuteQuery("DELETE FROM [tblServiceDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then IsRowAffected = True
                    obj.Log("DELETE", "Service  VchNo: " & VchNo)
                    IsDeleted = True
                Case Else
                    ' Nodes without a branch here, such as Sales Order, POS, Delivery Note,
                    ' Receipt Note and Purchase Order, leave without deleting anything.
                    Exit Sub
            End Select
            ' Commits only if no step returned 0, and reloads the grid only after a commit. A
            ' rollback leaves the deleted row still showing.
            If IsRowAffected = False Then
                Trans.Commit()
                If IsDeleted = True Then FillGrid()
            Else
                Trans.Rollback()
            End If
        Catch ex As Exception
            ' Exceptions from any step, including a missing active cell or no selected node, are
            ' shown as an information message.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the active Sales, Petty Sales or POS invoice as cancelled by setting its Cancelled
    ''' column to 'True'. The rows stay in place, nothing else changes, and the grid is not
    ''' reloaded. The log entry is written whatever the update returns; the success message appears
    ''' only when it returned non-zero.
    ''' </summary>
    Private Sub CancelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripButton.Click
        Try
            ' The ID is read before the node is checked. An empty or non-numeric row therefore
            ' shows the sales prompt even when another voucher type is selected.
            Dim SalesId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
            If SalesId = Nothing Then
                MsgBox("Please select a Sales Invoice", MsgBoxStyle.Information)
                Exit Sub
            End If

            Select Case trvMain.SelectedNode.Text
                Case "Sales"
                    ' Permission is checked before the confirmation prompt. A refused check ends
                    ' the action without asking the user anything.
                    If CheckPermission("Sales", 4, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If MsgBox("Are you sure want to Cancel the Invoice", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                    Dim IsRowAffected As Boolean
                    If obj.ExecuteQuery("UPDATE [tblSales] SET [Cancelled] = 'True' WHERE [InvId] = " & SalesId) = 0 Then IsRowAffected = True
                    obj.Log("CANCEL", "Sales  VchNo: " & VchNo)
                    If IsRowAffected = False Then MsgBox("Cancelled your sales Invoice")
                Case "Petty Sales" 'PettySales
                    If CheckPermission("PettySales", 4, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If MsgBox("Are you sure want to Cancel the Invoice", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                    Dim IsRowAffected As Boolean
                    If obj.ExecuteQuery("UPDATE [tblSales] SET [Cancelled] = 'True' WHERE [InvId] = " & SalesId) = 0 Then IsRowAffected = True
                    obj.Log("CANCEL", "PettySales  VchNo: " & VchNo)
                    If IsRowAffected = False Then MsgBox("Cancelled your sales Invoice")
                Case "POS" 'POS
                    If CheckPermission("POS", 4, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If MsgBox("Are you sure want to Cancel the Invoice", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                    Dim IsRowAffected As Boolean
                    If obj.ExecuteQuery("UPDATE [tblSales] SET [Cancelled] = 'True' WHERE [InvId] = " & SalesId) = 0 Then IsRowAffected = True
                    obj.Log("CANCEL", "POS  VchNo: " & VchNo)
                    If IsRowAffected = False Then MsgBox("Cancelled your sales Invoice")
                ' Any other node is refused with a prompt, so cancelling is limited to these three
                ' invoice types.
                Case Else
                    MsgBox("Please Select a Sales Invoice")
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Right arrow moves focus into the grid, the reverse of the Left-arrow handling in
    ''' grd_KeyDown.
    ''' </summary>
    Private Sub trvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvMain.KeyDown
        If e.KeyCode = Keys.Right Then
            grd.Select()
        End If
    End Sub

    Private Sub grd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd.Load

    End Sub

    ''' <summary>
    ''' Opens the active row's voucher in a new editor instance as a child window of frmMain. Each
    ''' branch reads the ID into RefId, stops on 0, and calls LoadWindow with the VchType code, True
    ''' and the ID before the form is parented and shown. The editor follows the table FillGrid
    ''' read: frmSales for tblSales types, frmPurchase for tblPurchase, frmStockJournal for returns
    ''' and stock, frmAccounts for account vouchers, and frmJournal for journal and contra.
    ''' </summary>
    Sub ShowWindow()
        Try
            Select Case trvMain.SelectedNode.Text
                Case "Sales Order" 'Sales Order
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmSales
                    Frm.LoadWindow("SalesOrder", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Sales" 'Sales
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmSales
                    Frm.LoadWindow("Sales", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Petty Sales" 'Petty Sales
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmSales
                    Frm.LoadWindow("PettySales", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Quotation" 'Quotation
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmSales
                    Frm.LoadWindow("Quotation", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Sales Return" 'Sales Return
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmStockJournal
                    Frm.LoadWindow("SalesReturn", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Purchase Order" 'Purchase Order
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmPurchase
                    Frm.LoadWindow("PurchaseOrder", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Purchase" 'Purchase
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmPurchase
                    Frm.LoadWindow("Purchase", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Purchase Return" 'Purchase Return
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmStockJournal
                    Frm.LoadWindow("PurchaseReturn", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Opening Stock" 'Opening Stock
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmStockJournal
                    Frm.LoadWindow("OpeningStock", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Delivery Note" 'Delivery Note
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmSales
                    Frm.LoadWindow("DeliveryNote", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Receipt Note" 'Receipt Note
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmPurchase
                    Frm.LoadWindow("ReceiptNote", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Receipt"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmAccounts
                    Frm.LoadWindow("Receipt", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Payment" 'Payment
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmAccounts
                    Frm.LoadWindow("Payment", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Journal" 'Journal
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmJournal
                    Frm.LoadWindow("Journal", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Contra" 'Contra
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmJournal
                    Frm.LoadWindow("Contra", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Credit Note"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmAccounts
                    Frm.LoadWindow("CreditNote", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Debit Note" 'Debit Note
                    ' Debit Note is the only branch that runs a permission check before opening
                    ' its editor.
                    If CheckPermission(3, 0, True) = False Then Exit Sub
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmAccounts
                    Frm.LoadWindow("DebitNote", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Physical Stock"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmStockJournal
                    Frm.LoadWindow("PhysicalStock", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Production"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    ' Production opens its own editor, frmProduction, with the Production code.
                    Dim Frm As New frmProduction
                    Frm.LoadWindow("Production", True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                Case "Service Receipt"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = Nothing Then Exit Sub
                    Dim Frm As New frmService
                    ' frmService's LoadWindow takes no voucher type, only the flag and the ID.
                    Frm.LoadWindow(True, RefId)
                    Frm.MdiParent = frmMain
                    Frm.Show()
                    Frm.Activate()
                ' A node with no editor mapping opens nothing.
                Case Else
                    Exit Sub
            End Select
        Catch ex As Exception
            ' Errors, including no selected node or no active cell, are shown in a plain message
            ' box.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills grd cell by cell from the first table of a DataSet instead of binding it. Captions go
    ''' in row 0 and data starts at row 1, both from column 1 onward, so column 0 stays empty. For
    ''' example, three fields and two records end with Cols 5 and Rows 4, with the last row blank.
    ''' </summary>
    Public Sub FillData(ByVal ds As DataSet)
        ' Cols starts at 2 so that column 1 already exists for the first caption. Each caption
        ' written adds one more column, so the next write always has room.
        grd.Cols = 2
        For C As Integer = 0 To ds.Tables(0).Columns.Count - 1
            grd.Cell(0, C + 1).Text = ds.Tables(0).Columns(C).Caption
            grd.Cols += 1
        Next
        ' Rows starts at 2 and grows by one after each record is written. Record R therefore lands
        ' in row R + 1 and a single blank row always trails the data.
        grd.Rows = 2
        For R As Integer = 0 To ds.Tables(0).Rows.Count - 1
            For C As Integer = 0 To ds.Tables(0).Columns.Count - 1
                ' Values are copied as text through ToString, so a DBNull field becomes an empty
                ' cell.
                grd.Cell(R + 1, C + 1).Text = ds.Tables(0).Rows(R).Item(C).ToString
            Next
            grd.Rows += 1
        Next
    End Sub

    ''' <summary>
    ''' Sends the grid, as loaded by the last search, to the printer through the grid's own print
    ''' support.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        grd.Print()
    End Sub

    ''' <summary>
    ''' Shows the grid's own print preview of the current list.
    ''' </summary>
    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        grd.PrintPreview()
    End Sub

    ''' <summary>
    ''' Opens a blank editor for the selected node's voucher type. The first branches create a new
    ''' form instance each time. From Receipt onward, the form's default instance is used, so
    ''' pressing New again brings back the same window while it stays open instead of adding
    ''' another.
    ''' </summary>
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Try
            Select Case trvMain.SelectedNode.Text
                Case "Sales" 'Sales
                    ' Permission here is checked with numeric codes rather than the voucher names
                    ' used in the delete branches, and Quotation uses a code of its own.
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    Dim Frm As New frmSales
                    Frm.MdiParent = frmMain
                    Frm.LoadWindow("Sales", False, 0) 'VchType, View, RefId
                    Frm.Show()
                    Frm.Activate()
                Case "Petty Sales" 'Petty Sales
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    Dim Frm As New frmSales
                    Frm.MdiParent = frmMain
                    Frm.LoadWindow("PettySales", False, 0) 'VchType, View, RefId
                    Frm.Show()
                    Frm.Activate()
                Case "Quotation" 'Quotation
                    If CheckPermission(7, 1, True) = False Then Exit Sub
                    Dim Frm As New frmSales
                    Frm.MdiParent = frmMain
                    Frm.LoadWindow("Quotation", False, 0) 'VchType, View, RefId
                    Frm.Show()
                    Frm.Activate()
                Case "Sales Return" 'Sales Return
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    Dim Frm As New frmStockJournal
                    Frm.MdiParent = frmMain
                    Frm.LoadWindow("SalesReturn", False, 0) 'VchType, View, RefId
                    Frm.Show()
                    Frm.Activate()
                Case "Purchase" 'Purchase
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    Dim Frm As New frmStockJournal
                    Frm.MdiParent = frmMain
                    Frm.LoadWindow("Purchase", False, 0) 'VchType, View, RefId
                    Frm.Show()
                    Frm.Activate()
                Case "Purchase Return" 'Purchase Return
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    Dim Frm As New frmStockJournal
                    Frm.MdiParent = frmMain
                    Frm.LoadWindow("PurchaseReturn", False, 0) 'VchType, View, RefId
                    Frm.Show()
                    Frm.Activate()
                Case "Opening Stock" 'Opening Stock
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    Dim Frm As New frmStockJournal
                    Frm.MdiParent = frmMain
                    Frm.LoadWindow("OpeningStock", False, 0) 'VchType, View, RefId
                    Frm.Show()
                    Frm.Activate()
                ' This is the first branch that uses a default form instance instead of New.
                ' LoadWindow resets that shared window to the chosen voucher type.
                Case "Receipt"
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    frmAccounts.MdiParent = frmMain
                    frmAccounts.LoadWindow("Receipt", False, 0) 'VchType, View, RefId
                    frmAccounts.Show()
                    frmAccounts.Activate()
                Case "Payment"
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    frmAccounts.MdiParent = frmMain
                    frmAccounts.LoadWindow("Payment", False, 0) 'VchType, View, RefId
                    frmAccounts.Show()
                    frmAccounts.Activate()
                Case "Journal"
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    frmJournal.MdiParent = frmMain
                    frmJournal.LoadWindow("Journal", False, 0) 'VchType, View, RefId
                    frmJournal.Show()
                    frmJournal.Activate()
                Case "Contra"
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    frmJournal.LoadWindow("Contra", False, 0) 'VchType, View, RefId
                    frmJournal.MdiParent = frmMain
                    frmJournal.Show()
                    frmJournal.Activate()
                Case "Credit Note"
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    frmAccounts.LoadWindow("CreditNote", False, 0) 'VchType, View, RefId
                    frmAccounts.MdiParent = frmMain
                    frmAccounts.Show()
                    frmAccounts.Activate()
                Case "Debit Note"
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    frmAccounts.LoadWindow("DebitNote", False, 0) 'VchType, View, RefId
                    frmAccounts.MdiParent = frmMain
                    frmAccounts.Show()
                    frmAccounts.Activate()
                Case "Physical Stock"
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    frmStockJournal.LoadWindow("PhysicalStock", False, 0)
                    frmStockJournal.MdiParent = frmMain
                    frmStockJournal.Show()
                    frmStockJournal.Activate()
                Case "Production"
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    frmProduction.LoadWindow("Production", False, 0)
                    frmProduction.MdiParent = frmMain
                    frmProduction.Show()
                    frmProduction.Activate()
                ' Service Receipt shows frmService without calling LoadWindow, so the form opens
                ' in whatever state it sets up for itself.
                Case "Service Receipt"
                    If CheckPermission(3, 1, True) = False Then Exit Sub
                    frmService.MdiParent = frmMain
                    frmService.Show()
                    frmService.Activate()
                ' Nodes such as Sales Order, POS, Delivery Note, Receipt Note and Purchase Order
                ' have no New branch, so pressing New there does nothing.
                Case Else
                    Exit Sub
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The Open button takes the same path as Enter and double-click.
    ''' </summary>
    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        ShowWindow()
    End Sub

    ''' <summary>
    ''' Asks for a file name, defaulting to "Excel" under an .xls filter, and hands it to the grid's
    ''' own export. Cancelling the dialog writes nothing, and export errors are shown as a message.
    ''' </summary>
    Private Sub ExcelToolStrip_Click(sender As Object, e As EventArgs) Handles ExcelToolStrip.Click
        Try
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "Excel files (*.XLS)|*.xls"
            saveFileDialog1.FileName = "Excel"
            If (saveFileDialog1.ShowDialog() = DialogResult.OK) Then
                Dim fileName As String = saveFileDialog1.FileName
                grd.ExportToExcel(fileName, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the Excel export, writing the grid to the chosen PDF file. The dialog's default
    ''' name is "pdf".
    ''' </summary>
    Private Sub PDFToolStrip_Click(sender As Object, e As EventArgs) Handles PDFToolStrip.Click
        Try
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "PDF files (*.PDF)|*.pdf"
            saveFileDialog1.FileName = "pdf"

            If (saveFileDialog1.ShowDialog() = DialogResult.OK) Then
                Dim fileName As String = saveFileDialog1.FileName
                grd.ExportToPDF(fileName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub ToolStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked

    End Sub

    ''' <summary>
    ''' Reruns FillGrid for the current node and dates, the same search that F5 and btnShow perform.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

End Class
