Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusUserName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusProduct = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusUrl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusServerName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusType = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateCompanyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplicatonSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangePasswordToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MastersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubcategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManufacturerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LedgerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesmanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CostCenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CounterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecipeManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpeningStockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.POSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PettySalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KOTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuotationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PurchaseOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeliveryReceiptToolStripSep = New System.Windows.Forms.ToolStripSeparator()
        Me.DeliveryNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiptNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecieptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditDebitToolStripSep = New System.Windows.Forms.ToolStripSeparator()
        Me.CreditNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.PhysicalStockRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesRepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountsReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoucherReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.VATReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaybookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrialBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfitLossToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanceSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.EndOfYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupplierSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BatchCodeSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MigrationReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrinterCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseAllFormsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataMigrationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarcodeManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeighingMachineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryAnalyserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CounterManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiveAppToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalculatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoftwareUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnyDeskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutUsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblTrial = New System.Windows.Forms.Label()
        Me.plMenu = New System.Windows.Forms.Panel()
        Me.btnKeyboard = New System.Windows.Forms.Button()
        Me.btnCloseAll = New System.Windows.Forms.Button()
        Me.btnCalculator = New System.Windows.Forms.Button()
        Me.btnAccountReport = New System.Windows.Forms.Button()
        Me.btnLedger = New System.Windows.Forms.Button()
        Me.btnKOTManager = New System.Windows.Forms.Button()
        Me.btnAnalysis = New System.Windows.Forms.Button()
        Me.btnSalesReport = New System.Windows.Forms.Button()
        Me.btnSupplier = New System.Windows.Forms.Button()
        Me.btnCustomer = New System.Windows.Forms.Button()
        Me.btnPayment = New System.Windows.Forms.Button()
        Me.btnPurchase = New System.Windows.Forms.Button()
        Me.btnReceipt = New System.Windows.Forms.Button()
        Me.btnItem = New System.Windows.Forms.Button()
        Me.btnPOS = New System.Windows.Forms.Button()
        Me.btnTable = New System.Windows.Forms.Button()
        Me.btnItemMenu = New System.Windows.Forms.Button()
        Me.btnStockReport = New System.Windows.Forms.Button()
        Me.btnSales = New System.Windows.Forms.Button()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.bwItem = New System.ComponentModel.BackgroundWorker()
        Me.tmMain = New System.Windows.Forms.Timer(Me.components)
        Me.bwReg = New System.ComponentModel.BackgroundWorker()
        Me.FoodDeliveryServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.plMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusUserName, Me.ToolStripStatusProduct, Me.ToolStripStatusUrl, Me.ToolStripStatusServerName, Me.ToolStripStatusType})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 687)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.ShowItemToolTips = True
        Me.StatusStrip.Size = New System.Drawing.Size(1016, 22)
        Me.StatusStrip.SizingGrip = False
        Me.StatusStrip.TabIndex = 2
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusUserName
        '
        Me.ToolStripStatusUserName.AutoSize = False
        Me.ToolStripStatusUserName.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Right Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusUserName.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.ToolStripStatusUserName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusUserName.Name = "ToolStripStatusUserName"
        Me.ToolStripStatusUserName.Size = New System.Drawing.Size(150, 17)
        '
        'ToolStripStatusProduct
        '
        Me.ToolStripStatusProduct.AutoSize = False
        Me.ToolStripStatusProduct.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusProduct.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.ToolStripStatusProduct.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusProduct.Name = "ToolStripStatusProduct"
        Me.ToolStripStatusProduct.Size = New System.Drawing.Size(170, 17)
        Me.ToolStripStatusProduct.Text = "RESTAURANT"
        '
        'ToolStripStatusUrl
        '
        Me.ToolStripStatusUrl.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.ToolStripStatusUrl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusUrl.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripStatusUrl.IsLink = True
        Me.ToolStripStatusUrl.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.ToolStripStatusUrl.LinkColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.ToolStripStatusUrl.Name = "ToolStripStatusUrl"
        Me.ToolStripStatusUrl.Size = New System.Drawing.Size(361, 17)
        Me.ToolStripStatusUrl.Spring = True
        '
        'ToolStripStatusServerName
        '
        Me.ToolStripStatusServerName.AutoSize = False
        Me.ToolStripStatusServerName.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusServerName.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.ToolStripStatusServerName.Name = "ToolStripStatusServerName"
        Me.ToolStripStatusServerName.Size = New System.Drawing.Size(200, 17)
        '
        'ToolStripStatusType
        '
        Me.ToolStripStatusType.AutoSize = False
        Me.ToolStripStatusType.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusType.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.ToolStripStatusType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusType.Name = "ToolStripStatusType"
        Me.ToolStripStatusType.Size = New System.Drawing.Size(120, 17)
        '
        'mnuMain
        '
        Me.mnuMain.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.MastersToolStripMenuItem, Me.TransactionsToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.AccountsToolStripMenuItem, Me.AnalysisToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1016, 24)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "MenuStrip"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateCompanyToolStripMenuItem, Me.ApplicatonSettingsToolStripMenuItem, Me.ToolStripMenuItem1, Me.RegisterToolStripMenuItem, Me.ToolStripSeparator3, Me.ExitToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'CreateCompanyToolStripMenuItem
        '
        Me.CreateCompanyToolStripMenuItem.Name = "CreateCompanyToolStripMenuItem"
        Me.CreateCompanyToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.CreateCompanyToolStripMenuItem.Text = "Company"
        '
        'ApplicatonSettingsToolStripMenuItem
        '
        Me.ApplicatonSettingsToolStripMenuItem.Name = "ApplicatonSettingsToolStripMenuItem"
        Me.ApplicatonSettingsToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ApplicatonSettingsToolStripMenuItem.Text = "Applicaton"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserGroupToolStripMenuItem, Me.UserToolStripMenuItem, Me.ChangePasswordToolStripMenuItem1, Me.ToolStripSeparator7, Me.LogToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripMenuItem1.Text = "User"
        '
        'UserGroupToolStripMenuItem
        '
        Me.UserGroupToolStripMenuItem.Name = "UserGroupToolStripMenuItem"
        Me.UserGroupToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.UserGroupToolStripMenuItem.Text = "User Group"
        '
        'UserToolStripMenuItem
        '
        Me.UserToolStripMenuItem.Name = "UserToolStripMenuItem"
        Me.UserToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.UserToolStripMenuItem.Text = "User"
        '
        'ChangePasswordToolStripMenuItem1
        '
        Me.ChangePasswordToolStripMenuItem1.Name = "ChangePasswordToolStripMenuItem1"
        Me.ChangePasswordToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.ChangePasswordToolStripMenuItem1.Text = "Change Password"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(165, 6)
        '
        'LogToolStripMenuItem
        '
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.LogToolStripMenuItem.Text = "Logoff"
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.RegisterToolStripMenuItem.Text = "Register"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(129, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'MastersToolStripMenuItem
        '
        Me.MastersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CategoryToolStripMenuItem, Me.ItemMasterToolStripMenuItem, Me.SubcategoryToolStripMenuItem, Me.ManufacturerToolStripMenuItem, Me.AccountGroupToolStripMenuItem, Me.LedgerToolStripMenuItem, Me.CustomerToolStripMenuItem, Me.SupplierToolStripMenuItem, Me.SalesmanToolStripMenuItem, Me.PriceListToolStripMenuItem, Me.TableToolStripMenuItem, Me.CostCenterToolStripMenuItem, Me.CounterToolStripMenuItem, Me.RecipeManagerToolStripMenuItem, Me.ModifierToolStripMenuItem, Me.FoodDeliveryServiceToolStripMenuItem})
        Me.MastersToolStripMenuItem.Name = "MastersToolStripMenuItem"
        Me.MastersToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.MastersToolStripMenuItem.Text = "Masters"
        '
        'CategoryToolStripMenuItem
        '
        Me.CategoryToolStripMenuItem.Name = "CategoryToolStripMenuItem"
        Me.CategoryToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CategoryToolStripMenuItem.Text = "Category"
        '
        'ItemMasterToolStripMenuItem
        '
        Me.ItemMasterToolStripMenuItem.Name = "ItemMasterToolStripMenuItem"
        Me.ItemMasterToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ItemMasterToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ItemMasterToolStripMenuItem.Text = "Item Master"
        '
        'SubcategoryToolStripMenuItem
        '
        Me.SubcategoryToolStripMenuItem.Name = "SubcategoryToolStripMenuItem"
        Me.SubcategoryToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SubcategoryToolStripMenuItem.Text = "Subcategory"
        '
        'ManufacturerToolStripMenuItem
        '
        Me.ManufacturerToolStripMenuItem.Name = "ManufacturerToolStripMenuItem"
        Me.ManufacturerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ManufacturerToolStripMenuItem.Text = "Manufacturer"
        '
        'AccountGroupToolStripMenuItem
        '
        Me.AccountGroupToolStripMenuItem.Name = "AccountGroupToolStripMenuItem"
        Me.AccountGroupToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AccountGroupToolStripMenuItem.Text = "Account Group"
        '
        'LedgerToolStripMenuItem
        '
        Me.LedgerToolStripMenuItem.Name = "LedgerToolStripMenuItem"
        Me.LedgerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LedgerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.LedgerToolStripMenuItem.Text = "Ledger"
        '
        'CustomerToolStripMenuItem
        '
        Me.CustomerToolStripMenuItem.Name = "CustomerToolStripMenuItem"
        Me.CustomerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CustomerToolStripMenuItem.Text = "Customer"
        '
        'SupplierToolStripMenuItem
        '
        Me.SupplierToolStripMenuItem.Name = "SupplierToolStripMenuItem"
        Me.SupplierToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SupplierToolStripMenuItem.Text = "Supplier"
        '
        'SalesmanToolStripMenuItem
        '
        Me.SalesmanToolStripMenuItem.Name = "SalesmanToolStripMenuItem"
        Me.SalesmanToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SalesmanToolStripMenuItem.Text = "Salesman"
        '
        'PriceListToolStripMenuItem
        '
        Me.PriceListToolStripMenuItem.Name = "PriceListToolStripMenuItem"
        Me.PriceListToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PriceListToolStripMenuItem.Text = "Price List"
        '
        'TableToolStripMenuItem
        '
        Me.TableToolStripMenuItem.Name = "TableToolStripMenuItem"
        Me.TableToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.TableToolStripMenuItem.Text = "Table"
        '
        'CostCenterToolStripMenuItem
        '
        Me.CostCenterToolStripMenuItem.Name = "CostCenterToolStripMenuItem"
        Me.CostCenterToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CostCenterToolStripMenuItem.Text = "Cost Center"
        '
        'CounterToolStripMenuItem
        '
        Me.CounterToolStripMenuItem.Name = "CounterToolStripMenuItem"
        Me.CounterToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CounterToolStripMenuItem.Text = "Counter"
        '
        'RecipeManagerToolStripMenuItem
        '
        Me.RecipeManagerToolStripMenuItem.Name = "RecipeManagerToolStripMenuItem"
        Me.RecipeManagerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RecipeManagerToolStripMenuItem.Text = "Recipe Manager"
        '
        'ModifierToolStripMenuItem
        '
        Me.ModifierToolStripMenuItem.Name = "ModifierToolStripMenuItem"
        Me.ModifierToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ModifierToolStripMenuItem.Text = "Modifier"
        '
        'TransactionsToolStripMenuItem
        '
        Me.TransactionsToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.TransactionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpeningStockToolStripMenuItem, Me.SalesOrderToolStripMenuItem, Me.POSToolStripMenuItem, Me.SalesToolStripMenuItem, Me.PettySalesToolStripMenuItem, Me.KOTToolStripMenuItem, Me.QuotationToolStripMenuItem, Me.SalesReturnToolStripMenuItem, Me.ToolStripSeparator2, Me.PurchaseOrderToolStripMenuItem, Me.PurchaseToolStripMenuItem, Me.PurchaseReturnToolStripMenuItem, Me.DeliveryReceiptToolStripSep, Me.DeliveryNoteToolStripMenuItem, Me.ReceiptNoteToolStripMenuItem, Me.ToolStripSeparator1, Me.RecieptToolStripMenuItem, Me.PaymentToolStripMenuItem, Me.JournalToolStripMenuItem, Me.ContraToolStripMenuItem, Me.CreditDebitToolStripSep, Me.CreditNoteToolStripMenuItem, Me.DebitNoteToolStripMenuItem, Me.ToolStripSeparator10, Me.PhysicalStockRegisterToolStripMenuItem, Me.ProductionToolStripMenuItem, Me.StockTransferToolStripMenuItem, Me.ServiceToolStripMenuItem})
        Me.TransactionsToolStripMenuItem.Name = "TransactionsToolStripMenuItem"
        Me.TransactionsToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.TransactionsToolStripMenuItem.Text = "Transactions"
        '
        'OpeningStockToolStripMenuItem
        '
        Me.OpeningStockToolStripMenuItem.Name = "OpeningStockToolStripMenuItem"
        Me.OpeningStockToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpeningStockToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.OpeningStockToolStripMenuItem.Text = "Opening Stock"
        '
        'SalesOrderToolStripMenuItem
        '
        Me.SalesOrderToolStripMenuItem.Name = "SalesOrderToolStripMenuItem"
        Me.SalesOrderToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.SalesOrderToolStripMenuItem.Text = "Sales Order"
        '
        'POSToolStripMenuItem
        '
        Me.POSToolStripMenuItem.Name = "POSToolStripMenuItem"
        Me.POSToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.POSToolStripMenuItem.Text = "POS"
        '
        'SalesToolStripMenuItem
        '
        Me.SalesToolStripMenuItem.Name = "SalesToolStripMenuItem"
        Me.SalesToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.SalesToolStripMenuItem.Text = "Sales"
        '
        'PettySalesToolStripMenuItem
        '
        Me.PettySalesToolStripMenuItem.Name = "PettySalesToolStripMenuItem"
        Me.PettySalesToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.PettySalesToolStripMenuItem.Text = "Petty Sales"
        '
        'KOTToolStripMenuItem
        '
        Me.KOTToolStripMenuItem.Name = "KOTToolStripMenuItem"
        Me.KOTToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.KOTToolStripMenuItem.Text = "KOT"
        '
        'QuotationToolStripMenuItem
        '
        Me.QuotationToolStripMenuItem.Name = "QuotationToolStripMenuItem"
        Me.QuotationToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.QuotationToolStripMenuItem.Text = "Quotation"
        '
        'SalesReturnToolStripMenuItem
        '
        Me.SalesReturnToolStripMenuItem.Name = "SalesReturnToolStripMenuItem"
        Me.SalesReturnToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SalesReturnToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.SalesReturnToolStripMenuItem.Text = "Sales Return"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(230, 6)
        '
        'PurchaseOrderToolStripMenuItem
        '
        Me.PurchaseOrderToolStripMenuItem.Name = "PurchaseOrderToolStripMenuItem"
        Me.PurchaseOrderToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.PurchaseOrderToolStripMenuItem.Text = "Purchase Order"
        '
        'PurchaseToolStripMenuItem
        '
        Me.PurchaseToolStripMenuItem.Name = "PurchaseToolStripMenuItem"
        Me.PurchaseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PurchaseToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.PurchaseToolStripMenuItem.Text = "Purchase"
        '
        'PurchaseReturnToolStripMenuItem
        '
        Me.PurchaseReturnToolStripMenuItem.Name = "PurchaseReturnToolStripMenuItem"
        Me.PurchaseReturnToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PurchaseReturnToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.PurchaseReturnToolStripMenuItem.Text = "Purchase Return"
        '
        'DeliveryReceiptToolStripSep
        '
        Me.DeliveryReceiptToolStripSep.Name = "DeliveryReceiptToolStripSep"
        Me.DeliveryReceiptToolStripSep.Size = New System.Drawing.Size(230, 6)
        '
        'DeliveryNoteToolStripMenuItem
        '
        Me.DeliveryNoteToolStripMenuItem.Name = "DeliveryNoteToolStripMenuItem"
        Me.DeliveryNoteToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.DeliveryNoteToolStripMenuItem.Text = "Delivery Note"
        '
        'ReceiptNoteToolStripMenuItem
        '
        Me.ReceiptNoteToolStripMenuItem.Name = "ReceiptNoteToolStripMenuItem"
        Me.ReceiptNoteToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ReceiptNoteToolStripMenuItem.Text = "Receipt Note"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(230, 6)
        '
        'RecieptToolStripMenuItem
        '
        Me.RecieptToolStripMenuItem.Name = "RecieptToolStripMenuItem"
        Me.RecieptToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RecieptToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.RecieptToolStripMenuItem.Text = "Receipt"
        '
        'PaymentToolStripMenuItem
        '
        Me.PaymentToolStripMenuItem.Name = "PaymentToolStripMenuItem"
        Me.PaymentToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.PaymentToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.PaymentToolStripMenuItem.Text = "Payment"
        '
        'JournalToolStripMenuItem
        '
        Me.JournalToolStripMenuItem.Name = "JournalToolStripMenuItem"
        Me.JournalToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.JournalToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.JournalToolStripMenuItem.Text = "Journal"
        '
        'ContraToolStripMenuItem
        '
        Me.ContraToolStripMenuItem.Name = "ContraToolStripMenuItem"
        Me.ContraToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ContraToolStripMenuItem.Text = "Contra"
        '
        'CreditDebitToolStripSep
        '
        Me.CreditDebitToolStripSep.Name = "CreditDebitToolStripSep"
        Me.CreditDebitToolStripSep.Size = New System.Drawing.Size(230, 6)
        '
        'CreditNoteToolStripMenuItem
        '
        Me.CreditNoteToolStripMenuItem.Name = "CreditNoteToolStripMenuItem"
        Me.CreditNoteToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.CreditNoteToolStripMenuItem.Text = "Credit Note"
        Me.CreditNoteToolStripMenuItem.Visible = False
        '
        'DebitNoteToolStripMenuItem
        '
        Me.DebitNoteToolStripMenuItem.Name = "DebitNoteToolStripMenuItem"
        Me.DebitNoteToolStripMenuItem.ShowShortcutKeys = False
        Me.DebitNoteToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.DebitNoteToolStripMenuItem.Text = "Debit Note"
        Me.DebitNoteToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(230, 6)
        '
        'PhysicalStockRegisterToolStripMenuItem
        '
        Me.PhysicalStockRegisterToolStripMenuItem.Name = "PhysicalStockRegisterToolStripMenuItem"
        Me.PhysicalStockRegisterToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.PhysicalStockRegisterToolStripMenuItem.Text = "Physical Stock Register "
        '
        'ProductionToolStripMenuItem
        '
        Me.ProductionToolStripMenuItem.Name = "ProductionToolStripMenuItem"
        Me.ProductionToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ProductionToolStripMenuItem.Text = "Production"
        '
        'StockTransferToolStripMenuItem
        '
        Me.StockTransferToolStripMenuItem.Name = "StockTransferToolStripMenuItem"
        Me.StockTransferToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.StockTransferToolStripMenuItem.Text = "Stock Transfer"
        '
        'ServiceToolStripMenuItem
        '
        Me.ServiceToolStripMenuItem.Name = "ServiceToolStripMenuItem"
        Me.ServiceToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ServiceToolStripMenuItem.Text = "Service Receipt"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesRepToolStripMenuItem, Me.StockReportsToolStripMenuItem, Me.PurchaseReportsToolStripMenuItem, Me.AccountsReportsToolStripMenuItem, Me.OrderReportsToolStripMenuItem, Me.ReturnReportsToolStripMenuItem, Me.VoucherReportsToolStripMenuItem, Me.ToolStripSeparator9, Me.VATReportsToolStripMenuItem})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ReportsToolStripMenuItem.Text = "Reports"
        '
        'SalesRepToolStripMenuItem
        '
        Me.SalesRepToolStripMenuItem.Name = "SalesRepToolStripMenuItem"
        Me.SalesRepToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SalesRepToolStripMenuItem.Text = "Sales Reports"
        '
        'StockReportsToolStripMenuItem
        '
        Me.StockReportsToolStripMenuItem.Name = "StockReportsToolStripMenuItem"
        Me.StockReportsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.StockReportsToolStripMenuItem.Text = "Stock Reports"
        '
        'PurchaseReportsToolStripMenuItem
        '
        Me.PurchaseReportsToolStripMenuItem.Name = "PurchaseReportsToolStripMenuItem"
        Me.PurchaseReportsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.PurchaseReportsToolStripMenuItem.Text = "Purchase Reports"
        '
        'AccountsReportsToolStripMenuItem
        '
        Me.AccountsReportsToolStripMenuItem.Name = "AccountsReportsToolStripMenuItem"
        Me.AccountsReportsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.AccountsReportsToolStripMenuItem.Text = "Accounts Reports"
        '
        'OrderReportsToolStripMenuItem
        '
        Me.OrderReportsToolStripMenuItem.Name = "OrderReportsToolStripMenuItem"
        Me.OrderReportsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.OrderReportsToolStripMenuItem.Text = "Order Reports"
        '
        'ReturnReportsToolStripMenuItem
        '
        Me.ReturnReportsToolStripMenuItem.Name = "ReturnReportsToolStripMenuItem"
        Me.ReturnReportsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ReturnReportsToolStripMenuItem.Text = "Return Reports"
        '
        'VoucherReportsToolStripMenuItem
        '
        Me.VoucherReportsToolStripMenuItem.Name = "VoucherReportsToolStripMenuItem"
        Me.VoucherReportsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.VoucherReportsToolStripMenuItem.Text = "Voucher Reports"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(164, 6)
        '
        'VATReportsToolStripMenuItem
        '
        Me.VATReportsToolStripMenuItem.Name = "VATReportsToolStripMenuItem"
        Me.VATReportsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.VATReportsToolStripMenuItem.Text = "VAT Reports"
        '
        'AccountsToolStripMenuItem
        '
        Me.AccountsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DaybookToolStripMenuItem, Me.TrialBalanceToolStripMenuItem, Me.ProfitLossToolStripMenuItem, Me.BalanceSheetToolStripMenuItem, Me.ToolStripSeparator4, Me.EndOfYearToolStripMenuItem})
        Me.AccountsToolStripMenuItem.Name = "AccountsToolStripMenuItem"
        Me.AccountsToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.AccountsToolStripMenuItem.Text = "Accounts"
        '
        'DaybookToolStripMenuItem
        '
        Me.DaybookToolStripMenuItem.Name = "DaybookToolStripMenuItem"
        Me.DaybookToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.DaybookToolStripMenuItem.Text = "Daybook"
        '
        'TrialBalanceToolStripMenuItem
        '
        Me.TrialBalanceToolStripMenuItem.Name = "TrialBalanceToolStripMenuItem"
        Me.TrialBalanceToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.TrialBalanceToolStripMenuItem.Text = "Trial Balance"
        '
        'ProfitLossToolStripMenuItem
        '
        Me.ProfitLossToolStripMenuItem.Name = "ProfitLossToolStripMenuItem"
        Me.ProfitLossToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ProfitLossToolStripMenuItem.Text = "Profit && Loss Account"
        '
        'BalanceSheetToolStripMenuItem
        '
        Me.BalanceSheetToolStripMenuItem.Name = "BalanceSheetToolStripMenuItem"
        Me.BalanceSheetToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.BalanceSheetToolStripMenuItem.Text = "Balance Sheet"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(187, 6)
        '
        'EndOfYearToolStripMenuItem
        '
        Me.EndOfYearToolStripMenuItem.Name = "EndOfYearToolStripMenuItem"
        Me.EndOfYearToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.EndOfYearToolStripMenuItem.Text = "End of Year"
        '
        'AnalysisToolStripMenuItem
        '
        Me.AnalysisToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditWindowToolStripMenuItem, Me.SearchWindowToolStripMenuItem, Me.StockHistoryToolStripMenuItem, Me.LogWindowToolStripMenuItem, Me.ItemSearchToolStripMenuItem, Me.CustomerSearchToolStripMenuItem, Me.SupplierSearchToolStripMenuItem, Me.BatchCodeSearchToolStripMenuItem, Me.MigrationReportToolStripMenuItem, Me.PrinterCategoryToolStripMenuItem, Me.ToolStripSeparator8, Me.CloseAllFormsToolStripMenuItem})
        Me.AnalysisToolStripMenuItem.Name = "AnalysisToolStripMenuItem"
        Me.AnalysisToolStripMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.AnalysisToolStripMenuItem.Text = "Windows"
        '
        'EditWindowToolStripMenuItem
        '
        Me.EditWindowToolStripMenuItem.Name = "EditWindowToolStripMenuItem"
        Me.EditWindowToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.EditWindowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.EditWindowToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.EditWindowToolStripMenuItem.Text = "Analysis Window"
        '
        'SearchWindowToolStripMenuItem
        '
        Me.SearchWindowToolStripMenuItem.Name = "SearchWindowToolStripMenuItem"
        Me.SearchWindowToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SearchWindowToolStripMenuItem.Text = "Search Window"
        '
        'StockHistoryToolStripMenuItem
        '
        Me.StockHistoryToolStripMenuItem.Name = "StockHistoryToolStripMenuItem"
        Me.StockHistoryToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.StockHistoryToolStripMenuItem.Text = "Stock History"
        '
        'LogWindowToolStripMenuItem
        '
        Me.LogWindowToolStripMenuItem.Name = "LogWindowToolStripMenuItem"
        Me.LogWindowToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.LogWindowToolStripMenuItem.Text = "Log Window"
        '
        'ItemSearchToolStripMenuItem
        '
        Me.ItemSearchToolStripMenuItem.Name = "ItemSearchToolStripMenuItem"
        Me.ItemSearchToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ItemSearchToolStripMenuItem.Text = "Item Search"
        '
        'CustomerSearchToolStripMenuItem
        '
        Me.CustomerSearchToolStripMenuItem.Name = "CustomerSearchToolStripMenuItem"
        Me.CustomerSearchToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CustomerSearchToolStripMenuItem.Text = "Customer Search"
        '
        'SupplierSearchToolStripMenuItem
        '
        Me.SupplierSearchToolStripMenuItem.Name = "SupplierSearchToolStripMenuItem"
        Me.SupplierSearchToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SupplierSearchToolStripMenuItem.Text = "Supplier Search"
        '
        'BatchCodeSearchToolStripMenuItem
        '
        Me.BatchCodeSearchToolStripMenuItem.Name = "BatchCodeSearchToolStripMenuItem"
        Me.BatchCodeSearchToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.BatchCodeSearchToolStripMenuItem.Text = "Batch Code Search"
        '
        'MigrationReportToolStripMenuItem
        '
        Me.MigrationReportToolStripMenuItem.Name = "MigrationReportToolStripMenuItem"
        Me.MigrationReportToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.MigrationReportToolStripMenuItem.Text = "Order List"
        '
        'PrinterCategoryToolStripMenuItem
        '
        Me.PrinterCategoryToolStripMenuItem.Name = "PrinterCategoryToolStripMenuItem"
        Me.PrinterCategoryToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.PrinterCategoryToolStripMenuItem.Text = "Printer Category"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(201, 6)
        '
        'CloseAllFormsToolStripMenuItem
        '
        Me.CloseAllFormsToolStripMenuItem.Name = "CloseAllFormsToolStripMenuItem"
        Me.CloseAllFormsToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CloseAllFormsToolStripMenuItem.Text = "Close All Forms"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackupToolStripMenuItem, Me.DataMigrationMenuItem, Me.BarcodeManagerToolStripMenuItem, Me.WeighingMachineToolStripMenuItem, Me.QueryAnalyserToolStripMenuItem, Me.PrintManagerToolStripMenuItem, Me.CounterManagerToolStripMenuItem, Me.LiveAppToolStripMenuItem, Me.MessageToolStripMenuItem, Me.ToolStripSeparator5, Me.CalculatorToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.ToolsToolStripMenuItem.Text = "Utilities"
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.BackupToolStripMenuItem.Text = "Backup && Restore"
        '
        'DataMigrationMenuItem
        '
        Me.DataMigrationMenuItem.Name = "DataMigrationMenuItem"
        Me.DataMigrationMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.DataMigrationMenuItem.Text = "Data Migration"
        '
        'BarcodeManagerToolStripMenuItem
        '
        Me.BarcodeManagerToolStripMenuItem.Name = "BarcodeManagerToolStripMenuItem"
        Me.BarcodeManagerToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.BarcodeManagerToolStripMenuItem.Text = "Barcode Manager"
        '
        'WeighingMachineToolStripMenuItem
        '
        Me.WeighingMachineToolStripMenuItem.Name = "WeighingMachineToolStripMenuItem"
        Me.WeighingMachineToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.WeighingMachineToolStripMenuItem.Text = "Weighing Machine"
        '
        'QueryAnalyserToolStripMenuItem
        '
        Me.QueryAnalyserToolStripMenuItem.Name = "QueryAnalyserToolStripMenuItem"
        Me.QueryAnalyserToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.QueryAnalyserToolStripMenuItem.Text = "Query Analyser"
        '
        'PrintManagerToolStripMenuItem
        '
        Me.PrintManagerToolStripMenuItem.Name = "PrintManagerToolStripMenuItem"
        Me.PrintManagerToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.PrintManagerToolStripMenuItem.Text = "Print Manager"
        '
        'CounterManagerToolStripMenuItem
        '
        Me.CounterManagerToolStripMenuItem.Name = "CounterManagerToolStripMenuItem"
        Me.CounterManagerToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.CounterManagerToolStripMenuItem.Text = "Counter Manager"
        '
        'LiveAppToolStripMenuItem
        '
        Me.LiveAppToolStripMenuItem.Name = "LiveAppToolStripMenuItem"
        Me.LiveAppToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.LiveAppToolStripMenuItem.Text = "Live App API"
        '
        'MessageToolStripMenuItem
        '
        Me.MessageToolStripMenuItem.Name = "MessageToolStripMenuItem"
        Me.MessageToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.MessageToolStripMenuItem.Text = "Message"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(165, 6)
        '
        'CalculatorToolStripMenuItem
        '
        Me.CalculatorToolStripMenuItem.Name = "CalculatorToolStripMenuItem"
        Me.CalculatorToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.CalculatorToolStripMenuItem.Text = "Calculator"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SoftwareUpdateToolStripMenuItem, Me.AnyDeskToolStripMenuItem, Me.ProductInfoToolStripMenuItem, Me.ToolStripSeparator6, Me.AboutUsToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'SoftwareUpdateToolStripMenuItem
        '
        Me.SoftwareUpdateToolStripMenuItem.Name = "SoftwareUpdateToolStripMenuItem"
        Me.SoftwareUpdateToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.SoftwareUpdateToolStripMenuItem.Text = "Software Update"
        '
        'AnyDeskToolStripMenuItem
        '
        Me.AnyDeskToolStripMenuItem.Name = "AnyDeskToolStripMenuItem"
        Me.AnyDeskToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AnyDeskToolStripMenuItem.Text = "AnyDesk"
        '
        'ProductInfoToolStripMenuItem
        '
        Me.ProductInfoToolStripMenuItem.Name = "ProductInfoToolStripMenuItem"
        Me.ProductInfoToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ProductInfoToolStripMenuItem.Text = "Product Info"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(158, 6)
        '
        'AboutUsToolStripMenuItem
        '
        Me.AboutUsToolStripMenuItem.Name = "AboutUsToolStripMenuItem"
        Me.AboutUsToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AboutUsToolStripMenuItem.Text = "About Us"
        '
        'lblTrial
        '
        Me.lblTrial.AutoSize = True
        Me.lblTrial.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblTrial.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblTrial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTrial.Location = New System.Drawing.Point(561, 5)
        Me.lblTrial.Name = "lblTrial"
        Me.lblTrial.Size = New System.Drawing.Size(69, 15)
        Me.lblTrial.TabIndex = 3
        Me.lblTrial.Text = "Trial Version"
        '
        'plMenu
        '
        Me.plMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(112, Byte), Integer))
        Me.plMenu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.plMenu.Controls.Add(Me.btnKeyboard)
        Me.plMenu.Controls.Add(Me.btnCloseAll)
        Me.plMenu.Controls.Add(Me.btnCalculator)
        Me.plMenu.Controls.Add(Me.btnAccountReport)
        Me.plMenu.Controls.Add(Me.btnLedger)
        Me.plMenu.Controls.Add(Me.btnKOTManager)
        Me.plMenu.Controls.Add(Me.btnAnalysis)
        Me.plMenu.Controls.Add(Me.btnSalesReport)
        Me.plMenu.Controls.Add(Me.btnSupplier)
        Me.plMenu.Controls.Add(Me.btnCustomer)
        Me.plMenu.Controls.Add(Me.btnPayment)
        Me.plMenu.Controls.Add(Me.btnPurchase)
        Me.plMenu.Controls.Add(Me.btnReceipt)
        Me.plMenu.Controls.Add(Me.btnItem)
        Me.plMenu.Controls.Add(Me.btnPOS)
        Me.plMenu.Controls.Add(Me.btnTable)
        Me.plMenu.Controls.Add(Me.btnItemMenu)
        Me.plMenu.Controls.Add(Me.btnStockReport)
        Me.plMenu.Controls.Add(Me.btnSales)
        Me.plMenu.Enabled = False
        Me.plMenu.Location = New System.Drawing.Point(901, 24)
        Me.plMenu.Name = "plMenu"
        Me.plMenu.Size = New System.Drawing.Size(113, 662)
        Me.plMenu.TabIndex = 1
        '
        'btnKeyboard
        '
        Me.btnKeyboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnKeyboard.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnKeyboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKeyboard.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnKeyboard.ForeColor = System.Drawing.Color.White
        Me.btnKeyboard.Location = New System.Drawing.Point(1, 510)
        Me.btnKeyboard.Name = "btnKeyboard"
        Me.btnKeyboard.Size = New System.Drawing.Size(107, 30)
        Me.btnKeyboard.TabIndex = 19
        Me.btnKeyboard.Text = "Keyboard"
        Me.btnKeyboard.UseVisualStyleBackColor = False
        '
        'btnCloseAll
        '
        Me.btnCloseAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnCloseAll.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnCloseAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseAll.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnCloseAll.ForeColor = System.Drawing.Color.White
        Me.btnCloseAll.Location = New System.Drawing.Point(1, 541)
        Me.btnCloseAll.Name = "btnCloseAll"
        Me.btnCloseAll.Size = New System.Drawing.Size(107, 30)
        Me.btnCloseAll.TabIndex = 18
        Me.btnCloseAll.Text = "Close All"
        Me.btnCloseAll.UseVisualStyleBackColor = False
        '
        'btnCalculator
        '
        Me.btnCalculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnCalculator.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnCalculator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculator.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnCalculator.ForeColor = System.Drawing.Color.White
        Me.btnCalculator.Location = New System.Drawing.Point(1, 479)
        Me.btnCalculator.Name = "btnCalculator"
        Me.btnCalculator.Size = New System.Drawing.Size(107, 30)
        Me.btnCalculator.TabIndex = 17
        Me.btnCalculator.Text = "Calculator"
        Me.btnCalculator.UseVisualStyleBackColor = False
        '
        'btnAccountReport
        '
        Me.btnAccountReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnAccountReport.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnAccountReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAccountReport.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnAccountReport.ForeColor = System.Drawing.Color.White
        Me.btnAccountReport.Location = New System.Drawing.Point(1, 448)
        Me.btnAccountReport.Name = "btnAccountReport"
        Me.btnAccountReport.Size = New System.Drawing.Size(107, 30)
        Me.btnAccountReport.TabIndex = 16
        Me.btnAccountReport.Text = "Account Report"
        Me.btnAccountReport.UseVisualStyleBackColor = False
        '
        'btnLedger
        '
        Me.btnLedger.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnLedger.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnLedger.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLedger.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnLedger.ForeColor = System.Drawing.Color.White
        Me.btnLedger.Location = New System.Drawing.Point(1, 417)
        Me.btnLedger.Name = "btnLedger"
        Me.btnLedger.Size = New System.Drawing.Size(107, 30)
        Me.btnLedger.TabIndex = 15
        Me.btnLedger.Text = "Ledger Master"
        Me.btnLedger.UseVisualStyleBackColor = False
        '
        'btnKOTManager
        '
        Me.btnKOTManager.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnKOTManager.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnKOTManager.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKOTManager.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnKOTManager.ForeColor = System.Drawing.Color.White
        Me.btnKOTManager.Location = New System.Drawing.Point(1, 76)
        Me.btnKOTManager.Name = "btnKOTManager"
        Me.btnKOTManager.Size = New System.Drawing.Size(107, 30)
        Me.btnKOTManager.TabIndex = 15
        Me.btnKOTManager.Text = "Order List"
        Me.btnKOTManager.UseVisualStyleBackColor = False
        '
        'btnAnalysis
        '
        Me.btnAnalysis.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnAnalysis.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnalysis.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnAnalysis.ForeColor = System.Drawing.Color.White
        Me.btnAnalysis.Location = New System.Drawing.Point(1, 45)
        Me.btnAnalysis.Name = "btnAnalysis"
        Me.btnAnalysis.Size = New System.Drawing.Size(107, 30)
        Me.btnAnalysis.TabIndex = 4
        Me.btnAnalysis.Text = "Analysis"
        Me.btnAnalysis.UseVisualStyleBackColor = False
        '
        'btnSalesReport
        '
        Me.btnSalesReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnSalesReport.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnSalesReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalesReport.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSalesReport.ForeColor = System.Drawing.Color.White
        Me.btnSalesReport.Location = New System.Drawing.Point(1, 355)
        Me.btnSalesReport.Name = "btnSalesReport"
        Me.btnSalesReport.Size = New System.Drawing.Size(107, 30)
        Me.btnSalesReport.TabIndex = 13
        Me.btnSalesReport.Text = "Sales Report"
        Me.btnSalesReport.UseVisualStyleBackColor = False
        '
        'btnSupplier
        '
        Me.btnSupplier.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnSupplier.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnSupplier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSupplier.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnSupplier.ForeColor = System.Drawing.Color.White
        Me.btnSupplier.Location = New System.Drawing.Point(1, 324)
        Me.btnSupplier.Name = "btnSupplier"
        Me.btnSupplier.Size = New System.Drawing.Size(107, 30)
        Me.btnSupplier.TabIndex = 12
        Me.btnSupplier.Text = "Supplier"
        Me.btnSupplier.UseVisualStyleBackColor = False
        '
        'btnCustomer
        '
        Me.btnCustomer.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnCustomer.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnCustomer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCustomer.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnCustomer.ForeColor = System.Drawing.Color.White
        Me.btnCustomer.Location = New System.Drawing.Point(1, 200)
        Me.btnCustomer.Name = "btnCustomer"
        Me.btnCustomer.Size = New System.Drawing.Size(107, 30)
        Me.btnCustomer.TabIndex = 8
        Me.btnCustomer.Text = "Customer"
        Me.btnCustomer.UseVisualStyleBackColor = False
        '
        'btnPayment
        '
        Me.btnPayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnPayment.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPayment.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnPayment.ForeColor = System.Drawing.Color.White
        Me.btnPayment.Location = New System.Drawing.Point(1, 293)
        Me.btnPayment.Name = "btnPayment"
        Me.btnPayment.Size = New System.Drawing.Size(107, 30)
        Me.btnPayment.TabIndex = 11
        Me.btnPayment.Text = "Payment"
        Me.btnPayment.UseVisualStyleBackColor = False
        '
        'btnPurchase
        '
        Me.btnPurchase.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnPurchase.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnPurchase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPurchase.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnPurchase.ForeColor = System.Drawing.Color.White
        Me.btnPurchase.Location = New System.Drawing.Point(1, 262)
        Me.btnPurchase.Name = "btnPurchase"
        Me.btnPurchase.Size = New System.Drawing.Size(107, 30)
        Me.btnPurchase.TabIndex = 10
        Me.btnPurchase.Text = "Purchase"
        Me.btnPurchase.UseVisualStyleBackColor = False
        '
        'btnReceipt
        '
        Me.btnReceipt.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnReceipt.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnReceipt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReceipt.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnReceipt.ForeColor = System.Drawing.Color.White
        Me.btnReceipt.Location = New System.Drawing.Point(1, 169)
        Me.btnReceipt.Name = "btnReceipt"
        Me.btnReceipt.Size = New System.Drawing.Size(107, 30)
        Me.btnReceipt.TabIndex = 7
        Me.btnReceipt.Text = "Receipt"
        Me.btnReceipt.UseVisualStyleBackColor = False
        '
        'btnItem
        '
        Me.btnItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnItem.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItem.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnItem.ForeColor = System.Drawing.Color.White
        Me.btnItem.Location = New System.Drawing.Point(1, 138)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(107, 30)
        Me.btnItem.TabIndex = 5
        Me.btnItem.Text = "Item Master"
        Me.btnItem.UseVisualStyleBackColor = False
        '
        'btnPOS
        '
        Me.btnPOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnPOS.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnPOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPOS.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPOS.ForeColor = System.Drawing.Color.White
        Me.btnPOS.Location = New System.Drawing.Point(1, 14)
        Me.btnPOS.Name = "btnPOS"
        Me.btnPOS.Size = New System.Drawing.Size(107, 30)
        Me.btnPOS.TabIndex = 1
        Me.btnPOS.Text = "POS"
        Me.btnPOS.UseVisualStyleBackColor = False
        '
        'btnTable
        '
        Me.btnTable.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnTable.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTable.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnTable.ForeColor = System.Drawing.Color.White
        Me.btnTable.Location = New System.Drawing.Point(1, 231)
        Me.btnTable.Name = "btnTable"
        Me.btnTable.Size = New System.Drawing.Size(107, 30)
        Me.btnTable.TabIndex = 9
        Me.btnTable.Text = "Table"
        Me.btnTable.UseVisualStyleBackColor = False
        '
        'btnItemMenu
        '
        Me.btnItemMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnItemMenu.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnItemMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItemMenu.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnItemMenu.ForeColor = System.Drawing.Color.White
        Me.btnItemMenu.Location = New System.Drawing.Point(1, 107)
        Me.btnItemMenu.Name = "btnItemMenu"
        Me.btnItemMenu.Size = New System.Drawing.Size(107, 30)
        Me.btnItemMenu.TabIndex = 6
        Me.btnItemMenu.Text = "Item Menu"
        Me.btnItemMenu.UseVisualStyleBackColor = False
        '
        'btnStockReport
        '
        Me.btnStockReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnStockReport.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnStockReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStockReport.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnStockReport.ForeColor = System.Drawing.Color.White
        Me.btnStockReport.Location = New System.Drawing.Point(1, 386)
        Me.btnStockReport.Name = "btnStockReport"
        Me.btnStockReport.Size = New System.Drawing.Size(107, 30)
        Me.btnStockReport.TabIndex = 14
        Me.btnStockReport.Text = "Stock Report"
        Me.btnStockReport.UseVisualStyleBackColor = False
        '
        'btnSales
        '
        Me.btnSales.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.btnSales.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnSales.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSales.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSales.ForeColor = System.Drawing.Color.White
        Me.btnSales.Location = New System.Drawing.Point(1, 14)
        Me.btnSales.Name = "btnSales"
        Me.btnSales.Size = New System.Drawing.Size(107, 30)
        Me.btnSales.TabIndex = 5
        Me.btnSales.Text = "Sales"
        Me.btnSales.UseVisualStyleBackColor = False
        Me.btnSales.Visible = False
        '
        'btnMenu
        '
        Me.btnMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu.Location = New System.Drawing.Point(905, 0)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(106, 24)
        Me.btnMenu.TabIndex = 1
        Me.btnMenu.Text = "Menu >>"
        Me.btnMenu.UseVisualStyleBackColor = True
        '
        'tmMain
        '
        Me.tmMain.Interval = 1000
        '
        'FoodDeliveryServiceToolStripMenuItem
        '
        Me.FoodDeliveryServiceToolStripMenuItem.Name = "FoodDeliveryServiceToolStripMenuItem"
        Me.FoodDeliveryServiceToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FoodDeliveryServiceToolStripMenuItem.Text = "Delivery Service"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1016, 709)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.lblTrial)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.plMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TRADING SOFTWARE STANDARAD - 2018"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.plMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
