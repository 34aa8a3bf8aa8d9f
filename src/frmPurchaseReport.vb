''' <summary>
''' Builds purchase reports from a tree of report kinds, filtered by a date range and one selector
''' per report, and opens them in frmReports. Load fills the selector combos from the database and
''' limits the date pickers to the financial year. It then selects the first report node, which
''' makes AfterSelect show only the controls that report uses. btnShow_Click, also reached by F5,
''' checks permission and turns the current selections into a SQL string over tblPurchase and its
''' related tables. It hands that SQL and a heading to frmReports and shows it as a child of
''' frmMain, while the remaining handlers close the form, re-center it or pass keystrokes to
''' SetFocus.
''' </summary>
Public Class frmPurchaseReport
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ' The permission check runs before anything else, so nothing is built or shown when it
        ' fails.
        If CheckPermission("PurchaseReport", 0, True) = False Then Exit Sub

        Dim mSql As String, mWhere As String, mCondition As String, mHeading As String
        ' Only the date parts of the pickers are kept, so both bounds start at midnight before the
        ' end bound is widened below.
        Dim mFromDate As Date = dtpFrom.Value.Date, mToDate As Date = dtpTo.Value.Date
        Dim mWhereVchType As String 'Used For VchType

        ' The end bound is pushed to 23:59:59 so BETWEEN covers the whole last day; a To date of
        ' 31 Mar becomes 31 Mar 23:59:59, and a voucher stamped 31 Mar 18:30 is still included,
        ' which a bare midnight bound would leave out.
        mToDate = mToDate.AddHours(23)
        mToDate = mToDate.AddMinutes(59)
        mToDate = mToDate.AddSeconds(59)

        Try
            ' frmReports is reset once before the report kind is chosen, and each Case then fills
            ' it through LoadWindow.
            frmReports.SetWindow("", "")
            ' The Name of the selected tree node picks the report; if no node is selected this
            ' access throws, and the Catch below shows the message.
            Select Case trvMain.SelectedNode.Name

                Case "DayBookSupplier"
                    ' The "<ALL>" row was inserted as a plain string, not a ValueDescriptionPair,
                    ' so the text is tested first and the cast is reached only for real entries;
                    ' typed text that matches no entry leaves SelectedItem as Nothing, and reading
                    ' Value then throws into the Catch.
                    If cboSupplier.Text = "<ALL>" Then
                        mWhere = ""
                        mHeading = "Purchase Report - Supplier Wise " & "[<ALL>] From [" & dtpFrom.Value.Date.ToShortDateString & "] To [" & dtpTo.Value.Date.ToShortDateString & "]"
                    Else
                        mWhere = " AND [LedgerID]=" & DirectCast(cboSupplier.SelectedItem, ValueDescriptionPair).Value
                        mHeading = "Purchase Report - Supplier [" & cboSupplier.Text & "] From [" & mFromDate & "] To [" & dtpTo.Value.Date.ToShortDateString & "]"
                    End If

                    ' MOP is compared by its text against the fixed list filled in Load, so
                    ' "<ALL>" adds no condition and Cash or Credit match the stored MOP value.
                    If cboMOP.Text = "<ALL>" Then
                        mCondition = ""
                    Else
                        mCondition = " and [MOP]='" & cboMOP.Text & "' "
                    End If

                    'For VchType
                    If cboVchType.Text = "<ALL>" Then mWhereVchType = "" Else mWhereVchType = " AND [VchType]='" & cboVchType.Text & "'"

                    ' Every filter fragment is either empty or starts with AND, so any mix of them
                    ' can be appended after the date range without further joining words.
                    mSql = "SELECT [VchNo],[VchDate] AS [Date],[Party] AS [Supplier],[MOP],[TaxType] as [Tax Type],[Qty],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] as [Tax Amount],[NetAmt] AS [Net Amount],[OtherExp] AS [Other Expense],[Discount],[RoundOff],[BillAmount] AS [Bill Amount]" & " " & _
                            "FROM  [tblPurchase] " & _
                            "WHERE [VchDate] BETWEEN '" & mFromDate & "' AND '" & mToDate & "'" & mWhereVchType & mWhere & mCondition
                    ' LoadWindow receives the SQL, the heading and a per-report string argument
                    ' that differs between the summary and grouped reports.
                    frmReports.LoadWindow(mSql, mHeading, "3", "")
                ' The salesman report uses the same query shape as the supplier report and differs
                ' only in filtering on SalesManID.
                Case "DayBookSalesMan"
                    If cboSalesMan.Text = "<ALL>" Then
                        mWhere = ""
                        mHeading = "Purchase Report - SalesMan Wise " & "[<ALL>] From [" & dtpFrom.Value.Date.ToShortDateString & "] To [" & dtpTo.Value.Date.ToShortDateString & "]"
                    Else
                        ' As with suppliers, the cast is reached only when a real salesman entry
                        ' is selected rather than the "<ALL>" row.
                        mWhere = " AND [SalesManID]=" & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value
                        mHeading = "Purchase Report - SalesMan [" & cboSalesMan.Text & "] From [" & mFromDate & "] To [" & dtpTo.Value.Date.ToShortDateString & "]"
                    End If

                    If cboMOP.Text = "<ALL>" Then
                        mCondition = ""
                    Else
                        mCondition = " and [MOP]='" & cboMOP.Text & "' "
                    End If

                    'For VchType
                    If cboVchType.Text = "<ALL>" Then mWhereVchType = "" Else mWhereVchType = " AND [VchType]='" & cboVchType.Text & "'"

                    mSql = "SELECT [VchNo],[VchDate] AS [Date],[Party] AS [Supplier],[MOP],[TaxType] as [Tax Type],[Qty],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] as [Tax Amount],[NetAmt] AS [Net Amount],[OtherExp] AS [Other Expense],[Discount],[RoundOff],[BillAmount] as [Bill Amount]" & " " & _
                            "FROM  [tblPurchase] " & _
                            "WHERE [VchDate] BETWEEN '" & mFromDate & "' AND '" & mToDate & "'" & mWhereVchType & mWhere & mCondition

                    frmReports.LoadWindow(mSql, mHeading, "3", "")
                ' The item report sums detail rows per item instead of listing vouchers.
                Case "DayBookItem"
                    'For VchType
                    If cboVchType.Text = "<ALL>" Then mWhereVchType = "" Else mWhereVchType = " AND [tblPurchase].[VchType]='Purchase'"

                    ' Only empty text stops the report; "<ALL>" passes and leaves mCondition
                    ' empty, so every item is grouped.
                    If cboItem.Text = "" Then
                        MsgBox("Please enter Item", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    mCondition = ""
                    If cboItem.Text <> "<ALL>" Then mCondition = " AND [tblPurchaseDetails].[ItemId]=" & DirectCast(cboItem.SelectedItem, ValueDescriptionPair).Value
                    ' The tables are joined through VchID in the WHERE clause, and Taxable is
                    ' reported as TaxableAmt minus NonTaxableAmt, so Taxable and Non Taxable add
                    ' up to the stored TaxableAmt; Rate is a plain average of PRate over the
                    ' matching rows.
                    mSql = "SELECT [tblPurchaseDetails].[ItemCode] AS [Item Code],[tblPurchaseDetails].[ItemName] AS [Item Name],SUM([tblPurchaseDetails].[Qty]) AS Qty,AVG([tblPurchaseDetails].[PRate]) AS Rate,SUM([tblPurchaseDetails].[GrossAmt]) AS [Gross Amount],SUM([tblPurchaseDetails].[DiscountAmt]) AS [Item Discount],SUM([tblPurchaseDetails].[TaxableAmt]-[tblPurchaseDetails].[NonTaxableAmt]) AS [Taxable],SUM([tblPurchaseDetails].[NonTaxableAmt]) AS [Non Taxable],SUM([tblPurchaseDetails].[TaxAmount]) AS [Tax Amount],SUM([tblPurchaseDetails].[NetAmt]) AS [Net Amount]" & " " & _
                            "FROM [tblPurchase],[tblPurchaseDetails] " & _
                            "WHERE [tblPurchase].[VchID]=[tblPurchaseDetails].[VchID] AND [tblPurchase].[VchDate] BETWEEN '" & mFromDate & "' AND '" & mToDate & "' " & mCondition & mWhereVchType & " " & _
                            "GROUP BY [tblPurchaseDetails].[ItemCode],[tblPurchaseDetails].[ItemName] ORDER BY [tblPurchaseDetails].[ItemCode],[tblPurchaseDetails].[ItemName]"

                    mHeading = "Purchase Report - Item [" & cboItem.Text & "] From [" & dtpFrom.Value.Date.ToShortDateString & "] To [" & dtpTo.Value.Date.ToShortDateString & "]"

                    ' The grouped item report passes "1,2" as its string argument, where the
                    ' voucher reports pass "3".
                    frmReports.LoadWindow(mSql, mHeading, "1,2", "")
                ' Category and manufacturer lists get no "<ALL>" row, so one entry must always be
                ' picked before these reports run.
                Case "DayBookCategory"
                    If cboCategory.Text = "" Then
                        MsgBox("Please enter Category", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    'For VchType
                    If cboVchType.Text = "<ALL>" Then mWhereVchType = "" Else mWhereVchType = " AND [tblPurchase].[VchType]='Purchase'"

                    ' The four-table join walks from voucher to detail to item master to category,
                    ' and Amount is SUM(Qty) times AVG(PRate); detail rows of 2 at 10 and 8 at 20
                    ' give Qty 10, Rate 15 and Amount 150.
                    mSql = "SELECT [tblCategories].[Category],sum([tblPurchaseDetails].[Qty]) as Qty,avg([tblPurchaseDetails].[PRate]) as Rate,(sum([tblPurchaseDetails].[Qty]) * avg([tblPurchaseDetails].[PRate])) as Amount " & _
                            "FROM [tblPurchase],[tblPurchaseDetails],[tblItemMaster],[tblCategories] " & _
                            "WHERE [tblPurchase].[VchID]=[tblPurchaseDetails].[VchID] and [tblPurchaseDetails].[ItemId]=[tblItemMaster].[ItemId] and [tblItemMaster].CategoryId=tblCategories.CategoryId and [tblPurchase].[VchDate] BETWEEN '" & mFromDate & "' AND '" & mToDate & "'" & mWhereVchType & " AND [tblCategories].[CategoryID]=" & DirectCast(cboCategory.SelectedItem, ValueDescriptionPair).Value & " group by tblCategories.Category"

                    mHeading = "Purchase Report - Category [" & cboCategory.Text & "] From [" & dtpFrom.Value.Date.ToShortDateString & "] To [" & dtpTo.Value.Date.ToShortDateString & "]"

                    frmReports.LoadWindow(mSql, mHeading, "1", "")
                ' The manufacturer report repeats the category query shape, linking items through
                ' MnfId to tblMnf.
                Case "DayBookMnf"
                    If cboMnf.Text = "" Then
                        MsgBox("Please enter Manufacturer", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    'For VchType
                    If cboVchType.Text = "<ALL>" Then mWhereVchType = "" Else mWhereVchType = " AND [tblPurchase].[VchType]='Purchase'"

                    mSql = "SELECT [tblMnf].[Mnf] AS [Manufacturer],SUM([tblPurchaseDetails].[Qty]) AS Qty,AVG([tblPurchaseDetails].[PRate]) AS Rate,(SUM([tblPurchaseDetails].[Qty]) * AVG([tblPurchaseDetails].[PRate])) AS Amount" & " " & _
                            "FROM [tblPurchase],[tblPurchaseDetails],[tblItemMaster],[tblMnf] " & _
                            "WHERE [tblPurchase].[VchID]=[tblPurchaseDetails].[VchID] and [tblPurchaseDetails].[ItemId]=[tblItemMaster].[ItemId] and [tblItemMaster].MnfId=tblMnf.MnfId and [tblPurchase].[VchDate] BETWEEN '" & mFromDate & "' AND '" & mToDate & "'" & mWhereVchType & " AND [tblMnf].[MnfID]=" & DirectCast(cboMnf.SelectedItem, ValueDescriptionPair).Value & " group by tblMnf.Mnf"

                    mHeading = "Purchase Report - Manufacturer [" & cboMnf.Text & "] From [" & dtpFrom.Value.Date.ToShortDateString & "] To [" & dtpTo.Value.Date.ToShortDateString & "]"

                    frmReports.LoadWindow(mSql, mHeading, "1", "")
            End Select
            ' frmReports becomes an MDI child of frmMain and is activated, so it comes to the
            ' front after each run.
            frmReports.MdiParent = frmMain
            frmReports.Show()
            frmReports.Activate()
        Catch ex As Exception
            ' Any failure while building or loading a report is shown as a message and not
            ' rethrown, so the form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Esc closes the form, and F5 runs the same path as the Show button, including the permission
    ''' check.
    ''' </summary>
    Private Sub frmPurchaseReport_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F5 Then btnShow_Click(sender, e)
    End Sub

    Private Sub frmPurchaseReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The supplier list holds ledgers in the SUPPLIER group; "<ALL>" goes in first and is
        ' selected, so the default report is unfiltered.
        FillItemData(cboSupplier, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='SUPPLIER'", False)
        cboSupplier.Items.Insert(0, "<ALL>")
        cboSupplier.SelectedIndex = 0

        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", False)
        cboSalesMan.Items.Insert(0, "<ALL>")
        cboSalesMan.SelectedIndex = 0

        FillItemData(cboItem, "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", False)
        cboItem.Items.Insert(0, "<ALL>")
        cboItem.SelectedIndex = 0

        ' These two lists are filled with a different third argument and get no "<ALL>" row,
        ' matching the empty-text checks in btnShow_Click.
        FillItemData(cboCategory, "SELECT [CategoryID],[Category] FROM [tblCategories]", True)

        FillItemData(cboMnf, "SELECT [MnfID],[Mnf] FROM [tblMnf]", True)

        ' MOP holds a fixed list whose text btnShow_Click compares directly, so these strings must
        ' match the stored MOP values.
        cboMOP.Items.Add("<ALL>")
        cboMOP.Items.Add("Cash")
        cboMOP.Items.Add("Credit")
        cboMOP.SelectedIndex = 0

        ' The tax type list is fixed and is shown only when the TaxType node is selected.
        cboTaxType.Items.Add("<ALL>")
        cboTaxType.Items.Add("GST")
        cboTaxType.Items.Add("<NONE>")
        cboTaxType.SelectedIndex = 0

        ' The voucher type entries come from the designer, and index 0 is selected so the default
        ' is the first entry.
        cboVchType.SelectedIndex = 0

        trvMain.ExpandAll()

        ' Any exception from assigning the dates or their ranges is swallowed, so the form still
        ' opens with whatever values were set.
        Try
            dtpFrom.Value = FyStartDate
            dtpTo.Value = LoginDate

            dtpFrom.MinDate = FyStartDate
            dtpFrom.MaxDate = FyEndDate
            dtpTo.MinDate = FyStartDate
            dtpTo.MaxDate = FyEndDate
        Catch ex As Exception

        End Try
        ' Selecting the first child node raises AfterSelect, which sets which controls are
        ' visible; it runs last so the combos are already filled, and it needs the first root node
        ' to have a child.
        trvMain.SelectedNode = trvMain.Nodes(0).Nodes(0)
    End Sub

    ''' <summary>
    ''' Each report kind shows only its own selector and relabels lblWise; lblMOP is shared between
    ''' the MOP and TaxType selectors, so its text is reset here too.
    ''' </summary>
    Private Sub trvMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
        Select Case trvMain.SelectedNode.Name

            Case "DayBookSupplier"
                cboMOP.Visible = True
                lblMOP.Visible = True
                lblMOP.Text = "MOP :"
                cboTaxType.Visible = False

                cboSupplier.Visible = True
                cboSalesMan.Visible = False
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = False
                cboTaxType.Visible = False
                lblWise.Visible = True
                lblWise.Text = "Supplier :"

            Case "DayBookSalesMan"
                cboMOP.Visible = True
                lblMOP.Visible = True
                lblMOP.Text = "MOP :"
                cboTaxType.Visible = False

                cboSupplier.Visible = False
                cboSalesMan.Visible = True
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = False
                cboTaxType.Visible = False
                lblWise.Visible = True
                lblWise.Text = "SalesMan :"

            Case "DayBookItem"
                cboMOP.Visible = False
                lblMOP.Visible = False
                cboTaxType.Visible = False

                cboSupplier.Visible = False
                cboSalesMan.Visible = False
                cboCategory.Visible = False
                cboItem.Visible = True
                cboMnf.Visible = False
                cboTaxType.Visible = False
                lblWise.Visible = True
                lblWise.Text = "Item :"

            Case "DayBookCategory"
                cboMOP.Visible = False
                lblMOP.Visible = False
                cboTaxType.Visible = False

                cboSupplier.Visible = False
                cboSalesMan.Visible = False
                cboCategory.Visible = True
                cboItem.Visible = False
                cboMnf.Visible = False
                cboTaxType.Visible = False
                lblWise.Visible = True
                lblWise.Text = "Category :"

            Case "DayBookMnf"
                cboMOP.Visible = False
                lblMOP.Visible = False
                cboTaxType.Visible = False

                cboSupplier.Visible = False
                cboSalesMan.Visible = False
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = True
                cboTaxType.Visible = False
                lblWise.Visible = True
                lblWise.Text = "Manufacturer :"

            ' For the tax type node lblMOP is relabelled and lblWise is hidden, since no per-party
            ' selector applies.
            Case "DayBookTaxType"
                cboMOP.Visible = False
                lblMOP.Visible = True
                lblMOP.Text = "TaxType :"
                cboTaxType.Visible = True
                lblWise.Visible = False
                cboSupplier.Visible = False
                cboSalesMan.Visible = False
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = False
                cboTaxType.Visible = True
        End Select
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form is re-centered on frmMain after each resize with fixed offsets; with frmMain 1000
    ''' wide and this form 400 wide, Left becomes 500 - 200 - 7 = 293.
    ''' </summary>
    Private Sub frmPurchaseReport_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Left = CInt((frmMain.Size.Width / 2) - (Size.Width / 2) - 7)
        Me.Top = CInt((frmMain.Size.Height / 2) - (Size.Height / 2) - 42)
    End Sub

    ''' <summary>
    ''' Every KeyDown handler below passes its key event to the shared SetFocus helper, so key
    ''' handling stays the same across all inputs.
    ''' </summary>
    Private Sub dtpFrom_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrom.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpTo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpTo.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboCategory_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategory.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboItem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboItem.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboMnf_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMnf.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboMOP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMOP.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboSalesMan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboSupplier_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSupplier.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboTaxMode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTaxType.KeyDown
        SetFocus(e)
    End Sub

    Private Sub trvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvMain.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboVchType_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVchType.KeyDown
        SetFocus(e)
    End Sub
End Class
