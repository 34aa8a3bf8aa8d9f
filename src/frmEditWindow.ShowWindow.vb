' Opens the record behind the selected grid row in its own editing window, and also fills and
' prints that grid. ShowWindow uses the Name of the node selected in trvMain as the record type.
' It reads the numeric id from column 1 of the grid's active row into the shared RefId field,
' hands that id to the matching form's LoadWindow, and then shows the form. FillData copies the
' first table of a DataSet into the grid starting at column 1, so the first DataSet column is the
' one ShowWindow later reads as the id. The two toolbar handlers pass printing straight to the
' grid.
Partial Public Class frmEditWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every case follows the same order: read the id, stop if it is zero, call LoadWindow with it,
    ''' then show the form, so each form receives the id before it becomes visible. A node name that
    ''' matches no case falls through the Select and nothing opens.
    ''' </summary>
    Public Sub ShowWindow()
        Try
            ' The node's Name, not its display text, selects the case, so changing a node's Name
            ' in the tree cuts its link to the form opened here.
            Select Case trvMain.SelectedNode.Name
                Case "Category"
                    ' Val parses the leading number in the cell text and returns 0 when there is
                    ' none, so "42" and "42abc" both yield 42 and a blank cell yields 0.
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    ' A zero id means the active row holds no usable record, for example the
                    ' unfilled row that FillData leaves at the bottom, so the method returns
                    ' without opening anything.
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    ' Category, Manufacturer and AccountGroup open modally with ShowDialog, which
                    ' blocks here until the dialog closes; they use the form's default instance,
                    ' so the same window object is reloaded on every call.
                    frmCategory.LoadWindow(True, RefId, False, Nothing)
                    frmCategory.ShowDialog()
                    ' This line runs only after the modal dialog has closed, so the grid is
                    ' refilled to reflect edits made there. The non-modal cases below return right
                    ' after Show and do not refill the grid.
                    FillGrid()

                Case "Manufacturer"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmManufacturer.LoadWindow(True, RefId, False, Nothing)
                    frmManufacturer.ShowDialog()
                    FillGrid()

                Case "Item"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmItem.LoadWindow(True, RefId, False, Nothing)
                    ' Setting MdiParent before Show opens the form as a child window inside
                    ' frmMain. Show returns at once, and Activate brings the child to the front
                    ' even if its default instance was already open behind others.
                    frmItem.MdiParent = frmMain
                    frmItem.Show()
                    frmItem.Activate()

                Case "Subcategory"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    ' Subcategory, Ledger, CostCenter, RecipeManager and Users call LoadWindow
                    ' with only the flag and the id, unlike the longer calls in the cases above.
                    frmSubcategory.LoadWindow(True, RefId)
                    frmSubcategory.MdiParent = frmMain
                    frmSubcategory.Show()
                    frmSubcategory.Activate()

                Case "AccountGroup"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmAccountGroup.LoadWindow(True, RefId, False)
                    frmAccountGroup.ShowDialog()
                    FillGrid()

                Case "Ledger"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmLedger.LoadWindow(True, RefId)
                    frmLedger.MdiParent = frmMain
                    frmLedger.Show()
                    frmLedger.Activate()

                Case "Customer"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    ' Customer and Supplier share the single frmParty instance and differ only in
                    ' the first argument, so opening one while the other is showing re-targets
                    ' that same window to the new type and id.
                    frmParty.LoadWindow("Customer", True, RefId, False, Nothing)
                    frmParty.MdiParent = frmMain
                    frmParty.Show()
                    frmParty.Activate()

                Case "Supplier"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmParty.LoadWindow("Supplier", True, RefId, False, Nothing)
                    frmParty.MdiParent = frmMain
                    frmParty.Show()
                    frmParty.Activate()

                Case "Table"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmTable.LoadWindow(True, RefId, False, Nothing)
                    frmTable.MdiParent = frmMain
                    frmTable.Show()
                    frmTable.Activate()

                Case "Salesman"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmEmployee.LoadWindow(True, RefId, False, Nothing)
                    frmEmployee.MdiParent = frmMain
                    frmEmployee.Show()
                    frmEmployee.Activate()

                Case "CostCenter"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmCostCenter.LoadWindow(True, RefId)
                    frmCostCenter.MdiParent = frmMain
                    frmCostCenter.Show()
                    frmCostCenter.Activate()

                Case "Modifiers"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmModifier.LoadWindow(True, RefId, False, Nothing)
                    frmModifier.MdiParent = frmMain
                    frmModifier.Show()
                    frmModifier.Activate()

                Case "RecipeManager"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmPack.LoadWindow(True, RefId)
                    frmPack.MdiParent = frmMain
                    frmPack.Show()
                    frmPack.Activate()

                Case "Counter"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmCounter.LoadWindow(True, RefId, False, Nothing)
                    frmCounter.MdiParent = frmMain
                    frmCounter.Show()
                    frmCounter.Activate()

                Case "FoodDeliveryService"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmFDS.LoadWindow(True, RefId, False, Nothing)
                    frmFDS.MdiParent = frmMain
                    frmFDS.Show()
                    frmFDS.Activate()

                Case "Users"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    frmUser.LoadWindow(True, RefId)
                    frmUser.MdiParent = frmMain
                    frmUser.Show()
                    frmUser.Activate()

                Case "SalesOrder"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    ' Transaction records each get a new form instance, so several documents can
                    ' be open side by side. Dim frmI can be repeated in later cases because each
                    ' Case block has its own scope.
                    Dim frmI As New frmSales
                    ' SalesOrder, Sales, PettySales, Quotation and DeliveryNote all use frmSales
                    ' and are told apart only by the mode string passed first.
                    frmI.LoadWindow("SalesOrder", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "Sales"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmSales
                    frmI.LoadWindow("Sales", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "PettySales"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmSales
                    frmI.LoadWindow("PettySales", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "POS"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    ' Unlike the other transaction forms, the POS window gets no MdiParent, so it
                    ' opens as a separate top-level window outside frmMain.
                    Dim frmI As New frmFullPOS
                    frmI.LoadWindow("POS", True, RefId, False)
                    frmI.Show()
                    frmI.Activate()

                Case "KOT"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmKOT
                    frmI.LoadWindow("KOT", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "Quotation"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmSales
                    frmI.LoadWindow("Quotation", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "SalesReturn"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    ' SalesReturn, PurchaseReturn, OpeningStock and PhysicalStock all go to
                    ' frmStockJournal, and only the mode string distinguishes them.
                    Dim frmI As New frmStockJournal
                    frmI.LoadWindow("SalesReturn", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "PurchaseOrder"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmPurchase
                    ' PurchaseOrder, Purchase and ReceiptNote share frmPurchase, selected by the
                    ' mode string in the same way.
                    frmI.LoadWindow("PurchaseOrder", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "Purchase"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmPurchase
                    frmI.LoadWindow("Purchase", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "PurchaseReturn"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmStockJournal
                    frmI.LoadWindow("PurchaseReturn", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "OpeningStock"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmStockJournal
                    frmI.LoadWindow("OpeningStock", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "DeliveryNote"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmSales
                    frmI.LoadWindow("DeliveryNote", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "ReceiptNote"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmPurchase
                    frmI.LoadWindow("ReceiptNote", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "Receipt"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    ' Receipt, Payment, CreditNote and DebitNote share frmAccounts, while Journal
                    ' and Contra share frmJournal; within each group the mode string is the only
                    ' difference.
                    Dim frmI As New frmAccounts
                    frmI.LoadWindow("Receipt", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "Payment"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmAccounts
                    frmI.LoadWindow("Payment", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "Journal"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmJournal
                    frmI.LoadWindow("Journal", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "Contra"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmJournal
                    frmI.LoadWindow("Contra", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "CreditNote"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmAccounts
                    frmI.LoadWindow("CreditNote", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "DebitNote"
                    ' DebitNote is the only case with a permission check, and the check runs
                    ' before the id is read, so a refusal leaves RefId holding its previous value.
                    If CheckPermission(3, 0, True) = False Then Exit Sub

                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmAccounts
                    frmI.LoadWindow("DebitNote", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "PhysicalStock"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmStockJournal
                    frmI.LoadWindow("PhysicalStock", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "Production"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmProduction
                    frmI.LoadWindow("Production", True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()

                Case "StockTransfer"
                    RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
                    If RefId = 0 Then
                        Exit Sub
                    End If

                    Dim frmI As New frmStockTransfer
                    ' frmStockTransfer receives no mode string, only the flag and the id.
                    frmI.LoadWindow(True, RefId)
                    frmI.MdiParent = frmMain
                    frmI.Show()
                    frmI.Activate()
            End Select

        Catch ex As Exception
            ' Any exception raised while reading the selection, parsing the cell or opening a form
            ' is caught here, and only its message is shown, so the caller never receives the
            ' error.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the first table of ds, using grid row 0 as the header row and leaving
    ''' column 0 unwritten; any other tables in the DataSet are ignored.
    ''' </summary>
    Public Sub FillData(ds As DataSet)
        ' Cols is reset to 2 and grows by one after each caption is written, so the target column
        ' always exists. With three data columns, the captions go to columns 1, 2 and 3 while Cols
        ' runs 2, 3, 4, 5, leaving one extra empty column at the end.
        grd.Cols = 2
        Dim i As Integer
        For i = 0 To ds.Tables(0).Columns.Count - 1
            ' The header shows Caption rather than ColumnName; a DataColumn's Caption returns
            ' ColumnName when no caption has been set.
            grd.Cell(0, i + 1).Text = ds.Tables(0).Columns(i).Caption
            grd.Cols = grd.Cols + 1
        Next

        ' Rows follows the same pattern: it is reset to 2 and grows by one after each data row, so
        ' ds row i lands in grid row i+1 and an unfilled row remains at the bottom. An empty table
        ' leaves only the header and that one blank row.
        grd.Rows = 2
        Dim j As Integer
        For i = 0 To ds.Tables(0).Rows.Count - 1
            For j = 0 To ds.Tables(0).Columns.Count - 1
                ' ToString turns DBNull fields into empty text, so a null id shows as blank and
                ' ShowWindow's Val call yields 0 for it.
                grd.Cell(i + 1, j + 1).Text = ds.Tables(0).Rows(i)(j).ToString
            Next
            grd.Rows = grd.Rows + 1
        Next
    End Sub

    Private Sub PrintToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripButton.Click
        ' Printing is handed entirely to the grid's own Print method.
        grd.Print()
    End Sub

    Private Sub PrintPreviewToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        ' The preview is likewise handed entirely to the grid.
        grd.PrintPreview()
    End Sub
End Class
