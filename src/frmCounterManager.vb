' Shows one counter's takings for a shift, lets the user save them as an end-of-day row in tblEOD,
' and opens, prints or previews one of four receipt-width reports. Load fills the pickers and
' combos with iLoad set, then runs LoadData, which sums opening cash, sales by payment method,
' receipts and payments into the boxes and labels and ends with Sum to refresh the totals. Print
' and preview pick a PreparePrintDocument function by the text of cboType. Three of those
' functions query into the form-level datasets and amount fields that the matching pd_PrintPage
' handler reads, so a document must be prepared before its page handler draws. The printer name is
' saved through SetRegValue on close and restored through GetRegValue on load.
Imports System.Drawing.Printing
Public Class frmCounterManager
    ''' <summary>
    ''' Database helper for the whole form; every query, update and insert below goes through this
    ''' one instance.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' Set only by LoadWindow and read in the Load handler, where True replaces the opening cash
    ''' with the figure stored in tblEOD.
    ''' </summary>
    Dim EditMode As Boolean
    Dim tp As Boolean
    Dim RefId As Integer
    Dim objItem As Object = Nothing
    ''' <summary>
    ''' While True, LoadData stops right after clearing the boxes. Load sets it while the combos are
    ''' being filled, so any handler fired then does not read a SelectedItem that is not there yet.
    ''' </summary>
    Dim iLoad As Boolean = False
    ''' <summary>
    ''' Saves the entered amounts as an end-of-day record. If tblEOD already has a row for dtpDate's
    ''' calendar day, those rows are updated; otherwise a new row is inserted. The existence check
    ''' is keyed on dtpDate, while a new row's Day comes from the closing date and time pickers.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' On False the click returns before any query runs.
            If CheckPermission("CounterManager", 1, True) = False Then
                Exit Sub
            End If

            Dim qry As String
            Dim dt As DataTable
            Dim bFlag As Boolean

            ' The half-open range [date, date + 1 day) takes in every time of that calendar day,
            ' e.g. from the 5th at 00:00 up to but not including the 6th at 00:00. The dates are
            ' joined into the SQL as text in the current culture's default format, so the database
            ' has to read that format.
            qry = "SELECT [Day],[EOD],[OpCashAmt] FROM [tblEOD] WHERE [Day]>='" & dtpDate.Value.Date & "' AND [Day]<'" & dtpDate.Value.Date.AddDays(1) & "'"

            dt = obj.GetDataTable(qry)

            ' The loop only detects whether any row came back; bFlag keeps its default False when
            ' the table is empty.
            For Each dr As DataRow In dt.Rows
                bFlag = True
            Next

            If bFlag = True Then
                ' Every tblEOD row whose Day falls on this date is overwritten. Val turns empty or
                ' non-numeric text into 0.
                qry = "UPDATE [tblEOD] SET [EOD] ='True',[OpCashAmt]=" & Val(txtOpCashAmt.Text) & ",[CashAmt]=" & Val(txtCashAmt.Text) & ",[CardAmt]=" & Val(txtCardAmt.Text) & ",[UPIAmt]=" & Val(txtUPIAmt.Text) & " WHERE [Day] >='" & dtpDate.Value.Date & "' AND [Day] <'" & dtpDate.Value.Date.AddDays(1) & "'"
                obj.ExecuteQuery(qry)
            Else
                Dim EID As Integer
                EID = obj.GetMaxID("[EID]", "[tblEOD]")

                Dim OpenDate, CloseDate As Date
                ' Joins the date of one picker with the time of another, dropping seconds.
                ' Both parts are written and read back in InvariantCulture, so the machine's month
                ' names and AM/PM markers do not matter.
                OpenDate = Date.ParseExact(dtpOpeningDate.Value.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpOpeningTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
                CloseDate = Date.ParseExact(dtpClosingDate.Value.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpClosingTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)

                ' Day and ClosingDate both receive CloseDate. The user and counter ids come from
                ' the ValueDescriptionPair of each combo's selected item. With no selection,
                ' DirectCast yields Nothing and reading .Value throws into the Catch. Single
                ' quotes in the names are doubled so the SQL string literal stays closed.
                qry = "INSERT INTO  [tblEOD] ([EID],[Day],[EOD],[OpCashAmt],[CashAmt],[CardAmt],[UPIAmt],[OpeningDate],[ClosingDate],[UserId],[UserName],[CounterId],[Counter]) " &
                " VALUES (" & EID & ",'" & CloseDate & "','True'," & Val(txtOpCashAmt.Text) & "," & Val(txtCashAmt.Text) & "," & Val(txtCardAmt.Text) & "," & Val(txtUPIAmt.Text) & ",'" & OpenDate & "','" & CloseDate & "'," & DirectCast(cboUser.SelectedItem, ValueDescriptionPair).Value & ",'" & cboUser.Text.Replace("'", "''") & "'," & DirectCast(cboCounter.SelectedItem, ValueDescriptionPair).Value & ",'" & cboCounter.Text.Replace("'", "''") & "')"
                obj.ExecuteQuery(qry)
            End If

            ' Shown after both the update path and the insert path.
            MsgBox("Updated")
        Catch ex As Exception
            ' Any database or conversion error ends the save here with its message; nothing is
            ' retried.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the amount boxes. Every LoadData starts here, so a query that returns NULL leaves an
    ''' empty box rather than the previous counter's or user's value.
    ''' </summary>
    Public Sub NewEntry()
        txtOpCashAmt.Text = ""
        ' Clearing txtOpCashAmt has already fired Sum while the other boxes still held old values,
        ' so both labels are reset explicitly below.
        txtOpCashAmt.Focus()
        txtCashAmt.Text = ""
        txtCardAmt.Text = ""
        txtUPIAmt.Text = ""
        lblCashBalance.Text = "0"
        lblTotal.Text = "0"
    End Sub

    ''' <summary>
    ''' Total is all four amounts; cash balance is opening cash plus cash sales only. Example:
    ''' opening 500, cash 1200, card 300, UPI 200 gives total 2200.00 and cash balance 1700.00. Val
    ''' turns empty text into 0.
    ''' </summary>
    Public Sub Sum()
        lblTotal.Text = (Val(txtOpCashAmt.Text) + Val(txtCashAmt.Text) + Val(txtCardAmt.Text) + Val(txtUPIAmt.Text)).ToString("0.00")
        lblCashBalance.Text = (Val(txtOpCashAmt.Text) + Val(txtCashAmt.Text)).ToString("0.00")
    End Sub

    ''' <summary>
    ''' Opens frmReports as an MDI child of frmMain and loads its grid with the report chosen in
    ''' cboType. The default query is the counter cash list from tblEOD.
    ''' </summary>
    Private Sub btnReport_Click(sender As Object, e As EventArgs) Handles btnReport.Click
        If CheckPermission("CounterManager", 0, True) = False Then
            Exit Sub
        End If

        Dim frm As New frmReports
        frm.MdiParent = frmMain
        frm.Show()
        frm.Activate()

        Dim FTime, TTime As DateTime
        Dim qry As String
        Dim Title As String
        ' Joins the From date with the From time and the To date with the To time. BETWEEN takes
        ' in both ends, so a range of 09:00 AM to 11:00 PM on one day includes rows stamped
        ' exactly at either time.
        FTime = Date.ParseExact(dtpFrom.Value.Date.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpFTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
        TTime = Date.ParseExact(dtpTo.Value.Date.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpTTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
        ' Counter Balance is computed in SQL as the sum of the four amounts. OpeningDate and
        ' ClosingDate are each selected twice, the second copy aliased as Time.
        qry = "SELECT [EID],[Day],[UserName] AS [User Name],[OpeningDate] AS [Opening Date],[OpeningDate] AS [Time],[OpCashAmt] AS [Op.Counter Cash],[CashAmt] AS [Cash PAID],[CardAmt] AS [Card PAID],[UPIAmt] AS [UPI PAID],([OpCashAmt]+[CashAmt]+[CardAmt]+[UPIAmt]) AS [Counter Balance],[ClosingDate] AS [Closing Date],[ClosingDate] AS [Time]  FROM [tblEOD] WHERE [Day] BETWEEN '" & FTime & "' AND '" & TTime & "' ORDER BY [EID]"
        Title = "Counter Cash Report"

        ' Exact text match on "ITEM", "DAYBOOK" and "FDS"; any other text falls through to the
        ' cash report. Print and the preview handler branch on the same three strings, so all
        ' three chains must change together.
        If cboType.Text = "ITEM" Then

            ' Groups the detail lines of non-cancelled invoices in range. Amount is total quantity
            ' times average rate, which differs from the sum of line amounts when rates vary: 2 at
            ' 10 and 1 at 16 give Qty 3, Rate 13, Amount 39, while the lines add up to 36.
            qry = "SELECT [tblSalesDetails].[ItemID],[tblSalesDetails].[ItemName] AS [Item Name],SUM([tblSalesDetails].[Qty]) AS Qty,AVG([tblSalesDetails].[Rate]) AS Rate,(SUM([tblSalesDetails].[Qty]) * AVG([tblSalesDetails].[Rate])) AS Amount " &
                " FROM [tblSales],[tblSalesDetails]" &
                " WHERE [tblSales].[InvID]=[tblSalesDetails].[InvID] And [tblSales].[Cancelled]='False' AND [tblSales].[InvDate] BETWEEN '" & FTime & "' AND '" & TTime & "' GROUP BY [tblSalesDetails].[ItemID],[tblSalesDetails].[ItemName] ORDER BY [tblSalesDetails].[ItemName]"
            Title = "Item Wise Summary"
            frm.LoadWindow(qry, Title, "2", "3")
            ' Each of the four queries puts an id column first, and the same column index is
            ' hidden in every branch.
            frm.grd.Column(1).Visible = False
        ElseIf cboType.Text = "DAYBOOK" Then
            qry = "SELECT [InvID],[InvNo],[MOP],[BillAmt] AS [Bill Amt] FROM [tblSales] WHERE [Cancelled]='False' AND [InvDate] BETWEEN '" & FTime & "' AND '" & TTime & "' ORDER BY [InvId]"
            Title = "Daybook Short"
            frm.LoadWindow(qry, Title, "", "")
            frm.grd.Column(1).Visible = False
        ElseIf cboType.Text = "FDS" Then
            ' The join matches on the FDS text of both tables, so sales whose FDS has no matching
            ' tblFDS row are left out of the summary.
            qry = "SELECT [tblFDS].[FdsId],[tblFDS].[FDS],SUM([tblSales].[BillAmt]) AS [Bill Amt] FROM [tblFDS],[tblSales] WHERE [tblFDS].[FDS]=[tblSales].[FDS] AND [tblSales].[Cancelled]='False' AND [tblSales].[InvDate] BETWEEN '" & FTime & "' AND '" & TTime & "' GROUP BY [tblFDS].[FdsId],[tblFDS].[FDS] ORDER BY [tblFDS].[FdsId]"
            Title = "FDS Summary"
            frm.LoadWindow(qry, Title, "2", "")
            frm.grd.Column(1).Visible = False
        Else
            frm.LoadWindow(qry, Title, "", "")
            frm.grd.Column(1).Visible = False
        End If
    End Sub

    Private Sub frmEmployee_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    ''' <summary>
    ''' Only this box is wired to Sum. Edits to the cash, card or UPI boxes refresh the totals only
    ''' at the next LoadData.
    ''' </summary>
    Private Sub txtOpCashAmt_TextChanged(sender As Object, e As EventArgs) Handles txtOpCashAmt.TextChanged
        Sum()
    End Sub

    ''' <summary>
    ''' Picker values come from the shared LoginDate, TSStartDate and TSEndDate. A failure here is
    ''' shown and loading carries on; the Try covers only these assignments.
    ''' </summary>
    Private Sub frmEOD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            dtpOpeningDate.Value = LoginDate
            dtpClosingDate.Value = LoginDate
            dtpFrom.Value = LoginDate
            dtpTo.Value = LoginDate
            dtpOpeningTime.Value = TSStartDate
            dtpClosingTime.Value = TSEndDate
            dtpFTime.Value = TSStartDate
            dtpTTime.Value = TSEndDate
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Selects the first report type so the Print and Report branches always see a known text.
        cboType.SelectedIndex = 0

        iLoad = True

        FillItemData(cboCounter, "SELECT [CounterID],[Counter] FROM [tblCounter] WHERE [Active]='True' ORDER BY [CounterID]", True)
        ' Users with ids 2 and 3 are left out of the list.
        FillItemData(cboUser, "SELECT [UserId],[UserName] FROM [tblUser] WHERE [Active]='True' AND [UserId]<>2 AND [UserId]<>3 ORDER BY [UserId]", True)

        ' Clears and totals the boxes while iLoad is still True, before the first real load.
        NewEntry()
        Sum()

        iLoad = False
        ' First LoadData that runs its queries; it needs both combos to have a selected item.
        LoadData()
        ' After LoadData, which clears the boxes. The loop leaves the opening cash of the last
        ' row returned for that day.
        If EditMode = True Then
            Dim ds As DataSet
            ' Reads every tblEOD row on the opening date's calendar day and overwrites the opening
            ' cash that LoadData summed.
            ds = obj.ExcuteSelectQuery("SELECT [EId],[Day],[CounterID],[Counter],[EOD],[OpCashAmt] FROM [tblEOD] WHERE [Day]>='" & dtpOpeningDate.Value.Date & "' AND [Day]<'" & dtpOpeningDate.Value.Date.AddDays(1) & "'")
            For Each i In ds.Tables(0).Rows
                txtOpCashAmt.Text = i("OpCashAmt").ToString
            Next
        End If
        ' Refreshes both totals after the possible override of the opening cash.
        Sum()

        For Each printer As String In PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(printer)
        Next

        Dim sPrinter As String

        ' An empty stored value leaves cboPrinter blank, and the print documents then keep the
        ' default printer.
        sPrinter = GetRegValue("CounterManager", "Printer")

        If sPrinter <> "" Then
            cboPrinter.Text = sPrinter
        End If
    End Sub

    ''' <summary>
    ''' Changing the date, counter or user reloads every figure. Changing the opening or closing
    ''' pickers does not reload by itself, even though LoadData reads them.
    ''' </summary>
    Private Sub dtpDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpDate.ValueChanged
        LoadData()
    End Sub

    Private Sub cboCounter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCounter.SelectedIndexChanged
        LoadData()
    End Sub

    Private Sub cboUser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUser.SelectedIndexChanged
        LoadData()
    End Sub


    Private Sub PrintToolStripButton_Click(sender As Object, e As EventArgs) Handles PrintToolStripButton.Click
        Print()
    End Sub

    ''' <summary>
    ''' Builds and prints the report chosen in cboType on the printer named in cboPrinter. The
    ''' document is built here, so its queries run at print time. Also called by the print button
    ''' placed in the preview dialog.
    ''' </summary>
    Public Sub Print()
        Try
            If CheckPermission("CounterManager", 5, True) = False Then
                Exit Sub
            End If

            ' This instance is replaced by the document that the chosen Prepare function returns.
            Dim printDoc As New PrintDocument

            If cboType.Text = "ITEM" Then
                printDoc = PreparePrintDocument1()
            ElseIf cboType.Text = "DAYBOOK" Then
                printDoc = PreparePrintDocument2()
            ElseIf cboType.Text = "FDS" Then
                printDoc = PreparePrintDocument3()
            Else
                printDoc = PreparePrintDocument()
            End If

            printDoc.Print()
            printDoc.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PrintPreviewToolStripButton_Click(sender As Object, e As EventArgs) Handles PrintPreviewToolStripButton.Click
        Try
            If CheckPermission("CounterManager", 5, True) = False Then
                Exit Sub
            End If
            ' Zoom 1 shows the page at full size; the dialog opens at 1000 by 700 pixels.
            Dim PrintPreviewDialog1 As New PrintPreviewDialog
            PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
            PrintPreviewDialog1.Width = 1000
            PrintPreviewDialog1.Height = 700

            'Replace the default print button and the functionality in the ToolPrintPreview Strip with our print button 
            Dim printButton As New ToolStripButton()
            ' Relies on the dialog's own ToolStrip being Controls(1) with its print button at item
            ' 0. A different layout makes the CType or RemoveAt fail into the Catch.
            ' Under Mono the dialog has a ToolBar, not a ToolStrip, and keeps its own print button.
            If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            printButton.Image = CType(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
            printButton.ToolTipText = "Print"
            printButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            ' The replacement button calls Print, which builds and queries a fresh document rather
            ' than sending the one being previewed.
            AddHandler printButton.Click, New EventHandler(AddressOf PrintPreview_PrintClick)

            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, printButton)
            End If

            ' Same choice of document as in Print, so the preview shows what Print would send.
            Dim printDoc As New PrintDocument
            If cboType.Text = "ITEM" Then
                printDoc = PreparePrintDocument1()
            ElseIf cboType.Text = "DAYBOOK" Then
                printDoc = PreparePrintDocument2()
            ElseIf cboType.Text = "FDS" Then
                printDoc = PreparePrintDocument3()
            Else
                printDoc = PreparePrintDocument()
            End If
            PrintPreviewDialog1.Document = printDoc
            ' ShowDialog blocks until the dialog closes; only then are the document and the dialog
            ' disposed.
            PrintPreviewDialog1.ShowDialog()
            printDoc.Dispose()
            PrintPreviewDialog1.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PrintPreview_PrintClick(sender As Object, e As EventArgs)
        Print()
    End Sub

    ''' <summary>
    ''' Cash summary page. It runs no query: pd_PrintPage draws from the form's text boxes and
    ''' lblPayments as they stand. Paper is 300 by 600 in hundredths of an inch, i.e. 3 by 6 inches,
    ''' with zero margins.
    ''' </summary>
    Private Function PreparePrintDocument() As PrintDocument
        Dim printDoc As New PrintDocument

        Dim custompagesettings As New PageSettings()
        Dim left, right, top, bottom As Integer
        left = 0                        ' configures left side
        right = 0                        ' configures right side
        top = 0                        ' configures top margin
        bottom = 0                       ' configures bottom margin
        Dim pageMargins As New Margins(left, right, top, bottom)
        custompagesettings.Margins = pageMargins

        Dim custompaper As New PaperSize("Custom", 300, 600)

        custompagesettings.PaperSize = custompaper

        printDoc.DefaultPageSettings = custompagesettings

        ' An empty printer name keeps the PrintDocument's default printer.
        If cboPrinter.Text <> "" Then
            printDoc.PrinterSettings.PrinterName = cboPrinter.Text
        End If
        ' Each call makes a new document, so the handler is attached exactly once per document.
        AddHandler printDoc.PrintPage, AddressOf pd_PrintPage

        Return printDoc
    End Function

    ''' <summary>
    ''' Item summary with a payment-method split. Fills dsIS and the CashAmt, CardAmt and UPIAmt
    ''' fields that pd_PrintPage1 reads, then sizes the paper to the number of item rows.
    ''' </summary>
    Private Function PreparePrintDocument1() As Printing.PrintDocument
        Dim qry As String
        Dim FTime, TTime As Date

        FTime = Date.ParseExact(dtpFrom.Value.Date.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpFTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
        TTime = Date.ParseExact(dtpTo.Value.Date.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpTTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)

        ' Groups by ItemName only, unlike the grid report, which also groups by ItemID.
        qry = "SELECT [tblSalesDetails].[ItemName],SUM([tblSalesDetails].[Qty]) AS Qty,AVG([tblSalesDetails].[Rate]) AS Rate,(SUM([tblSalesDetails].[Qty]) * AVG([tblSalesDetails].[Rate])) AS Amount " &
            " FROM [tblSales],[tblSalesDetails]" &
            " WHERE [tblSales].[InvID]=[tblSalesDetails].[InvID] And [tblSales].[Cancelled]='False' AND [tblSales].[InvDate] BETWEEN '" & FTime & "' AND '" & TTime & "' GROUP BY [tblSalesDetails].[ItemName] ORDER BY [tblSalesDetails].[ItemName]"
        dsIS = obj.ExcuteSelectQuery(qry)

        ' Reset first so a method with no sales, whose SUM is NULL, prints as 0 instead of keeping
        ' the previous print's value.
        CashAmt = 0
        CardAmt = 0
        UPIAmt = 0

        ' Cash is taken as Cash plus Balance for 'Cash' invoices, the same expression LoadData
        ' uses for the cash box.
        qry = "SELECT SUM([Cash]+[Balance]) AS Cash FROM [tblSales] WHERE [PayMethod]='Cash' AND [Cancelled]='False' AND [InvDate] BETWEEN '" & FTime & "' AND '" & TTime & "'"
        dsSplit = obj.ExcuteSelectQuery(qry)
        ' An aggregate without GROUP BY returns one row, whose value is NULL when no invoice
        ' matches; the IsDBNull test keeps the 0 then.
        For Each j As DataRow In dsSplit.Tables(0).Rows
            If Not IsDBNull(j("Cash")) Then
                CashAmt = j("Cash")
            End If
        Next

        qry = "SELECT SUM([CardAmount]) AS Card FROM [tblSales] WHERE [PayMethod]='Card' AND [Cancelled]='False' AND [InvDate] BETWEEN '" & FTime & "' AND '" & TTime & "'"
        dsSplit = obj.ExcuteSelectQuery(qry)
        For Each j As DataRow In dsSplit.Tables(0).Rows
            If Not IsDBNull(j("Card")) Then
                CardAmt = j("Card")
            End If
        Next

        qry = "SELECT SUM([UPIAmount]) AS UPI FROM [tblSales] WHERE [PayMethod]='UPI' AND [Cancelled]='False' AND [InvDate] BETWEEN '" & FTime & "' AND '" & TTime & "'"
        dsSplit = obj.ExcuteSelectQuery(qry)
        For Each j As DataRow In dsSplit.Tables(0).Rows
            If Not IsDBNull(j("UPI")) Then
                UPIAmt = j("UPI")
            End If
        Next

        Dim printDoc As New PrintDocument

        Dim custompagesettings As New PageSettings()
        Dim left, right, top, bottom As Integer
        left = 0                        ' configures left side
        right = 0                        ' configures right side
        top = 0                        ' configures top margin
        bottom = 0                       ' configures bottom margin
        Dim pageMargins As New Margins(left, right, top, bottom)
        custompagesettings.Margins = pageMargins

        Dim y As Integer

        y = 300

        ' Length is a 300 base, plus 20 per item row to match the 20-unit row step in
        ' pd_PrintPage1, plus 60. Example: 10 items give 300 + 200 + 60 = 560, i.e. 5.6 inches of
        ' paper.
        y = y + ((dsIS.Tables(0).Rows.Count * 20) + 60)

        Dim custompaper As New PaperSize("Custom", 300, y)

        custompagesettings.PaperSize = custompaper

        printDoc.DefaultPageSettings = custompagesettings

        If cboPrinter.Text <> "" Then
            printDoc.PrinterSettings.PrinterName = cboPrinter.Text
        End If
        AddHandler printDoc.PrintPage, AddressOf pd_PrintPage1

        Return printDoc
    End Function

    ''' <summary>
    ''' Daybook list of non-cancelled invoices, filled into dsDB for pd_PrintPage2. Paper length is
    ''' 300 plus 20 per invoice, e.g. 25 invoices give 800.
    ''' </summary>
    Private Function PreparePrintDocument2() As PrintDocument
        Dim qry As String
        Dim FTime, TTime As Date

        FTime = Date.ParseExact(dtpFrom.Value.Date.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpFTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
        TTime = Date.ParseExact(dtpTo.Value.Date.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpTTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)

        qry = "SELECT [InvID],[InvNo],[MOP],[BillAmt] FROM [tblSales] WHERE [Cancelled]='False' AND [InvDate] BETWEEN '" & FTime & "' AND '" & TTime & "' ORDER BY [InvId]"
        dsDB = obj.ExcuteSelectQuery(qry)

        Dim printDoc As New PrintDocument

        Dim custompagesettings As New PageSettings()
        Dim left, right, top, bottom As Integer
        left = 0                        ' configures left side
        right = 0                        ' configures right side
        top = 0                        ' configures top margin
        bottom = 0                       ' configures bottom margin
        Dim pageMargins As New Margins(left, right, top, bottom)
        custompagesettings.Margins = pageMargins

        Dim y As Integer

        y = 300

        y = y + (dsDB.Tables(0).Rows.Count * 20)

        Dim custompaper As New PaperSize("Custom", 300, y)

        custompagesettings.PaperSize = custompaper

        printDoc.DefaultPageSettings = custompagesettings

        If cboPrinter.Text <> "" Then
            printDoc.PrinterSettings.PrinterName = cboPrinter.Text
        End If
        AddHandler printDoc.PrintPage, AddressOf pd_PrintPage2

        Return printDoc
    End Function

    ''' <summary>
    ''' Fills dsIS with the same item query as PreparePrintDocument1 and dsFDS with the FDS totals,
    ''' both read by pd_PrintPage3. The payment-method fields are not touched here.
    ''' </summary>
    Private Function PreparePrintDocument3() As Printing.PrintDocument
        Dim qry As String
        Dim FTime, TTime As Date

        FTime = Date.ParseExact(dtpFrom.Value.Date.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpFTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
        TTime = Date.ParseExact(dtpTo.Value.Date.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpTTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)

        qry = "SELECT [tblSalesDetails].[ItemName],SUM([tblSalesDetails].[Qty]) AS Qty,AVG([tblSalesDetails].[Rate]) AS Rate,(SUM([tblSalesDetails].[Qty]) * AVG([tblSalesDetails].[Rate])) AS Amount " &
        " FROM [tblSales],[tblSalesDetails]" &
        " WHERE [tblSales].[InvID]=[tblSalesDetails].[InvID] And [tblSales].[Cancelled]='False' AND [tblSales].[InvDate] BETWEEN '" & FTime & "' AND '" & TTime & "' GROUP BY [tblSalesDetails].[ItemName] ORDER BY [tblSalesDetails].[ItemName]"
        dsIS = obj.ExcuteSelectQuery(qry)

        qry = "SELECT [tblFDS].[FdsId],[tblFDS].[FDS],SUM([tblSales].[BillAmt]) AS [BillAmt] FROM [tblFDS],[tblSales] " &
            "WHERE [tblFDS].[FDS]=[tblSales].[FDS] AND [tblSales].[Cancelled]='False' AND [tblSales].[InvDate] BETWEEN '" & FTime & "' AND '" & TTime & "' GROUP BY [tblFDS].[FdsId],[tblFDS].[FDS] ORDER BY [tblFDS].[FdsId]"
        dsFDS = obj.ExcuteSelectQuery(qry)

        Dim printDoc As New PrintDocument

        Dim custompagesettings As New PageSettings()
        Dim left, right, top, bottom As Integer
        left = 0                        ' configures left side
        right = 0                        ' configures right side
        top = 0                        ' configures top margin
        bottom = 0                       ' configures bottom margin
        Dim pageMargins As New Margins(left, right, top, bottom)
        custompagesettings.Margins = pageMargins

        Dim y As Integer

        y = 300

        ' Length is computed from the item rows as in PreparePrintDocument1, plus 20 per FDS row.
        y = y + ((dsIS.Tables(0).Rows.Count * 20) + 60) + (dsFDS.Tables(0).Rows.Count * 20)

        Dim custompaper As New PaperSize("Custom", 300, y)

        custompagesettings.PaperSize = custompaper

        printDoc.DefaultPageSettings = custompagesettings

        If cboPrinter.Text <> "" Then
            printDoc.PrinterSettings.PrinterName = cboPrinter.Text
        End If
        AddHandler printDoc.PrintPage, AddressOf pd_PrintPage3

        Return printDoc
    End Function

    ''' <summary>
    ''' Draws one receipt page with a title, the company line and the amounts taken from the form's
    ''' boxes. HasMorePages is never set, so the document prints a single page.
    ''' </summary>
    Private Sub pd_PrintPage(sender As Object, e As Printing.PrintPageEventArgs)

        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(Drawing.Brushes.Black)

        Dim x As Integer = 5
        Dim blackBrush As New SolidBrush(Color.Black)

        Dim font As Font
        Dim p1 As Point

        Dim yPos As Integer = 50

        font = New Font("Arial", 14, FontStyle.Regular)
        p1 = New Point(90, yPos)
        e.Graphics.DrawString("REPORTS ", font, blackBrush, p1)
        yPos += 50

        font.Dispose()
        font = New Font("Arial", 9, FontStyle.Bold)
        Dim sCompany As String
        ' The bracketed date is dtpDate's, not the report range.
        sCompany = GCompanyName & " [" & dtpDate.Value.ToString("dd-MMM-yyyy") & "]"
        sCompany = sCompany & "                               "
        ' Padding before the cut makes the text exactly 30 characters, so Substring never runs
        ' past the end. A 40-character company name keeps only its first 30, and the date is lost.
        sCompany = sCompany.Substring(0, 30)

        ' The band spans the whole 300-unit paper width, so the centred text sits in the middle of
        ' the receipt.
        Dim rectF1 As New RectangleF(0, yPos, 300, font.Height)
        Dim sf As New StringFormat()

        sf.Alignment = StringAlignment.Center

        sf.LineAlignment = StringAlignment.Center

        e.Graphics.DrawString(sCompany, font, Brushes.Black, rectF1, sf)
        yPos += 50

        font.Dispose()
        font = New Font("Arial", 10, FontStyle.Regular)
        p1 = New Point(50, yPos)

        e.Graphics.DrawString("Cash Amount   : " & Val(txtCashAmt.Text).ToString("0.00"), font, blackBrush, p1)
        yPos += 30
        p1 = New Point(50, yPos)

        e.Graphics.DrawString("Card Amount   : " & Val(txtCardAmt.Text).ToString("0.00"), font, blackBrush, p1)
        yPos += 30
        p1 = New Point(50, yPos)

        e.Graphics.DrawString("UPI Amount    : " & Val(txtUPIAmt.Text).ToString("0.00"), font, blackBrush, p1)
        yPos += 10
        p1 = New Point(50, yPos)

        e.Graphics.DrawString("______________________________", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(50, yPos)

        ' Unlike lblTotal, this total leaves out the opening cash.
        e.Graphics.DrawString("Total Amount    : " & (Val(txtCashAmt.Text) + Val(txtCardAmt.Text) + Val(txtUPIAmt.Text)).ToString("0.00"), font, blackBrush, p1)
        yPos += 30
        p1 = New Point(50, yPos)

        e.Graphics.DrawString("Total Payments: " & Val(lblPayments.Text).ToString("0.00"), font, blackBrush, p1)
        yPos += 20
        p1 = New Point(50, yPos)
        e.Graphics.DrawString("______________________________", font, blackBrush, p1)
        yPos += 30
        p1 = New Point(50, yPos)

        ' Cash sales minus payments, e.g. 1200 − 150 = 1050.00. Opening cash and receipts are not
        ' included.
        e.Graphics.DrawString("Balance Cash Amount : " & (Val(txtCashAmt.Text) - Val(lblPayments.Text)).ToString("0.00"), font, blackBrush, p1)
        yPos += 20
        p1 = New Point(50, yPos)
        e.Graphics.DrawString("===========================", font, blackBrush, p1)
        font.Dispose()
        myPen.Dispose()
        blackBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Item section from dsIS with running quantity and amount totals, then the method split from
    ''' CashAmt, CardAmt and UPIAmt, all filled by PreparePrintDocument1.
    ''' </summary>
    Private Sub pd_PrintPage1(sender As Object, e As Printing.PrintPageEventArgs)

        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(Drawing.Brushes.Black)

        Dim x As Integer = 5
        Dim blackBrush As New SolidBrush(Color.Black)

        Dim font As Font
        Dim p1 As Point

        Dim yPos As Integer = 50

        font = New Font("Arial", 14, FontStyle.Regular)
        p1 = New Point(90, yPos)
        e.Graphics.DrawString("REPORTS ", font, blackBrush, p1)
        yPos += 50

        font.Dispose()
        font = New Font("Helvetica", 9, FontStyle.Bold)
        p1 = New Point(10, yPos)
        Dim sCompany As String
        ' Not cut to a fixed length here, unlike pd_PrintPage.
        sCompany = GCompanyName & " [" & dtpDate.Value.ToString("dd-MMM-yyyy") & "]"

        Dim rectF1 As New RectangleF(0, yPos, 300, font.Height)
        Dim sf As New StringFormat()

        sf.Alignment = StringAlignment.Center

        sf.LineAlignment = StringAlignment.Center

        e.Graphics.DrawString(sCompany, font, Brushes.Black, rectF1, sf)

        yPos += 20


        font.Dispose()
        font = New Font("Helvetica", 8, FontStyle.Regular)
        p1 = New Point(5, yPos)

        e.Graphics.DrawString("____________________________________________", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)

        e.Graphics.DrawString(" Item Name                                       Qty         Amount", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)

        e.Graphics.DrawString("____________________________________________", font, blackBrush, p1)

        Dim PackQty As Double
        Dim Amt As Double
        Dim Value As String
        ' Each row moves down 20 units, the same step PreparePrintDocument1 uses to size the
        ' paper.
        For Each j As DataRow In dsIS.Tables(0).Rows
            PackQty += Val(j("Qty"))
            Amt += Val(j("Amount"))
            yPos += 20
            p1 = New Point(5, yPos)
            Value = j("ItemName").ToString
            Value = Value.PadRight(25)
            ' Names are padded and cut to 25 characters; with a proportional font this only
            ' approximates a column, so Qty and Amount are drawn at fixed x positions 200 and 240.
            Value = Value.Substring(0, 25)
            e.Graphics.DrawString(Value, font, blackBrush, p1)

            p1 = New Point(200, yPos)
            e.Graphics.DrawString(j("Qty").ToString, font, blackBrush, p1)

            p1 = New Point(240, yPos)

            e.Graphics.DrawString(Val(j("Amount")).ToString("0.00"), font, blackBrush, p1)

        Next

        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("____________________________________________", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("                                                              " & PackQty.ToString & "       " & Amt.ToString("0.00"), font, blackBrush, p1)

        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("============================================", font, blackBrush, p1)

        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString(" Method                                                 Amount", font, blackBrush, p1)
        yPos += 10
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("____________________________________________", font, blackBrush, p1)
        ' A method whose total is 0 or less gets no line, though the Total line below still adds
        ' all three.
        If CashAmt > 0 Then
            yPos += 20
            p1 = New Point(5, yPos)
            e.Graphics.DrawString(" Cash                                                     " & CashAmt.ToString("0.00"), font, blackBrush, p1)
        End If

        If CardAmt > 0 Then
            yPos += 20
            p1 = New Point(5, yPos)
            e.Graphics.DrawString(" Card                                                      " & CardAmt.ToString("0.00"), font, blackBrush, p1)
        End If

        If UPIAmt > 0 Then
            yPos += 20
            p1 = New Point(5, yPos)
            e.Graphics.DrawString(" UPI                                                        " & UPIAmt.ToString("0.00"), font, blackBrush, p1)
        End If
        yPos += 10
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("____________________________________________", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString(" Total                                                      " & (CashAmt + CardAmt + UPIAmt).ToString("0.00"), font, blackBrush, p1)
        font.Dispose()
        myPen.Dispose()
        blackBrush.Dispose()


    End Sub

    ''' <summary>
    ''' Daybook page from dsDB: invoice number, mode of payment and bill amount at x 5, 80 and 155,
    ''' then the summed bill amount.
    ''' </summary>
    Private Sub pd_PrintPage2(sender As Object, e As Printing.PrintPageEventArgs)

        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(Drawing.Brushes.Black)

        Dim x As Integer = 5
        Dim blackBrush As New SolidBrush(Color.Black)

        Dim font As Font
        Dim p1 As Point

        Dim yPos As Integer = 50

        font = New Font("Arial", 14, FontStyle.Regular)
        p1 = New Point(90, yPos)
        e.Graphics.DrawString("REPORTS ", font, blackBrush, p1)
        yPos += 50

        font.Dispose()
        font = New Font("Arial", 9, FontStyle.Bold)
        p1 = New Point(10, yPos)
        Dim sCompany As String
        sCompany = GCompanyName & " [" & dtpDate.Value.ToString("dd-MMM-yyyy") & "]"

        Dim rectF1 As New RectangleF(0, yPos, 300, font.Height)
        Dim sf As New StringFormat()

        sf.Alignment = StringAlignment.Center

        sf.LineAlignment = StringAlignment.Center

        e.Graphics.DrawString(sCompany, font, Brushes.Black, rectF1, sf)

        yPos += 20

        font.Dispose()
        font = New Font("Helvetica", 10, FontStyle.Regular)
        p1 = New Point(5, yPos)

        e.Graphics.DrawString("_____________________________________", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)

        e.Graphics.DrawString("InvNo          MOP         Bill Amt", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)

        e.Graphics.DrawString("_____________________________________", font, blackBrush, p1)

        Dim NOS As Double
        For Each j As DataRow In dsDB.Tables(0).Rows
            yPos += 20
            p1 = New Point(5, yPos)

            e.Graphics.DrawString(j("InvNo").ToString, font, blackBrush, p1)
            p1 = New Point(80, yPos)
            e.Graphics.DrawString(j("MOP").ToString, font, blackBrush, p1)
            p1 = New Point(155, yPos)
            e.Graphics.DrawString(Val(j("BillAmt")).ToString("0.00"), font, blackBrush, p1)
            ' Val treats a NULL bill amount's empty text as 0, so the sum continues.
            NOS += Val(j("BillAmt"))
        Next

        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("_____________________________________", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("                                       " & NOS.ToString("0.00"), font, blackBrush, p1)

        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("==================================", font, blackBrush, p1)
        font.Dispose()
        myPen.Dispose()
        blackBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Same item section as pd_PrintPage1, then one line per FDS from dsFDS with their total.
    ''' </summary>
    Private Sub pd_PrintPage3(sender As Object, e As Printing.PrintPageEventArgs)

        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(Drawing.Brushes.Black)

        Dim x As Integer = 5
        Dim blackBrush As New SolidBrush(Color.Black)

        Dim font As Font
        Dim p1 As Point

        Dim yPos As Integer = 50

        font = New Font("Arial", 14, FontStyle.Regular)
        p1 = New Point(90, yPos)
        e.Graphics.DrawString("REPORTS ", font, blackBrush, p1)
        yPos += 50

        font.Dispose()
        font = New Font("Helvetica", 9, FontStyle.Bold)
        p1 = New Point(10, yPos)
        Dim sCompany As String
        sCompany = GCompanyName & " [" & dtpDate.Value.ToString("dd-MMM-yyyy") & "]"

        Dim rectF1 As New RectangleF(0, yPos, 300, font.Height)
        Dim sf As New StringFormat()

        sf.Alignment = StringAlignment.Center

        sf.LineAlignment = StringAlignment.Center

        e.Graphics.DrawString(sCompany, font, Brushes.Black, rectF1, sf)

        yPos += 20


        font.Dispose()
        font = New Font("Helvetica", 8, FontStyle.Regular)
        p1 = New Point(5, yPos)

        e.Graphics.DrawString("____________________________________________", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)

        e.Graphics.DrawString(" Item Name                                       Qty         Amount", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)

        e.Graphics.DrawString("____________________________________________", font, blackBrush, p1)

        Dim PackQty As Double
        Dim Amt As Double
        Dim Value As String
        For Each j As DataRow In dsIS.Tables(0).Rows
            PackQty += Val(j("Qty"))
            Amt += Val(j("Amount"))
            yPos += 20
            p1 = New Point(5, yPos)
            Value = j("ItemName").ToString
            Value = Value.PadRight(25)
            Value = Value.Substring(0, 25)
            e.Graphics.DrawString(Value, font, blackBrush, p1)

            p1 = New Point(200, yPos)
            e.Graphics.DrawString(j("Qty").ToString, font, blackBrush, p1)

            p1 = New Point(240, yPos)

            e.Graphics.DrawString(Val(j("Amount")).ToString("0.00"), font, blackBrush, p1)

        Next

        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("____________________________________________", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("                                                              " & PackQty.ToString & "       " & Amt.ToString("0.00"), font, blackBrush, p1)

        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("============================================", font, blackBrush, p1)

        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString(" FDS                                                       Amount", font, blackBrush, p1)
        yPos += 10
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("____________________________________________", font, blackBrush, p1)
        Dim FDSAmount As Double = 0
        For Each j As DataRow In dsFDS.Tables(0).Rows
            yPos += 20
            p1 = New Point(5, yPos)
            ' A NULL BillAmt row still moves yPos down, leaving a blank line, which the paper
            ' length in PreparePrintDocument3 also counts.
            If Not IsDBNull(j("BillAmt")) Then

                Dim FDSName As String
                FDSName = j("FDS").ToString
                FDSName = FDSName.PadRight(50)
                ' The FDS name is padded and cut to exactly 50 characters.
                FDSName = FDSName.Substring(0, 50)

                Dim FDSAmt As String

                FDSAmt = Val(j("BillAmt")).ToString("0.00")
                FDSAmt = FDSAmt.PadLeft(10)
                ' The amount is right-aligned in 10 characters: "12345.00" becomes "  12345.00". A
                ' longer string keeps only its last 10 characters, so "12345678.00" prints as
                ' "2345678.00".
                FDSAmt = FDSAmt.Substring(FDSAmt.Length - 10, 10)
                e.Graphics.DrawString(FDSName & " " & FDSAmt, font, blackBrush, p1)

                FDSAmount += Val(j("BillAmt"))

            End If
        Next

        yPos += 10
        p1 = New Point(5, yPos)
        e.Graphics.DrawString("____________________________________________", font, blackBrush, p1)
        yPos += 20
        p1 = New Point(5, yPos)
        e.Graphics.DrawString(" TOTAL                                                      " & FDSAmount.ToString("0.00"), font, blackBrush, p1)
        font.Dispose()
        myPen.Dispose()
        blackBrush.Dispose()


    End Sub

    Private Sub frmCounterManager_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saved even when empty, which clears the stored printer for the next load.
        SetRegValue("CounterManager", "Printer", cboPrinter.Text)
    End Sub


    ''' <summary>
    ''' Shared between the Prepare functions, which fill them, and the page handlers, which read
    ''' them.
    ''' </summary>
    Dim dsIS As New DataSet
    Dim dsSplit As New DataSet
    Dim CashAmt As Double
    Dim CardAmt As Double
    Dim UPIAmt As Double
    Dim dsDB As New DataSet
    Dim dsFDS As New DataSet
    ''' <summary>
    ''' Clears the boxes, then, unless iLoad is set, reads the opening cash, the cash, card and UPI
    ''' sales, and the receipts and payments for the window from the opening date and time to the
    ''' closing date and time. Each query is a SUM that returns one row; NULL results leave the box
    ''' cleared by NewEntry.
    ''' </summary>
    Public Sub LoadData()

        NewEntry()
        If iLoad = True Then
            Exit Sub
        End If
        Dim ds As DataSet
        ' Both combos must have a selected ValueDescriptionPair, or reading .Value throws.
        Dim CounterId As Integer = DirectCast(cboCounter.SelectedItem, ValueDescriptionPair).Value
        Dim UserId As Integer = DirectCast(cboUser.SelectedItem, ValueDescriptionPair).Value

        Dim OpenDate, CloseDate As Date

        OpenDate = Date.ParseExact(dtpOpeningDate.Value.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpOpeningTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)
        CloseDate = Date.ParseExact(dtpClosingDate.Value.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) & " " & dtpClosingTime.Value.ToString("hh:mm tt", System.Globalization.CultureInfo.InvariantCulture), "dd-MMM-yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture)


        ' Opening cash adds opening plus cash amounts of the tblEOD rows for this counter in the
        ' window, for any user. Example: rows 500 + 1200 and 0 + 800 give 2500.00.
        ds = obj.ExcuteSelectQuery("SELECT SUM([OpCashAmt]+[CashAmt]) AS [OpCashAmt] FROM [tblEOD] WHERE [CounterId] = " & CounterId & " AND [Day] BETWEEN '" & OpenDate & "' AND '" & CloseDate & "'")
        For Each i In ds.Tables(0).Rows
            If Not IsDBNull(i("OpCashAmt")) Then
                txtOpCashAmt.Text = Val(i("OpCashAmt")).ToString("0.00")
            End If
        Next

        ' Sales are filtered by both counter and user, and cancelled invoices are left out.
        ds = obj.ExcuteSelectQuery("SELECT SUM([Cash]+[Balance]) AS [Cash PAID] FROM [tblSales] WHERE [CounterId] = " & CounterId & " AND [UserId] = " & UserId & " AND [Cancelled]='False' AND [InvDate] BETWEEN '" & OpenDate & "' AND '" & CloseDate & "'")
        For Each i In ds.Tables(0).Rows
            If Not IsDBNull(i("Cash PAID")) Then
                txtCashAmt.Text = Val(i("Cash PAID")).ToString("0.00")
            End If
        Next

        ds = obj.ExcuteSelectQuery("SELECT SUM([CardAmount]) AS [Card PAID] FROM [tblSales] WHERE [CounterId] = " & CounterId & " AND [UserId]=" & UserId & " AND [Cancelled]='False' AND [InvDate] BETWEEN '" & OpenDate & "' AND '" & CloseDate & "'")
        For Each i In ds.Tables(0).Rows
            If Not IsDBNull(i("Card PAID")) Then
                txtCardAmt.Text = Val(i("Card PAID")).ToString("0.00")
            End If
        Next

        ds = obj.ExcuteSelectQuery("SELECT SUM([UPIAmount]) AS [UPI PAID] FROM [tblSales] WHERE [CounterId] = " & CounterId & " AND [UserId]= " & UserId & " AND [Cancelled]='False' AND [InvDate] BETWEEN '" & OpenDate & "' AND '" & CloseDate & "'")
        For Each i In ds.Tables(0).Rows
            If Not IsDBNull(i("UPI PAID")) Then
                txtUPIAmt.Text = Val(i("UPI PAID")).ToString("0.00")
            End If
        Next

        Dim qry As String
        ' Receipts where ledger 3 is the debit side; Balance is total debits minus total credits.
        ' When nothing matches, the NULL's ToString leaves the label empty.
        qry = "SELECT SUM([AmountD]) As Debit,SUM([AmountC]) As Credit,SUM([AmountD])- SUM([AmountC]) As Balance FROM [tblAccounts] WHERE [DrLID]=3 AND [TrType]='Receipt' AND [TrDate] BETWEEN '" & OpenDate & "' AND '" & CloseDate & "'"
        ds = obj.ExcuteSelectQuery(qry)
        For Each i In ds.Tables(0).Rows
            lblReceipts.Text = i("Balance").ToString
        Next
        ' Payments where ledger 3 is the credit side, with the same Balance expression.
        ' pd_PrintPage reads this label.
        qry = "SELECT SUM([AmountD]) As Debit,SUM([AmountC]) As Credit,SUM([AmountD])- SUM([AmountC]) As Balance FROM [tblAccounts] WHERE [CrLID]=3 AND [TrType]='Payment' AND [TrDate] BETWEEN '" & OpenDate & "' AND '" & CloseDate & "'"
        ds = obj.ExcuteSelectQuery(qry)
        For Each i In ds.Tables(0).Rows
            lblPayments.Text = i("Balance").ToString
        Next
        ' Needed because only txtOpCashAmt's change triggers Sum, and the cash, card and UPI boxes
        ' were set after it.
        Sum()
    End Sub

    Private Sub frmEmployee_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Recomputed on every resize to keep the form centred on frmMain's size. The Double result
        ' is rounded when stored in Left and Top.
        Me.Left = ((frmMain.Size.Width / 2) - (Me.Size.Width / 2)) - 7
        Me.Top = ((frmMain.Size.Height / 2) - (Me.Size.Height / 2)) - 42
    End Sub

    Private Sub txtEmpCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtOpCashAmt.KeyDown
        SetFocus(e)
    End Sub

    'This sub is to options to this form including showing
    'and as well as specify whether an existing record would
    'be displayed or a new record shoule be adding by setting
    'the editmode and refid variable
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objItem As Object = Nothing)
        ' EditMode is read during Load, so this has to be called before the form is shown.
        EditMode = _EditMode
        tp = _tp
        RefId = _RefId
        objItem = _objItem
    End Sub
End Class
