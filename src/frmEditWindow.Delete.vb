' Handles the toolbar Delete button for a form whose tree picks a kind of master record or voucher
' and whose grid lists those records. The grid holds the record ID in column 1 and, for vouchers,
' the voucher number in column 2. The handler reads the active grid row, asks the user to confirm,
' then branches on the selected tree node's Name. Most master records are checked against the
' tables that refer to them and are deleted only when nothing does; vouchers are deleted together
' with their related rows and then logged through obj.Log. All database work goes through the
' shared obj helper as concatenated SQL text. FillGrid reloads the list after a branch that
' reached its delete step, and any exception ends in a message box.
Partial Public Class frmEditWindow
    Inherits Form

#Region "Toolstrip"
    ''' <summary>
    ''' Every branch takes its IDs from the active grid row, so the row selected when the button is
    ''' clicked decides what is removed. ShowGrid, set inside the branches, decides whether the grid
    ''' is reloaded at the end.
    ''' </summary>
    Private Sub DeleteToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles DeleteToolStripButton.Click
        Try
            Dim IsDelete As Boolean
            ' A grid with fewer than three rows ends the handler before any prompt or query is
            ' made.
            If grd.Rows < 3 Then Exit Sub
            ' Val reads the leading number in the column 1 text, and the result is narrowed to
            ' Integer. For example, "42" gives 42, "17abc" gives 17, and empty or non-numeric text
            ' gives 0.
            Dim InvId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
            ' A zero ID stops here, so a row without a numeric ID never reaches the confirmation
            ' or any DELETE.
            If InvId = 0 Then Exit Sub
            Dim Reply As Integer
            ' The confirmation comes before the per-case permission check, so the user is asked
            ' even when CheckPermission later refuses.
            Reply = MsgBox("Are you sure want to delete", vbQuestion + vbYesNo)
            If Reply = vbNo Then Exit Sub
            ' ShowGrid becomes True only in branches that reached their delete step (or, for POS
            ' and KOT, whose batch returned True). It drives the FillGrid call after the Select.
            Dim ShowGrid As Boolean
            ' IsRefExist gathers the results of all reference checks in a master-record case. It
            ' only ever moves from False to True, so one hit is enough to block the delete.
            Dim IsRefExist As Boolean
            ' CommandText collects newline-separated statements for the two branches that send a
            ' single batch to SQLBulkQuery.
            Dim CommandText As String = ""
            Dim Query As String = ""

            ' The selected tree node's Name picks the record kind. If no node is selected, reading
            ' Name throws and the outer Catch shows the exception message.
            Select Case trvMain.SelectedNode.Name
                Case "Category"
                    ' Each case starts with CheckPermission, using a key for its record kind and
                    ' the value 3. A False result leaves without deleting or refreshing.
                    If CheckPermission("Category", 3, True) = False Then Exit Sub
                    ' isDuplicate over a COUNT(*) query serves as the reference test. A True
                    ' result means item master rows still point at this category, which blocks the
                    ' delete.
                    If obj.isDuplicate("SELECT count(*) FROM [tblItemMaster] WHERE [CategoryID]=" & InvId) Then
                        IsRefExist = True
                    End If
                    ' The delete runs only when no reference check fired. Otherwise the user gets
                    ' a message and ShowGrid stays False, so the grid is not reloaded.
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblCategories] WHERE [CategoryID]=" & InvId
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If
                Case "Manufacturer"
                    If CheckPermission("Manufacturer", 3, True) = False Then Exit Sub
                    ' MnfId is read again from column 1, the same cell that produced InvId, so
                    ' both hold the same value.
                    Dim MnfId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If obj.isDuplicate("SELECT count(*) FROM [tblItemMaster] WHERE [MnfID]=" & MnfId) Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblMnf] WHERE [MnfID]=" & MnfId
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If
                Case "Item"
                    If CheckPermission("Item", 3, True) = False Then Exit Sub

                    Dim ItemId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' All four checks run even after an earlier one has fired. For example, no
                    ' stock history but two sales detail rows makes IsRefExist True at the second
                    ' check, and the later checks cannot reset it.
                    If obj.isDuplicate("SELECT count(*) FROM [tblStockHistory] WHERE [ItemId]=" & ItemId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblSalesDetails] WHERE [ItemId]=" & ItemId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblStockJournalDetails] WHERE [ItemId]=" & ItemId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblPurchaseDetails] WHERE [ItemId]=" & ItemId) Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        ' The item row is removed from tblItemMaster by ItemID only after all four
                        ' voucher tables showed no use of it.
                        Query = "DELETE FROM [tblItemMaster] WHERE [ItemID]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers.you can deactivate this item", MsgBoxStyle.Information)
                    End If
                Case "Subcategory"
                    If CheckPermission("Subcategory", 3, True) = False Then Exit Sub

                    Dim SubcategoryId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' Subcategory has no reference check, so its row is deleted directly once
                    ' permission is granted.
                    Query = "DELETE FROM [tblSubcategory] WHERE [SubcategoryID]=" & SubcategoryId
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    ShowGrid = True
                Case "Table"
                    If CheckPermission("Table", 3, True) = False Then Exit Sub

                    Dim TableId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' A dining table is blocked while any tblOrder row carries its TableId.
                    If obj.isDuplicate("SELECT Count(*) FROM [tblOrder] WHERE [TableId]=" & TableId) Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblTable] WHERE [TableID]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If
                Case "AccountGroup"
                    If CheckPermission("AccountGroup", 3, True) = False Then Exit Sub
                    Dim GroupId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' An account group is blocked while any ledger row is assigned to it through
                    ' AccountGroupID.
                    If obj.isDuplicate("SELECT count(*) FROM [tblLedger] WHERE [AccountGroupID]=" & GroupId) Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblAccountGroup] WHERE [AccountGroupID]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If
                Case "Ledger"
                    If CheckPermission("Ledger", 3, True) = False Then Exit Sub

                    Dim LedgerId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' Ledger checks four tables: sales, stock journal and purchase through
                    ' LedgerId, and accounts rows through DrLID.
                    If obj.isDuplicate("SELECT count(*) FROM [tblSales] WHERE [LedgerId]=" & LedgerId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblStockJournal] WHERE [LedgerId]=" & LedgerId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblPurchase] WHERE [LedgerId]=" & LedgerId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblAccounts] WHERE [DrLID]=" & LedgerId) Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblLedger] WHERE [LedgerId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                        ' LMRowsRemove runs only when ExecuteQuery returns something other than 0.
                        ' The Customer and Supplier branches, which delete from the same
                        ' tblLedger, make no such call.
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True Else LMRowsRemove(LedgerId)
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If
                Case "Customer"
                    If CheckPermission("Customer", 3, True) = False Then Exit Sub

                    Dim LedgerId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' Customer deletes from tblLedger like Ledger does, but checks only sales,
                    ' stock journal and accounts, leaving tblPurchase out.
                    If obj.isDuplicate("SELECT count(*) FROM [tblSales] WHERE [LedgerId]=" & LedgerId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblStockJournal] WHERE [LedgerId]=" & LedgerId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblAccounts] WHERE [DrLID]=" & LedgerId) Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblLedger] WHERE [LedgerId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If
                Case "Supplier"
                    If CheckPermission("Supplier", 3, True) = False Then Exit Sub

                    Dim LedgerId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' Supplier runs the same three checks as Customer, against the same tables and
                    ' columns.
                    If obj.isDuplicate("SELECT count(*) FROM [tblSales] WHERE [LedgerId]=" & LedgerId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblStockJournal] WHERE [LedgerId]=" & LedgerId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblAccounts] WHERE [DrLID]=" & LedgerId) Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblLedger] WHERE [LedgerId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If
                Case "Salesman"
                    If CheckPermission("Salesman", 3, True) = False Then Exit Sub

                    Dim SalesmanId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' A salesman is blocked by any sales, purchase, stock journal or accounts row
                    ' carrying its SalesManId. Its own row is removed from tblEmployeeMaster by
                    ' EmpID.
                    If obj.isDuplicate("SELECT count(*) FROM [tblSales] WHERE [SalesManId]=" & SalesmanId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblPurchase] WHERE [SalesManId]=" & SalesmanId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblStockJournal] WHERE [SalesManId]=" & SalesmanId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblAccounts] WHERE [SalesManId]=" & SalesmanId) Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblEmployeeMaster] WHERE [EmpID]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If
                Case "CostCenter"
                    If CheckPermission("CostCenter", 3, True) = False Then Exit Sub

                    Dim CostCenterId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' A cost centre is checked in stock history, sales, stock journal and
                    ' purchase, but not in tblAccounts.
                    If obj.isDuplicate("SELECT count(*) FROM [tblStockHistory] WHERE [CostCenterId]=" & CostCenterId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblSales] WHERE [CostCenterId]=" & CostCenterId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblStockJournal] WHERE [CostCenterId]=" & CostCenterId) Then
                        IsRefExist = True
                    End If
                    If obj.isDuplicate("SELECT count(*) FROM [tblPurchase] WHERE [CostCenterId]=" & CostCenterId) Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblCostCenter] WHERE [CostCenterId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If
                Case "Modifiers"
                    If CheckPermission("Modifiers", 3, True) = False Then Exit Sub

                    ' Modifiers, like Subcategory, are deleted without any reference check.
                    Query = "DELETE FROM [tblModifier] WHERE [ModifierId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    ShowGrid = True
                Case "RecipeManager"
                    If CheckPermission("RecipeManager", 3, True) = False Then Exit Sub

                    Dim PackID As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)

                    ' The pack header goes first and its tblPackDetails rows second, each in its
                    ' own call. If the second call throws, the header is already gone when the
                    ' outer Catch runs.
                    Query = "DELETE FROM [tblPack] WHERE [PackId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblPackDetails] WHERE [PackId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    ShowGrid = True
                Case "Counter"
                    If CheckPermission("Counter", 3, True) = False Then Exit Sub

                    Dim CounterId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' A counter is blocked while any sale records its CounterId.
                    If obj.isDuplicate("SELECT Count(*) FROM [tblSales] WHERE [CounterId]=" & CounterId) Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblCounter] WHERE [CounterID]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                        If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If

                Case "FoodDeliveryService"
                    ' This case checks permission under the key "FDS" rather than the tree node
                    ' name.
                    If CheckPermission("FDS", 3, True) = False Then Exit Sub

                    Dim FdsId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' Sales rows do not hold FdsId, so the subquery looks up this service's FDS
                    ' value in tblFDS and counts sales carrying that value. This check has to run
                    ' before the tblFDS row is deleted, because the lookup depends on that row.
                    If obj.isDuplicate("SELECT Count(*) FROM [tblSales] WHERE [FDS]=(SELECT [FDS] FROM [tblFDS] WHERE [FdsId]=" & FdsId & ")") Then
                        IsRefExist = True
                    End If
                    If IsRefExist = False Then
                        Query = "DELETE FROM [tblFDS] WHERE [FdsId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                        If obj.ExecuteQuery(Query) = 0 Then IsDelete = True
                        ShowGrid = True
                    Else
                        MsgBox("You Can't Delete this Item,which associated some vouchers", vbInformation)
                    End If

                Case "Sales"
                    If CheckPermission("Sales", 3, True) = False Then Exit Sub
                    ' Voucher cases read the voucher number from column 2 before deleting, and use
                    ' it only in the log entry.
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' GetID reads the RefId of the sale being deleted. A non-zero value names
                    ' another tblSales row by its InvId.
                    Dim RefId As Integer = obj.GetID("SELECT [RefId] FROM [tblSales] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                    If RefId <> 0 Then
                        ' The referenced row's Processed flag is set back to 'False' while the
                        ' link can still be read from the row about to be removed. A RefId of 0
                        ' skips this update.
                        obj.ExecuteQuery("UPDATE [tblSales] SET [Processed] = 'False' WHERE [InvId]=" & RefId)
                    End If
                    ' The header, the lines, the stock history and the accounts entries are
                    ' removed by four independent calls. If one of them throws, the earlier
                    ' deletes stay applied and the outer Catch reports the error.
                    Query = "DELETE FROM [tblSales] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblSalesDetails] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    ' The VchType and TrType filters limit the delete to rows written by this
                    ' voucher kind. Other kinds store rows in the same tables keyed by their own
                    ' IDs, and those IDs can equal this one.
                    obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='Sales' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                    obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='Sales' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                    ' The log entry is written only after all four statements have run.
                    obj.Log("DELETE", "Sales  VchNo: " & VchNo)
                    ShowGrid = True
                Case "PettySales"
                    If CheckPermission("PettySales", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' PettySales repeats the Sales steps, including the RefId reset, with
                    ' 'PettySales' as the stock history and accounts tag.
                    Dim RefId As Integer = obj.GetID("SELECT [RefId] FROM [tblSales] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                    If RefId <> 0 Then
                        obj.ExecuteQuery("UPDATE [tblSales] SET [Processed] = 'False' WHERE [InvId]=" & RefId)
                    End If
                    Query = "DELETE FROM [tblSales] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblSalesDetails] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='PettySales' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                    obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='PettySales' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                    obj.Log("DELETE", "PettySales  VchNo: " & VchNo)
                    ShowGrid = True

                Case "POS"
                    If CheckPermission("POS", 3, True) = False Then Exit Sub

                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' POS builds its four deletes from InvId, parsed at the top, into one
                    ' newline-separated text and sends it in a single SQLBulkQuery call. Unlike
                    ' Sales, it does not reset the Processed flag of a referenced sale.
                    Query = "DELETE FROM [tblSales] WHERE [InvId]=" & InvId
                    CommandText = CommandText & Query & vbNewLine
                    Query = "DELETE FROM [tblSalesDetails] WHERE [InvId]=" & InvId
                    CommandText = CommandText & Query & vbNewLine
                    Query = "DELETE FROM [tblStockHistory] WHERE [VchType]='POS' AND [RefId]=" & InvId
                    CommandText = CommandText & Query & vbNewLine
                    Query = "DELETE FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & InvId
                    CommandText = CommandText & Query & vbNewLine
                    ' Only a True result from SQLBulkQuery logs the delete and sets ShowGrid. With
                    ' False, the grid stays as it was and no message is shown.
                    Dim Val As Boolean = obj.SQLBulkQuery(CommandText)
                    If Val = True Then
                        obj.Log("DELETE", "POS  VchNo: " & VchNo)
                        ShowGrid = True
                    End If
                Case "PettyPOS"
                    If CheckPermission("PettyPOS", 3, True) = False Then Exit Sub

                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' PettyPOS uses the separate-call pattern of Sales, including the RefId reset,
                    ' with the 'PettyPOS' tag.
                    Dim RefId As Integer = obj.GetID("SELECT [RefId] FROM [tblSales] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                    If RefId <> 0 Then
                        obj.ExecuteQuery("UPDATE [tblSales] SET [Processed] = 'False' WHERE [InvId]=" & RefId)
                    End If
                    Query = "DELETE FROM [tblSales] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblSalesDetails] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='PettyPOS' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                    obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='PettyPOS' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))

                    obj.Log("DELETE", "PettyPOS  VchNo: " & VchNo)
                    ShowGrid = True

                Case "KOT"
                    If CheckPermission("KOT", 3, True) = False Then Exit Sub

                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' KOT removes the order and its order lines in one batch keyed by OrderId. As
                    ' with POS, logging and the refresh wait for a True batch result.
                    Query = "DELETE FROM [tblOrder] WHERE [OrderId]=" & InvId
                    CommandText = CommandText & Query & vbNewLine
                    Query = "DELETE FROM [tblOrderDetails] WHERE [OrderId]=" & InvId
                    CommandText = CommandText & Query & vbNewLine
                    Dim Val As Boolean = obj.SQLBulkQuery(CommandText)
                    If Val = True Then
                        obj.Log("DELETE", "KOT  VchNo: " & VchNo)
                        ShowGrid = True
                    End If

                Case "Quotation"
                    If CheckPermission("Quotation", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' A quotation is stored in tblSales and tblSalesDetails, but this branch
                    ' deletes no stock history or accounts rows and does no RefId reset.
                    Query = "DELETE FROM [tblSales] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblSalesDetails] WHERE [InvId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "Quotation  VchNo: " & VchNo)
                    ShowGrid = True
                Case "SalesReturn"
                    If CheckPermission("SalesReturn", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' Sales returns are keyed by VchId alone in the stock journal tables, while
                    ' their stock history and accounts rows are also filtered by the 'SalesReturn'
                    ' tag.
                    Query = "DELETE FROM [tblStockJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblStockJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblStockHistory] WHERE [VchType]='SalesReturn' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccounts] WHERE [TrType]='SalesReturn' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "SalesReturn  VchNo: " & VchNo)
                    ShowGrid = True
                Case "Purchase"
                    If CheckPermission("Purchase", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' Purchase deletes its header and lines from the purchase tables by VchId,
                    ' then its stock history and accounts rows tagged 'Purchase'.
                    Query = "DELETE FROM [tblPurchase] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblPurchaseDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblStockHistory] WHERE [VchType]='Purchase' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccounts] WHERE [TrType]='Purchase' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "Purchase  VchNo: " & VchNo)
                    ShowGrid = True
                Case "PurchaseReturn"
                    If CheckPermission("PurchaseReturn", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' PurchaseReturn shares tblStockJournal and tblStockJournalDetails with
                    ' SalesReturn, OpeningStock and PhysicalStock. Those rows are deleted by VchId
                    ' alone; only the tag on stock history and accounts differs.
                    Query = "DELETE FROM [tblStockJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblStockJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblStockHistory] WHERE [VchType]='PurchaseReturn' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccounts] WHERE [TrType]='PurchaseReturn' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True

                    obj.Log("DELETE", "PurchaseReturn  VchNo: " & VchNo)
                    ShowGrid = True

                Case "OpeningStock"
                    If CheckPermission("OpeningStock", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' Opening stock removes only the journal, its lines and its 'OpeningStock'
                    ' stock history; no accounts rows are deleted.
                    Query = "DELETE FROM [tblStockJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblStockJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblStockHistory] WHERE [VchType]='OpeningStock' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "OpeningStock  VchNo: " & VchNo)
                    ShowGrid = True
                Case "Receipt"
                    If CheckPermission("Receipt", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text

                    Try
                        Dim ReceiptTotalAmt As Double
                        Dim UpdatedAmt As Double
                        Dim bln As Boolean
                        ' Before deleting, the receipt's amount is taken back off the sales it was
                        ' applied to. Those sales are the tblSales rows whose ReceiptId equals
                        ' this voucher's ID.
                        Dim dtReceipt As DataTable = obj.GetDataTable("SELECT [ReceiptAmt] FROM [tblSales] WHERE [ReceiptId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                        ' The loop keeps the ReceiptAmt of the last row returned, and bln records
                        ' that at least one row matched. When no sale matches, the adjustment is
                        ' skipped.
                        For Each Receiptdr As DataRow In dtReceipt.Rows
                            ReceiptTotalAmt = Val(Receiptdr("ReceiptAmt"))
                            bln = True
                        Next
                        If bln = True Then
                            ' The detail Amount is read now, before tblAccountsVoucherDetails is
                            ' deleted below. If this moved after the delete, UpdatedAmt would stay
                            ' 0. When there are several detail rows, the last one read is used.
                            dtReceipt = obj.GetDataTable("SELECT [Amount] FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                            For Each drReceiptRef As DataRow In dtReceipt.Rows
                                UpdatedAmt = Val(drReceiptRef("Amount"))
                            Next

                            ' Every sale with this ReceiptId gets ReceiptAmt set to the stored
                            ' value minus the detail amount. For example, a stored 500 and a
                            ' detail Amount of 200 write back 300.
                            obj.ExecuteQuery("UPDATE [tblSales] SET [ReceiptAmt] =" & ReceiptTotalAmt - UpdatedAmt & " WHERE [ReceiptId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                        End If
                    Catch ex As Exception
                    End Try
                    ' The inner Catch is empty, so the voucher is deleted even when the amount
                    ' adjustment above failed.
                    Query = "DELETE FROM [tblAccountsVoucher] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    ' Accounts rows for the receipt are matched by TrType 'Receipt' together with
                    ' the voucher ID.
                    Query = "DELETE FROM [tblAccounts] WHERE [TrType]='Receipt' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "Receipt  VchNo: " & VchNo)
                    ShowGrid = True
                Case "Payment"
                    If CheckPermission("Payment", 3, True) = False Then Exit Sub

                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text

                    Try
                        Dim PaymentAmt As Double
                        Dim UpdatedAmt As Double
                        Dim bln As Boolean
                        ' Payment mirrors Receipt on the purchase side. PaymentAmt on tblPurchase
                        ' rows whose PaymentId equals this voucher is reduced by the voucher's
                        ' detail Amount before the voucher rows are deleted.
                        Dim dtReceipt As DataTable = obj.GetDataTable("SELECT [PaymentAmt] FROM [tblPurchase] WHERE [PaymentId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                        For Each Paymentdr As DataRow In dtReceipt.Rows
                            PaymentAmt = Val(Paymentdr("PaymentAmt"))
                            bln = True
                        Next
                        If bln = True Then
                            dtReceipt = obj.GetDataTable("SELECT [Amount] FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                            For Each drPaymentRef As DataRow In dtReceipt.Rows
                                UpdatedAmt = Val(drPaymentRef("Amount"))
                            Next

                            ' For example, a PaymentAmt of 1000 with a detail Amount of 400 is
                            ' written back as 600 to every matching purchase.
                            obj.ExecuteQuery("UPDATE [tblPurchase] SET [PaymentAmt] =" & PaymentAmt - UpdatedAmt & " WHERE [PaymentId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text))
                        End If
                    Catch ex As Exception
                    End Try
                    ' These deletes run even if the adjustment threw, because the inner Catch
                    ' swallows the exception.
                    Query = "DELETE FROM [tblAccountsVoucher] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccounts] WHERE [TrType]='Payment' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True

                    obj.Log("DELETE", "Payment  VchNo: " & VchNo)
                    ShowGrid = True
                Case "Journal"
                    If CheckPermission("Journal", 3, True) = False Then Exit Sub

                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' Journal removes its tblJournal header, its details and its accounts entries
                    ' tagged 'Journal'.
                    Query = "DELETE FROM [tblJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccounts] WHERE [TrType]='Journal' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "Journal  VchNo: " & VchNo)
                    ShowGrid = True
                Case "Contra"
                    ' Contra is gated by the Journal permission key and stored in the same journal
                    ' tables. Only the accounts tag 'Contra' and the log text differ.
                    If CheckPermission("Journal", 3, True) = False Then Exit Sub

                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    Query = "DELETE FROM [tblJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccounts] WHERE [TrType]='Contra' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "Contra  VchNo: " & VchNo)
                    ShowGrid = True
                Case "CreditNote"
                    If CheckPermission("CreditNote", 3, True) = False Then Exit Sub

                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' Credit notes use the accounts voucher tables shared with Receipt and
                    ' Payment, but are deleted with no amount adjustment on sales or purchases.
                    Query = "DELETE FROM [tblAccountsVoucher] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccounts] WHERE [TrType]='CreditNote' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "CreditNote  VchNo: " & VchNo)
                    ShowGrid = True
                Case "DebitNote"
                    If CheckPermission("DebitNote", 3, True) = False Then Exit Sub

                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' DebitNote runs the same steps as CreditNote, with the 'DebitNote' accounts
                    ' tag.
                    Query = "DELETE FROM [tblAccountsVoucher] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblAccounts] WHERE [TrType]='DebitNote' AND [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "DebitNote  VchNo: " & VchNo)
                    ShowGrid = True
                Case "PhysicalStock"

                    If CheckPermission("PhysicalStock", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' Physical stock uses the stock journal tables and a 'PhysicalStock' stock
                    ' history tag; no accounts rows are removed.
                    Query = "DELETE FROM [tblStockJournal] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblStockJournalDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblStockHistory] WHERE [VchType]='PhysicalStock' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "PhysicalStock  VchNo: " & VchNo)
                    ShowGrid = True
                Case "Production"

                    If CheckPermission("Production", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' Production removes its rows from tblProduction, tblPurchaseItem and
                    ' tblSalesItem by VchId; no stock history or accounts rows are deleted here.
                    Query = "DELETE FROM [tblProduction] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblPurchaseItem] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    Query = "DELETE FROM [tblSalesItem] WHERE  [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "Production  VchNo: " & VchNo)
                    ShowGrid = True
                Case "StockTransfer"

                    If CheckPermission("StockTransfer", 3, True) = False Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    ' A stock transfer deletes its header, its lines and its stock history rows
                    ' tagged 'StockTransfer', with no accounts rows.
                    Query = "DELETE FROM [tblStockTransfer] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True

                    Query = "DELETE FROM [tblStockTransferDetails] WHERE [VchId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True

                    Query = "DELETE FROM [tblStockHistory] WHERE [VchType]='StockTransfer' AND [RefId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If (obj.ExecuteQuery(Query)) = 0 Then IsDelete = True
                    obj.Log("DELETE", "StockTransfer  VchNo: " & VchNo)
                    ShowGrid = True

                Case Else
                    ' Any other node name ends the handler without a delete, a log entry or a
                    ' refresh.
                    Exit Sub
            End Select
            If ShowGrid = True Then
                ' FillGrid reloads the list so the removed row disappears. Blocked deletes and
                ' failed batches leave ShowGrid False and skip the reload.
                FillGrid()
            End If
        Catch ex As Exception
            ' Any exception from a branch ends here with its message, whether from a missing tree
            ' selection or a failing query. Statements that already ran are not undone.
            MsgBox(ex.Message, vbInformation)
        End Try
    End Sub
#End Region
End Class
