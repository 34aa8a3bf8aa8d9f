''' <summary>
''' Builds sales report queries from a tree of report kinds and a set of filter combo boxes, and
''' passes them to the shared frmReports window. Load fills the combos and limits both date pickers
''' to the fiscal year, then selects the first report node, which fires AfterSelect so only that
''' report's filters show. btnShow, or F5, reads the selected node's Name to choose a query shape.
''' It appends the voucher-type, cancellation and filter clauses, then calls frmReports.LoadWindow
''' or LoadTaxSplit and shows frmReports as an MDI child of frmMain. An "&lt;ALL&gt;" entry at index
''' 0 of a combo means no filter on that field.
''' </summary>
Public Class frmSalesReport
    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        ' A False result from CheckPermission ends the handler before any query is built or any
        ' window is touched.
        If CheckPermission("SalesReport", PermissionAction.View, True) = False Then Exit Sub
        Dim mSql As String, mWhere As String, mHeading As String, mWhereVchType As String
        Dim mFromDate As Date = dtpFrom.Value.Date, mToDate As Date = dtpTo.Value.Date
        ' Moving the end date to 23:59:59 lets BETWEEN cover the whole last day, so with To set to
        ' 10 Mar an invoice stamped 10 Mar 18:30 is still included.
        mToDate = mToDate.AddHours(23)
        mToDate = mToDate.AddMinutes(59)
        mToDate = mToDate.AddSeconds(59)
        ' Every report shares this clause, which keeps only the chosen voucher type and invoices
        ' not cancelled; it is qualified with [tblSales] because the item, category and
        ' manufacturer queries join other tables that share column names.
        mWhereVchType = " AND [tblSales].[VchType]='" & cboVchType.Text & "' AND [tblSales].[Cancelled]='False'"
        Try
            ' frmReports is one shared instance reused by every report, so column 1 and SetWindow
            ' are reset on each run; later, only the day-book and tax-day cases pass "Sales" and
            ' the voucher type to SetWindow.
            frmReports.grd.Column(1).Visible = True
            frmReports.SetWindow("", "")
            Select Case trvMain.SelectedNode.Name
                Case "DayBookCustomer", "DayBookSalesMan", "DayBookCounter"
                    ' One branch serves three day books: cbo and mField start as customer and
                    ' LedgerId and are swapped for salesman or counter, so the filter and the
                    ' heading follow the chosen node.
                    Dim cbo As ComboBox = cboCustomer, mField As String = "LedgerId"
                    If trvMain.SelectedNode.Name = "DayBookSalesMan" Then cbo = cboSalesMan : mField = "SalesManId"
                    If trvMain.SelectedNode.Name = "DayBookCounter" Then cbo = cboCounter : mField = "CounterId"
                    mWhere = ""
                    ' The id comes from the ValueDescriptionPair that FillItemData put in the
                    ' combo, so a salesman with id 7 adds " AND [SalesManId]=7".
                    If cbo.Text <> "<ALL>" Then mWhere = " AND [" & mField & "]=" & DirectCast(cbo.SelectedItem, ValueDescriptionPair).Value
                    If cboMOP.Text <> "<ALL>" Then mWhere = mWhere & " AND [MOP]='" & cboMOP.Text & "'"
                    mHeading = "Sales Report - " & trvMain.SelectedNode.Text & " [" & cbo.Text & "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    mSql = "SELECT [InvId],[InvNo],[InvDate] AS [Date],[Party] AS [Customer],[MOP],[TaxType] AS [Tax Type],[Qty],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[SalesMan],[Counter],[OtherExpense] AS [Other Expense],[Discount],[RoundOff],[BillAmt] AS [Bill Amount] " & _
                           "FROM [tblSales] WHERE [InvDate] BETWEEN '" & mFromDate & "' AND '" & mToDate & "'" & mWhereVchType & mWhere & " ORDER BY [InvDate],[InvNo]"
                    ' Column 1 holds InvId, which stays in the result but is hidden for the
                    ' day-book view.
                    frmReports.grd.Column(1).Visible = False
                    frmReports.SetWindow("Sales", cboVchType.Text)
                    frmReports.LoadWindow(mSql, mHeading, "4", "")
                Case "DayBookItem"
                    ' Blank text is rejected, while "<ALL>" passes and adds no item filter.
                    If cboItem.Text = "" Then
                        MsgBox("Please enter Item", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    mWhere = ""
                    If cboItem.Text <> "<ALL>" Then mWhere = " AND [tblSalesDetails].[ItemId]=" & DirectCast(cboItem.SelectedItem, ValueDescriptionPair).Value
                    ' Detail lines are grouped across invoices by code and name; Rate is a plain
                    ' average of line rates, so lines of 1 at 10 and 3 at 20 give Qty 4 and Rate
                    ' 15.
                    mSql = "SELECT [tblSalesDetails].[ItemCode] AS [Item Code],[tblSalesDetails].[ItemName] AS [Item Name],SUM([tblSalesDetails].[Qty]) AS Qty,AVG([tblSalesDetails].[Rate]) AS Rate,SUM([tblSalesDetails].[GrossAmt]) AS [Gross Amount],SUM([tblSalesDetails].[ItemDiscount]) AS [Item Discount],SUM([tblSalesDetails].[TaxableAmt]) AS [Taxable],SUM([tblSalesDetails].[NonTaxable]) AS [Non Taxable],SUM([tblSalesDetails].[TaxAmount]) AS [Tax Amount],SUM([tblSalesDetails].[NetAmt]) AS [Net Amount] " & _
                           "FROM [tblSales],[tblSalesDetails] WHERE [tblSales].[InvID]=[tblSalesDetails].[InvID] AND [tblSales].[InvDate] BETWEEN '" & mFromDate & "' AND '" & mToDate & "'" & mWhereVchType & mWhere & _
                           " GROUP BY [tblSalesDetails].[ItemCode],[tblSalesDetails].[ItemName] ORDER BY [tblSalesDetails].[ItemCode],[tblSalesDetails].[ItemName]"
                    mHeading = "Sales Report - Item [" & cboItem.Text & "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    frmReports.LoadWindow(mSql, mHeading, "1,2", "")
                Case "DayBookCategory"
                    ' Category has no "<ALL>" entry; if no item is selected the cast below yields
                    ' Nothing, and reading Value throws, which the Catch at the end reports.
                    If cboCategory.Text = "" Then
                        MsgBox("Please enter Category", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ' Amount is SUM(Qty) times AVG(Rate), so lines of 1 at 10 and 3 at 20 give Qty
                    ' 4, Rate 15, Amount 60.
                    mSql = "SELECT [tblCategories].[Category],SUM([tblSalesDetails].[Qty]) AS Qty,AVG([tblSalesDetails].[Rate]) AS Rate,(SUM([tblSalesDetails].[Qty]) * AVG([tblSalesDetails].[Rate])) AS Amount " & _
                           "FROM [tblSales],[tblSalesDetails],[tblItemMaster],[tblCategories] WHERE [tblSales].[InvID]=[tblSalesDetails].[InvID] AND [tblSalesDetails].[ItemId]=[tblItemMaster].[ItemId] AND [tblItemMaster].[CategoryId]=[tblCategories].[CategoryId] AND [tblSales].[InvDate] BETWEEN '" & mFromDate & "' AND '" & mToDate & "'" & mWhereVchType & _
                           " AND [tblCategories].[CategoryID]=" & DirectCast(cboCategory.SelectedItem, ValueDescriptionPair).Value & " GROUP BY [tblCategories].[Category]"
                    mHeading = "Sales Report - Category [" & cboCategory.Text & "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    frmReports.LoadWindow(mSql, mHeading, "1", "")
                Case "DayBookMnf"
                    If cboMnf.Text = "" Then
                        MsgBox("Please enter Manufacturer", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ' Same shape as the category query, joined through [tblItemMaster].[MnfId] to
                    ' [tblMnf].
                    mSql = "SELECT [tblMnf].[Mnf] AS [Manufacturer],SUM([tblSalesDetails].[Qty]) AS Qty,AVG([tblSalesDetails].[Rate]) AS Rate,(SUM([tblSalesDetails].[Qty]) * AVG([tblSalesDetails].[Rate])) AS Amount " & _
                           "FROM [tblSales],[tblSalesDetails],[tblItemMaster],[tblMnf] WHERE [tblSales].[InvID]=[tblSalesDetails].[InvID] AND [tblSalesDetails].[ItemId]=[tblItemMaster].[ItemId] AND [tblItemMaster].[MnfId]=[tblMnf].[MnfId] AND [tblSales].[InvDate] BETWEEN '" & mFromDate & "' AND '" & mToDate & "'" & mWhereVchType & _
                           " AND [tblMnf].[MnfID]=" & DirectCast(cboMnf.SelectedItem, ValueDescriptionPair).Value & " GROUP BY [tblMnf].[Mnf]"
                    mHeading = "Sales Report - Manufacturer [" & cboMnf.Text & "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    frmReports.LoadWindow(mSql, mHeading, "1", "")
                ' Both tax reports share the filter and the heading; only the "Day" variant sets
                ' the window to Sales, while the "Sum" variant keeps the reset from the top of the
                ' Try.
                Case "DayBookTaxType", "DayBookTaxSum"
                    mWhere = ""
                    ' The tax-type filter is passed to LoadTaxSplit apart from mWhereVchType
                    ' rather than joined to it.
                    If cboTaxType.Text <> "<ALL>" Then mWhere = " AND [tblSales].[TaxType]='" & cboTaxType.Text & "'"
                    mHeading = "Sales Report - " & trvMain.SelectedNode.Text & " [" & cboVchType.Text & "] TaxType [" & cboTaxType.Text & "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    If trvMain.SelectedNode.Name = "DayBookTaxType" Then
                        frmReports.SetWindow("Sales", cboVchType.Text)
                        frmReports.LoadTaxSplit(mFromDate, mToDate, mHeading, mWhere, mWhereVchType, "", cboVchType.Text, "Day", "4")
                    Else
                        frmReports.LoadTaxSplit(mFromDate, mToDate, mHeading, mWhere, mWhereVchType, "", cboVchType.Text, "Sum", "2")
                    End If
                ' Nodes with other names, such as a parent node, leave without showing frmReports.
                Case Else
                    Exit Sub
            End Select
            frmReports.MdiParent = frmMain
            frmReports.Show()
            frmReports.Activate()
        Catch ex As Exception
            ' Errors from building the query or from frmReports are shown as a plain information
            ' message, and the form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub frmSalesReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        ' F5 reruns the report exactly as the Show button does.
        If e.KeyCode = Keys.F5 Then btnShow_Click(sender, e)
    End Sub

    Private Sub frmSalesReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The "<ALL>" entry is inserted after filling and then selected, so each of these four
        ' reports starts unfiltered; Category and Manufacturer below pass True and get no "<ALL>".
        FillItemData(cboCustomer, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER'", False)
        cboCustomer.Items.Insert(0, "<ALL>")
        cboCustomer.SelectedIndex = 0

        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", False)
        cboSalesMan.Items.Insert(0, "<ALL>")
        cboSalesMan.SelectedIndex = 0

        FillItemData(cboCounter, "SELECT [CounterID],[Counter] FROM [tblCounter] ORDER BY [CounterID]", False)
        cboCounter.Items.Insert(0, "<ALL>")
        cboCounter.SelectedIndex = 0

        FillItemData(cboItem, "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", False)
        cboItem.Items.Insert(0, "<ALL>")
        cboItem.SelectedIndex = 0

        FillItemData(cboCategory, "SELECT [CategoryID],[Category] FROM [tblCategories]", True)
        FillItemData(cboMnf, "SELECT [MnfID],[Mnf] FROM [tblMnf]", True)

        ' These texts are compared literally with [MOP] in the day-book query.
        cboMOP.Items.Add("<ALL>")
        cboMOP.Items.Add("Cash")
        cboMOP.Items.Add("Credit")
        cboMOP.Items.Add("Mixed")
        cboMOP.SelectedIndex = 0

        cboTaxType.Items.Add("<ALL>")
        cboTaxType.Items.Add("VAT")
        ' Any choice other than "<ALL>", including "<NONE>", is matched literally against
        ' [TaxType].
        cboTaxType.Items.Add("<NONE>")
        cboTaxType.SelectedIndex = 0

        cboVchType.SelectedIndex = 0
        trvMain.ExpandAll()
        ' Any exception from these assignments is ignored, and the remaining date settings after
        ' the failing line are not applied.
        Try
            dtpFrom.Value = FyStartDate
            dtpTo.Value = LoginDate
            dtpFrom.MinDate = FyStartDate
            dtpFrom.MaxDate = FyEndDate
            dtpTo.MinDate = FyStartDate
            dtpTo.MaxDate = FyEndDate
        Catch ex As Exception

        End Try
        ' Selecting the first child fires AfterSelect, so the visible filters match the first
        ' report.
        trvMain.SelectedNode = trvMain.Nodes(0).Nodes(0)
    End Sub

    Private Sub trvMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
        ' Node names here must match the Case labels in btnShow_Click.
        Dim mNode As String = trvMain.SelectedNode.Name
        cboCustomer.Visible = (mNode = "DayBookCustomer")
        cboSalesMan.Visible = (mNode = "DayBookSalesMan")
        cboCounter.Visible = (mNode = "DayBookCounter")
        cboItem.Visible = (mNode = "DayBookItem")
        cboCategory.Visible = (mNode = "DayBookCategory")
        cboMnf.Visible = (mNode = "DayBookMnf")
        cboTaxType.Visible = (mNode = "DayBookTaxType" Or mNode = "DayBookTaxSum")
        cboMOP.Visible = (mNode = "DayBookCustomer" Or mNode = "DayBookSalesMan" Or mNode = "DayBookCounter")
        lblMode.Visible = cboMOP.Visible Or cboTaxType.Visible
        ' One label serves both modes, reading "Tax Type :" for the tax reports and "MOP :" for
        ' the three day books.
        lblMode.Text = IIf(cboTaxType.Visible, "Tax Type :", "MOP :")
        lblWise.Visible = Not cboTaxType.Visible And mNode <> "DayBook"
        ' "Customer Wise" becomes "Customer :"; the label is hidden for the tax reports and the
        ' "DayBook" node.
        lblWise.Text = Replace(trvMain.SelectedNode.Text, " Wise", "") & " :"
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSalesReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres the form over frmMain's outer size, shifted by fixed offsets, each time it is
        ' resized.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    Private Sub cbo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCustomer.KeyDown, cboSalesMan.KeyDown, cboCounter.KeyDown, cboItem.KeyDown, cboCategory.KeyDown, cboMnf.KeyDown, cboMOP.KeyDown, cboTaxType.KeyDown, cboVchType.KeyDown, dtpFrom.KeyDown, dtpTo.KeyDown, trvMain.KeyDown
        ' Every filter control, the date pickers and the tree share one key handler that hands the
        ' key to SetFocus.
        SetFocus(e)
    End Sub
End Class
