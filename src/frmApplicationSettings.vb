''' <summary>
''' Lets the user view and change application-wide options kept in global variables and persisted as
''' key/value rows, and runs maintenance actions on the company database. On load, every control is
''' filled from its global. On save, triggered by the button or F2, only the settings of the
''' currently selected tab are written. For each one, the code assigns the global, calls SetSettings
''' and often shows or hides a menu item or button on frmMain, so the change takes effect without a
''' restart. The data-clearing, renumbering and inclusive/exclusive actions first show frmPassword
''' and go ahead only when the public Authenticate field is True after that dialog closes. All
''' database work goes through the single obj helper.
''' </summary>
Public Class frmApplicationSettings
    ''' <summary>
    ''' Database helper shared by every method in this form. It is built once per form instance with
    ''' an empty argument, and all reads, updates and deletes below go through it.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' Read right after each frmPassword dialog closes to decide whether a protected action runs.
    ''' No code in this class sets it to True, so it must be set from outside; frmPassword receives
    ''' this form through LoadWindow. Reindex, the inclusive/exclusive switches and the per-type
    ''' sales clear set it back to False after they succeed.
    ''' </summary>
    Public Authenticate As Boolean


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves only the group of settings on the selected tab. Within that group, each key follows
    ''' the same steps: turn the control's state into text, assign the matching global, then persist
    ''' it with SetSettings. Because the global is assigned before SetSettings runs, a failed save
    ''' can leave the in-memory value changed for that key. SetSettings rethrows, so the keys after
    ''' the failing one in that tab are neither saved nor applied.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click


        ' A False result ends the handler before any global, row or menu item changes, so a user
        ' without modify rights on "Application" changes nothing.
        If Not CheckPermission("Application", AccessPermission.Modify, True) Then Exit Sub

        ' The two variables are reused for every key. Each pair is set immediately before its
        ' SetSettings call, so the values never carry over between keys.
        Dim strsubSetting, strsubValue As String
        Try


        ' Tab indices are fixed in code. Reordering the tabs in the designer would save a
        ' different group of controls than the one on screen.
        If Me.tabMain.SelectedIndex = 0 Then

            strsubSetting = "UPDATEITEMRATE"
            ' Boolean.ToString yields "True" or "False", and that text is what is stored as the
            ' key's value.
            strsubValue = Me.chkUpdateItemRate.Checked.ToString
            GUpdateItemRate = Me.chkUpdateItemRate.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "ADVANCEDSEARCH"
            strsubValue = Me.chkAdvancedSearch.Checked.ToString
            AdvancedSearch = Me.chkAdvancedSearch.Checked
            SetSettings(strsubSetting, strsubValue)


            strsubSetting = "Free"
            strsubValue = Me.chkFree.Checked.ToString
            GFree = Me.chkFree.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "ItemDiscount"
            strsubValue = Me.chkItemDiscount.Checked.ToString
            GItemDiscount = Me.chkItemDiscount.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "QtyRound"
            ' The control's Value is converted implicitly to text for storage; for example, a
            ' value of 2 is stored as "2". The global receives the same number.
            strsubValue = Me.upQtyRound.Value
            GQtyRound = Me.upQtyRound.Value
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "PriceRound"
            strsubValue = Me.upPriceRound.Value
            GPriceRound = Me.upPriceRound.Value
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "CurrencyRound"
            strsubValue = Me.upCurrencyRound.Value
            GCurrencyRound = Me.upCurrencyRound.Value
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "BillAmountRound"
            strsubValue = Me.upBillAmountRound.Value
            GBillAmountRound = Me.upBillAmountRound.Value
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "AutoRoundOff"
            strsubValue = Me.chkAutoRoundoff.Checked.ToString
            GAutoRoundoff = Me.chkAutoRoundoff.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "PRICELIST"
            strsubValue = Me.chkPriceList.Checked.ToString
            GPriceList = Me.chkPriceList.Checked
            SetSettings(strsubSetting, strsubValue)
            ' The main menu is updated at once, so the price list entry appears or disappears as
            ' soon as the setting is saved.
            frmMain.PriceListToolStripMenuItem.Visible = GPriceList

            strsubSetting = "PrintMessage"
            strsubValue = Me.chkPrintMessage.Checked.ToString
            GPrintMessage = Me.chkPrintMessage.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "KOTLock"
            strsubValue = Me.chkKOTLock.Checked.ToString
            GKOTLock = Me.chkKOTLock.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "EditKOTRate"
            strsubValue = Me.chkEditKOTRate.Checked.ToString
            GEditKOTRate = Me.chkEditKOTRate.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "SingleTableKOT"
            strsubValue = Me.chkSingleTableKOT.Checked.ToString
            GSingleTableKOT = Me.chkSingleTableKOT.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "KeypadSound"
            strsubValue = Me.chkKeypadSound.Checked.ToString
            GKeypadSound = Me.chkKeypadSound.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "SetFocustoQty"
            strsubValue = Me.chkSetFocusOnQty.Checked.ToString
            GSetFocustoQty = Me.chkSetFocusOnQty.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "LockTaxType"
            strsubValue = Me.chkLockTaxType.Checked.ToString
            GLockTaxType = Me.chkLockTaxType.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "Floor"
            strsubValue = Me.chkFloor.Checked.ToString
            GFloor = Me.chkFloor.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "ResetInvNo"
            strsubValue = Me.chkResetInvNo.Checked.ToString
            GResetInvNo = Me.chkResetInvNo.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "Modifiers"
            strsubValue = Me.chkModifiers.Checked.ToString
            GModifiers = Me.chkModifiers.Checked
            SetSettings(strsubSetting, strsubValue)
            ' The Modifiers menu entry on frmMain follows the saved flag right away, just as the
            ' price list entry does.
            frmMain.ModifierToolStripMenuItem.Visible = GModifiers

            strsubSetting = "VATPer"
            ' The raw text is stored, but the global gets Val of it. Val reads leading numeric
            ' characters and stops at the first other character, so "12.5%" is stored as that text
            ' while GVATPer becomes 12.5, and text with no leading number gives 0.
            strsubValue = Me.txtVATPer.Text
            GVATPer = Val(Me.txtVATPer.Text)
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "Reprint"
            strsubValue = Me.chkReprint.Checked.ToString
            GReprint = Me.chkReprint.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "UpperCasing"
            strsubValue = Me.chkUpperCasing.Checked.ToString
            GUpperCasing = Me.chkUpperCasing.Checked
            SetSettings(strsubSetting, strsubValue)

            ' Shown only after every key of this tab was saved. If SetSettings throws, control
            ' jumps to the Catch and this message is skipped.
            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If

        ' Second tab. The chkEditSaleRate checkbox is stored under LOCKSALERATE and copied into
        ' GLockSaleRate.
        If Me.tabMain.SelectedIndex = 1 Then
            strsubSetting = "LOCKSALERATE"
            strsubValue = Me.chkEditSaleRate.Checked.ToString
            GLockSaleRate = Me.chkEditSaleRate.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "LockMixedMode"
            strsubValue = Me.chkLockMixedMode.Checked.ToString
            GLockMixedMode = Me.chkLockMixedMode.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "SummarizeInvoice"
            strsubValue = Me.chkSummarizeInvoice.Checked.ToString
            GSummarizeInvoice = Me.chkSummarizeInvoice.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "FullPOS"
            strsubValue = Me.chkFullPOS.Checked.ToString
            GFullPOS = Me.chkFullPOS.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "Counter"
            strsubValue = Me.chkCounter.Checked.ToString
            GCounter = Me.chkCounter.Checked
            SetSettings(strsubSetting, strsubValue)
            ' The Counter menu item on frmMain is shown or hidden to match the saved flag.
            frmMain.CounterToolStripMenuItem.Visible = GCounter

            strsubSetting = "GST"
            strsubValue = Me.chkGST.Checked.ToString
            ' The global for this flag is named GST, without the G prefix used by the other
            ' globals.
            GST = Me.chkGST.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "CashDesk"
            strsubValue = Me.chkCashDesk.Checked.ToString
            GCashDesk = Me.chkCashDesk.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "ItemDescription"
            strsubValue = Me.chkItemDescription.Checked.ToString
            GItemDescription = Me.chkItemDescription.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "FoodDeliveryService"
            strsubValue = Me.chkFoodDeliveryService.Checked.ToString
            GFoodDeliveryService = Me.chkFoodDeliveryService.Checked
            SetSettings(strsubSetting, strsubValue)


            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If

        ' Third tab: voucher types. Most keys here also show or hide the matching frmMain menu
        ' items, and where a pair of vouchers shares one setting, both items and their separator
        ' are switched together.
        If Me.tabMain.SelectedIndex = 2 Then
            strsubSetting = "DebitCreditNote"
            strsubValue = Me.chkDebitCreditNote.Checked.ToString
            GDebitCreditNote = Me.chkDebitCreditNote.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.DebitNoteToolStripMenuItem.Visible = GDebitCreditNote
            frmMain.CreditNoteToolStripMenuItem.Visible = GDebitCreditNote
            frmMain.CreditDebitToolStripSep.Visible = GDebitCreditNote

            strsubSetting = "PurchaseSalesOrder"
            strsubValue = Me.chkPurchaseSalesOrder.Checked.ToString
            GPurchaseSalesOrder = Me.chkPurchaseSalesOrder.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.PurchaseOrderToolStripMenuItem.Visible = GPurchaseSalesOrder
            frmMain.SalesOrderToolStripMenuItem.Visible = GPurchaseSalesOrder

            strsubSetting = "DeliveryReceiptNote"
            strsubValue = Me.chkDeliveryReceiptNote.Checked.ToString
            GDeliveryReceiptNote = Me.chkDeliveryReceiptNote.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.DeliveryNoteToolStripMenuItem.Visible = GDeliveryReceiptNote
            frmMain.ReceiptNoteToolStripMenuItem.Visible = GDeliveryReceiptNote
            frmMain.DeliveryReceiptToolStripSep.Visible = GDeliveryReceiptNote

            strsubSetting = "JournalContra"
            strsubValue = Me.chkJournalContra.Checked.ToString
            GJournalContra = Me.chkJournalContra.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.JournalToolStripMenuItem.Visible = GJournalContra
            frmMain.ContraToolStripMenuItem.Visible = GJournalContra

            strsubSetting = "OpeningStock"
            strsubValue = Me.chkOpeningStock.Checked.ToString
            GOpeningStock = Me.chkOpeningStock.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.OpeningStockToolStripMenuItem.Visible = GOpeningStock

            strsubSetting = "Sales"
            strsubValue = Me.chkSales.Checked.ToString
            GSales = Me.chkSales.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.SalesToolStripMenuItem.Visible = GSales
            ' The Sales and POS buttons on frmMain always end up in opposite states, so exactly
            ' one of them is visible: Sales when this flag is on, POS when it is off.
            If GSales = True Then
                frmMain.btnSales.Visible = True
                frmMain.btnPOS.Visible = False
            Else
                frmMain.btnSales.Visible = False
                frmMain.btnPOS.Visible = True
            End If

            strsubSetting = "KOT"
            strsubValue = Me.chkKOT.Checked.ToString
            GKOT = Me.chkKOT.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.KOTToolStripMenuItem.Visible = GKOT


            ' Unlike its neighbours on this tab, this key changes no frmMain item. Only the global
            ' and the stored value change.
            strsubSetting = "POSKOT"
            strsubValue = Me.chkPOSKOT.Checked.ToString
            GPOSKOT = Me.chkPOSKOT.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "PettySales"
            strsubValue = Me.chkPettySales.Checked.ToString
            GPettySales = Me.chkPettySales.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.PettySalesToolStripMenuItem.Visible = GPettySales

            strsubSetting = "Quotation"
            strsubValue = Me.chkQuotation.Checked.ToString
            GQuotation = Me.chkQuotation.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.QuotationToolStripMenuItem.Visible = GQuotation


            strsubSetting = "PhysicalStock"
            strsubValue = Me.chkPhysicalStock.Checked.ToString
            GPhysicalStock = Me.chkPhysicalStock.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.PhysicalStockRegisterToolStripMenuItem.Visible = GPhysicalStock

            strsubSetting = "Production"
            strsubValue = Me.chkProduction.Checked.ToString
            GProduction = Me.chkProduction.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.ProductionToolStripMenuItem.Visible = GProduction

            strsubSetting = "StockTransfer"
            strsubValue = Me.chkStockTransfer.Checked.ToString
            GStockTransfer = Me.chkStockTransfer.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.StockTransferToolStripMenuItem.Visible = GStockTransfer

            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If


        If Me.tabMain.SelectedIndex = 3 Then

            ' Stores the barcode checkbox under the key BATCHCODE. The Boolean is assigned to the
            ' String without ToString, and the implicit conversion gives the same "True"/"False"
            ' text.
            strsubSetting = "BATCHCODE"
            strsubValue = Me.chkBarcode.Checked
            BarCode = Me.chkBarcode.Checked
            SetSettings(strsubSetting, strsubValue)
            ' Also copies the flag into the BatchCode column. The UPDATE has no WHERE clause, so
            ' every row of tblCompanyMaster receives the value.
            obj.ExecuteQuery("UPDATE [tblCompanyMaster] SET [BatchCode] = '" & Me.chkBarcode.Checked & "'")

            strsubSetting = "MultipleBatchRate"
            strsubValue = Me.chkMultiBatchRate.Checked.ToString
            MultipleBatchRate = Me.chkMultiBatchRate.Checked
            SetSettings(strsubSetting, strsubValue)

            ' The Barcode Manager menu follows the BarCode global, which was assigned a few lines
            ' above from the same checkbox.
            frmMain.BarcodeManagerToolStripMenuItem.Visible = BarCode

            strsubSetting = "RecipeManager"
            strsubValue = Me.chkRecipeManager.Checked.ToString
            GRecipeManager = Me.chkRecipeManager.Checked
            SetSettings(strsubSetting, strsubValue)
            frmMain.RecipeManagerToolStripMenuItem.Visible = GRecipeManager

            strsubSetting = "CategoryKOTPrint"
            strsubValue = Me.chkCategoryKOTPrint.Checked.ToString
            GCategoryKOTPrint = Me.chkCategoryKOTPrint.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "OrderProcessing"
            strsubValue = Me.chkOrderProcessing.Checked.ToString
            GOrderProcessing = Me.chkOrderProcessing.Checked
            SetSettings(strsubSetting, strsubValue)

            ' Free text such as a currency word is stored verbatim. SetSettings doubles any single
            ' quote in it before building the INSERT.
            strsubSetting = "Rupees"
            strsubValue = Me.txtRupees.Text
            GRupees = Me.txtRupees.Text
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "Paise"
            strsubValue = Me.txtPaise.Text
            GPaise = Me.txtPaise.Text
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "PoleDisplay"
            strsubValue = Me.chkPoleDisplay.Checked.ToString
            GPoleDisplay = Me.chkPoleDisplay.Checked
            SetSettings(strsubSetting, strsubValue)

            ' The port text is neither checked nor converted here. Whatever is typed is stored and
            ' copied to GPoleDisplayPort as it is.
            strsubSetting = "PoleDisplayPort"
            strsubValue = Me.txtPoleDisplayPort.Text
            GPoleDisplayPort = Me.txtPoleDisplayPort.Text
            SetSettings(strsubSetting, strsubValue)

            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If

        ' Backup tab. The path is saved even when auto backup is off, so it is kept for later use.
        If Me.tabMain.SelectedIndex = 4 Then
            strsubSetting = "AUTOBACKUP"
            strsubValue = Me.chkAutoBackup.Checked.ToString
            GAutoBackup = Me.chkAutoBackup.Checked
            SetSettings(strsubSetting, strsubValue)

            strsubSetting = "AUTOBACKUPPATH"
            strsubValue = Me.txtBackupPath.Text
            GAutoBackupPath = Me.txtBackupPath.Text
            SetSettings(strsubSetting, strsubValue)
            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If

        ' Registration tab. The expiry date is written even when chkRegExpiry is unchecked and the
        ' picker is disabled.
        If Me.tabMain.SelectedIndex = 5 Then
            strsubSetting = "RegExpiry"
            strsubValue = Me.chkRegExpiry.Checked.ToString
            GRegExpiry = Me.chkRegExpiry.Checked
            SetSettings(strsubSetting, strsubValue)
            ' The Date is joined into the SQL text through VB's implicit Date-to-String
            ' conversion, which follows the current culture. There is no WHERE clause, so every
            ' company row gets the date, and the global is updated only after this statement runs.
            obj.ExecuteQuery("UPDATE [tblCompanyMaster] SET [RegExpiryDate] = '" & Me.dtpRegExpiryDate.Value & "'")
            GRegExpiryDate = Me.dtpRegExpiryDate.Value

            MsgBox("Settings Saved", MsgBoxStyle.Information)
        End If
        Catch ex As Exception
            ' SetSettings has already shown the error; the remaining settings are not saved.
        End Try

    End Sub

    ''' <summary>
    ''' Each key is removed and then inserted again, so it ends up with one row holding the newest
    ''' value. The two statements run separately. If the DELETE succeeds and the INSERT fails, the
    ''' key has no row, and the error is shown in a message box and passed on to the caller.
    ''' </summary>
    Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        ' The Catch below shows the message and rethrows, whether the exception came from the
        ' database helper or from the check on the INSERT result.
        Try
            obj.ExecuteQuery("DELETE FROM [tblSettings] WHERE [KeyName]='" & KeyName & "'")
            Dim intMaxRow As Integer
            ' The number returned by GetMaxID for the ID column becomes the ID of the row inserted
            ' below, taken after the old row for this key has been deleted.
            intMaxRow = obj.GetMaxID("[ID]", "[tblSettings]")
            ' In this form KeyName is always a literal from btnSave_Click. Only KeyValue holds
            ' free text, so only its single quotes are doubled. The row also records the name of
            ' the machine that saved it.
            ' ExecuteQuery shows a database error itself and returns 0.
            If obj.ExecuteQuery("INSERT INTO [tblSettings]([ID],[KeyName],[KeyValue],[SystemName]) " & _
                            "VALUES('" & intMaxRow & "','" & KeyName & "','" & Replace(KeyValue, "'", "''") & "','" & GetSystemName() & "')") = 0 Then Throw New Exception("Setting " & KeyName & " not saved")
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Handles keys on the form itself. F2 calls the save handler directly, so it passes the same
    ''' permission check and saves the same selected-tab group as the button.
    ''' </summary>
    Private Sub frmApplicationSettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the controls from the globals without reading the database again. The only database
    ''' call is the stock-history count that decides whether the barcode option may still change.
    ''' </summary>
    Private Sub frmApplicationSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selects the first voucher type, so the reindex action always has a type to work on.
        Me.cboVchType.SelectedIndex = 0
        ' The sales types offered for bulk deletion are only those whose module is turned on,
        ' added in the order POS, Sales, PettySales.
        If GPOS = True Then Me.cboVchSales.Items.Add("POS")
        If GSales = True Then Me.cboVchSales.Items.Add("Sales")
        If GPettySales = True Then Me.cboVchSales.Items.Add("PettySales")
        ' When no sales module is on, the list stays empty and no item is selected.
        If Me.cboVchSales.Items.Count > 0 Then Me.cboVchSales.SelectedIndex = 0
        'TAB GENERAL
        Me.chkUpdateItemRate.Checked = GUpdateItemRate
        Me.chkFree.Checked = GFree
        Me.chkItemDiscount.Checked = GItemDiscount
        Me.chkModifiers.Checked = GModifiers
        ' The numeric global is converted implicitly to text for the text box; for example, 12.5
        ' appears as "12.5".
        Me.txtVATPer.Text = GVATPer
        Me.chkReprint.Checked = GReprint
        Me.chkSales.Checked = GSales
        Me.chkKOT.Checked = GKOT
        Me.chkUpperCasing.Checked = GUpperCasing
        Me.chkGST.Checked = GST
        Me.chkEditSaleRate.Checked = GLockSaleRate
        Me.chkSummarizeInvoice.Checked = GSummarizeInvoice
        Me.chkCashDesk.Checked = GCashDesk
        Me.chkFullPOS.Checked = GFullPOS
        Me.chkItemDescription.Checked = GItemDescription
        Me.chkFoodDeliveryService.Checked = GFoodDeliveryService
        'TAB VOUCHER
        Me.chkPurchaseSalesOrder.Checked = GPurchaseSalesOrder
        Me.chkDeliveryReceiptNote.Checked = GDeliveryReceiptNote
        Me.chkJournalContra.Checked = GJournalContra
        Me.chkPettySales.Checked = GPettySales
        Me.chkQuotation.Checked = GQuotation
        Me.chkPhysicalStock.Checked = GPhysicalStock
        Me.chkProduction.Checked = GProduction
        Me.chkOpeningStock.Checked = GOpeningStock
        Me.chkDebitCreditNote.Checked = GDebitCreditNote
        Me.chkLockTaxType.Checked = GLockTaxType
        Me.chkFloor.Checked = GFloor
        Me.chkPOSKOT.Checked = GPOSKOT
        Me.chkResetInvNo.Checked = GResetInvNo
        Me.chkAdvancedSearch.Checked = AdvancedSearch
        Me.chkStockTransfer.Checked = GStockTransfer
        Me.chkPriceList.Checked = GPriceList
        Me.upQtyRound.Value = GQtyRound
        Me.upPriceRound.Value = GPriceRound
        Me.upCurrencyRound.Value = GCurrencyRound
        Me.upBillAmountRound.Value = GBillAmountRound
        Me.chkAutoRoundoff.Checked = GAutoRoundoff
        Me.chkCounter.Checked = GCounter
        ''TAB ADVANCED
        Me.chkRecipeManager.Checked = GRecipeManager
        Me.chkCategoryKOTPrint.Checked = GCategoryKOTPrint
        Me.chkOrderProcessing.Checked = GOrderProcessing
        Me.chkPrintMessage.Checked = GPrintMessage
        Me.chkKOTLock.Checked = GKOTLock
        Me.chkLockMixedMode.Checked = GLockMixedMode
        Me.chkEditKOTRate.Checked = GEditKOTRate
        Me.chkSingleTableKOT.Checked = GSingleTableKOT
        Me.chkPoleDisplay.Checked = GPoleDisplay
        Me.txtPoleDisplayPort.Text = GPoleDisplayPort
        Me.txtRupees.Text = GRupees
        Me.txtPaise.Text = GPaise
        Me.chkKeypadSound.Checked = GKeypadSound

        Me.chkSetFocusOnQty.Checked = GSetFocustoQty

        'TAB BACKUP
        Me.chkAutoBackup.Checked = GAutoBackup
        Me.txtBackupPath.Text = GAutoBackupPath

        'ADVANCED
        Me.chkBarcode.Checked = BarCode
        ' The check is skipped for the DEMO company code, so there the barcode option always stays
        ' editable.
        If GCompanyCode <> "DEMO" Then
            ' isDuplicate is given a COUNT over tblStockHistory. When it returns True, the barcode
            ' checkbox is disabled, so the flag cannot be changed from this form.
            If obj.isDuplicate("SELECT COUNT(*) FROM [tblStockHistory]") = True Then Me.chkBarcode.Enabled = False
        End If
        Me.chkMultiBatchRate.Checked = MultipleBatchRate

        ' Only these two user names see the tax setup button, and the next line lets the same two
        ' names use the database update button.
        If UserName = "dealer" Or UserName = "trader" Then Me.btnSetupTax.Visible = True
        If UserName = "dealer" Or UserName = "trader" Then Me.btnUpdate.Enabled = True

        Me.chkRegExpiry.Checked = GRegExpiry
        ' The picker gets the stored date whether or not the expiry option is on. Its Enabled
        ' state is driven by chkRegExpiry_CheckedChanged.
        Me.dtpRegExpiryDate.Value = GRegExpiryDate

        ' Puts keyboard focus on the tab control, where the arrow keys can switch tabs.
        Me.tabMain.Focus()
    End Sub

    ''' <summary>
    ''' Clears all transaction tables after the password dialog (mode 2) and a Yes/No confirmation.
    ''' Masters, settings and company data are kept. Each DELETE is a separate statement with no
    ''' rollback, so if one fails, the tables already emptied stay empty and the later statements
    ''' still run.
    ''' </summary>
    Private Sub btnClearTransactions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearTransactions.Click


        Dim frmPwd As New frmPassword
        frmPwd.LoadWindow(Me, 2)
        frmPwd.ShowDialog()
        If Me.Authenticate = False Then Exit Sub

        ' Answering No leaves every table untouched; only Yes continues to the deletes.
        If MsgBox("This Operation will delete All the Transactions,Please Backup your Data before perform this Operation", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        obj.ExecuteQuery("DELETE FROM [tblSales]")
        obj.ExecuteQuery("DELETE FROM [tblSalesDetails]")
        obj.ExecuteQuery("DELETE FROM [tblPurchase]")
        obj.ExecuteQuery("DELETE FROM [tblPurchaseDetails]")
        obj.ExecuteQuery("DELETE FROM [tblStockJournal]")
        obj.ExecuteQuery("DELETE FROM [tblStockJournalDetails]")
        obj.ExecuteQuery("DELETE FROM [tblStockHistory]")
        obj.ExecuteQuery("DELETE FROM [tblOrder]")
        obj.ExecuteQuery("DELETE FROM [tblOrderDetails]")
        obj.ExecuteQuery("DELETE FROM [tblAccountsVoucher]")
        obj.ExecuteQuery("DELETE FROM [tblAccountsVoucherDetails]")
        obj.ExecuteQuery("DELETE FROM [tblJournal]")
        obj.ExecuteQuery("DELETE FROM [tblJournalDetails]")
        obj.ExecuteQuery("DELETE FROM [tblAccounts]")
        obj.ExecuteQuery("DELETE FROM [tblService]")
        obj.ExecuteQuery("DELETE FROM [tblServiceDetails]")
        obj.ExecuteQuery("DELETE FROM [tblProduction]")
        obj.ExecuteQuery("DELETE FROM [tblSalesItem]")
        obj.ExecuteQuery("DELETE FROM [tblPurchaseItem]")
        obj.ExecuteQuery("DELETE FROM [tblEOD]")

        MsgBox("Transactions deleted Successfully", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Clears masters and transactions after the password dialog (mode 1) and a confirmation.
    ''' Built-in rows are kept: account groups up to 100, ledgers up to 101, and the placeholder
    ''' rows named in angle brackets. tblSettings and tblCompanyMaster are not touched.
    ''' </summary>
    Private Sub btnClearMasters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearMasters.Click

        Dim frmPwd As New frmPassword
        frmPwd.LoadWindow(Me, 1)
        frmPwd.ShowDialog()
        If Me.Authenticate = False Then Exit Sub

        If MsgBox("This Operation will Clear All the Data.Please Backup your Data before perform this Operation", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' Keeps the built-in groups. For example, group 100 stays and group 101 is deleted.
        obj.ExecuteQuery("DELETE FROM [tblAccountGroup] WHERE [AccountGroupID]>100")
        obj.ExecuteQuery("DELETE FROM [tblCategories] WHERE Category <> '<NONE>' ")
        obj.ExecuteQuery("DELETE FROM [tblEmployeeMaster] WHERE [EmpCode]<>'<DEFAULT>' AND [EmpCode]<>'<WAITER>'")
        obj.ExecuteQuery("DELETE FROM [tblItemMaster]")
        ' Keeps ledgers 1 to 101 and deletes ledger 102 and above.
        obj.ExecuteQuery("DELETE FROM [tblLedger] WHERE [LedgerID]>101")
        obj.ExecuteQuery("DELETE FROM [tblMnf] WHERE [Mnf]<>'<NONE>'")
        obj.ExecuteQuery("DELETE FROM [tblArea] WHERE [Area]<>'<NONE>'")
        obj.ExecuteQuery("DELETE FROM [tblBatch]")
        obj.ExecuteQuery("DELETE FROM [tblHSN] WHERE [HSNCode]<>'<NONE>'")
        obj.ExecuteQuery("DELETE FROM [tblPriceList]")
        obj.ExecuteQuery("DELETE FROM [tblTable] WHERE [Table]<>'<NONE>'")
        obj.ExecuteQuery("DELETE FROM [tblCounter] WHERE [Counter]<>'<COUNTER>'")
        obj.ExecuteQuery("DELETE FROM [tblPack]")
        obj.ExecuteQuery("DELETE FROM [tblPackDetails]")
        ' From here on, the same transaction tables as in btnClearTransactions_Click are cleared,
        ' plus tblPriceListDetail. No sales, stock or account rows therefore remain that point to
        ' the deleted items and ledgers.
        obj.ExecuteQuery("DELETE FROM [tblSales]")
        obj.ExecuteQuery("DELETE FROM [tblSalesDetails]")
        obj.ExecuteQuery("DELETE FROM [tblPurchase]")
        obj.ExecuteQuery("DELETE FROM [tblPurchaseDetails]")
        obj.ExecuteQuery("DELETE FROM [tblOrder]")
        obj.ExecuteQuery("DELETE FROM [tblOrderDetails]")
        obj.ExecuteQuery("DELETE FROM [tblStockJournal]")
        obj.ExecuteQuery("DELETE FROM [tblStockJournalDetails]")
        obj.ExecuteQuery("DELETE FROM [tblStockHistory]")
        obj.ExecuteQuery("DELETE FROM [tblAccountsVoucher]")
        obj.ExecuteQuery("DELETE FROM [tblAccountsVoucherDetails]")
        obj.ExecuteQuery("DELETE FROM [tblJournal]")
        obj.ExecuteQuery("DELETE FROM [tblJournalDetails]")
        obj.ExecuteQuery("DELETE FROM [tblAccounts]")
        obj.ExecuteQuery("DELETE FROM [tblService]")
        obj.ExecuteQuery("DELETE FROM [tblServiceDetails]")
        obj.ExecuteQuery("DELETE FROM [tblProduction]")
        obj.ExecuteQuery("DELETE FROM [tblSalesItem]")
        obj.ExecuteQuery("DELETE FROM [tblPurchaseItem]")
        obj.ExecuteQuery("DELETE FROM [tblPriceListDetail]")
        obj.ExecuteQuery("DELETE FROM [tblEOD]")

        MsgBox("Data Cleard Successfully", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Positions the form from frmMain's width and height, shifted by fixed offsets. For example,
    ''' with frmMain 1200 wide and this form 800 wide, Left = 600 - 400 - 105 = 95. The calculation
    ''' uses sizes only, not frmMain's own position.
    ''' </summary>
    Private Sub frmApplicationSettings_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 105
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 65
    End Sub

    Private Sub btnBackupPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackupPath.Click
        ' Creates the fixed default backup folder if it is missing, before the folder dialog
        ' opens.
        If System.IO.Directory.Exists("C:\TSDATA\TALDEVO\Backup") = False Then System.IO.Directory.CreateDirectory("C:\TSDATA\TALDEVO\Backup")

        Dim cd As New System.Windows.Forms.FolderBrowserDialog
        ' The dialog starts at the path already in the text box. Cancelling leaves the text
        ' unchanged, and the new path is stored only when the backup tab is saved.
        cd.SelectedPath = Me.txtBackupPath.Text
        If cd.ShowDialog = Windows.Forms.DialogResult.OK Then Me.txtBackupPath.Text = cd.SelectedPath
    End Sub

    Private Sub chkAutoBackup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoBackup.CheckedChanged
        ' Runs on every toggle, on or off, and only makes sure the fixed backup folder exists. The
        ' flag itself is saved only with the backup tab.
        If System.IO.Directory.Exists("C:\TSDATA\TALDEVO\Backup") = False Then System.IO.Directory.CreateDirectory("C:\TSDATA\TALDEVO\Backup")
    End Sub

    ''' <summary>
    ''' The button that triggers this update is enabled in Load only for the two permitted user
    ''' names.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        UpdateDB(True, "", False)
    End Sub

    ''' <summary>
    ''' Renumbers vouchers of the type chosen in cboVchType as 1, 2, 3 and so on, in order of their
    ''' internal ID, writing both the number text and the AN column. For example, invoices with
    ''' InvId 7, 9 and 15 become "1", "2" and "3" with AN 1, 2 and 3. Any gaps left by deletions
    ''' disappear.
    ''' </summary>
    Private Sub btnReindex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReindex.Click


        Dim frmPwd As New frmPassword
        frmPwd.LoadWindow(Me, 2)
        frmPwd.ShowDialog()
        If Me.Authenticate = False Then Exit Sub

        Try
            ' The four sale-like types are kept in tblSales, Receipt and Payment in
            ' tblAccountsVoucher, and Journal and Contra in tblJournal. Any other selection
            ' renumbers nothing but still clears Authenticate.
            If Me.cboVchType.Text = "Sales" Or Me.cboVchType.Text = "PettySales" Or Me.cboVchType.Text = "Service" Or Me.cboVchType.Text = "POS" Then
                Dim dt As DataTable
                ' ORDER BY on the ID fixes the new sequence. Each row is then updated by its ID in
                ' its own statement.
                dt = obj.GetDataTable("SELECT [InvId],[InvNo],[AN] FROM [tblSales] WHERE [VchType]='" & Me.cboVchType.Text & "' ORDER BY [InvId]")
                Dim intCt As Integer = 0
                For Each dr As DataRow In dt.Rows
                    intCt = intCt + 1
                    Dim intInvId As Integer = Val(dr("InvId"))
                    Dim strInvNo As String = intCt.ToString
                    If Me.cboVchType.Text = "Sales" Then strInvNo = intCt.ToString
                    If Me.cboVchType.Text = "PettySales" Then strInvNo = intCt.ToString
                    If Me.cboVchType.Text = "Service" Then strInvNo = intCt.ToString
                    If Me.cboVchType.Text = "POS" Then strInvNo = intCt.ToString
                    obj.ExecuteQuery("UPDATE [tblSales] SET [InvNo] ='" & strInvNo & "',[AN] =" & intCt & " WHERE [InvId] =" & intInvId)
                Next
                MsgBox("Reindexing Completed")
            End If
            If Me.cboVchType.Text = "Receipt" Or Me.cboVchType.Text = "Payment" Then
                Dim dt As DataTable
                dt = obj.GetDataTable("SELECT [VchId],[VchNo],[AN] FROM [tblAccountsVoucher] WHERE [VchType]='" & Me.cboVchType.Text & "' ORDER BY [VchId]")
                Dim intCt As Integer = 0
                For Each dr As DataRow In dt.Rows
                    intCt = intCt + 1
                    Dim intVchId As Integer = Val(dr("VchId"))
                    Dim strVchNo As String = intCt.ToString
                    obj.ExecuteQuery("UPDATE [tblAccountsVoucher] SET [VchNo] ='" & strVchNo & "',[AN] =" & intCt & " WHERE [VchId] =" & intVchId)
                Next
                MsgBox("Reindexing Completed")
            End If
            If Me.cboVchType.Text = "Journal" Or Me.cboVchType.Text = "Contra" Then
                Dim dt As DataTable
                dt = obj.GetDataTable("SELECT [VchId],[VchNo],[AN] FROM [tblJournal] WHERE [VchType]='" & Me.cboVchType.Text & "' ORDER BY [VchId]")
                Dim intCt As Integer = 0
                For Each dr As DataRow In dt.Rows
                    intCt = intCt + 1
                    Dim intVchId As Integer = Val(dr("VchId"))
                    Dim strVchNo As String = intCt.ToString
                    obj.ExecuteQuery("UPDATE [tblJournal] SET [VchNo] ='" & strVchNo & "',[AN] =" & intCt & " WHERE [VchId] =" & intVchId)
                Next
                MsgBox("Reindexing Completed")
            End If
            ' Reached only when no exception occurred, so after an error Authenticate keeps its
            ' value.
            Me.Authenticate = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the GST split of each line of POS invoices dated within the fixed InvDate range
    ''' in the query, treating each line amount as tax-inclusive. It then writes each invoice's
    ''' totals to its tblSales header. The button is disabled while the loops run, and no password
    ''' is asked.
    ''' </summary>
    Private Sub btnSetupTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetupTax.Click
        Dim query As String = ""
        btnSetupTax.Enabled = False
        Dim dt As DataTable = obj.GetDataTable("SELECT [InvId],[InvNo],[Discount],[OtherExpense],[RoundOff],[ExtraCharge] FROM [tblSales] WHERE [VchType]='POS' AND [InvDate] BETWEEN '01-Apr-2023' AND '10-May-2023 23:59:59' ORDER BY [InvID]")
        For Each dr As DataRow In dt.Rows
            Dim TaxableAmt As Double = 0.0
            Dim NonTaxsableAmt As Double = 0.0
            Dim CGSTAmt As Double = 0.0
            Dim SGSTAmt As Double = 0.0
            Dim IGSTAmt As Double = 0.0
            Dim CessAmt As Double = 0.0
            Dim BaseTaxAmt As Double = 0.0
            Dim NetAmt As Double = 0.0

            ' Each line's tax rates come from its item's current row in tblItemMaster, not from
            ' the values stored on the line.
            Dim dtItem As DataTable = obj.GetDataTable("SELECT [InvID],[SlNo],[Amount],[ItemID] From [tblSalesDetails] WHERE [InvID]=" & dr("InvID"))
            For Each dritem As DataRow In dtItem.Rows
                query = "SELECT [HSNCode],[IGST],[SGST],[CGST],[Cess] FROM [tblItemMaster] WHERE [tblItemMaster].[ItemID]=" & Val(dritem("ItemID"))
                Dim dt1 As DataTable
                dt1 = obj.GetDataTable(query)
                For Each dr1 As DataRow In dt1.Rows
                    ' TaxPer is the item's IGST rate converted implicitly to Integer, so a
                    ' fractional rate is rounded to a whole number. CGST, SGST and Cess drive the
                    ' arithmetic below.
                    Dim TaxPer As Integer = dr1("IGST").ToString
                    ' The inclusive rate is CGST + SGST + Cess; the leading Val(0) adds nothing.
                    Dim BaseTax As Double = Val(0) + Val(dr1("CGST")) + Val(dr1("SGST")) + Val(dr1("Cess"))

                    ' Takes the tax back out of an inclusive amount. With amount 118, CGST 9, SGST
                    ' 9 and Cess 0, the rate is 18, the tax is 118 × 18 / 118 = 18.00, and the
                    ' taxable amount on the next lines is 100.00.
                    Dim TaxAmount As Double = Val(dritem("Amount")) * BaseTax / (100 + BaseTax)
                    ' Rounding, then formatting as "0.00", then converting back to Double leaves
                    ' the value rounded to two decimals with the default to-even midpoint rule.
                    TaxAmount = Math.Round(TaxAmount, 2).ToString("0.00")
                    Dim TaxableAmount As Double = Val(dritem("Amount")) - TaxAmount
                    TaxableAmount = Math.Round(TaxableAmount, 2).ToString("0.00")
                    Dim NoTaxAmmount As Double = 0
                    ' A line counts as non-taxable only when its combined rate is zero. Its whole
                    ' taxable amount then also goes to NonTaxable.
                    If BaseTax = 0 Then
                        NoTaxAmmount = Math.Round(TaxableAmount, 2).ToString("0.00")
                    Else
                        NoTaxAmmount = 0
                    End If

                    ' The IGST amount is always 0 because it is multiplied by Val(0), which
                    ' matches IGSTPer=0 in the UPDATE.
                    Dim IGSTAmount As Double = Math.Round(TaxableAmount * Val(0) / 100, 2).ToString("0.00")
                    ' Each component is calculated on the taxable amount. In the 118 example, CGST
                    ' is 100 × 9 / 100 = 9.00 and SGST is likewise 9.00.
                    Dim CGSTAmount As Double = Math.Round(TaxableAmount * Val(dr1("CGST")) / 100, 2).ToString("0.00")
                    Dim SGSTAmount As Double = Math.Round(TaxableAmount * Val(dr1("SGST")) / 100, 2).ToString("0.00")
                    Dim CessAmount As Double = Math.Round(TaxableAmount * Val(dr1("Cess")) / 100, 2).ToString("0.00")

                    ' The net amount adds back the taxable amount and the tax, using
                    ' away-from-zero rounding, unlike the steps above. In the example it gives
                    ' 118.00.
                    Dim NetAmount As Double = Math.Round(TaxableAmount + TaxAmount, 2, MidpointRounding.AwayFromZero).ToString("0.00")

                    ' Each line is identified by InvID together with SlNo. The Double values are
                    ' joined into the SQL text through implicit conversion.
                    query = "UPDATE [tblSalesDetails]" & _
                            "SET [HSNCode]='" & dr1("HSNCode") & "'" & _
                            ",[TaxableAmt]=" & TaxableAmount & _
                            ",[NonTaxable]=" & NoTaxAmmount & _
                            ",[TaxAmount]=" & TaxAmount & _
                            ",[CGSTPer] =" & Val(dr1("CGST")) & _
                            ",[CGSTAmt] =" & CGSTAmount & _
                            ",[SGSTPer]=" & Val(dr1("SGST")) & _
                            ",[SGSTAmt]=" & SGSTAmount & _
                            ",[IGSTPer]=0" & _
                            ",[IGSTAmt]=" & IGSTAmount & _
                            ",[CessPer]=" & Val(dr1("Cess")) & _
                            ",[CessAmt]=" & CessAmount & _
                            ",[CCessPer]=0" & _
                            ",[CCessAmt]=0" & _
                            ",[NetAmt]=" & NetAmount & _
                            ",[FloodCessPer]=0,[FloodCessAmt]=0" & _
                            ",[TaxPer]=" & TaxPer & _
                            " WHERE [InvID]=" & dritem("InvID").ToString & _
                            " AND [SlNo]=" & dritem("SlNo").ToString
                    obj.ExecuteQuery(query)

                    ' Line values are summed per invoice. The totals are reset at the top of each
                    ' invoice's loop iteration.
                    TaxableAmt += TaxableAmount
                    NonTaxsableAmt += NoTaxAmmount
                    CGSTAmt += CGSTAmount
                    SGSTAmt += SGSTAmount
                    IGSTAmt += IGSTAmount
                    CessAmt += CessAmount
                    BaseTaxAmt += TaxAmount
                    NetAmt += NetAmount
                Next
            Next

            ' The header gets the summed line values together with fixed TaxType and BillType
            ' texts. The Discount, OtherExpense, RoundOff and ExtraCharge columns are read in the
            ' select but do not enter these totals.
            query = "UPDATE [tblSales] SET [TaxType] = 'GST',[BillType] ='GSTR1 B2CS',[TaxableAmt] = " & TaxableAmt & " ,[NonTaxableAmt] = " & NonTaxsableAmt & _
                      ",[CGSTAmt] =" & CGSTAmt & ",[SGSTAmt] =" & SGSTAmt & ",[IGSTAmt] =" & IGSTAmt & _
                      ",[CessAmt] =" & CessAmt & ",[TaxAmt] = " & BaseTaxAmt & _
                      ",[NetAmt] = " & NetAmt & _
                      " WHERE [InvId] =" & dr("InvID").ToString
            obj.ExecuteQuery(query)
        Next
        MsgBox("updated")
        btnSetupTax.Enabled = True
    End Sub

    ''' <summary>
    ''' Marks every item as sales-exclusive by setting SIncl to 'False', one UPDATE per item, after
    ''' the password dialog.
    ''' </summary>
    Private Sub btnSalesExcl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalesExcl.Click

        Dim frmPwd As New frmPassword
        frmPwd.LoadWindow(Me, 2)
        frmPwd.ShowDialog()
        If Me.Authenticate = False Then Exit Sub

        Try
            Dim dt As DataTable
            dt = obj.GetDataTable("Select [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster]")
            For Each dr As DataRow In dt.Rows
                Dim ItemID As Integer = Val(dr("ItemID"))
                obj.ExecuteQuery("UPDATE [tblItemMaster] Set [SIncl] ='False' WHERE [ItemID] =" & ItemID)
            Next
            MsgBox("Exclusive Upadted")
            Me.Authenticate = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The inverse of the exclusive action: after the password dialog, it sets SIncl to 'True' for
    ''' every item, one row at a time.
    ''' </summary>
    Private Sub btnSalesIncl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalesIncl.Click
        Dim frmPwd As New frmPassword
        frmPwd.LoadWindow(Me, 2)
        frmPwd.ShowDialog()
        If Me.Authenticate = False Then Exit Sub

        Try
            Dim dt As DataTable
            dt = obj.GetDataTable("SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster]")
            For Each dr As DataRow In dt.Rows
                Dim ItemID As Integer = Val(dr("ItemID"))
                obj.ExecuteQuery("UPDATE [tblItemMaster] SET [SIncl] ='True' WHERE [ItemID] =" & ItemID)
            Next
            MsgBox("Inclusive Upadted")
            Me.Authenticate = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every invoice of the sales type selected in cboVchSales, together with its lines,
    ''' its stock history and its account entries. The confirmation is inside the Try, and answering
    ''' No returns without deleting anything.
    ''' </summary>
    Private Sub btnClearAllSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllSales.Click


        Dim frmPwd As New frmPassword
        frmPwd.LoadWindow(Me, 2)
        frmPwd.ShowDialog()
        If Me.Authenticate = False Then Exit Sub

        Try
            If MsgBox("This Operation will delete All the Transactions,Please Backup your Data before perform this Operation", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            Dim dt As DataTable
            dt = obj.GetDataTable("SELECT [InvID] FROM [tblSales] WHERE [VchType]='" & cboVchSales.Text & "' ORDER BY [InvID]")
            For Each dr As DataRow In dt.Rows
                ' For each invoice, the header goes first, then its lines, then the stock-history
                ' and account rows. Each is a separate statement, so an error midway leaves the
                ' invoices processed so far deleted.
                obj.ExecuteQuery("DELETE FROM [tblSales] WHERE [InvID]=" & dr("InvID").ToString)
                obj.ExecuteQuery("DELETE FROM [tblSalesDetails] WHERE [InvID]=" & dr("InvID").ToString)
                ' Stock history is matched by the type text and RefId, and account entries by
                ' TrType and VchId. Both use the same InvID, so only rows of this type and this
                ' invoice are removed.
                obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='" & cboVchSales.Text & "' AND [RefId]=" & dr("InvID").ToString)
                obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='" & cboVchSales.Text & "' AND [VchId]=" & dr("InvID").ToString)
            Next
            MsgBox("Transactions deleted Successfully", MsgBoxStyle.Information)
            Me.Authenticate = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The expiry date can be edited only while expiry checking is on. The handler also runs when
    ''' Load assigns Checked a value different from the current one, so the picker follows the
    ''' loaded setting.
    ''' </summary>
    Private Sub chkRegExpiry_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRegExpiry.CheckedChanged
        Me.dtpRegExpiryDate.Enabled = Me.chkRegExpiry.Checked
    End Sub
End Class
