' A Windows Forms dialog for choosing an accounts report and its parameters, which then opens an
' `frmAccountsDisplay` window to show the result. On load it fills the ledger, group, customer,
' supplier and salesman combos from database queries, limits both date pickers to the financial
' year, and restores the summary/detail radio choice saved when the form last closed. Selecting a
' tree node shows only the combo that report needs. The Show button (or F5) builds SQL text from
' the selected node, the selected combo item and the date range, and passes it to one of the
' display form's load methods. The node names tested in `trvMain_AfterSelect` and `btnShow_Click`
' must stay in step.
Imports System.IO
Public Class frmAccountsReports
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Try
            ' When the permission check returns False, the handler stops before building any query
            ' or creating a visible report.
            If CheckPermission("AccountsReport", 0, True) = False Then Exit Sub
            Dim FromDate, ToDate As Date
            FromDate = dtpFrom.Value.Date
            ToDate = dtpTo.Value.Date
            ' These three steps push the end date to 23:59:59 on the chosen day, so `BETWEEN` also
            ' takes in transactions with a time later than midnight on that day.
            ToDate = ToDate.AddHours(23)
            ToDate = ToDate.AddMinutes(59)
            ToDate = ToDate.AddSeconds(59)
            Dim frmAccDis As New frmAccountsDisplay
            Dim BillQry, RefQry, Title As String
            ' `BillQry` starts empty because the Group case and the bill-wise cases never assign
            ' it.
            BillQry = ""
            ' The node name chooses the report. Each case builds its queries and title and calls a
            ' load method on `frmAccDis`.
            Select Case trvMain.SelectedNode.Name
                Case "Ledger"
                    Title = "Accounts Report - " & "Ledger [" & cboLedger.Text & "] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                    ' `BillQry` sums every row before `FromDate`, which gives the opening figures
                    ' for the period. Dates are formatted as "yyyyMMdd HH:mm:ss" with the
                    ' invariant culture, so the SQL literal is the same under any user locale.
                    BillQry = "SELECT SUM([AmountD]) AS Debit,SUM([AmountC]) AS Credit,SUM([AmountD])- SUM([AmountC]) AS Balance " _
                    & "FROM [tblAccounts] WHERE [DrLID]=" & CType(cboLedger.SelectedItem, ValueDescriptionPair).Value _
                    & " AND [TrDate]<'" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    ' Rows are grouped by date, type, voucher number, particulars, voucher id and
                    ' narration, so the lines of one voucher collapse into one report row. For
                    ' example, two rows debiting 100 and 50 for the same voucher give Debit 150,
                    ' Credit 0 and Balance 150.
                    RefQry = "SELECT [TrDate] AS Date,[Particulars],[TrType] AS [VchType],[VchNo] AS [VchNo],SUM([AmountD]) AS Debit,SUM([AmountC]) AS Credit,SUM([AmountD])- SUM([AmountC]) AS Balance,[VchID],[Narration] " _
                    & "FROM [tblAccounts] WHERE [DrLID]=" & CType(cboLedger.SelectedItem, ValueDescriptionPair).Value _
                    & " AND [TrDate] BETWEEN '" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & ToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" _
                    & " GROUP BY [TrDate],[TrType],[VchNo],[Particulars],[VchID],[Narration] ORDER BY [TrDate]"
                    ' The summary form drops `Particulars` from both the select list and the
                    ' `GROUP BY`, so rows that differed only by particulars merge into one line.
                    If rdoSummary.Checked = True Then
                     RefQry = "SELECT [TrDate] AS Date,[TrType] AS [VchType],[VchNo] AS [VchNo],SUM([AmountD]) AS Debit,SUM([AmountC]) AS Credit,SUM([AmountD])- SUM([AmountC]) AS Balance,[VchID],[Narration] " _
                   & "FROM [tblAccounts] WHERE [DrLID]=" & CType(cboLedger.SelectedItem, ValueDescriptionPair).Value _
                   & " AND [TrDate] BETWEEN '" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & ToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" _
                   & " GROUP BY [TrDate],[TrType],[VchNo],[VchID],[Narration] ORDER BY [TrDate]"
                    End If
                    ' Only the Ledger report passes "2" and the summary flag. The customer,
                    ' supplier and salesman reports pass an empty string and False.
                    frmAccDis.LoadAccounts(RefQry, BillQry, Title, "Ledger", FromDate, ToDate, "2", rdoSummary.Checked)
                Case "Group"
                    Title = "Accounts Reports - " & "Group [" & cboGroup.Text & "] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                    ' The Group report passes the plain picker dates, not the 23:59:59 `ToDate`
                    ' built above.
                    Dim GroupID As Integer = CType(cboGroup.SelectedItem, ValueDescriptionPair).Value
                    frmAccDis.LoadAccountsGroup(GroupID, Title, dtpFrom.Value.Date, dtpTo.Value.Date)
                Case "OutstandCustWise"
                    ' "<ALL>" is the text item inserted at index 0 during load. It is tested by
                    ' `Text` before any cast to `ValueDescriptionPair`, because that item is a
                    ' plain string.
                    If cboCustomer.Text = "<ALL>" Then
                        Title = "Accounts Report - " & "Customer [" & "ALL] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                        frmAccDis.LoadAccountsAll("Customer", FromDate, ToDate, Title, rdoDetail.Checked)
                    Else
                        Title = "Accounts Report - " & "Customer [" & cboCustomer.Text & "] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                        ' Customer figures match the ledger on the credit side (`CrLID`) and
                        ' exclude purchase types. Amount is credits, Paid is debits, and Balance
                        ' is Paid minus Amount, so credits of 500 against debits of 200 give
                        ' Balance -300.
                        BillQry = "SELECT SUM([AmountC]) AS Amount,SUM([AmountD]) AS Paid,SUM([AmountD])- SUM([AmountC]) AS Balance " _
                        & "FROM [tblAccounts] WHERE [CrLID]=" & CType(cboCustomer.SelectedItem, ValueDescriptionPair).Value _
                        & " AND [TrType]<>'Purchase' AND [TrType]<>'PurchaseReturn' AND [TrDate]<'" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                        RefQry = "SELECT [TrDate] AS [Date],[TrType] AS [VchType],[VchNo] AS [VchNo],SUM([AmountC]) AS Amount,SUM([AmountD]) AS Paid,SUM([AmountD])- SUM([AmountC]) AS Balance,[VchID],[Narration] " _
                        & "FROM [tblAccounts] WHERE [CrLID]=" & CType(cboCustomer.SelectedItem, ValueDescriptionPair).Value _
                        & " AND [TrType]<>'Purchase' AND [TrType]<>'PurchaseReturn' AND [TrDate] BETWEEN '" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & ToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" _
                        & " GROUP BY [TrDate],[TrType],[VchNo],[VchID],[Narration] ORDER BY [TrDate]"
                        frmAccDis.LoadAccounts(RefQry, BillQry, Title, "Customer", FromDate, ToDate, "", False)
                    End If
                Case "OutstandCustBillWise"
                    If cboCustomer.Text = "<ALL>" Then
                        Title = "Accounts Report - " & "Bill Wise Customer [" & "ALL] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                    Else
                        ' Receipt vouchers are joined to their detail rows by `VchId`, and only
                        ' details with a non-empty invoice number are kept. Each invoice and bill
                        ' amount pair becomes one row with Balance = `BillAmt` minus Paid, so a
                        ' bill of 1000 with receipts of 300 and 200 shows Paid 500 and Balance
                        ' 500. Invoices with the most joined receipt rows are listed first.
                        RefQry = "SELECT [tblAccountsVoucherDetails].[InvNo],[tblAccountsVoucherDetails].[BillAmt],SUM([tblAccountsVoucherDetails].[Amount]) AS [Paid],([tblAccountsVoucherDetails].[BillAmt]-SUM([tblAccountsVoucherDetails].[Amount])) AS Balance  FROM [tblAccountsVoucher],[tblAccountsVoucherDetails] WHERE [tblAccountsVoucher].[VchId]=[tblAccountsVoucherDetails].[VchId] AND [tblAccountsVoucher].[VchType]='Receipt'" _
                        & " AND [tblAccountsVoucherDetails].[CrLID]=" & CType(cboCustomer.SelectedItem, ValueDescriptionPair).Value _
                        & " AND [tblAccountsVoucher].[Vchdate] BETWEEN '" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & ToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" _
                        & " AND [tblAccountsVoucherDetails].[InvNo]<>'' GROUP BY [tblAccountsVoucherDetails].[InvNo],[tblAccountsVoucherDetails].[BillAmt] ORDER BY COUNT([tblAccountsVoucher].[VchId]) DESC"
                        Title = "Accounts Report - " & "Bill Wise Customer [" & cboCustomer.Text & "] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                        frmAccDis.LoadBillWiseAccounts(RefQry, Title, "Customer")
                    End If
                Case "OutstandSuppWise"
                    If cboSupplier.Text = "<ALL>" Then
                        Title = "Accounts Report - " & "Supplier [" & "ALL] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                        frmAccDis.LoadAccountsAll("Supplier", FromDate, ToDate, Title, rdoDetail.Checked)
                    Else
                        ' The supplier report mirrors the customer one but excludes the sales,
                        ' petty-sales, POS and sales-return types instead of purchase types.
                        BillQry = "SELECT SUM([AmountC]) AS [Amount],SUM([AmountD]) AS Paid,SUM([AmountD])- SUM([AmountC]) AS Balance " _
                        & "FROM [tblAccounts] WHERE [CrLID]=" & CType(cboSupplier.SelectedItem, ValueDescriptionPair).Value _
                        & " AND [TrType]<>'Sales' AND [TrType]<>'PettySales' AND [TrType]<>'POS' AND [TrType]<>'SalesReturn' AND [TrDate]<'" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                        RefQry = "SELECT [TrDate] AS [Date],[TrType] AS [VchType],[VchNo] AS [VchNo],SUM([AmountC]) AS [Amount],SUM([AmountD]) AS PAID,SUM([AmountD])- SUM([AmountC]) AS Balance,[VchID],[Narration] " _
                        & "FROM [tblAccounts] WHERE [CrLID]=" & CType(cboSupplier.SelectedItem, ValueDescriptionPair).Value _
                        & " AND [TrType]<>'Sales' AND [TrType]<>'PettySales' AND [TrType]<>'POS' AND [TrType]<>'SalesReturn' AND [TrDate] BETWEEN '" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & ToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" _
                        & " GROUP BY [TrDate],[TrType],[VchNo],[VchID],[Narration] ORDER BY [TrDate]"
                        Title = "Accounts Report - " & "Supplier [" & cboSupplier.Text & "] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                        frmAccDis.LoadAccounts(RefQry, BillQry, Title, "Supplier", FromDate, ToDate, "", False)
                    End If
                Case "OutstandSuppBillWise"
                    If cboSupplier.Text = "<ALL>" Then
                        Title = "Accounts Report - " & "Bill Wise Supplier [" & "ALL] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                    Else
                        ' Supplier bill-wise figures come from Payment vouchers and match the
                        ' supplier on the detail's debit side (`DrLID`), whereas the customer
                        ' version uses `CrLID` on Receipt vouchers.
                        RefQry = "SELECT [tblAccountsVoucherDetails].[InvNo],[tblAccountsVoucherDetails].[BillAmt],SUM([tblAccountsVoucherDetails].[Amount]) AS [Paid],([tblAccountsVoucherDetails].[BillAmt]-SUM([tblAccountsVoucherDetails].[Amount])) AS Balance  " _
                        & "FROM [tblAccountsVoucher],[tblAccountsVoucherDetails] WHERE [tblAccountsVoucher].[VchId]=[tblAccountsVoucherDetails].[VchId] AND [tblAccountsVoucher].[VchType]='Payment'" _
                        & " AND [tblAccountsVoucherDetails].[DrLID]=" & CType(cboSupplier.SelectedItem, ValueDescriptionPair).Value _
                        & " AND [tblAccountsVoucher].[Vchdate] BETWEEN '" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & ToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" _
                        & " AND [tblAccountsVoucherDetails].[InvNo]<>''" _
                        & " GROUP BY [tblAccountsVoucherDetails].[InvNo],[tblAccountsVoucherDetails].[BillAmt] ORDER BY COUNT([tblAccountsVoucher].[VchId]) DESC"
                        Title = "Accounts Report - " & "Bill Wise Supplier [" & cboSupplier.Text & "] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                        frmAccDis.LoadBillWiseAccounts(RefQry, Title, "Supplier")
                    End If
                Case "OutstandSalesManWise"
                    Title = "Accounts Report - " & "SalesMan [" & cboSalesMan.Text & "] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                    ' The salesman report joins `tblAccounts` to `tblLedger` on the credit ledger
                    ' and keeps only ledgers whose `AccountGroupID` is 10. It filters on the
                    ' selected employee id through `SalesManID`.
                    BillQry = "SELECT SUM([AmountC]) AS Amount,SUM([AmountD]) AS Paid,SUM([AmountD])- SUM([AmountC]) AS Balance " _
                    & "FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[CrLID]=[tblLedger].[LedgerID] AND [tblLedger].[AccountGroupID]=10" _
                    & " AND [SalesManID]=" & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value _
                    & " AND  [TrDate]<'" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    RefQry = "SELECT [TrDate] AS [Date],[TrType] AS [VchType],[VchNo] AS [VchNo],SUM([AmountC]) AS Amount,SUM([AmountD]) AS Paid,SUM([AmountD])- SUM([AmountC]) AS Balance,[VchID],[Narration] " _
                    & "FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[CrLID]=[tblLedger].[LedgerID] AND [tblLedger].[AccountGroupID]=10" _
                    & " AND [SalesManID]=" & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value _
                    & " AND  [TrDate] BETWEEN '" & FromDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & ToDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" _
                    & " GROUP BY [TrDate],[TrType],[VchNo],[VchID],[Narration] ORDER BY [TrDate]"
                    Title = "Accounts Report - " & "SalesMan [" & cboSalesMan.Text & "] " & "From [" & dtpFrom.Text & "] " & "To [" & dtpTo.Text & "]"
                    frmAccDis.LoadAccounts(RefQry, BillQry, Title, "SalesMan", FromDate, ToDate, "", False)
                ' Any node whose name matches none of the cases leaves the handler here, so no
                ' display form is shown.
                Case Else
                    Exit Sub
            End Select
            ' The display form opens as an MDI child of `frmMain`. Each Show click creates a new
            ' instance.
            frmAccDis.MdiParent = frmMain
            frmAccDis.Show()
            frmAccDis.Activate()
        Catch ex As Exception
            ' Any exception raised while checking, casting or building or loading the report is
            ' reported in a message box, and the display form is not shown.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the dialog, and F5 runs the same path as the Show button.
    ''' </summary>
    Private Sub frmAccountsReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F5 Then btnShow_Click(sender, e)
    End Sub

    Private Sub frmAccountsReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Ico As String
        ' The icon is loaded from the application's startup folder only when the file exists;
        ' otherwise the form keeps its default icon.
        Ico = Application.StartupPath & "\" & "TSVIco.ico"
        If File.Exists(Ico) = True Then
            Me.Icon = New Icon(Ico)
        End If

        Dim tbl As String
        tbl = "tblLedger"
        ' All combos are filled before a tree node is selected below, because selecting a node
        ' fires `AfterSelect`, which only changes which combos are visible.
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        FillItemData(cboSupplier, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='SUPPLIER'", False)
        ' The "<ALL>" item is inserted after filling and selected, so customer and supplier
        ' reports default to all parties.
        cboSupplier.Items.Insert(0, "<ALL>")
        cboSupplier.SelectedIndex = 0

        FillItemData(cboCustomer, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER'", False)
        cboCustomer.Items.Insert(0, "<ALL>")
        cboCustomer.SelectedIndex = 0

        FillItemData(cboLedger, "SELECT [LedgerID],[LedgerName] FROM [" & tbl & "]", True)

        FillItemData(cboGroup, "SELECT [AccountGroupID],[AccountGroup] FROM [" & "tblAccountGroup" & "]", True)


        ' Setting `SelectedNode` to the first child of the first root raises `AfterSelect`, which
        ' arranges the combos for that report.
        trvMain.ExpandAll()
        Try
            trvMain.SelectedNode = trvMain.Nodes(0).Nodes(0)
            ' The pickers are confined to the financial year. If `LoginDate` lies outside that
            ' range, the assignment to `dtpTo.Value` throws. The catch shows the message and lets
            ' the registry restore below still run.
            dtpFrom.MinDate = FyStartDate
            dtpFrom.MaxDate = FyEndDate
            dtpTo.MinDate = FyStartDate
            dtpTo.MaxDate = FyEndDate
            dtpTo.Value = LoginDate
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        Dim Val As String
        ' An empty string means nothing has been stored yet. Otherwise the stored text is the
        ' Boolean written by `FormClosing`, and `CBool` converts it back.
        Val = GetRegValue("AccountsReports", "Summary")
        If Val <> "" Then
            rdoSummary.Checked = CBool(Val)
        End If

        Val = GetRegValue("AccountsReports", "Detail")
        If Val <> "" Then
            rdoDetail.Checked = CBool(Val)
        End If

    End Sub

    Private Sub frmAccountsReports_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The dialog is re-centred over `frmMain` on every resize, shifted by fixed offsets. The
        ' divisions produce Doubles that are converted to the integer `Left` and `Top` values.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 42
    End Sub

    Private Sub trvMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
        ' Each report case shows only the combo it reads in `btnShow_Click` and sets the shared
        ' `lblWise` caption. Group uses its own label and hides `lblWise`. A node matching no case
        ' leaves visibility as it was.
        Select Case trvMain.SelectedNode.Name
            Case "Ledger"
                cboCustomer.Visible = False
                cboLedger.Visible = True
                cboSalesMan.Visible = False
                cboSupplier.Visible = False
                cboGroup.Visible = False
                lblGroup.Visible = False
                lblWise.Visible = True
                lblWise.Text = "Ledger :"
            Case "Group"
                cboCustomer.Visible = False
                cboLedger.Visible = False
                cboSalesMan.Visible = False
                cboSupplier.Visible = False
                lblWise.Visible = False
                cboGroup.Visible = True
                lblGroup.Visible = True
                Exit Sub
            Case "OutstandCustWise"
                cboCustomer.Visible = True
                cboLedger.Visible = False
                cboSalesMan.Visible = False
                cboSupplier.Visible = False
                cboGroup.Visible = False
                lblGroup.Visible = False
                lblWise.Visible = True
                lblWise.Text = "Customer :"
            Case "OutstandCustBillWise"
                cboCustomer.Visible = True
                cboLedger.Visible = False
                cboSalesMan.Visible = False
                cboSupplier.Visible = False
                cboGroup.Visible = False
                lblGroup.Visible = False
                lblWise.Visible = True
                lblWise.Text = "Customer :"
            Case "OutstandSuppWise"
                cboCustomer.Visible = False
                cboLedger.Visible = False
                cboSalesMan.Visible = False
                cboSupplier.Visible = True
                lblWise.Visible = True
                cboGroup.Visible = False
                lblGroup.Visible = False
                lblWise.Text = "Supplier :"
            Case "OutstandSuppBillWise"
                cboCustomer.Visible = False
                cboLedger.Visible = False
                cboSalesMan.Visible = False
                cboSupplier.Visible = True
                lblWise.Visible = True
                cboGroup.Visible = False
                lblGroup.Visible = False
                lblWise.Text = "Supplier :"
            Case "OutstandSalesManWise"
                cboCustomer.Visible = False
                cboLedger.Visible = False
                cboSalesMan.Visible = True
                cboSupplier.Visible = False
                cboGroup.Visible = False
                lblGroup.Visible = False
                lblWise.Visible = True
                lblWise.Text = "SalesMan :"
        End Select
    End Sub

    ''' <summary>
    ''' Every input control's `KeyDown` handler passes the key event to the shared `SetFocus`
    ''' routine.
    ''' </summary>
    Private Sub trvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvMain.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboCustomer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCustomer.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboGroup.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboLedger_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboLedger.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboSalesMan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboSupplier_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSupplier.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrom.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpTo.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' The radio states are saved here so that the next load can restore them through
    ''' `GetRegValue`.
    ''' </summary>
    Private Sub frmAccountsReports_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SetRegValue("AccountsReports", "Summary", rdoSummary.Checked)
        SetRegValue("AccountsReports", "Detail", rdoDetail.Checked)
    End Sub
End Class
