' Toolbar actions for the edit window: New opens a blank entry form picked by the name of the node
' selected in trvMain, Open and Search hand off to ShowWindow and FillGrid, and the Excel and PDF
' buttons write the FlexCell grid grd to a file chosen in a save dialog. Every form opened from
' New becomes an MDI child of frmMain. Some cases build a fresh form instance on each click, while
' others reuse the form's default instance, so repeated clicks bring the same window forward. Each
' handler catches its own errors and reports them through MsgBox.
Imports FlexCell
Partial Public Class frmEditWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the Name of the selected tree node, not its text. A name with no matching Case
    ''' does nothing. If no node is selected, SelectedNode is Nothing and reading .Name throws,
    ''' which the Catch turns into a message box.
    ''' </summary>
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Try
            Select Case trvMain.SelectedNode.Name

                Case "Category"
                    ' Category, Manufacturer, Item, Subcategory, Sales, PettySales, Quotation,
                    ' SalesReturn, Purchase, PurchaseReturn and OpeningStock all create a new
                    ' instance per click, so several blank entries of the same kind can be open
                    ' side by side.
                    Dim frmNewCategory As New frmCategory
                    frmNewCategory.MdiParent = frmMain
                    frmNewCategory.LoadWindow(False, 0, False, Nothing)
                    frmNewCategory.Show()
                    frmNewCategory.Activate()

                Case "Manufacturer"
                    Dim frmNewmanufacturer As New frmManufacturer
                    frmNewmanufacturer.MdiParent = frmMain
                    frmNewmanufacturer.LoadWindow(False, 0, False, Nothing)
                    frmNewmanufacturer.Show()
                    frmNewmanufacturer.Activate()

                Case "Item"
                    Dim frmNewItem As New frmItem
                    frmNewItem.MdiParent = frmMain
                    frmNewItem.LoadWindow(False, 0, False, Nothing)
                    frmNewItem.Show()
                    frmNewItem.Activate()

                Case "Subcategory"
                    Dim frmNewSubcategory As New frmSubcategory
                    frmNewSubcategory.MdiParent = frmMain
                    frmNewSubcategory.LoadWindow(False, 0)
                    frmNewSubcategory.Show()
                    frmNewSubcategory.Activate()

                Case "AccountGroup"
                    ' Uses the default instance of the form class rather than New, so a second
                    ' click reuses and reactivates the window already open instead of adding
                    ' another.
                    frmAccountGroup.MdiParent = frmMain
                    frmAccountGroup.LoadWindow(False)
                    frmAccountGroup.Show()
                    frmAccountGroup.Activate()

                Case "Ledger"
                    ' No LoadWindow call is made here, so what the ledger window shows depends
                    ' only on the form's own load logic and any state left in the default
                    ' instance.
                    frmLedger.MdiParent = frmMain
                    frmLedger.Show()
                    frmLedger.Activate()

                Case "Customer"
                    ' Customer and Supplier share the single default frmParty instance, with the
                    ' first argument choosing the party kind. Picking Supplier while a Customer
                    ' window is open reloads that same window.
                    frmParty.MdiParent = frmMain
                    frmParty.LoadWindow("Customer", False, 0, False, Nothing)
                    frmParty.Show()
                    frmParty.Activate()

                Case "Supplier"
                    frmParty.MdiParent = frmMain
                    frmParty.LoadWindow("Supplier", False, 0, False, Nothing)
                    frmParty.Show()
                    frmParty.Activate()

                Case "Table"
                    frmTable.MdiParent = frmMain
                    frmTable.Show()
                    frmTable.Activate()

                Case "Salesman"
                    frmEmployee.MdiParent = frmMain
                    frmEmployee.Show()
                    frmEmployee.Activate()

                Case "CostCenter"
                    frmCostCenter.MdiParent = frmMain
                    frmCostCenter.Show()
                    frmCostCenter.Activate()

                Case "Modifiers"
                    frmModifier.MdiParent = frmMain
                    frmModifier.Show()
                    frmModifier.Activate()

                Case "Counter"
                    frmCounter.MdiParent = frmMain
                    frmCounter.Show()
                    frmCounter.Activate()

                Case "FoodDeliveryService"
                    frmFDS.MdiParent = frmMain
                    frmFDS.Show()
                    frmFDS.Activate()

                Case "Sales"

                    ' Sales, PettySales and Quotation all use frmSales, and only the mode string
                    ' passed to LoadWindow tells them apart.
                    Dim frmNewSales As New frmSales
                    frmNewSales.MdiParent = frmMain
                    frmNewSales.LoadWindow("Sales", False, 0)
                    frmNewSales.Show()
                    frmNewSales.Activate()

                Case "PettySales"
                    Dim frmNewSales As New frmSales
                    frmNewSales.MdiParent = frmMain
                    frmNewSales.LoadWindow("PettySales", False, 0)
                    frmNewSales.Show()
                    frmNewSales.Activate()

                Case "Quotation"
                    Dim frmNewSales As New frmSales
                    frmNewSales.MdiParent = frmMain
                    frmNewSales.LoadWindow("Quotation", False, 0)
                    frmNewSales.Show()
                    frmNewSales.Activate()


                Case "SalesReturn"
                    ' Sales returns, purchase returns and opening stock are all handled by
                    ' frmStockJournal in fresh instances, each driven by its own mode string.
                    Dim frmSalesreturn As New frmStockJournal
                    frmSalesreturn.MdiParent = frmMain
                    frmSalesreturn.LoadWindow("SalesReturn", False, 0)
                    frmSalesreturn.Show()
                    frmSalesreturn.Activate()

                Case "Purchase"
                    Dim frmPurchase As New frmPurchase
                    frmPurchase.MdiParent = frmMain
                    frmPurchase.LoadWindow("Purchase", False, 0)
                    frmPurchase.Show()
                    frmPurchase.Activate()

                Case "PurchaseReturn"
                    Dim frmPreturn As New frmStockJournal
                    frmPreturn.MdiParent = frmMain
                    frmPreturn.LoadWindow("PurchaseReturn", False, 0)
                    frmPreturn.Show()
                    frmPreturn.Activate()

                Case "OpeningStock"
                    Dim frmOpening As New frmStockJournal
                    frmOpening.MdiParent = frmMain
                    frmOpening.LoadWindow("OpeningStock", False, 0)
                    frmOpening.Show()
                    frmOpening.Activate()

                Case "Receipt"
                    ' Receipt, Payment, CreditNote and DebitNote all share the default frmAccounts
                    ' instance, so opening one of them replaces whichever of the four was loaded
                    ' before.
                    frmAccounts.MdiParent = frmMain
                    frmAccounts.LoadWindow("Receipt", False, 0)
                    frmAccounts.Show()
                    frmAccounts.Activate()

                Case "Payment"
                    frmAccounts.MdiParent = frmMain
                    frmAccounts.LoadWindow("Payment", False, 0)
                    frmAccounts.Show()
                    frmAccounts.Activate()

                Case "Journal"
                    ' Journal and Contra share the default frmJournal instance, with the mode
                    ' string selecting the voucher type it loads.
                    frmJournal.MdiParent = frmMain
                    frmJournal.LoadWindow("Journal", False, 0)
                    frmJournal.Show()
                    frmJournal.Activate()

                Case "Contra"

                    ' LoadWindow is called here before MdiParent is set, the reverse of the
                    ' Journal case, and both act on the same default instance.
                    frmJournal.LoadWindow("Contra", False, 0)
                    frmJournal.MdiParent = frmMain
                    frmJournal.Show()
                    frmJournal.Activate()

                Case "CreditNote"
                    frmAccounts.LoadWindow("CreditNote", False, 0)
                    frmAccounts.MdiParent = frmMain
                    frmAccounts.Show()
                    frmAccounts.Activate()

                Case "DebitNote"
                    frmAccounts.LoadWindow("DebitNote", False, 0)
                    frmAccounts.MdiParent = frmMain
                    frmAccounts.Show()
                    frmAccounts.Activate()

                Case "PhysicalStock"
                    ' Physical stock uses the default frmStockJournal instance, which is separate
                    ' from the New instances opened for returns and opening stock.
                    frmStockJournal.LoadWindow("PhysicalStock", False, 0)
                    frmStockJournal.MdiParent = frmMain
                    frmStockJournal.Show()
                    frmStockJournal.Activate()

                Case "Production"
                    ' Production also goes through LoadWindow with a mode string before it is
                    ' shown as a child of frmMain.
                    frmProduction.LoadWindow("Production", False, 0)
                    frmProduction.MdiParent = frmMain
                    frmProduction.Show()
                    frmProduction.Activate()

                Case "Service"
                    frmService.MdiParent = frmMain
                    frmService.Show()
                    frmService.Activate()
            End Select
        Catch ex As Exception
            ' Only the exception text is shown, and the click ends without opening any form.
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        ' Opening an existing entry is left entirely to ShowWindow in this class.
        ShowWindow()
    End Sub
    Private Sub ExcelToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStrip.Click
        Try
            ' The dialog offers only the .xls filter and suggests the name "Excel". If the user
            ' cancels, nothing is written.
            Dim sfd As New SaveFileDialog()
            sfd.Filter = "Excel files (*.XLS)|*.xls"
            sfd.FileName = "Excel"
            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim sPath As String = sfd.FileName
                ' The two False flags are passed unchanged to the FlexCell export, and the grid is
                ' written as it currently stands.
                grd.ExportToExcel(sPath, False, False)
            End If
        Catch ex As Exception
            ' Export failures, such as a locked or unwritable target file, are reported as an
            ' information message rather than an error.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub PDFToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDFToolStrip.Click
        Try
            ' Mirrors the Excel export with a .pdf filter and the suggested name "pdf".
            Dim sfd As New SaveFileDialog()
            sfd.Filter = "PDF files (*.PDF)|*.pdf"
            sfd.FileName = "pdf"
            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim sPath As String = sfd.FileName
                ' Writes the current contents of grd to the chosen path through FlexCell's PDF
                ' export.
                grd.ExportToPDF(sPath)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    '''''''''''''''''''''''''''''''''''''' EXPORTING '''''''''''''''''''''''''''''''''''

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Search simply rebuilds the grid through FillGrid.
        FillGrid()
    End Sub
End Class
