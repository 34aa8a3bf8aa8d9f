''' <summary>
''' Lets the user pick a stock report from a tree, narrow it by category, item, manufacturer, cost
''' center, rate column and date range, and opens the result in a new frmReports window inside
''' frmMain. On load, the cost center list is filled at once, and a BackgroundWorker fills the item,
''' category, manufacturer and rate lists through AccessControl, which marshals itself back onto the
''' UI thread. Picking a tree node only changes which filter controls are visible. btnShow_Click
''' (also reached by F5) reads the node name again, builds an SQL filter fragment (tp), a report
''' title (gp) and, in most branches, a full SQL string, and hands them to one of the frmReports
''' loaders. A "&lt;ALL&gt;" entry at the top of the item, category and manufacturer lists means no
''' filter, while every report is restricted to the selected cost center.
''' </summary>
Public Class frmStockReports
    Dim obj As New clsdbConnect("")
    Dim ds As DataSet
    Dim dtItem As DataTable
    Dim itemLoad As Boolean

    Private Sub frmStockReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form and F5 runs the same code as the Show button; the KeyEventArgs is
        ' passed on as the EventArgs argument, which btnShow_Click never reads.
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F5 Then btnShow_Click(sender, e)
    End Sub
    Private Sub frmStockReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Cost centers are loaded here on the UI thread rather than in the worker, and no
            ' "<ALL>" row is inserted afterwards; btnShow_Click always casts this combo's
            ' selection to ValueDescriptionPair, so each report runs for exactly one cost center.
            FillItemData(cboCostCenter, "SELECT [CostCenterId],[CostCenter] FROM [tblCostCenter] ORDER BY [CostCenterId]", True)
            ' The worker starts and Load carries on without waiting, so the item, category and
            ' manufacturer combos can still be empty while the lines below run and when the form
            ' first appears.
            bw.RunWorkerAsync()
            trvMain.ExpandAll()
            ' Selecting the first child of the first root node raises trvMain_AfterSelect, which
            ' sets up the filter controls for that report; the tree must have at least one root
            ' with a child, otherwise this throws and the Catch below shows the message.
            trvMain.SelectedNode = trvMain.Nodes(0).Nodes(0)
            ' A DateTimePicker throws when Value lies outside its current MinDate and MaxDate, so
            ' both values are set while the designer limits still apply, and only then are the
            ' pickers narrowed to the financial year.
            dtpFrom.Value = mdlMain.FyStartDate
            dtpTo.Value = mdlMain.LoginDate
            ' Both pickers are held inside the financial year range taken from mdlMain, so a
            ' report range cannot start before FyStartDate or end after FyEndDate.
            dtpFrom.MinDate = mdlMain.FyStartDate
            dtpFrom.MaxDate = mdlMain.FyEndDate
            dtpTo.MinDate = mdlMain.FyStartDate
            dtpTo.MaxDate = mdlMain.FyEndDate
        Catch ex As Exception
            ' A failure at any step skips the remaining steps of Load and only shows the message;
            ' the worker may already be running at that point and will still fill its combos.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub trvMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
        ' Only visibility and the lblWise caption change here. btnShow_Click reads the combo that
        ' matches the node name whether it is visible or not, and a node name not listed below
        ' leaves the controls as they were.
        Select Case trvMain.SelectedNode.Name
            'Category Wise Stock Reports
            Case "StockCategory"
                cboCategory.Visible = True
                cboItem.Visible = False
                cboMnf.Visible = False
                cboStockValue.Visible = False
                lblStockValue.Visible = False
                lblWise.Text = "Category :"

                'Item Wise Stock Reports
            Case "StockItem"
                cboCategory.Visible = False
                cboItem.Visible = True
                cboMnf.Visible = False
                cboStockValue.Visible = False
                lblStockValue.Visible = False
                lblWise.Text = "Item :"
                'Manufacturer Wise Stock Reports
            Case "StockMnf"
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = True
                cboStockValue.Visible = False
                lblStockValue.Visible = False
                lblWise.Text = "Manufacturer :"
                'Category Wise Stock Value Reports
            Case "StockValueCategory"
                ' Value reports show cboStockValue, whose text picks the rate column that
                ' btnShow_Click averages into Unit Cost and Value.
                cboCategory.Visible = True
                cboItem.Visible = False
                cboMnf.Visible = False
                cboStockValue.Visible = True
                lblStockValue.Visible = True
                lblWise.Text = "Category :"
                'Item Wise Stock Value Reports
            Case "StockValueItem"
                cboCategory.Visible = False
                cboItem.Visible = True
                cboMnf.Visible = False
                cboStockValue.Visible = True
                lblStockValue.Visible = True
                lblWise.Text = "Item :"
                'Manufacturer Wise Stock Value Reports
            Case "StockValueMnf"
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = True
                cboStockValue.Visible = True
                lblStockValue.Visible = True
                lblWise.Text = "Manufacturer :"
                'Batch Code Wise Stock Value Reports
            Case "StockValueBatchCode"
                cboCategory.Visible = False
                cboItem.Visible = True
                cboMnf.Visible = False
                cboStockValue.Visible = True
                lblStockValue.Visible = True
                lblWise.Text = "Item :"

            ' The last two lines repeat earlier assignments, so the end state matches the other
            ' item-based value reports: item combo and rate selector visible.
            Case "StockValueExpiry"
                cboCategory.Visible = False
                cboItem.Visible = True
                cboMnf.Visible = False
                cboStockValue.Visible = True
                lblStockValue.Visible = True
                lblWise.Text = "Item :"
                lblStockValue.Visible = True
                cboStockValue.Visible = True
                'Serial No Wise Stock Value Reports
            Case "StockValueSerialNo"
                cboCategory.Visible = False
                cboItem.Visible = True
                cboMnf.Visible = False
                cboStockValue.Visible = True
                lblStockValue.Visible = True
                lblWise.Text = "Item :"
                'Fast Moving Items
            Case "FastMovingItems"
                ' The rate selector is first shown and then hidden again, so it ends up hidden;
                ' the fast moving query always averages SRate whatever cboStockValue says.
                cboCategory.Visible = False
                cboItem.Visible = True
                cboMnf.Visible = False
                cboStockValue.Visible = True
                lblStockValue.Visible = True
                lblWise.Text = "Item :"
                lblStockValue.Visible = False
                cboStockValue.Visible = False
                'Slow Moving Items
            Case "SlowMovingItems"
                ' Same end state as the fast moving case: item combo visible, rate selector
                ' hidden.
                cboCategory.Visible = False
                cboItem.Visible = True
                cboMnf.Visible = False
                cboStockValue.Visible = True
                lblStockValue.Visible = True
                lblWise.Text = "Item :"
                lblStockValue.Visible = False
                cboStockValue.Visible = False
                'Non Moving Items
            Case "NonMovingItems"
                ' Rate selector hidden because this query uses a fixed SRate average.
                cboCategory.Visible = False
                cboItem.Visible = True
                cboMnf.Visible = False
                cboStockValue.Visible = False
                lblStockValue.Visible = False
                lblWise.Text = "Item :"

                'Reorder Level
            Case "ReorderLevel"
                ' The reorder level report filters by manufacturer only, with no rate choice.
                cboCategory.Visible = False
                cboItem.Visible = False
                cboMnf.Visible = True
                cboStockValue.Visible = False
                lblStockValue.Visible = False
                lblWise.Text = "Manufacturer :"
        End Select
    End Sub
    ''' <summary>
    ''' Each branch below follows the same order: set tp from the visible filter combo, set the
    ''' title gp, build strCC from the cost center, build the SQL, then show and fill a frmReports
    ''' window. There is no Try here, so an error in a branch is not caught in this method.
    ''' </summary>
    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShow.Click

        Dim FromTime As DateTime
        Dim ToTime As DateTime
        Dim tp As String, gp As String, sql As String
        ' The permission check comes before any window is created, so a refusal leaves nothing
        ' open.
        If CheckPermission("StockReport", 0, True) = False Then Exit Sub
        ' Only the date part of each picker is kept, so any time of day stored in the picker is
        ' dropped before the range is built.
        FromTime = dtpFrom.Value.Date
        ToTime = dtpTo.Value.Date
        ' ToTime becomes the last second of the chosen day: a To date of day D turns into D
        ' 00:00:00, then D 23:00:00, D 23:59:00 and finally D 23:59:59, so BETWEEN takes in
        ' vouchers from the whole last day.
        ToTime = ToTime.AddHours(23)
        ToTime = ToTime.AddMinutes(59)
        ToTime = ToTime.AddSeconds(59)
        ' A new frmReports is created on every click, before the node is known, and each branch
        ' makes it an MDI child of frmMain, so repeated clicks open separate report windows.
        Dim rep As New frmReports

        Select Case trvMain.SelectedNode.Name
            'Category Wise Stock Reports
            Case "StockCategory"
                ' The "<ALL>" test is made on Text so that the ValueDescriptionPair cast on the
                ' other branch only runs for a real category; the "<ALL>" entry is a plain string
                ' inserted in AccessControl and would fail that cast.
                If cboCategory.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Category Wise [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                Else
                    ' tp is an SQL fragment that begins with AND and is appended after the join
                    ' condition; an empty tp leaves the category unfiltered.
                    tp = "  AND [tblItemMaster].[CategoryID]=" & DirectCast(cboCategory.SelectedItem, ValueDescriptionPair).Value
                    gp = "Stock Report - Category Wise [" & cboCategory.Text & "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                End If
                ' strCC ties every row to the selected cost center and, like tp, is appended as an
                ' AND condition.
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' FromTime and ToTime are put into the SQL in the sortable "s" layout
                ' (yyyy-MM-ddTHH:mm:ss), which does not follow the client's culture. The Expiry case
                ' uses a fixed dd-MM-yyyy string instead. tp and strCC are repeated in every
                ' subquery, so every column uses the same item and cost center filter.
                sql = "SELECT DISTINCT [tblItemMaster].[Category],(Select SUM((tblStockHistory.QtyIN - tblStockHistory.QtyOut) + (tblStockHistory.FreeQtyIn-tblStockHistory.FreeQtyOut)) " & _
                      "FROM [tblStockHistory],[tblItemMaster] WHERE [tblStockHistory].ItemID=tblItemMaster.ItemID  AND tblStockHistory.VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS Balance," & _
                      "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='OpeningStock'  OR VchType='Opening' " & _
                      "OR  VchDate < '" & FromTime.ToString("s") & "')" & tp & strCC & ") AS Opening,(select SUM(tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster WHERE tblStockHistory.ItemID=tblItemMaster.ItemID  AND " & _
                      "(VchType='Sales' OR VchType='PettySales' or VchType='POS') AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS Sales,(select SUM(tblStockHistory.QtyIN) From " & _
                      "tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND (VchType='Purchase' OR VchType='LocalPurchase') AND  VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS Purchase,(select " & _
                      "SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND VchType='SalesReturn' AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS [Sales Return]," & _
                      "(select SUM(tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND VchType='PurchaseReturn' AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS [Purch.Return]," & _
                      "(select SUM(tblStockHistory.FreeQtyIn) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS [Free In]," & _
                      "(select SUM(tblStockHistory.FreeQtyOut) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS [Free Out] " & _
                      "FROM [tblStockHistory],[tblItemMaster] WHERE tblStockHistory.ItemID=tblItemMaster.ItemID AND [VchDate] BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC

                ' For all categories the window is filled by FillRowData with the grouping name
                ' "Category"; for one category, FillGroupData gets that category's id. Both
                ' receive the date range and the cost center id as arguments.
                If cboCategory.Text = "<ALL>" Then
                    rep.MdiParent = frmMain
                    rep.Show()
                    rep.Activate()
                    rep.FillRowData("Category", gp, FromTime, ToTime, CInt(DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value))
                Else
                    rep.MdiParent = frmMain
                    rep.Show()
                    rep.Activate()
                    rep.FillGroupData(CInt(DirectCast(cboCategory.SelectedItem, ValueDescriptionPair).Value), "Category", gp, FromTime, ToTime, CInt(DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value))
                End If

                'Item Wise Stock Reports
            Case "StockItem"
                ' cboItem is bound to a Dictionary, so its SelectedItem is a KeyValuePair(Of
                ' String, String) whose Key holds the ItemID; the "<ALL>" entry has Key "0" but is
                ' taken by this Text test before any cast.
                If cboItem.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Item Wise [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                Else
                    tp = " AND [tblItemMaster].[ItemID] = " & DirectCast(cboItem.SelectedItem, KeyValuePair(Of String, String)).Key
                    gp = "Stock Report - Item Wise From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                End If
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' Balance nets paid and free movement inside the range; Opening sums QtyIN for
                ' opening vouchers of any date plus every inward entry dated before FromTime; the
                ' other columns sum by VchType inside the range. The subqueries are not linked to
                ' the outer row, so each returns the total for the whole filter, which for a
                ' single ItemID in tp is that item's figure. Example: in 10, out 4, free in 2,
                ' free out 0 gives Balance (10-4)+(2-0)=8.
                sql = "SELECT DISTINCT tblItemMaster.ItemName AS [Item Name],(select SUM((tblStockHistory.QtyIN-tblStockHistory.QtyOut) + (tblStockHistory.FreeQtyIn-tblStockHistory.FreeQtyOut)) AS Balance From tblStockHistory,tblItemMaster " & _
                      "where tblStockHistory.ItemID=tblItemMaster.ItemID AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "'" & tp & strCC & ") AS Balance,(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster " & _
                      "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='OpeningStock' OR VchType='Opening' OR VchDate < '" & FromTime.ToString("s") & "') " & tp & strCC & ") AS Opening," & _
                      "(select SUM(tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='Sales' or VchType='PettySales' or VchType='POS') AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS Sales," & _
                      "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND (VchType='Purchase' OR VchType='LocalPurchase') AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS Purchase," & _
                      "(select SUM(tblStockHistory.QtyIN)  From tblStockHistory,tblItemMaster " & _
                      "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND VchType='SalesReturn' AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS [Sales Return]," & _
                      "(select SUM(tblStockHistory.QtyOut)  From tblStockHistory,tblItemMaster " & _
                      "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND VchType='PurchaseReturn' AND  VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS [Purch.Return]," & _
                      "(select SUM(tblStockHistory.FreeQtyIn)  From tblStockHistory,tblItemMaster " & _
                      "where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS [Free In],(select SUM(tblStockHistory.FreeQtyOut)  From tblStockHistory,tblItemMaster " & _
                      "where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS [Free Out] From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC

                ' All items go to FillRowData with the grouping name "Item"; a single item is
                ' loaded from the SQL above through LoadStock, with two comma separated number
                ' lists handed on as they are.
                If cboItem.Text = "<ALL>" Then
                    rep.MdiParent = frmMain
                    rep.Show()
                    rep.Activate()
                    rep.FillRowData("Item", gp, FromTime, ToTime, CInt(DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value))
                Else
                    rep.MdiParent = frmMain
                    rep.Show()
                    rep.Activate()
                    rep.LoadStock(sql, gp, "1", "2,3,4,5,6,7,8,9")
                End If

                'Manufacturer Wise Stock Reports
            Case "StockMnf"
                ' Manufacturer entries are ValueDescriptionPair objects like categories, so the
                ' same Text test guards the cast.
                If cboMnf.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Manufacturer Wise [<ALL>] FROM [" & dtpFrom.Text & "] TO [" & dtpTo.Text & "]"
                Else
                    tp = "  AND [tblItemMaster].[MnfID]= " & DirectCast(cboMnf.SelectedItem, ValueDescriptionPair).Value
                    gp = "Stock Report - Manufacturer Wise [" & cboMnf.Text & "] FROM [" & dtpFrom.Text & "] TO [" & dtpTo.Text & "]"
                End If
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' Balance here is QtyIN minus QtyOut only, while the category and item queries
                ' also add FreeQtyIn minus FreeQtyOut.
                sql = "SELECT DISTINCT [tblItemMaster].[Mnf] AS Manufacturer,(select SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ")AS Balance," & _
                       "(select SUM(tblStockHistory.QtyIN)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='OpeningStock' OR VchType='Opening' OR VchDate < '" & FromTime.ToString("s") & "') " & tp & strCC & ") AS Opening," & _
                       "(select SUM(tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='Sales' or VchType='PettySales' or VchType='POS') AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ") AS Sales," & _
                       "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='Purchase' OR VchType='LocalPurchase') AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ")AS Purchase,(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster " & _
                       "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND VchType='SalesReturn' AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ")AS [Sales Return],(select SUM(tblStockHistory.QtyOut)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID " & _
                       "AND  VchType='PurchaseReturn' AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ")AS [Purch.Return],(select SUM(tblStockHistory.FreeQtyIn)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ")AS [Free In],(select SUM(tblStockHistory.FreeQtyOut)  " & _
                       "From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC & ")AS [Free Out] From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & tp & strCC

                ' Mirrors the category case: FillRowData with "Mnf" for all manufacturers,
                ' FillGroupData with the manufacturer id for one.
                If cboMnf.Text = "<ALL>" Then
                    rep.MdiParent = frmMain
                    rep.Show()
                    rep.Activate()
                    rep.FillRowData("Mnf", gp, FromTime, ToTime, CInt(DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value))

                Else
                    rep.MdiParent = frmMain
                    rep.Show()
                    rep.Activate()
                    rep.FillGroupData(CInt(DirectCast(cboMnf.SelectedItem, ValueDescriptionPair).Value), "Mnf", gp, FromTime, ToTime, CInt(DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value))
                End If
                'Category Wise Stock Value Reports
            Case "StockValueCategory"
                ' strPR names the rate column used for Unit Cost and Value; it stays PRate unless
                ' the selector text is exactly "C.Rate", "S.Rate" or "MRP".
                Dim strPR As String = "[tblStockHistory].[PRate]"
                If cboStockValue.Text = "C.Rate" Then strPR = "tblStockHistory.[CRate]"
                If cboStockValue.Text = "S.Rate" Then strPR = "tblStockHistory.[SRate]"
                If cboStockValue.Text = "MRP" Then strPR = "tblStockHistory.[MRP]"
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                If cboCategory.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Value Report - Category Wise [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    ' Qty is net inward minus outward inside the range, and Value multiplies it by
                    ' the plain average of the rate over the matching history rows. Example: rows
                    ' of in 10 at rate 5 and out 4 at rate 7 give Qty 6, Unit Cost 6 and Value 36.
                    ' Unit is grouped but not shown, so one item name carrying two units produces
                    ' two rows.
                    sql = "SELECT DISTINCT [tblItemMaster].[Category],[tblItemMaster].[ItemName] AS [Item Name],SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS Qty,AVG(" & strPR & ") AS [Unit Cost],(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG(" & strPR & ")) AS Value " & _
                          "FROM [tblItemMaster],[tblStockHistory],[tblCategories] WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] AND [tblItemMaster].[CategoryID]=[tblCategories].[CategoryID] " & tp & strCC & " AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' GROUP BY [tblItemMaster].[Category],[tblItemMaster].[ItemName],[tblItemMaster].[Unit] ORDER BY [tblItemMaster].[Category],[tblItemMaster].[ItemName]"
                    rep.MdiParent = frmMain
                    rep.Show()
                    rep.Activate()
                    rep.LoadStock(sql, gp, "1,2", "2,4")
                Else
                    ' The filter is put on tblCategories.CategoryID, which is why this query joins
                    ' tblCategories.
                    tp = " AND [tblCategories].[CategoryID] = " & DirectCast(cboCategory.SelectedItem, ValueDescriptionPair).Value
                    ' The start date in this title comes from FromTime.ToShortDateString, which
                    ' follows the client's short date format, while the end date is the picker's
                    ' text.
                    gp = "Stock Value Report - Category Wise From [" & FromTime.ToShortDateString & "] To [" & dtpTo.Text & "]"
                    sql = "SELECT DISTINCT  [tblItemMaster].[ItemName] AS [Item Name],SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS [Qty],AVG(" & strPR & ") AS [Unit Cost],(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG(" & strPR & ")) AS Value FROM [tblItemMaster],[tblStockHistory],[tblCategories] WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] " & _
                          "AND [tblItemMaster].[CategoryID]=tblCategories.CategoryID " & tp & strCC & " AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' GROUP BY [tblItemMaster].[ItemName],[tblItemMaster].[Unit] ORDER BY [tblItemMaster].[ItemName]"
                    rep.MdiParent = frmMain
                    rep.Show()
                    rep.Activate()
                    rep.LoadStock(sql, gp, "1", "2,4")
                End If
                'Item Wise Stock Value Reports
            Case "StockValueItem"
                If cboItem.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Item Wise [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                Else
                    ' One query serves both the all and single item cases; only tp differs.
                    tp = " AND tblItemMaster.ItemID = " & DirectCast(cboItem.SelectedItem, KeyValuePair(Of String, String)).Key
                    gp = "Stock Report - Item Wise From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                End If
                Dim strPR As String = "[tblStockHistory].[PRate]"
                If cboStockValue.Text = "C.Rate" Then strPR = "tblStockHistory.[CRate]"
                If cboStockValue.Text = "S.Rate" Then strPR = "tblStockHistory.[SRate]"
                If cboStockValue.Text = "MRP" Then strPR = "tblStockHistory.[MRP]"
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' Grouping by name, code and unit gives one row per item; Value is net quantity
                ' times the average rate, as in the category report.
                sql = "SELECT DISTINCT [tblItemMaster].[ItemName] AS [Item Name],tblItemMaster.ItemCode AS [Item Code],SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS [Qty],[tblItemMaster].[Unit],AVG(" & strPR & ") AS Cost,(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG(" & strPR & ")) AS Value  FROM tblItemMaster,tblStockHistory WHERE " & _
                      "tblStockHistory.ItemID=tblItemMaster.ItemID " & tp & strCC & " AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' GROUP BY tblItemMaster.[ItemName],tblItemMaster.[ItemCode],[tblItemMaster].[Unit]"
                rep.MdiParent = frmMain
                rep.Show()
                rep.Activate()
                rep.LoadStock(sql, gp, "1,2", "3,5")

                'Manufacturer Wise Stock Value Reports
            Case "StockValueMnf"
                ' Same rate choice as above, written with bracketed column names.
                Dim strPR As String = "[tblStockHistory].[PRate]"
                If cboStockValue.Text = "C.Rate" Then strPR = "[tblStockHistory].[CRate]"
                If cboStockValue.Text = "S.Rate" Then strPR = "[tblStockHistory].[SRate]"
                If cboStockValue.Text = "MRP" Then strPR = "[tblStockHistory].[MRP]"
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                If cboMnf.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Manufacturer Wise [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    ' tblMnf is joined to show the manufacturer name, so items whose MnfID has no
                    ' tblMnf row are left out.
                    sql = "SELECT DISTINCT [tblMnf].[Mnf] AS [Manufacturer],[tblItemMaster].[ItemName] AS [Item Name],SUM([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) AS [Qty],[tblItemMaster].[Unit],AVG(" & strPR & ") AS [Unit Cost],(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG(" & strPR & ")) AS Value " & _
                          "FROM tblMnf,tblItemMaster,tblStockHistory  WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] AND tblItemMaster.MnfID=tblMnf.MnfID " & tp & strCC & " AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' " & _
                          "GROUP BY [tblMnf].[Mnf],[tblItemMaster].[ItemName],[tblItemMaster].[Unit] ORDER BY [tblMnf].[Mnf],[tblItemMaster].[ItemName]"
                    rep.MdiParent = frmMain
                    rep.Show()
                    rep.Activate()
                    rep.LoadStock(sql, gp, "1,2", "2,4")
                Else
                    tp = " AND tblMnf.MnfID = " & DirectCast(cboMnf.SelectedItem, ValueDescriptionPair).Value
                    gp = "Stock Report - Manufacturer Wise From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    ' With one manufacturer chosen, the manufacturer column is dropped and rows
                    ' are ordered by item name only.
                    sql = "SELECT DISTINCT [tblItemMaster].[ItemName] AS [Item Name],SUM([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) AS Qty,[tblItemMaster].[Unit],AVG(" & strPR & ") AS [Unit Cost],(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG(" & strPR & ")) AS Value FROM tblMnf,tblItemMaster,tblStockHistory  WHERE tblStockHistory.ItemID=tblItemMaster.ItemID AND tblItemMaster.MnfID=tblMnf.MnfID " & tp & strCC & " AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' GROUP BY [tblItemMaster].[ItemName],[tblItemMaster].[Unit] ORDER BY [tblItemMaster].[ItemName]"
                    rep.MdiParent = frmMain
                    rep.Show()
                    rep.Activate()
                    rep.LoadStock(sql, gp, "1", "2,4")
                End If
                'Batch Code Wise Stock Value Reports
            Case "StockValueBatchCode"
                ' Item selection works as in the item value report; the difference is the batch
                ' grouping in the query.
                If cboItem.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Item Wise [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                Else
                    tp = " AND tblItemMaster.ItemID = " & DirectCast(cboItem.SelectedItem, KeyValuePair(Of String, String)).Key
                    gp = "Stock Report - Item Wise From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                End If
                Dim strPR As String = "[tblStockHistory].[PRate]"
                If cboStockValue.Text = "C.Rate" Then strPR = "tblStockHistory.[CRate]"
                If cboStockValue.Text = "S.Rate" Then strPR = "tblStockHistory.[SRate]"
                If cboStockValue.Text = "MRP" Then strPR = "tblStockHistory.[MRP]"
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' No DISTINCT here; BatchCode is part of the GROUP BY, so each item yields one row
                ' per batch with that batch's net quantity and average rate.
                sql = "SELECT  [tblItemMaster].[ItemName] AS [Item Name],[tblItemMaster].[ItemCode] AS [Item Code],[tblStockHistory].[BatchCode],SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS Qty,[tblItemMaster].[Unit],AVG(" & strPR & ") AS Cost,(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG(" & strPR & ")) AS Value " & _
                      " FROM tblItemMaster,tblStockHistory WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] " & tp & strCC & " AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' GROUP BY [tblItemMaster].[ItemName],[tblItemMaster].[ItemCode],[tblStockHistory].[BatchCode],[tblItemMaster].[Unit]"
                rep.MdiParent = frmMain
                rep.Show()
                rep.Activate()
                rep.LoadStock(sql, gp, "1,2", "3,5")
            ' This report filters on expiry date, not on voucher date.
            Case "StockValueExpiry"
                If cboItem.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Item Wise [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                Else
                    tp = " AND tblItemMaster.ItemID= " & DirectCast(cboItem.SelectedItem, KeyValuePair(Of String, String)).Key
                    gp = "Stock Report - Item Wise From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                End If
                Dim strPR As String = "[tblStockHistory].[PRate]"
                If cboStockValue.Text = "C.Rate" Then strPR = "tblStockHistory.[CRate]"
                If cboStockValue.Text = "S.Rate" Then strPR = "tblStockHistory.[SRate]"
                If cboStockValue.Text = "MRP" Then strPR = "tblStockHistory.[MRP]"
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' ExpDate is read with style 105 (dd-mm-yyyy), turned into a 10-character style
                ' 101 string and cast back to DATETIME, which drops any time part; the picker
                ' dates are formatted dd-MM-yyyy to match style 105, so both ends of the range are
                ' whole days and included. FromTime and ToTime play no part, and every ExpDate
                ' value in the matched rows must convert under style 105 for the statement to run.
                sql = "SELECT [tblItemMaster].[ItemName] AS [Item Name],[tblItemMaster].[ItemCode] AS [Item Code],[tblStockHistory].[BatchCode],[tblStockHistory].[ExpDate],SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS Qty,[tblItemMaster].[Unit],AVG(" & strPR & ") AS Cost," & _
                      "(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG(" & strPR & ")) AS Value FROM [tblItemMaster],[tblStockHistory] WHERE " & _
                      "[tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] " & tp & strCC & " AND CAST(CONVERT(CHAR(10), CONVERT(DATETIME , ExpDate, 105), 101) AS DATETIME) " & _
                      " BETWEEN CAST(CONVERT(CHAR(10), CONVERT(DATETIME, '" & dtpFrom.Value.ToString("dd-MM-yyyy") & "', 105), 101) AS DATETIME) AND CAST(CONVERT(CHAR(10), CONVERT(DATETIME, '" & dtpTo.Value.ToString("dd-MM-yyyy") & "', 105), 101) AS DATETIME) " & _
                       "GROUP BY [tblItemMaster].[ItemName],[tblItemMaster].[ItemCode],[tblStockHistory].[BatchCode],[tblStockHistory].[ExpDate],[tblItemMaster].[Unit]"
                ' In this branch LoadStock runs before the window is given its MDI parent and
                ' shown, while the other branches show the window first.
                rep.LoadStock(sql, gp, "1,2", "3,5")
                rep.MdiParent = frmMain
                rep.Show()
                rep.Activate()
                'Serial No Wise Stock Value Reports
            Case "StockValueSerialNo"
                If cboItem.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Item Wise [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                Else
                    tp = " AND tblItemMaster.ItemID = " & DirectCast(cboItem.SelectedItem, KeyValuePair(Of String, String)).Key
                    gp = "Stock Report - Item Wise From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                End If
                Dim strPR As String = "[tblStockHistory].[PRate]"
                If cboStockValue.Text = "C.Rate" Then strPR = "tblStockHistory.[CRate]"
                If cboStockValue.Text = "S.Rate" Then strPR = "tblStockHistory.[SRate]"
                If cboStockValue.Text = "MRP" Then strPR = "tblStockHistory.[MRP]"
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' SerialNo is part of the GROUP BY, so each serial number gets its own row with
                ' its net quantity and average rate.
                sql = "SELECT  [tblItemMaster].[ItemName] AS [Item Name],[tblItemMaster].[ItemCode] AS [Item Code],[tblStockHistory].[SerialNo] AS [Serial No],SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS Qty,[tblItemMaster].[Unit],AVG(" & strPR & ") AS Cost,(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG(" & strPR & ")) AS Value " & _
                      " FROM tblItemMaster,tblStockHistory WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] " & tp & strCC & " AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' GROUP BY [tblItemMaster].[ItemName],[tblItemMaster].[ItemCode],[tblStockHistory].[SerialNo],[tblItemMaster].[Unit]"
                rep.MdiParent = frmMain
                rep.Show()
                rep.Activate()
                rep.LoadStock(sql, gp, "1,2", "3,5")
            ' Item selection works as in the item reports; the rate selector is hidden for this
            ' node.
            Case "FastMovingItems"
                If cboItem.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Fast Moving Items [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                Else
                    tp = " AND tblItemMaster.ItemID= " & DirectCast(cboItem.SelectedItem, KeyValuePair(Of String, String)).Key
                    gp = "Stock Report - Fast Moving Items From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                End If
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' Qty is total QtyOut inside the range, sorted highest first; SOH is net inward
                ' minus outward inside the range, not over all history. Rate always averages
                ' SRate, and items with no history row in the range do not appear because of the
                ' inner join.
                sql = "SELECT DISTINCT [tblItemMaster].[ItemName] AS [Item Name],[tblItemMaster].[ItemCode] AS [Item Code],[tblItemMaster].[Mnf] AS [Manufacturer],SUM(tblStockHistory.QtyOut) AS [Qty],AVG([tblStockHistory].[SRate]) AS [Rate],SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS SOH " & _
                      " FROM [tblItemMaster],[tblStockHistory] WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] " & tp & strCC & " AND [VchDate] BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' GROUP BY [tblItemMaster].[ItemName],[tblItemMaster].[ItemCode],[tblItemMaster].[Mnf] ORDER BY SUM(tblStockHistory.QtyOut) DESC"
                rep.MdiParent = frmMain
                rep.Show()
                rep.Activate()
                rep.LoadStock(sql, gp, "1,2,3", "3,5")
            ' Item selection works as in the fast moving report.
            Case "SlowMovingItems"
                If cboItem.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Slow Moving Items [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                Else
                    tp = " AND tblItemMaster.ItemID= " & DirectCast(cboItem.SelectedItem, KeyValuePair(Of String, String)).Key
                    gp = "Stock Report - Slow Moving Items From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                End If
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' Same columns as the fast moving report, but sorted by total QtyOut ascending, so
                ' the items with the least outward movement in the range come first.
                sql = "SELECT DISTINCT [tblItemMaster].[ItemName] AS [Item Name],[tblItemMaster].[ItemCode] AS [Item Code],[tblItemMaster].[Mnf] AS [Manufacturer],SUM(tblStockHistory.QtyOut) AS [Qty],AVG([tblStockHistory].[SRate]) AS Rate,SUM([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) AS [SOH] " & _
                      "FROM [tblItemMaster],[tblStockHistory] WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] " & tp & strCC & " AND VchDate BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' GROUP BY tblItemMaster.[ItemName],tblItemMaster.[ItemCode],[tblItemMaster].[Mnf] ORDER BY SUM(tblStockHistory.QtyOut)"
                rep.MdiParent = frmMain
                rep.Show()
                rep.Activate()
                rep.LoadStock(sql, gp, "1,2,3", "3,5")

            ' Item selection works as in the fast moving report.
            Case "NonMovingItems"
                If cboItem.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Non Moving Items [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                Else
                    tp = " AND tblItemMaster.ItemID= " & DirectCast(cboItem.SelectedItem, KeyValuePair(Of String, String)).Key
                    gp = "Stock Report - Non Moving Items From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                End If
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' No outward quantity column here; rows are sorted by net quantity in the range,
                ' largest first, and only items with at least one history row in the range are
                ' listed.
                sql = "SELECT DISTINCT [tblItemMaster].[ItemName] AS [Item Name],[tblItemMaster].[ItemCode] AS [Item Code],[tblItemMaster].[Mnf] AS [Manufacturer],AVG([tblStockHistory].[SRate]) AS [Rate],SUM([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) AS [SOH] " & _
                      " FROM [tblItemMaster],[tblStockHistory] WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] " & tp & strCC & " AND [tblStockHistory].[VchDate] BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' GROUP BY [tblItemMaster].[ItemName],[tblItemMaster].[ItemCode],[tblItemMaster].[Mnf] ORDER BY SUM([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) DESC"
                rep.MdiParent = frmMain
                rep.Show()
                rep.Activate()
                rep.LoadStock(sql, gp, "1,2,3", "3,5")

            ' Filters by manufacturer like the manufacturer reports, using the same Text test
            ' before the cast.
            Case "ReorderLevel"
                If cboMnf.Text = "<ALL>" Then
                    tp = ""
                    gp = "Stock Report - Reorder Level [<ALL>] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                Else
                    tp = " AND [tblItemMaster].[MnfID] = " & DirectCast(cboMnf.SelectedItem, ValueDescriptionPair).Value
                    gp = "Stock Report - Reorder Level [" & cboMnf.Text & "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                End If
                Dim strCC As String = " AND [tblStockHistory].[CostCenterId]=" & DirectCast(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
                ' Only items with ROL above zero are listed. ROL is in the GROUP BY because it is
                ' selected without an aggregate, and SOH is the net quantity inside the range.
                sql = "SELECT DISTINCT [tblItemMaster].[ItemName] AS [Item Name],[tblItemMaster].[ItemCode] AS [Item Code],[tblItemMaster].[Mnf] AS [Manufacturer],[tblItemMaster].[ROL],SUM([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) AS [SOH] FROM [tblItemMaster],[tblStockHistory] " & _
                      "WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] " & tp & strCC & " AND [tblStockHistory].[VchDate] BETWEEN '" & FromTime.ToString("s") & "' AND '" & ToTime.ToString("s") & "' AND [tblItemMaster].[ROL]>0 " & _
                      "GROUP BY [tblItemMaster].[ItemName],[tblItemMaster].[ItemCode],[tblItemMaster].[Mnf],[tblItemMaster].[ROL]"
                rep.MdiParent = frmMain
                rep.Show()
                rep.Activate()
                rep.LoadStock(sql, gp, "1,2,3", "3,5")
        End Select
    End Sub
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub frmStockReports_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centers the form over frmMain, shifted by fixed offsets. Example: frmMain 1000 wide and
        ' this form 400 wide give Left = 500 - 200 - 7 = 293. It runs on every resize, so the form
        ' moves back after each size change.
        Me.Left = CInt((frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7)
        Me.Top = CInt((frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 42)
    End Sub
    ''' <summary>
    ''' The rate, category, item, manufacturer, tree and date picker KeyDown handlers all pass the
    ''' key event to SetFocus.
    ''' </summary>
    Private Sub cboStockValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboStockValue.KeyDown, cboCategory.KeyDown
        SetFocus(e)
    End Sub
    Private Sub cboItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboItem.KeyDown, cboMnf.KeyDown
        SetFocus(e)
    End Sub
    Private Sub trvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvMain.KeyDown
        SetFocus(e)
    End Sub
    Private Sub dtpFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrom.KeyDown, dtpTo.KeyDown
        SetFocus(e)
    End Sub
    Private Sub bw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        ' DoWork runs on a thread pool thread, but AccessControl immediately hands its work back
        ' to the UI thread.
        AccessControl()
    End Sub
    Private Sub AccessControl()
        ' On the worker thread InvokeRequired is True, and Invoke blocks the worker until the UI
        ' thread has run this method again with InvokeRequired False. An exception in the Else
        ' part is rethrown to the worker and so reaches RunWorkerCompleted as e.Error.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf AccessControl))
        Else
            ' Key "0" is reserved for "<ALL>"; Dictionary.Add throws on a duplicate key, so an
            ' ItemID of 0 or a repeated ItemID in dtIM stops filling at that row.
            Dim dict As New Dictionary(Of String, String)
            dict.Add("0", "<ALL>")
            For Each r As DataRow In dtIM.Rows
                dict.Add(CStr(r("ItemID")), CStr(r("ItemName")))
            Next
            ' A BindingSource over the dictionary exposes KeyValuePair(Of String, String) items,
            ' which is why btnShow_Click casts cboItem's selection to that type; DisplayMember
            ' shows the item name.
            Me.cboItem.DataSource = New BindingSource(dict, Nothing)
            Me.cboItem.DisplayMember = "Value"
            Me.cboItem.ValueMember = "Key"
            Me.cboItem.SelectedIndex = 0
            ' Items.Insert throws on a combo that has a DataSource, so these two lists rely on
            ' FillItemData with False adding their ValueDescriptionPair entries straight to Items;
            ' "<ALL>" is added afterwards as a plain string at index 0.
            FillItemData(cboCategory, "SELECT [CategoryID],[Category],[Description] FROM [tblCategories]", False)
            Me.cboCategory.Items.Insert(0, "<ALL>")
            Me.cboCategory.SelectedIndex = 0
            FillItemData(cboMnf, "SELECT [MnfID],[Mnf] FROM [tblMnf]", False)
            Me.cboMnf.Items.Insert(0, "<ALL>")
            Me.cboMnf.SelectedIndex = 0
            ' Selects the first rate entry; any text other than "C.Rate", "S.Rate" or "MRP" makes
            ' the value reports use PRate.
            Me.cboStockValue.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Raised on the thread that called RunWorkerAsync, so the message box is shown from the form's
    ''' own thread.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        Try
            ' e.Error is Nothing when DoWork succeeds. When DoWork fails, its message is shown
            ' to the user.
            If e.Error IsNot Nothing Then
                MsgBox(e.Error.Message, MsgBoxStyle.Information)
            End If
        Catch
        End Try
    End Sub
End Class
