''' <summary>
''' Builds a return report for a date range from one of five report kinds chosen in the tree view
''' and hands the SQL text and a caption to frmReports, which is then shown as an MDI child of
''' frmMain. Load fills the filter combos and selects the first tree node, which runs
''' trvMain_AfterSelect. That handler shows only the combo that the selected kind filters on.
''' btnShow_Click then reads that same node name and the visible combo's selection to build the
''' WHERE clause. The Party and SalesMan kinds list voucher headers from tblStockJournal. The Item,
''' Category and Manufacturer kinds join the detail lines and aggregate quantity and rate.
''' </summary>
Public Class frmReturnReport
#Region "Show Button Click"
    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        ' When CheckPermission returns False the handler exits before any date or query work.
        If Not CheckPermission("ReturnReport", 0, True) Then Exit Sub
        Dim strQuery As String, strCriteria As String, strSubCriteria As String, strModeCriteria As String, strVchTypeCriteria As String
        ' Despite the names, Todate holds the range start (dtpFrom at midnight) and FromDate the
        ' range end.
        Dim Todate, FromDate As Date
        Todate = dtpFrom.Value.Date
        FromDate = dtpTo.Value.Date
        ' The end date is pushed to the last second of its day so BETWEEN includes that whole day.
        ' If dtpTo shows day D, the upper bound becomes D 23:59:59 rather than D 00:00:00.
        FromDate = FromDate.AddHours(23)
        FromDate = FromDate.AddMinutes(59)
        FromDate = FromDate.AddSeconds(59)
        ' Any exception raised while building or loading the report is shown in a message box. In
        ' that case frmReports is not shown. One example is a filter combo whose text matches no
        ' selected entry, so reading Value fails.
        Try
            ' Called with empty arguments before the branch runs. A case that exits early for
            ' missing input has therefore already made this call.
            frmReports.SetWindow("", "")
            ' Branches on the tree node name. No case matches the "DayBookTaxType" node or any
            ' other name, so only the reset above and the Show below run for it.
            Select Case trvMain.SelectedNode.Name
                Case "DayBookParty"
                    ' "<ALL>" is compared as text before SelectedItem is cast, so the plain
                    ' "<ALL>" string inserted at load never reaches DirectCast.
                    If cboCustomer.Text = "<ALL>" Then
                        strSubCriteria = ""
                        strCriteria = "Return Report - Party Wise [<ALL>]" & " From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    Else
                        ' The ledger ID is appended unquoted, so it is compared as a number
                        ' against LedgerID.
                        strSubCriteria = " AND LedgerID=" & DirectCast(cboCustomer.SelectedItem, ValueDescriptionPair).Value
                        strCriteria = "Return Report - Party Wise From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    End If
                    If cboMOP.Text = "<ALL>" Then
                        strModeCriteria = ""
                    Else
                        ' The mode text is quoted into the SQL. Load only offers "Cash" and
                        ' "Credit" besides "<ALL>".
                        strModeCriteria = " AND [MOP]='" & cboMOP.Text & "' "
                    End If

                    If cboVchType.Text = "<ALL>" Then
                        strVchTypeCriteria = ""
                    Else
                        strVchTypeCriteria = " AND [VchType]='" & cboVchType.Text & "'"
                    End If


                    Dim inQty As String = "[FreeIN]"
                    Dim inFqty As String = "[QtyIN]"
                    ' For "PurchaseReturn" the outgoing quantity column is reported. Every other
                    ' voucher type, including "<ALL>", reports [QtyIN].
                    If cboVchType.Text = "PurchaseReturn" Then
                        inFqty = "[QtyOut]"
                        inQty = "[FreeOut]"
                    End If

                    ' The dates are concatenated through VB's default Date-to-String conversion,
                    ' so the database must parse the current culture's date format. The quantity
                    ' column is not aliased, so its grid header is the raw column name.
                    strQuery = "SELECT [VchId],[VchNo],[VchDate] AS [Date],[TaxType],[Party]," & inFqty & ",[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[SalesMan],[OtherExp] AS [Other Expense],[Discount],[RoundOff],[BillAmount] AS [Bill Amount] FROM [tblStockJournal] WHERE [VchDate] BETWEEN '" & Todate & "' AND '" & FromDate & "'" & strVchTypeCriteria & strSubCriteria & strModeCriteria & " ORDER BY  [VchDate]"
                    frmReports.grd.Column(1).Visible = False
                    ' The voucher type text is passed as shown, which may be "<ALL>".
                    frmReports.SetWindow("Return", cboVchType.Text)
                    frmReports.LoadWindow(strQuery, strCriteria, "5", "")
                Case "DayBookSalesMan"
                    If cboSalesMan.Text = "<ALL>" Then
                        strSubCriteria = ""
                        strCriteria = "Return Report - SalesMan Wise [<ALL>]" & " From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    Else
                        ' Identical to the party query except that the filter is on SalesManID.
                        strSubCriteria = " and SalesManID=" & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value
                        strCriteria = "Return Report - SalesMan Wise From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    End If
                    If cboMOP.Text = "<ALL>" Then
                        strModeCriteria = ""
                    Else
                        strModeCriteria = " and [MOP]='" & cboMOP.Text & "' "
                    End If

                    If cboVchType.Text = "<ALL>" Then
                        strVchTypeCriteria = ""
                    Else
                        strVchTypeCriteria = " AND [VchType]='" & cboVchType.Text & "'"
                    End If

                    Dim inQty As String = "[FreeIN]"
                    Dim inFqty As String = "[QtyIN]"
                    If cboVchType.Text = "PurchaseReturn" Then
                        inFqty = "[QtyOut]"
                        inQty = "[FreeOut]"
                    End If
                    strQuery = "SELECT [VchId],[VchNo],[VchDate] AS [Date],[TaxType],[Party]," & inFqty & ",[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[SalesMan],[OtherExp] AS [Other Expense],[Discount],[RoundOff],[BillAmount] AS [Bill Amount] FROM [tblStockJournal] WHERE [VchDate] BETWEEN '" & Todate & "' AND '" & FromDate & "'" & strVchTypeCriteria & strSubCriteria & strModeCriteria & " ORDER BY  [VchDate]"
                    frmReports.grd.Column(1).Visible = False
                    frmReports.SetWindow("Return", cboVchType.Text)
                    frmReports.LoadWindow(strQuery, strCriteria, "5", "")
                Case "DayBookItem"
                    ' An item is required; the item combo has no "<ALL>" entry. An empty entry
                    ' stops here with a message before any query is built.
                    If cboItem.Text = "" Then
                        MsgBox("Please enter Item", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    If cboVchType.Text = "<ALL>" Then
                        strVchTypeCriteria = ""
                    Else
                        ' The column is table-qualified because this query lists two tables in
                        ' FROM.
                        strVchTypeCriteria = " AND [tblStockJournal].[VchType]='" & cboVchType.Text & "' "
                    End If

                    strCriteria = "Return Report - Item [" & cboItem.Text & "]" & " From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    strSubCriteria = " AND [tblStockJournalDetails].[ItemId]=" & DirectCast(cboItem.SelectedItem, ValueDescriptionPair).Value

                    Dim inQty As String = "[FreeIN]"
                    Dim inFqty As String = "[QtyIN]"
                    Dim rate As String = "[SRate]"
                    ' For purchase returns the rate switches to [PRate] along with the quantity
                    ' column. Otherwise [SRate] is used.
                    If cboVchType.Text = "PurchaseReturn" Then
                        inFqty = "[QtyOut]"
                        inQty = "[FreeOut]"

                        rate = "[PRate]"
                    End If

                    ' Groups by voucher number and date, giving one row per voucher for the item.
                    ' Amount is the total quantity times the average rate, not a sum of line
                    ' amounts. For example, lines of 2 at 10 and 3 at 20 give Qty 5, Rate 15 and
                    ' Amount 75.
                    strQuery = "SELECT [tblStockJournal].[VchNo],[tblStockJournal].[VchDate] AS [Date],sum([tblStockJournalDetails]." & inFqty & ") as Qty,AVG([tblStockJournalDetails]." & rate & ") as Rate,(sum([tblStockJournalDetails]." & inFqty & ") * avg([tblStockJournalDetails]." & rate & ")) AS Amount FROM [tblStockJournal],[tblStockJournalDetails] WHERE [tblStockJournal].[VchID]=[tblStockJournalDetails].[VchID] and [tblStockJournal].[VchDate] between '" & Todate & "' and '" & FromDate & "' " & strSubCriteria & strVchTypeCriteria & " group by [tblStockJournal].[VchNo],[tblStockJournal].[VchDate] ORDER BY  [tblStockJournal].[VchDate],[tblStockJournal].[VchNo] "
                    frmReports.LoadWindow(strQuery, strCriteria, "", "")
                Case "DayBookCategory"
                    If cboVchType.Text = "<ALL>" Then
                        strVchTypeCriteria = ""
                    Else
                        strVchTypeCriteria = " AND [tblStockJournal].[VchType]='" & cboVchType.Text & "' "
                    End If

                    ' The category check comes after the voucher-type filter is built, but either
                    ' order leads to the same early exit.
                    If cboCategory.Text = "" Then
                        MsgBox("Please enter Category", MsgBoxStyle.Information)
                        Exit Sub
                    End If


                    Dim inQty As String = "[FreeIN]"
                    Dim inFqty As String = "[QtyIN]"
                    Dim rate As String = "[SRate]"
                    If cboVchType.Text = "PurchaseReturn" Then
                        inFqty = "[QtyOut]"
                        inQty = "[FreeOut]"

                        rate = "[PRate]"
                    End If

                    ' This caption formats the dates with ToShortDateString, while the other cases
                    ' use the pickers' Text. The caption format can therefore differ between
                    ' report kinds.
                    strCriteria = "Return Report - Category [" & cboCategory.Text & "] From [" & dtpFrom.Value.Date.ToShortDateString & "] To [" & dtpTo.Value.Date.ToShortDateString & "]"
                    ' The joins go from detail line to item to category and keep only the chosen
                    ' CategoryID. Grouping by category name therefore yields a single summary row,
                    ' using the same sum-times-average Amount as the item report.
                    strQuery = "SELECT [tblCategories].[Category],sum([tblStockJournalDetails]." & inFqty & ") as Qty,avg([tblStockJournalDetails]." & rate & ") as Rate,(sum([tblStockJournalDetails]." & inFqty & ") * AVG([tblStockJournalDetails]." & rate & ")) as Amount" & _
                               " FROM [tblStockJournal],[tblStockJournalDetails],[tblItemMaster],[tblCategories]" & _
                               " WHERE [tblStockJournal].[VchID]=[tblStockJournalDetails].[VchID] and [tblStockJournalDetails].[ItemId]=[tblItemMaster].[ItemId] and [tblItemMaster].CategoryId=tblCategories.CategoryId and [tblStockJournal].[VchDate] between '" & Todate & "' and '" & FromDate & "' and " & _
                                    " [tblCategories].[CategoryID]=" & DirectCast(cboCategory.SelectedItem, ValueDescriptionPair).Value & strVchTypeCriteria & " group by tblCategories.Category"

                    frmReports.LoadWindow(strQuery, strCriteria, "1", "")
                Case "DayBookMnf"
                    If cboMnf.Text = "" Then
                        MsgBox("Please enter Manufacturer", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    If cboVchType.Text = "<ALL>" Then
                        strVchTypeCriteria = ""
                    Else
                        strVchTypeCriteria = " AND [tblStockJournal].[VchType]='" & cboVchType.Text & "' "
                    End If


                    Dim inQty As String = "[FreeIN]"
                    Dim inFqty As String = "[QtyIN]"
                    Dim rate As String = "[SRate]"
                    If cboVchType.Text = "PurchaseReturn" Then
                        inFqty = "[QtyOut]"
                        inQty = "[FreeOut]"

                        rate = "[PRate]"
                    End If


                    strCriteria = "Return Report - Manufacturer [" & cboMnf.Text & "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    ' This query has the same shape as the category report, joining through
                    ' tblItemMaster.MnfId to tblMnf and grouping by manufacturer name.
                    strQuery = "SELECT [tblMnf].[Mnf] as Manufacturer,sum([tblStockJournalDetails]." & inFqty & ") as Qty,avg([tblStockJournalDetails]." & rate & ") as Rate,(sum([tblStockJournalDetails]." & inFqty & ") * avg([tblStockJournalDetails]." & rate & ")) as Amount" & _
                               " FROM [tblStockJournal],[tblStockJournalDetails],[tblItemMaster],[tblMnf]" & _
                               " WHERE [tblStockJournal].[VchID]=[tblStockJournalDetails].[VchID] and [tblStockJournalDetails].[ItemId]=[tblItemMaster].[ItemId] and [tblItemMaster].MnfId=tblMnf.MnfId and [tblStockJournal].[VchDate] between '" & Todate & "' and '" & FromDate & "' and " & _
                                    " [tblMnf].[MnfID]=" & DirectCast(cboMnf.SelectedItem, ValueDescriptionPair).Value & strVchTypeCriteria & "  group by tblMnf.Mnf"
                    frmReports.LoadWindow(strQuery, strCriteria, "1", "")
            End Select
            ' Reached after any case that did not exit early, including the unmatched-node path.
            frmReports.MdiParent = frmMain
            frmReports.Show()
            frmReports.Activate()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Escape closes the form. F5 reruns the Show handler directly, passing the key event arguments
    ''' as e, so the report is rebuilt from the current selections.
    ''' </summary>
    Private Sub frmSalesReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F5 Then btnShow_Click(sender, e)
    End Sub

#Region "Form Load"
    ''' <summary>
    ''' The lists are filled first and the tree node is selected last. This ordering means the
    ''' AfterSelect handler runs only after every combo it toggles has its items.
    ''' </summary>
    Private Sub frmReturnReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FillItemData(cboCustomer, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER' OR [AccountGroup]='SUPPLIER'", False)
        ' "<ALL>" is inserted at index 0 after filling, so it precedes all ledger entries and is
        ' selected by default.
        cboCustomer.Items.Insert(0, "<ALL>")
        cboCustomer.SelectedIndex = 0


        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", False)
        cboSalesMan.Items.Insert(0, "<ALL>")
        cboSalesMan.SelectedIndex = 0


        ' The item, category and manufacturer lists get no "<ALL>" entry, which matches
        ' btnShow_Click requiring a specific entry for these kinds.
        FillItemData(cboItem, "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)

        FillItemData(cboCategory, "SELECT [CategoryID],[Category] FROM [tblCategories]", True)
        FillItemData(cboMnf, "SELECT [MnfID],[Mnf] FROM [tblMnf]", True)

        ' Inserting "<ALL>" at 0 after the two Adds gives the order "<ALL>", "Cash", "Credit".
        cboMOP.Items.Add("Cash")
        cboMOP.Items.Add("Credit")
        cboMOP.Items.Insert(0, "<ALL>")
        cboMOP.SelectedIndex = 0

        ' This list is only made visible for the "DayBookTaxType" node, and btnShow_Click does not
        ' read it.
        cboTaxType.Items.Add("<ALL>")
        cboTaxType.Items.Add("GST")
        cboTaxType.Items.Add("<NONE>")
        cboTaxType.SelectedIndex = 0

        ' btnShow_Click compares this combo's text with "<ALL>" and "PurchaseReturn" to pick the
        ' filter and columns.
        cboVchType.SelectedIndex = 0

        trvMain.ExpandAll()
        ' The defaults run from the fiscal-year start to the login date, and both pickers are
        ' bounded to the fiscal year.
        dtpFrom.Value = FyStartDate
        dtpTo.Value = LoginDate
        dtpFrom.MinDate = FyStartDate
        dtpFrom.MaxDate = FyEndDate
        dtpTo.MinDate = FyStartDate
        dtpTo.MaxDate = FyEndDate

        ' Selecting the first child of the first root node raises AfterSelect, which sets the
        ' initial control visibility.
        trvMain.SelectedNode = trvMain.Nodes(0).Nodes(0)
    End Sub
#End Region

#Region "Tree View Selection"
    ''' <summary>
    ''' Every case sets the visibility of the same set of combos and both labels. As a result,
    ''' nothing from the previously selected node stays visible. An unmatched node name leaves the
    ''' controls as they were.
    ''' </summary>
    Private Sub trvMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
        Select Case trvMain.SelectedNode.Name
            Case "DayBookParty"
                cboMOP.Visible = True
                lblMode.Visible = True
                lblMode.Text = "MOP :"
                cboTaxType.Visible = False

                cboCustomer.Visible = True
                cboSalesMan.Visible = False
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = False
                lblWise.Visible = True
                lblWise.Text = "Party :"
            Case "DayBookSalesMan"
                cboMOP.Visible = True
                lblMode.Visible = True
                lblMode.Text = "MOP :"
                cboTaxType.Visible = False

                cboCustomer.Visible = False
                cboSalesMan.Visible = True
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = False
                lblWise.Visible = True
                lblWise.Text = "SalesMan :"
            Case "DayBookItem"
                cboMOP.Visible = False
                lblMode.Visible = False
                cboTaxType.Visible = False

                cboCustomer.Visible = False
                cboSalesMan.Visible = False
                cboCategory.Visible = False
                cboItem.Visible = True
                cboMnf.Visible = False
                lblWise.Visible = True
                lblWise.Text = "Item :"
            Case "DayBookCategory"
                cboMOP.Visible = False
                lblMode.Visible = False
                cboTaxType.Visible = False

                cboCustomer.Visible = False
                cboSalesMan.Visible = False
                cboCategory.Visible = True
                cboItem.Visible = False
                cboMnf.Visible = False
                lblWise.Visible = True
                lblWise.Text = "Category :"
            Case "DayBookMnf"
                cboMOP.Visible = False
                lblMode.Visible = False
                cboTaxType.Visible = False

                cboCustomer.Visible = False
                cboSalesMan.Visible = False
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = True
                lblWise.Visible = True
                lblWise.Text = "Manufacturer :"
            ' This node reuses lblMode as the "Tax Type :" label for cboTaxType and hides lblWise,
            ' since no party-style filter applies.
            Case "DayBookTaxType"
                cboMOP.Visible = False
                lblMode.Visible = True
                lblMode.Text = "Tax Type :"
                cboTaxType.Visible = True

                cboCustomer.Visible = False
                cboSalesMan.Visible = False
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = False
                lblWise.Visible = False
        End Select
    End Sub
#End Region

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-centres the form inside frmMain on every resize, shifted by fixed offsets. With a parent
    ''' width of 1000 and a form width of 400, Left becomes 500 - 200 - 7 = 293. The Double result
    ''' is rounded when assigned to the integer position.
    ''' </summary>
    Private Sub frmSalesReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    ''' <summary>
    ''' Each input control, including the tree view, forwards its KeyDown to the shared SetFocus
    ''' routine.
    ''' </summary>
    Private Sub cboCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategory.KeyDown
        SetFocus(e)
    End Sub
    Private Sub cboCustomer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCustomer.KeyDown
        SetFocus(e)
    End Sub
    Private Sub cboItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboItem.KeyDown
        SetFocus(e)
    End Sub
    Private Sub cboMnf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMnf.KeyDown
        SetFocus(e)
    End Sub
    Private Sub cboMOP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMOP.KeyDown
        SetFocus(e)
    End Sub
    Private Sub cboSalesMan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown
        SetFocus(e)
    End Sub
    Private Sub cboTaxMode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTaxType.KeyDown
        SetFocus(e)
    End Sub
    Private Sub dtpFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrom.KeyDown
        SetFocus(e)
    End Sub
    Private Sub dtpTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpTo.KeyDown
        SetFocus(e)
    End Sub
    Private Sub trvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvMain.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboVchType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVchType.KeyDown
        SetFocus(e)
    End Sub
End Class
