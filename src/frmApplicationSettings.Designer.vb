<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApplicationSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApplicationSettings))
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.chkUpperCasing = New System.Windows.Forms.CheckBox
        Me.chkReprint = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtVATPer = New System.Windows.Forms.TextBox
        Me.chkModifiers = New System.Windows.Forms.CheckBox
        Me.chkResetInvNo = New System.Windows.Forms.CheckBox
        Me.chkFloor = New System.Windows.Forms.CheckBox
        Me.chkLockTaxType = New System.Windows.Forms.CheckBox
        Me.chkSetFocusOnQty = New System.Windows.Forms.CheckBox
        Me.chkKeypadSound = New System.Windows.Forms.CheckBox
        Me.chkSingleTableKOT = New System.Windows.Forms.CheckBox
        Me.chkEditKOTRate = New System.Windows.Forms.CheckBox
        Me.chkKOTLock = New System.Windows.Forms.CheckBox
        Me.chkPrintMessage = New System.Windows.Forms.CheckBox
        Me.chkAutoRoundoff = New System.Windows.Forms.CheckBox
        Me.chkPriceList = New System.Windows.Forms.CheckBox
        Me.chkUpdateItemRate = New System.Windows.Forms.CheckBox
        Me.chkAdvancedSearch = New System.Windows.Forms.CheckBox
        Me.chkItemDiscount = New System.Windows.Forms.CheckBox
        Me.chkFree = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.upBillAmountRound = New System.Windows.Forms.NumericUpDown
        Me.upQtyRound = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.upPriceRound = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.upCurrencyRound = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.tabSales = New System.Windows.Forms.TabPage
        Me.chkFoodDeliveryService = New System.Windows.Forms.CheckBox
        Me.chkItemDescription = New System.Windows.Forms.CheckBox
        Me.chkGST = New System.Windows.Forms.CheckBox
        Me.chkCashDesk = New System.Windows.Forms.CheckBox
        Me.chkLockMixedMode = New System.Windows.Forms.CheckBox
        Me.chkSummarizeInvoice = New System.Windows.Forms.CheckBox
        Me.chkEditSaleRate = New System.Windows.Forms.CheckBox
        Me.chkCounter = New System.Windows.Forms.CheckBox
        Me.chkFullPOS = New System.Windows.Forms.CheckBox
        Me.tabVoucher = New System.Windows.Forms.TabPage
        Me.chkStockTransfer = New System.Windows.Forms.CheckBox
        Me.chkPOSKOT = New System.Windows.Forms.CheckBox
        Me.chkPettySales = New System.Windows.Forms.CheckBox
        Me.chkKOT = New System.Windows.Forms.CheckBox
        Me.chkSales = New System.Windows.Forms.CheckBox
        Me.chkOpeningStock = New System.Windows.Forms.CheckBox
        Me.chkPhysicalStock = New System.Windows.Forms.CheckBox
        Me.chkProduction = New System.Windows.Forms.CheckBox
        Me.chkQuotation = New System.Windows.Forms.CheckBox
        Me.chkJournalContra = New System.Windows.Forms.CheckBox
        Me.chkDeliveryReceiptNote = New System.Windows.Forms.CheckBox
        Me.chkPurchaseSalesOrder = New System.Windows.Forms.CheckBox
        Me.chkDebitCreditNote = New System.Windows.Forms.CheckBox
        Me.tabAdvanced = New System.Windows.Forms.TabPage
        Me.gbPoleDisplay = New System.Windows.Forms.GroupBox
        Me.chkPoleDisplay = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtPoleDisplayPort = New System.Windows.Forms.TextBox
        Me.chkOrderProcessing = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtPaise = New System.Windows.Forms.TextBox
        Me.txtRupees = New System.Windows.Forms.TextBox
        Me.chkRecipeManager = New System.Windows.Forms.CheckBox
        Me.chkCategoryKOTPrint = New System.Windows.Forms.CheckBox
        Me.chkMultiBatchRate = New System.Windows.Forms.CheckBox
        Me.chkBarcode = New System.Windows.Forms.CheckBox
        Me.tabBackup = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnBackupPath = New System.Windows.Forms.Button
        Me.chkAutoBackup = New System.Windows.Forms.CheckBox
        Me.lblBackupPath = New System.Windows.Forms.Label
        Me.txtBackupPath = New System.Windows.Forms.TextBox
        Me.tabCtrlPanel = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cboVchSales = New System.Windows.Forms.ComboBox
        Me.btnClearAllSales = New System.Windows.Forms.Button
        Me.btnSalesIncl = New System.Windows.Forms.Button
        Me.btnSalesExcl = New System.Windows.Forms.Button
        Me.btnSetupTax = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboVchType = New System.Windows.Forms.ComboBox
        Me.btnReindex = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnClearMasters = New System.Windows.Forms.Button
        Me.btnClearTransactions = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkRegExpiry = New System.Windows.Forms.CheckBox
        Me.dtpRegExpiryDate = New System.Windows.Forms.DateTimePicker
        Me.tabMain.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.upBillAmountRound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.upQtyRound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.upPriceRound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.upCurrencyRound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSales.SuspendLayout()
        Me.tabVoucher.SuspendLayout()
        Me.tabAdvanced.SuspendLayout()
        Me.gbPoleDisplay.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tabBackup.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabCtrlPanel.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabGeneral)
        Me.tabMain.Controls.Add(Me.tabSales)
        Me.tabMain.Controls.Add(Me.tabVoucher)
        Me.tabMain.Controls.Add(Me.tabAdvanced)
        Me.tabMain.Controls.Add(Me.tabBackup)
        Me.tabMain.Controls.Add(Me.tabCtrlPanel)
        Me.tabMain.Location = New System.Drawing.Point(5, 5)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(507, 289)
        Me.tabMain.TabIndex = 0
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.chkUpperCasing)
        Me.tabGeneral.Controls.Add(Me.chkReprint)
        Me.tabGeneral.Controls.Add(Me.Label8)
        Me.tabGeneral.Controls.Add(Me.txtVATPer)
        Me.tabGeneral.Controls.Add(Me.chkModifiers)
        Me.tabGeneral.Controls.Add(Me.chkResetInvNo)
        Me.tabGeneral.Controls.Add(Me.chkFloor)
        Me.tabGeneral.Controls.Add(Me.chkLockTaxType)
        Me.tabGeneral.Controls.Add(Me.chkSetFocusOnQty)
        Me.tabGeneral.Controls.Add(Me.chkKeypadSound)
        Me.tabGeneral.Controls.Add(Me.chkSingleTableKOT)
        Me.tabGeneral.Controls.Add(Me.chkEditKOTRate)
        Me.tabGeneral.Controls.Add(Me.chkKOTLock)
        Me.tabGeneral.Controls.Add(Me.chkPrintMessage)
        Me.tabGeneral.Controls.Add(Me.chkAutoRoundoff)
        Me.tabGeneral.Controls.Add(Me.chkPriceList)
        Me.tabGeneral.Controls.Add(Me.chkUpdateItemRate)
        Me.tabGeneral.Controls.Add(Me.chkAdvancedSearch)
        Me.tabGeneral.Controls.Add(Me.chkItemDiscount)
        Me.tabGeneral.Controls.Add(Me.chkFree)
        Me.tabGeneral.Controls.Add(Me.GroupBox2)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(499, 263)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'chkUpperCasing
        '
        Me.chkUpperCasing.AutoSize = True
        Me.chkUpperCasing.Location = New System.Drawing.Point(370, 218)
        Me.chkUpperCasing.Name = "chkUpperCasing"
        Me.chkUpperCasing.Size = New System.Drawing.Size(90, 17)
        Me.chkUpperCasing.TabIndex = 52
        Me.chkUpperCasing.Text = "Upper Casing"
        Me.chkUpperCasing.UseVisualStyleBackColor = True
        '
        'chkReprint
        '
        Me.chkReprint.AutoSize = True
        Me.chkReprint.Location = New System.Drawing.Point(237, 218)
        Me.chkReprint.Name = "chkReprint"
        Me.chkReprint.Size = New System.Drawing.Size(60, 17)
        Me.chkReprint.TabIndex = 50
        Me.chkReprint.Text = "Reprint"
        Me.chkReprint.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(62, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "VAT (%) :"
        '
        'txtVATPer
        '
        Me.txtVATPer.Location = New System.Drawing.Point(117, 167)
        Me.txtVATPer.Name = "txtVATPer"
        Me.txtVATPer.Size = New System.Drawing.Size(50, 20)
        Me.txtVATPer.TabIndex = 48
        '
        'chkModifiers
        '
        Me.chkModifiers.AutoSize = True
        Me.chkModifiers.Location = New System.Drawing.Point(237, 75)
        Me.chkModifiers.Name = "chkModifiers"
        Me.chkModifiers.Size = New System.Drawing.Size(68, 17)
        Me.chkModifiers.TabIndex = 37
        Me.chkModifiers.Text = "Modifiers"
        Me.chkModifiers.UseVisualStyleBackColor = True
        '
        'chkResetInvNo
        '
        Me.chkResetInvNo.AutoSize = True
        Me.chkResetInvNo.Location = New System.Drawing.Point(370, 194)
        Me.chkResetInvNo.Name = "chkResetInvNo"
        Me.chkResetInvNo.Size = New System.Drawing.Size(86, 17)
        Me.chkResetInvNo.TabIndex = 47
        Me.chkResetInvNo.Text = "Reset InvNo"
        Me.chkResetInvNo.UseVisualStyleBackColor = True
        '
        'chkFloor
        '
        Me.chkFloor.AutoSize = True
        Me.chkFloor.Location = New System.Drawing.Point(370, 171)
        Me.chkFloor.Name = "chkFloor"
        Me.chkFloor.Size = New System.Drawing.Size(49, 17)
        Me.chkFloor.TabIndex = 46
        Me.chkFloor.Text = "Floor"
        Me.chkFloor.UseVisualStyleBackColor = True
        '
        'chkLockTaxType
        '
        Me.chkLockTaxType.AutoSize = True
        Me.chkLockTaxType.Location = New System.Drawing.Point(370, 147)
        Me.chkLockTaxType.Name = "chkLockTaxType"
        Me.chkLockTaxType.Size = New System.Drawing.Size(95, 17)
        Me.chkLockTaxType.TabIndex = 45
        Me.chkLockTaxType.Text = "Lock TaxType"
        Me.chkLockTaxType.UseVisualStyleBackColor = True
        '
        'chkSetFocusOnQty
        '
        Me.chkSetFocusOnQty.AutoSize = True
        Me.chkSetFocusOnQty.Location = New System.Drawing.Point(370, 123)
        Me.chkSetFocusOnQty.Name = "chkSetFocusOnQty"
        Me.chkSetFocusOnQty.Size = New System.Drawing.Size(105, 17)
        Me.chkSetFocusOnQty.TabIndex = 39
        Me.chkSetFocusOnQty.Text = "Set Focus to Qty"
        Me.chkSetFocusOnQty.UseVisualStyleBackColor = True
        '
        'chkKeypadSound
        '
        Me.chkKeypadSound.AutoSize = True
        Me.chkKeypadSound.Location = New System.Drawing.Point(370, 99)
        Me.chkKeypadSound.Name = "chkKeypadSound"
        Me.chkKeypadSound.Size = New System.Drawing.Size(96, 17)
        Me.chkKeypadSound.TabIndex = 38
        Me.chkKeypadSound.Text = "Keypad Sound"
        Me.chkKeypadSound.UseVisualStyleBackColor = True
        '
        'chkSingleTableKOT
        '
        Me.chkSingleTableKOT.AutoSize = True
        Me.chkSingleTableKOT.Location = New System.Drawing.Point(370, 75)
        Me.chkSingleTableKOT.Name = "chkSingleTableKOT"
        Me.chkSingleTableKOT.Size = New System.Drawing.Size(110, 17)
        Me.chkSingleTableKOT.TabIndex = 37
        Me.chkSingleTableKOT.Text = "Single Table KOT"
        Me.chkSingleTableKOT.UseVisualStyleBackColor = True
        '
        'chkEditKOTRate
        '
        Me.chkEditKOTRate.AutoSize = True
        Me.chkEditKOTRate.Location = New System.Drawing.Point(370, 26)
        Me.chkEditKOTRate.Name = "chkEditKOTRate"
        Me.chkEditKOTRate.Size = New System.Drawing.Size(95, 17)
        Me.chkEditKOTRate.TabIndex = 36
        Me.chkEditKOTRate.Text = "Edit KOT Rate"
        Me.chkEditKOTRate.UseVisualStyleBackColor = True
        '
        'chkKOTLock
        '
        Me.chkKOTLock.AutoSize = True
        Me.chkKOTLock.Location = New System.Drawing.Point(370, 51)
        Me.chkKOTLock.Name = "chkKOTLock"
        Me.chkKOTLock.Size = New System.Drawing.Size(75, 17)
        Me.chkKOTLock.TabIndex = 34
        Me.chkKOTLock.Text = "KOT Lock"
        Me.chkKOTLock.UseVisualStyleBackColor = True
        '
        'chkPrintMessage
        '
        Me.chkPrintMessage.AutoSize = True
        Me.chkPrintMessage.Location = New System.Drawing.Point(237, 194)
        Me.chkPrintMessage.Name = "chkPrintMessage"
        Me.chkPrintMessage.Size = New System.Drawing.Size(93, 17)
        Me.chkPrintMessage.TabIndex = 35
        Me.chkPrintMessage.Text = "Print Message"
        Me.chkPrintMessage.UseVisualStyleBackColor = True
        '
        'chkAutoRoundoff
        '
        Me.chkAutoRoundoff.AutoSize = True
        Me.chkAutoRoundoff.Location = New System.Drawing.Point(237, 98)
        Me.chkAutoRoundoff.Name = "chkAutoRoundoff"
        Me.chkAutoRoundoff.Size = New System.Drawing.Size(95, 17)
        Me.chkAutoRoundoff.TabIndex = 30
        Me.chkAutoRoundoff.Text = "Auto Roundoff"
        Me.chkAutoRoundoff.UseVisualStyleBackColor = True
        '
        'chkPriceList
        '
        Me.chkPriceList.AutoSize = True
        Me.chkPriceList.Location = New System.Drawing.Point(237, 26)
        Me.chkPriceList.Name = "chkPriceList"
        Me.chkPriceList.Size = New System.Drawing.Size(69, 17)
        Me.chkPriceList.TabIndex = 26
        Me.chkPriceList.Text = "Price List"
        Me.chkPriceList.UseVisualStyleBackColor = True
        '
        'chkUpdateItemRate
        '
        Me.chkUpdateItemRate.AutoSize = True
        Me.chkUpdateItemRate.Location = New System.Drawing.Point(237, 50)
        Me.chkUpdateItemRate.Name = "chkUpdateItemRate"
        Me.chkUpdateItemRate.Size = New System.Drawing.Size(110, 17)
        Me.chkUpdateItemRate.TabIndex = 5
        Me.chkUpdateItemRate.Text = "Update Item Rate"
        Me.chkUpdateItemRate.UseVisualStyleBackColor = True
        '
        'chkAdvancedSearch
        '
        Me.chkAdvancedSearch.AutoSize = True
        Me.chkAdvancedSearch.Location = New System.Drawing.Point(237, 122)
        Me.chkAdvancedSearch.Name = "chkAdvancedSearch"
        Me.chkAdvancedSearch.Size = New System.Drawing.Size(112, 17)
        Me.chkAdvancedSearch.TabIndex = 25
        Me.chkAdvancedSearch.Text = "Advanced Search"
        Me.chkAdvancedSearch.UseVisualStyleBackColor = True
        '
        'chkItemDiscount
        '
        Me.chkItemDiscount.AutoSize = True
        Me.chkItemDiscount.Location = New System.Drawing.Point(237, 170)
        Me.chkItemDiscount.Name = "chkItemDiscount"
        Me.chkItemDiscount.Size = New System.Drawing.Size(91, 17)
        Me.chkItemDiscount.TabIndex = 7
        Me.chkItemDiscount.Text = "Item Discount"
        Me.chkItemDiscount.UseVisualStyleBackColor = True
        '
        'chkFree
        '
        Me.chkFree.AutoSize = True
        Me.chkFree.Location = New System.Drawing.Point(237, 146)
        Me.chkFree.Name = "chkFree"
        Me.chkFree.Size = New System.Drawing.Size(47, 17)
        Me.chkFree.TabIndex = 6
        Me.chkFree.Text = "Free"
        Me.chkFree.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.upBillAmountRound)
        Me.GroupBox2.Controls.Add(Me.upQtyRound)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.upPriceRound)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.upCurrencyRound)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(202, 114)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Rounding"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Bill Amount :"
        '
        'upBillAmountRound
        '
        Me.upBillAmountRound.Location = New System.Drawing.Point(105, 84)
        Me.upBillAmountRound.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.upBillAmountRound.Name = "upBillAmountRound"
        Me.upBillAmountRound.Size = New System.Drawing.Size(50, 20)
        Me.upBillAmountRound.TabIndex = 24
        Me.upBillAmountRound.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'upQtyRound
        '
        Me.upQtyRound.Location = New System.Drawing.Point(105, 15)
        Me.upQtyRound.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.upQtyRound.Name = "upQtyRound"
        Me.upQtyRound.Size = New System.Drawing.Size(50, 20)
        Me.upQtyRound.TabIndex = 19
        Me.upQtyRound.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(72, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Qty :"
        '
        'upPriceRound
        '
        Me.upPriceRound.Location = New System.Drawing.Point(105, 38)
        Me.upPriceRound.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.upPriceRound.Name = "upPriceRound"
        Me.upPriceRound.Size = New System.Drawing.Size(50, 20)
        Me.upPriceRound.TabIndex = 21
        Me.upPriceRound.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(64, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Price :"
        '
        'upCurrencyRound
        '
        Me.upCurrencyRound.Location = New System.Drawing.Point(105, 61)
        Me.upCurrencyRound.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.upCurrencyRound.Name = "upCurrencyRound"
        Me.upCurrencyRound.Size = New System.Drawing.Size(50, 20)
        Me.upCurrencyRound.TabIndex = 23
        Me.upCurrencyRound.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(46, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Currency :"
        '
        'tabSales
        '
        Me.tabSales.Controls.Add(Me.chkFoodDeliveryService)
        Me.tabSales.Controls.Add(Me.chkItemDescription)
        Me.tabSales.Controls.Add(Me.chkGST)
        Me.tabSales.Controls.Add(Me.chkCashDesk)
        Me.tabSales.Controls.Add(Me.chkLockMixedMode)
        Me.tabSales.Controls.Add(Me.chkSummarizeInvoice)
        Me.tabSales.Controls.Add(Me.chkEditSaleRate)
        Me.tabSales.Controls.Add(Me.chkCounter)
        Me.tabSales.Controls.Add(Me.chkFullPOS)
        Me.tabSales.Location = New System.Drawing.Point(4, 22)
        Me.tabSales.Name = "tabSales"
        Me.tabSales.Size = New System.Drawing.Size(499, 263)
        Me.tabSales.TabIndex = 5
        Me.tabSales.Text = "Sales"
        Me.tabSales.UseVisualStyleBackColor = True
        '
        'chkFoodDeliveryService
        '
        Me.chkFoodDeliveryService.AutoSize = True
        Me.chkFoodDeliveryService.Checked = True
        Me.chkFoodDeliveryService.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFoodDeliveryService.Location = New System.Drawing.Point(254, 42)
        Me.chkFoodDeliveryService.Name = "chkFoodDeliveryService"
        Me.chkFoodDeliveryService.Size = New System.Drawing.Size(130, 17)
        Me.chkFoodDeliveryService.TabIndex = 48
        Me.chkFoodDeliveryService.Text = "Food Delivery Service"
        Me.chkFoodDeliveryService.UseVisualStyleBackColor = True
        '
        'chkItemDescription
        '
        Me.chkItemDescription.AutoSize = True
        Me.chkItemDescription.Location = New System.Drawing.Point(42, 211)
        Me.chkItemDescription.Name = "chkItemDescription"
        Me.chkItemDescription.Size = New System.Drawing.Size(102, 17)
        Me.chkItemDescription.TabIndex = 47
        Me.chkItemDescription.Text = "Item Description"
        Me.chkItemDescription.UseVisualStyleBackColor = True
        '
        'chkGST
        '
        Me.chkGST.AutoSize = True
        Me.chkGST.Location = New System.Drawing.Point(42, 156)
        Me.chkGST.Name = "chkGST"
        Me.chkGST.Size = New System.Drawing.Size(83, 17)
        Me.chkGST.TabIndex = 46
        Me.chkGST.Text = "Enable VAT"
        Me.chkGST.UseVisualStyleBackColor = True
        '
        'chkCashDesk
        '
        Me.chkCashDesk.AutoSize = True
        Me.chkCashDesk.Location = New System.Drawing.Point(42, 183)
        Me.chkCashDesk.Name = "chkCashDesk"
        Me.chkCashDesk.Size = New System.Drawing.Size(78, 17)
        Me.chkCashDesk.TabIndex = 34
        Me.chkCashDesk.Text = "Cash Desk"
        Me.chkCashDesk.UseVisualStyleBackColor = True
        '
        'chkLockMixedMode
        '
        Me.chkLockMixedMode.AutoSize = True
        Me.chkLockMixedMode.Location = New System.Drawing.Point(42, 70)
        Me.chkLockMixedMode.Name = "chkLockMixedMode"
        Me.chkLockMixedMode.Size = New System.Drawing.Size(111, 17)
        Me.chkLockMixedMode.TabIndex = 35
        Me.chkLockMixedMode.Text = "Lock Mixed Mode"
        Me.chkLockMixedMode.UseVisualStyleBackColor = True
        '
        'chkSummarizeInvoice
        '
        Me.chkSummarizeInvoice.AutoSize = True
        Me.chkSummarizeInvoice.Location = New System.Drawing.Point(42, 98)
        Me.chkSummarizeInvoice.Name = "chkSummarizeInvoice"
        Me.chkSummarizeInvoice.Size = New System.Drawing.Size(115, 17)
        Me.chkSummarizeInvoice.TabIndex = 31
        Me.chkSummarizeInvoice.Text = "Summarize Invoice"
        Me.chkSummarizeInvoice.UseVisualStyleBackColor = True
        '
        'chkEditSaleRate
        '
        Me.chkEditSaleRate.AutoSize = True
        Me.chkEditSaleRate.Checked = True
        Me.chkEditSaleRate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEditSaleRate.Location = New System.Drawing.Point(42, 42)
        Me.chkEditSaleRate.Name = "chkEditSaleRate"
        Me.chkEditSaleRate.Size = New System.Drawing.Size(100, 17)
        Me.chkEditSaleRate.TabIndex = 4
        Me.chkEditSaleRate.Text = "Lock Sale Rate"
        Me.chkEditSaleRate.UseVisualStyleBackColor = True
        '
        'chkCounter
        '
        Me.chkCounter.AutoSize = True
        Me.chkCounter.Location = New System.Drawing.Point(42, 126)
        Me.chkCounter.Name = "chkCounter"
        Me.chkCounter.Size = New System.Drawing.Size(63, 17)
        Me.chkCounter.TabIndex = 32
        Me.chkCounter.Text = "Counter"
        Me.chkCounter.UseVisualStyleBackColor = True
        '
        'chkFullPOS
        '
        Me.chkFullPOS.AutoSize = True
        Me.chkFullPOS.Location = New System.Drawing.Point(42, 126)
        Me.chkFullPOS.Name = "chkFullPOS"
        Me.chkFullPOS.Size = New System.Drawing.Size(67, 17)
        Me.chkFullPOS.TabIndex = 33
        Me.chkFullPOS.Text = "Full POS"
        Me.chkFullPOS.UseVisualStyleBackColor = True
        Me.chkFullPOS.Visible = False
        '
        'tabVoucher
        '
        Me.tabVoucher.Controls.Add(Me.chkStockTransfer)
        Me.tabVoucher.Controls.Add(Me.chkPOSKOT)
        Me.tabVoucher.Controls.Add(Me.chkPettySales)
        Me.tabVoucher.Controls.Add(Me.chkKOT)
        Me.tabVoucher.Controls.Add(Me.chkSales)
        Me.tabVoucher.Controls.Add(Me.chkOpeningStock)
        Me.tabVoucher.Controls.Add(Me.chkPhysicalStock)
        Me.tabVoucher.Controls.Add(Me.chkProduction)
        Me.tabVoucher.Controls.Add(Me.chkQuotation)
        Me.tabVoucher.Controls.Add(Me.chkJournalContra)
        Me.tabVoucher.Controls.Add(Me.chkDeliveryReceiptNote)
        Me.tabVoucher.Controls.Add(Me.chkPurchaseSalesOrder)
        Me.tabVoucher.Controls.Add(Me.chkDebitCreditNote)
        Me.tabVoucher.Location = New System.Drawing.Point(4, 22)
        Me.tabVoucher.Name = "tabVoucher"
        Me.tabVoucher.Size = New System.Drawing.Size(499, 263)
        Me.tabVoucher.TabIndex = 2
        Me.tabVoucher.Text = "Voucher"
        Me.tabVoucher.UseVisualStyleBackColor = True
        '
        'chkStockTransfer
        '
        Me.chkStockTransfer.AutoSize = True
        Me.chkStockTransfer.Location = New System.Drawing.Point(57, 217)
        Me.chkStockTransfer.Name = "chkStockTransfer"
        Me.chkStockTransfer.Size = New System.Drawing.Size(96, 17)
        Me.chkStockTransfer.TabIndex = 30
        Me.chkStockTransfer.Text = "Stock Transfer"
        Me.chkStockTransfer.UseVisualStyleBackColor = True
        '
        'chkPOSKOT
        '
        Me.chkPOSKOT.AutoSize = True
        Me.chkPOSKOT.Location = New System.Drawing.Point(272, 188)
        Me.chkPOSKOT.Name = "chkPOSKOT"
        Me.chkPOSKOT.Size = New System.Drawing.Size(73, 17)
        Me.chkPOSKOT.TabIndex = 29
        Me.chkPOSKOT.Text = "POS KOT"
        Me.chkPOSKOT.UseVisualStyleBackColor = True
        '
        'chkPettySales
        '
        Me.chkPettySales.AutoSize = True
        Me.chkPettySales.Location = New System.Drawing.Point(57, 157)
        Me.chkPettySales.Name = "chkPettySales"
        Me.chkPettySales.Size = New System.Drawing.Size(79, 17)
        Me.chkPettySales.TabIndex = 28
        Me.chkPettySales.Text = "Petty Sales"
        Me.chkPettySales.UseVisualStyleBackColor = True
        '
        'chkKOT
        '
        Me.chkKOT.AutoSize = True
        Me.chkKOT.Location = New System.Drawing.Point(57, 126)
        Me.chkKOT.Name = "chkKOT"
        Me.chkKOT.Size = New System.Drawing.Size(48, 17)
        Me.chkKOT.TabIndex = 27
        Me.chkKOT.Text = "KOT"
        Me.chkKOT.UseVisualStyleBackColor = True
        '
        'chkSales
        '
        Me.chkSales.AutoSize = True
        Me.chkSales.Location = New System.Drawing.Point(57, 95)
        Me.chkSales.Name = "chkSales"
        Me.chkSales.Size = New System.Drawing.Size(52, 17)
        Me.chkSales.TabIndex = 26
        Me.chkSales.Text = "Sales"
        Me.chkSales.UseVisualStyleBackColor = True
        '
        'chkOpeningStock
        '
        Me.chkOpeningStock.AutoSize = True
        Me.chkOpeningStock.Location = New System.Drawing.Point(57, 33)
        Me.chkOpeningStock.Name = "chkOpeningStock"
        Me.chkOpeningStock.Size = New System.Drawing.Size(97, 17)
        Me.chkOpeningStock.TabIndex = 25
        Me.chkOpeningStock.Text = "Opening Stock"
        Me.chkOpeningStock.UseVisualStyleBackColor = True
        '
        'chkPhysicalStock
        '
        Me.chkPhysicalStock.AutoSize = True
        Me.chkPhysicalStock.Location = New System.Drawing.Point(272, 157)
        Me.chkPhysicalStock.Name = "chkPhysicalStock"
        Me.chkPhysicalStock.Size = New System.Drawing.Size(96, 17)
        Me.chkPhysicalStock.TabIndex = 22
        Me.chkPhysicalStock.Text = "Physical Stock"
        Me.chkPhysicalStock.UseVisualStyleBackColor = True
        '
        'chkProduction
        '
        Me.chkProduction.AutoSize = True
        Me.chkProduction.Location = New System.Drawing.Point(57, 188)
        Me.chkProduction.Name = "chkProduction"
        Me.chkProduction.Size = New System.Drawing.Size(77, 17)
        Me.chkProduction.TabIndex = 21
        Me.chkProduction.Text = "Production"
        Me.chkProduction.UseVisualStyleBackColor = True
        '
        'chkQuotation
        '
        Me.chkQuotation.AutoSize = True
        Me.chkQuotation.Location = New System.Drawing.Point(57, 64)
        Me.chkQuotation.Name = "chkQuotation"
        Me.chkQuotation.Size = New System.Drawing.Size(72, 17)
        Me.chkQuotation.TabIndex = 20
        Me.chkQuotation.Text = "Quotation"
        Me.chkQuotation.UseVisualStyleBackColor = True
        '
        'chkJournalContra
        '
        Me.chkJournalContra.AutoSize = True
        Me.chkJournalContra.Location = New System.Drawing.Point(272, 126)
        Me.chkJournalContra.Name = "chkJournalContra"
        Me.chkJournalContra.Size = New System.Drawing.Size(103, 17)
        Me.chkJournalContra.TabIndex = 18
        Me.chkJournalContra.Text = "Journal & Contra"
        Me.chkJournalContra.UseMnemonic = False
        Me.chkJournalContra.UseVisualStyleBackColor = True
        '
        'chkDeliveryReceiptNote
        '
        Me.chkDeliveryReceiptNote.AutoSize = True
        Me.chkDeliveryReceiptNote.Location = New System.Drawing.Point(272, 64)
        Me.chkDeliveryReceiptNote.Name = "chkDeliveryReceiptNote"
        Me.chkDeliveryReceiptNote.Size = New System.Drawing.Size(139, 17)
        Me.chkDeliveryReceiptNote.TabIndex = 17
        Me.chkDeliveryReceiptNote.Text = "Delivery & Receipt Note"
        Me.chkDeliveryReceiptNote.UseMnemonic = False
        Me.chkDeliveryReceiptNote.UseVisualStyleBackColor = True
        '
        'chkPurchaseSalesOrder
        '
        Me.chkPurchaseSalesOrder.AutoSize = True
        Me.chkPurchaseSalesOrder.Location = New System.Drawing.Point(272, 95)
        Me.chkPurchaseSalesOrder.Name = "chkPurchaseSalesOrder"
        Me.chkPurchaseSalesOrder.Size = New System.Drawing.Size(138, 17)
        Me.chkPurchaseSalesOrder.TabIndex = 16
        Me.chkPurchaseSalesOrder.Text = "Purchase & Sales Order"
        Me.chkPurchaseSalesOrder.UseMnemonic = False
        Me.chkPurchaseSalesOrder.UseVisualStyleBackColor = True
        '
        'chkDebitCreditNote
        '
        Me.chkDebitCreditNote.AutoSize = True
        Me.chkDebitCreditNote.Location = New System.Drawing.Point(272, 33)
        Me.chkDebitCreditNote.Name = "chkDebitCreditNote"
        Me.chkDebitCreditNote.Size = New System.Drawing.Size(116, 17)
        Me.chkDebitCreditNote.TabIndex = 15
        Me.chkDebitCreditNote.Text = "Debit & Credit Note"
        Me.chkDebitCreditNote.UseMnemonic = False
        Me.chkDebitCreditNote.UseVisualStyleBackColor = True
        '
        'tabAdvanced
        '
        Me.tabAdvanced.Controls.Add(Me.gbPoleDisplay)
        Me.tabAdvanced.Controls.Add(Me.chkOrderProcessing)
        Me.tabAdvanced.Controls.Add(Me.GroupBox4)
        Me.tabAdvanced.Controls.Add(Me.chkRecipeManager)
        Me.tabAdvanced.Controls.Add(Me.chkCategoryKOTPrint)
        Me.tabAdvanced.Controls.Add(Me.chkMultiBatchRate)
        Me.tabAdvanced.Controls.Add(Me.chkBarcode)
        Me.tabAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.tabAdvanced.Name = "tabAdvanced"
        Me.tabAdvanced.Size = New System.Drawing.Size(499, 263)
        Me.tabAdvanced.TabIndex = 4
        Me.tabAdvanced.Text = "Advanced"
        Me.tabAdvanced.UseVisualStyleBackColor = True
        '
        'gbPoleDisplay
        '
        Me.gbPoleDisplay.Controls.Add(Me.chkPoleDisplay)
        Me.gbPoleDisplay.Controls.Add(Me.Label12)
        Me.gbPoleDisplay.Controls.Add(Me.txtPoleDisplayPort)
        Me.gbPoleDisplay.Location = New System.Drawing.Point(225, 120)
        Me.gbPoleDisplay.Name = "gbPoleDisplay"
        Me.gbPoleDisplay.Size = New System.Drawing.Size(189, 61)
        Me.gbPoleDisplay.TabIndex = 54
        Me.gbPoleDisplay.TabStop = False
        Me.gbPoleDisplay.Text = "Pole Display"
        '
        'chkPoleDisplay
        '
        Me.chkPoleDisplay.AutoSize = True
        Me.chkPoleDisplay.Location = New System.Drawing.Point(74, 0)
        Me.chkPoleDisplay.Name = "chkPoleDisplay"
        Me.chkPoleDisplay.Size = New System.Drawing.Size(15, 14)
        Me.chkPoleDisplay.TabIndex = 42
        Me.chkPoleDisplay.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(26, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "PORT :"
        '
        'txtPoleDisplayPort
        '
        Me.txtPoleDisplayPort.Location = New System.Drawing.Point(74, 28)
        Me.txtPoleDisplayPort.Name = "txtPoleDisplayPort"
        Me.txtPoleDisplayPort.Size = New System.Drawing.Size(70, 20)
        Me.txtPoleDisplayPort.TabIndex = 31
        '
        'chkOrderProcessing
        '
        Me.chkOrderProcessing.AutoSize = True
        Me.chkOrderProcessing.Location = New System.Drawing.Point(49, 108)
        Me.chkOrderProcessing.Name = "chkOrderProcessing"
        Me.chkOrderProcessing.Size = New System.Drawing.Size(107, 17)
        Me.chkOrderProcessing.TabIndex = 53
        Me.chkOrderProcessing.Text = "Order Processing"
        Me.chkOrderProcessing.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtPaise)
        Me.GroupBox4.Controls.Add(Me.txtRupees)
        Me.GroupBox4.Location = New System.Drawing.Point(225, 44)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(235, 51)
        Me.GroupBox4.TabIndex = 52
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Currency "
        '
        'txtPaise
        '
        Me.txtPaise.Location = New System.Drawing.Point(122, 19)
        Me.txtPaise.Name = "txtPaise"
        Me.txtPaise.Size = New System.Drawing.Size(100, 20)
        Me.txtPaise.TabIndex = 50
        Me.txtPaise.Text = "Fils"
        '
        'txtRupees
        '
        Me.txtRupees.Location = New System.Drawing.Point(16, 19)
        Me.txtRupees.Name = "txtRupees"
        Me.txtRupees.Size = New System.Drawing.Size(100, 20)
        Me.txtRupees.TabIndex = 49
        Me.txtRupees.Text = "Dirham"
        '
        'chkRecipeManager
        '
        Me.chkRecipeManager.AutoSize = True
        Me.chkRecipeManager.Location = New System.Drawing.Point(49, 136)
        Me.chkRecipeManager.Name = "chkRecipeManager"
        Me.chkRecipeManager.Size = New System.Drawing.Size(105, 17)
        Me.chkRecipeManager.TabIndex = 36
        Me.chkRecipeManager.Text = "Recipe Manager"
        Me.chkRecipeManager.UseVisualStyleBackColor = True
        '
        'chkCategoryKOTPrint
        '
        Me.chkCategoryKOTPrint.AutoSize = True
        Me.chkCategoryKOTPrint.Location = New System.Drawing.Point(49, 164)
        Me.chkCategoryKOTPrint.Name = "chkCategoryKOTPrint"
        Me.chkCategoryKOTPrint.Size = New System.Drawing.Size(101, 17)
        Me.chkCategoryKOTPrint.TabIndex = 35
        Me.chkCategoryKOTPrint.Text = "Printer Category"
        Me.chkCategoryKOTPrint.UseVisualStyleBackColor = True
        '
        'chkMultiBatchRate
        '
        Me.chkMultiBatchRate.AutoSize = True
        Me.chkMultiBatchRate.Location = New System.Drawing.Point(49, 80)
        Me.chkMultiBatchRate.Name = "chkMultiBatchRate"
        Me.chkMultiBatchRate.Size = New System.Drawing.Size(105, 17)
        Me.chkMultiBatchRate.TabIndex = 28
        Me.chkMultiBatchRate.Text = "Multi Batch Rate"
        Me.chkMultiBatchRate.UseVisualStyleBackColor = True
        '
        'chkBarcode
        '
        Me.chkBarcode.AutoSize = True
        Me.chkBarcode.Location = New System.Drawing.Point(49, 52)
        Me.chkBarcode.Name = "chkBarcode"
        Me.chkBarcode.Size = New System.Drawing.Size(102, 17)
        Me.chkBarcode.TabIndex = 7
        Me.chkBarcode.Text = "Enable Barcode"
        Me.chkBarcode.UseVisualStyleBackColor = True
        '
        'tabBackup
        '
        Me.tabBackup.Controls.Add(Me.GroupBox1)
        Me.tabBackup.Location = New System.Drawing.Point(4, 22)
        Me.tabBackup.Name = "tabBackup"
        Me.tabBackup.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBackup.Size = New System.Drawing.Size(499, 263)
        Me.tabBackup.TabIndex = 6
        Me.tabBackup.Text = "Backup"
        Me.tabBackup.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnBackupPath)
        Me.GroupBox1.Controls.Add(Me.chkAutoBackup)
        Me.GroupBox1.Controls.Add(Me.lblBackupPath)
        Me.GroupBox1.Controls.Add(Me.txtBackupPath)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 78)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Auto Backup"
        '
        'btnBackupPath
        '
        Me.btnBackupPath.Location = New System.Drawing.Point(299, 41)
        Me.btnBackupPath.Name = "btnBackupPath"
        Me.btnBackupPath.Size = New System.Drawing.Size(49, 23)
        Me.btnBackupPath.TabIndex = 3
        Me.btnBackupPath.Text = ">"
        Me.btnBackupPath.UseVisualStyleBackColor = True
        '
        'chkAutoBackup
        '
        Me.chkAutoBackup.AutoSize = True
        Me.chkAutoBackup.Checked = True
        Me.chkAutoBackup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoBackup.Location = New System.Drawing.Point(207, 21)
        Me.chkAutoBackup.Name = "chkAutoBackup"
        Me.chkAutoBackup.Size = New System.Drawing.Size(88, 17)
        Me.chkAutoBackup.TabIndex = 2
        Me.chkAutoBackup.Text = "Auto Backup"
        Me.chkAutoBackup.UseVisualStyleBackColor = True
        '
        'lblBackupPath
        '
        Me.lblBackupPath.AutoSize = True
        Me.lblBackupPath.Location = New System.Drawing.Point(16, 25)
        Me.lblBackupPath.Name = "lblBackupPath"
        Me.lblBackupPath.Size = New System.Drawing.Size(75, 13)
        Me.lblBackupPath.TabIndex = 1
        Me.lblBackupPath.Text = "Backup Path :"
        '
        'txtBackupPath
        '
        Me.txtBackupPath.BackColor = System.Drawing.Color.White
        Me.txtBackupPath.Location = New System.Drawing.Point(19, 42)
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.ReadOnly = True
        Me.txtBackupPath.Size = New System.Drawing.Size(276, 20)
        Me.txtBackupPath.TabIndex = 0
        Me.txtBackupPath.Text = "C:\TSDATA\TALDEVO\Backup"
        '
        'tabCtrlPanel
        '
        Me.tabCtrlPanel.Controls.Add(Me.dtpRegExpiryDate)
        Me.tabCtrlPanel.Controls.Add(Me.chkRegExpiry)
        Me.tabCtrlPanel.Controls.Add(Me.GroupBox6)
        Me.tabCtrlPanel.Controls.Add(Me.btnSalesIncl)
        Me.tabCtrlPanel.Controls.Add(Me.btnSalesExcl)
        Me.tabCtrlPanel.Controls.Add(Me.btnSetupTax)
        Me.tabCtrlPanel.Controls.Add(Me.GroupBox5)
        Me.tabCtrlPanel.Controls.Add(Me.btnUpdate)
        Me.tabCtrlPanel.Controls.Add(Me.btnClearMasters)
        Me.tabCtrlPanel.Controls.Add(Me.btnClearTransactions)
        Me.tabCtrlPanel.Location = New System.Drawing.Point(4, 22)
        Me.tabCtrlPanel.Name = "tabCtrlPanel"
        Me.tabCtrlPanel.Size = New System.Drawing.Size(499, 263)
        Me.tabCtrlPanel.TabIndex = 3
        Me.tabCtrlPanel.Text = "Control Panel"
        Me.tabCtrlPanel.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cboVchSales)
        Me.GroupBox6.Controls.Add(Me.btnClearAllSales)
        Me.GroupBox6.Location = New System.Drawing.Point(36, 95)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(198, 73)
        Me.GroupBox6.TabIndex = 12
        Me.GroupBox6.TabStop = False
        '
        'cboVchSales
        '
        Me.cboVchSales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVchSales.FormattingEnabled = True
        Me.cboVchSales.Location = New System.Drawing.Point(40, 15)
        Me.cboVchSales.Name = "cboVchSales"
        Me.cboVchSales.Size = New System.Drawing.Size(130, 21)
        Me.cboVchSales.TabIndex = 3
        '
        'btnClearAllSales
        '
        Me.btnClearAllSales.Location = New System.Drawing.Point(40, 42)
        Me.btnClearAllSales.Name = "btnClearAllSales"
        Me.btnClearAllSales.Size = New System.Drawing.Size(130, 23)
        Me.btnClearAllSales.TabIndex = 2
        Me.btnClearAllSales.Text = "Clear All Sales"
        Me.btnClearAllSales.UseVisualStyleBackColor = True
        '
        'btnSalesIncl
        '
        Me.btnSalesIncl.Location = New System.Drawing.Point(310, 135)
        Me.btnSalesIncl.Name = "btnSalesIncl"
        Me.btnSalesIncl.Size = New System.Drawing.Size(130, 25)
        Me.btnSalesIncl.TabIndex = 11
        Me.btnSalesIncl.Text = "Set Items to Sales Incl"
        Me.btnSalesIncl.UseVisualStyleBackColor = True
        '
        'btnSalesExcl
        '
        Me.btnSalesExcl.Location = New System.Drawing.Point(310, 104)
        Me.btnSalesExcl.Name = "btnSalesExcl"
        Me.btnSalesExcl.Size = New System.Drawing.Size(130, 25)
        Me.btnSalesExcl.TabIndex = 10
        Me.btnSalesExcl.Text = "Set Items to Sales Excl"
        Me.btnSalesExcl.UseVisualStyleBackColor = True
        '
        'btnSetupTax
        '
        Me.btnSetupTax.Location = New System.Drawing.Point(76, 177)
        Me.btnSetupTax.Name = "btnSetupTax"
        Me.btnSetupTax.Size = New System.Drawing.Size(130, 27)
        Me.btnSetupTax.TabIndex = 9
        Me.btnSetupTax.Text = "Setup "
        Me.btnSetupTax.UseVisualStyleBackColor = True
        Me.btnSetupTax.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.cboVchType)
        Me.GroupBox5.Controls.Add(Me.btnReindex)
        Me.GroupBox5.Location = New System.Drawing.Point(275, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(200, 87)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(34, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "VchType :"
        '
        'cboVchType
        '
        Me.cboVchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVchType.FormattingEnabled = True
        Me.cboVchType.Items.AddRange(New Object() {"Sales", "PettySales", "POS", "Service", "Receipt", "Payment", "Journal", "Contra"})
        Me.cboVchType.Location = New System.Drawing.Point(35, 27)
        Me.cboVchType.Name = "cboVchType"
        Me.cboVchType.Size = New System.Drawing.Size(130, 21)
        Me.cboVchType.TabIndex = 2
        '
        'btnReindex
        '
        Me.btnReindex.Location = New System.Drawing.Point(35, 53)
        Me.btnReindex.Name = "btnReindex"
        Me.btnReindex.Size = New System.Drawing.Size(130, 23)
        Me.btnReindex.TabIndex = 1
        Me.btnReindex.Text = "Reindex"
        Me.btnReindex.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(36, 216)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(439, 25)
        Me.btnUpdate.TabIndex = 2
        Me.btnUpdate.Text = "System Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnClearMasters
        '
        Me.btnClearMasters.Location = New System.Drawing.Point(36, 64)
        Me.btnClearMasters.Name = "btnClearMasters"
        Me.btnClearMasters.Size = New System.Drawing.Size(198, 27)
        Me.btnClearMasters.TabIndex = 1
        Me.btnClearMasters.Text = "Clear All Data"
        Me.btnClearMasters.UseVisualStyleBackColor = True
        '
        'btnClearTransactions
        '
        Me.btnClearTransactions.Location = New System.Drawing.Point(36, 27)
        Me.btnClearTransactions.Name = "btnClearTransactions"
        Me.btnClearTransactions.Size = New System.Drawing.Size(198, 27)
        Me.btnClearTransactions.TabIndex = 0
        Me.btnClearTransactions.Text = "Clear All Transactions"
        Me.btnClearTransactions.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(310, 295)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 25)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        Me.ToolTip.SetToolTip(Me.btnSave, "F2 To Save")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(422, 295)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.ToolTip.SetToolTip(Me.btnClose, "Esc To Close")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'chkRegExpiry
        '
        Me.chkRegExpiry.AutoSize = True
        Me.chkRegExpiry.Location = New System.Drawing.Point(287, 186)
        Me.chkRegExpiry.Name = "chkRegExpiry"
        Me.chkRegExpiry.Size = New System.Drawing.Size(83, 17)
        Me.chkRegExpiry.TabIndex = 13
        Me.chkRegExpiry.Text = "Reg Expiry :"
        Me.chkRegExpiry.UseVisualStyleBackColor = True
        '
        'dtpRegExpiryDate
        '
        Me.dtpRegExpiryDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpRegExpiryDate.Enabled = False
        Me.dtpRegExpiryDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRegExpiryDate.Location = New System.Drawing.Point(370, 184)
        Me.dtpRegExpiryDate.Name = "dtpRegExpiryDate"
        Me.dtpRegExpiryDate.Size = New System.Drawing.Size(85, 20)
        Me.dtpRegExpiryDate.TabIndex = 14
        '
        'frmApplicationSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 323)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.tabMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmApplicationSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Application Settings"
        Me.tabMain.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.upBillAmountRound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.upQtyRound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.upPriceRound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.upCurrencyRound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSales.ResumeLayout(False)
        Me.tabSales.PerformLayout()
        Me.tabVoucher.ResumeLayout(False)
        Me.tabVoucher.PerformLayout()
        Me.tabAdvanced.ResumeLayout(False)
        Me.tabAdvanced.PerformLayout()
        Me.gbPoleDisplay.ResumeLayout(False)
        Me.gbPoleDisplay.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tabBackup.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabCtrlPanel.ResumeLayout(False)
        Me.tabCtrlPanel.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tabVoucher As System.Windows.Forms.TabPage
    Friend WithEvents tabCtrlPanel As System.Windows.Forms.TabPage
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnClearMasters As System.Windows.Forms.Button
    Friend WithEvents btnClearTransactions As System.Windows.Forms.Button
    Friend WithEvents chkUpdateItemRate As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents tabAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents chkItemDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents chkFree As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents upCurrencyRound As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents upPriceRound As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents upQtyRound As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkPhysicalStock As System.Windows.Forms.CheckBox
    Friend WithEvents chkProduction As System.Windows.Forms.CheckBox
    Friend WithEvents chkQuotation As System.Windows.Forms.CheckBox
    Friend WithEvents chkJournalContra As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeliveryReceiptNote As System.Windows.Forms.CheckBox
    Friend WithEvents chkPurchaseSalesOrder As System.Windows.Forms.CheckBox
    Friend WithEvents chkDebitCreditNote As System.Windows.Forms.CheckBox
    Friend WithEvents chkBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdvancedSearch As System.Windows.Forms.CheckBox
    Friend WithEvents chkPriceList As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultiBatchRate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents upBillAmountRound As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAutoRoundoff As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpeningStock As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboVchType As System.Windows.Forms.ComboBox
    Friend WithEvents btnReindex As System.Windows.Forms.Button
    Friend WithEvents chkPrintMessage As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecipeManager As System.Windows.Forms.CheckBox
    Friend WithEvents chkCategoryKOTPrint As System.Windows.Forms.CheckBox
    Friend WithEvents chkKOTLock As System.Windows.Forms.CheckBox
    Friend WithEvents chkEditKOTRate As System.Windows.Forms.CheckBox
    Friend WithEvents chkSingleTableKOT As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetupTax As System.Windows.Forms.Button
    Friend WithEvents chkKeypadSound As System.Windows.Forms.CheckBox
    Friend WithEvents btnSalesIncl As System.Windows.Forms.Button
    Friend WithEvents btnSalesExcl As System.Windows.Forms.Button
    Friend WithEvents chkSetFocusOnQty As System.Windows.Forms.CheckBox
    Friend WithEvents chkLockTaxType As System.Windows.Forms.CheckBox
    Friend WithEvents chkFloor As System.Windows.Forms.CheckBox
    Friend WithEvents chkSales As System.Windows.Forms.CheckBox
    Friend WithEvents chkKOT As System.Windows.Forms.CheckBox
    Friend WithEvents chkPettySales As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cboVchSales As System.Windows.Forms.ComboBox
    Friend WithEvents btnClearAllSales As System.Windows.Forms.Button
    Friend WithEvents chkPOSKOT As System.Windows.Forms.CheckBox
    Friend WithEvents chkResetInvNo As System.Windows.Forms.CheckBox
    Friend WithEvents chkModifiers As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVATPer As System.Windows.Forms.TextBox
    Friend WithEvents tabSales As System.Windows.Forms.TabPage
    Friend WithEvents chkGST As System.Windows.Forms.CheckBox
    Friend WithEvents chkCashDesk As System.Windows.Forms.CheckBox
    Friend WithEvents chkLockMixedMode As System.Windows.Forms.CheckBox
    Friend WithEvents chkSummarizeInvoice As System.Windows.Forms.CheckBox
    Friend WithEvents chkEditSaleRate As System.Windows.Forms.CheckBox
    Friend WithEvents chkFullPOS As System.Windows.Forms.CheckBox
    Friend WithEvents chkCounter As System.Windows.Forms.CheckBox
    Friend WithEvents chkReprint As System.Windows.Forms.CheckBox
    Friend WithEvents chkItemDescription As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPaise As System.Windows.Forms.TextBox
    Friend WithEvents txtRupees As System.Windows.Forms.TextBox
    Friend WithEvents chkStockTransfer As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpperCasing As System.Windows.Forms.CheckBox
    Friend WithEvents chkOrderProcessing As System.Windows.Forms.CheckBox
    Friend WithEvents tabBackup As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBackupPath As System.Windows.Forms.Button
    Friend WithEvents chkAutoBackup As System.Windows.Forms.CheckBox
    Friend WithEvents lblBackupPath As System.Windows.Forms.Label
    Friend WithEvents txtBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents chkFoodDeliveryService As System.Windows.Forms.CheckBox
    Friend WithEvents gbPoleDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents chkPoleDisplay As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPoleDisplayPort As System.Windows.Forms.TextBox
    Friend WithEvents chkRegExpiry As System.Windows.Forms.CheckBox
    Friend WithEvents dtpRegExpiryDate As System.Windows.Forms.DateTimePicker
End Class
