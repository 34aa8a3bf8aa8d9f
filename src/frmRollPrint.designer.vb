Partial Class frmRollPrint
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CompanyLogo")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CompanyName")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CompanyAddress")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GSTIN")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TaxDeclaration")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("InvoiceDate")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("InvoiceNo")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MOP")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PartyName")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PartyAddress")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PartyMobileNo")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PartyGSTIN")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PriceList")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Box1")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Box2")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Note1")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Note2")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("FDS")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SalesMan")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TableList")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Header", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21})
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SlNo")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ItemCode")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ItemName")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Qty")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Free")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rate")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("A.Rate")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("A.Amt")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GrossAmt")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DisPer")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DisAmt")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Amount")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Taxable")
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("NonTaxable")
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TaxPer")
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TaxAmt")
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("NetAmt")
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Detail", New System.Windows.Forms.TreeNode() {TreeNode23, TreeNode24, TreeNode25, TreeNode26, TreeNode27, TreeNode28, TreeNode29, TreeNode30, TreeNode31, TreeNode32, TreeNode33, TreeNode34, TreeNode35, TreeNode36, TreeNode37, TreeNode38, TreeNode39})
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Qty")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Free")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("A.Amt")
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GrossAmt")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DisAmt")
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Amount")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Taxable")
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("NonTaxable")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TaxAmt")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("NetAmt")
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Summation", New System.Windows.Forms.TreeNode() {TreeNode41, TreeNode42, TreeNode43, TreeNode44, TreeNode45, TreeNode46, TreeNode47, TreeNode48, TreeNode49, TreeNode50})
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BillAmount")
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BillAmountInWords")
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BillAmtInArabic")
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Declaration")
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SalesMan")
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("AuthorisedSignatory")
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("A.AmtTotal")
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Taxable")
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TaxAmt")
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cash")
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Balance")
        Dim TreeNode63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Savings")
        Dim TreeNode64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("OtherExpense")
        Dim TreeNode65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Discount")
        Dim TreeNode66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Roundoff")
        Dim TreeNode67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CardAmt")
        Dim TreeNode68 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TaxSplit")
        Dim TreeNode69 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ExtraCharge")
        Dim TreeNode70 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TableList")
        Dim TreeNode71 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Narration")
        Dim TreeNode72 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TokenNo")
        Dim TreeNode73 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("OrderList")
        Dim TreeNode74 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DeliveryCharge")
        Dim TreeNode75 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Service Charge")
        Dim TreeNode76 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("UPI QR Code")
        Dim TreeNode77 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Barcode")
        Dim TreeNode78 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Box3")
        Dim TreeNode79 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Box4")
        Dim TreeNode80 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Note3")
        Dim TreeNode81 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Note4")
        Dim TreeNode82 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Footer", New System.Windows.Forms.TreeNode() {TreeNode52, TreeNode53, TreeNode54, TreeNode55, TreeNode56, TreeNode57, TreeNode58, TreeNode59, TreeNode60, TreeNode61, TreeNode62, TreeNode63, TreeNode64, TreeNode65, TreeNode66, TreeNode67, TreeNode68, TreeNode69, TreeNode70, TreeNode71, TreeNode72, TreeNode73, TreeNode74, TreeNode75, TreeNode76, TreeNode77, TreeNode78, TreeNode79, TreeNode80, TreeNode81})
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRollPrint))
        Me.tv = New System.Windows.Forms.TreeView()
        Me.gbSettings = New System.Windows.Forms.GroupBox()
        Me.chkModifierAsItemExtension = New System.Windows.Forms.CheckBox()
        Me.chkDescriptionASLine2 = New System.Windows.Forms.CheckBox()
        Me.chkCashDrawer = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtItemWidth = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkItemLine2 = New System.Windows.Forms.CheckBox()
        Me.txtItemSize = New System.Windows.Forms.TextBox()
        Me.btnPageUpdate = New System.Windows.Forms.Button()
        Me.cboItemFont = New System.Windows.Forms.ComboBox()
        Me.chkVerticalLine = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPaperWidth = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.txtFooterHeight = New System.Windows.Forms.TextBox()
        Me.lblMargin = New System.Windows.Forms.Label()
        Me.lblHeaderHeight = New System.Windows.Forms.Label()
        Me.txtMargin = New System.Windows.Forms.TextBox()
        Me.txtHeaderHeight = New System.Windows.Forms.TextBox()
        Me.plMain = New System.Windows.Forms.Panel()
        Me.pl = New System.Windows.Forms.Panel()
        Me.TableList1 = New System.Windows.Forms.Label()
        Me.SalesMan1 = New System.Windows.Forms.Label()
        Me.FDS = New System.Windows.Forms.Label()
        Me.Note4 = New System.Windows.Forms.Label()
        Me.Note3 = New System.Windows.Forms.Label()
        Me.Note2 = New System.Windows.Forms.Label()
        Me.Note1 = New System.Windows.Forms.Label()
        Me.BillAmtInArabic = New System.Windows.Forms.Label()
        Me.PriceList = New System.Windows.Forms.Label()
        Me.Box3 = New System.Windows.Forms.PictureBox()
        Me.Box4 = New System.Windows.Forms.PictureBox()
        Me.Box2 = New System.Windows.Forms.PictureBox()
        Me.Box1 = New System.Windows.Forms.PictureBox()
        Me.Barcode = New System.Windows.Forms.PictureBox()
        Me.UPIQRCode = New System.Windows.Forms.PictureBox()
        Me.ServiceCharge = New System.Windows.Forms.Label()
        Me.PartyGSTIN = New System.Windows.Forms.Label()
        Me.DeliveryCharge = New System.Windows.Forms.Label()
        Me.OrderList = New System.Windows.Forms.Label()
        Me.AAmtTotal = New System.Windows.Forms.Label()
        Me.FTaxAmt = New System.Windows.Forms.Label()
        Me.Taxable = New System.Windows.Forms.Label()
        Me.TokenNo = New System.Windows.Forms.Label()
        Me.PartyMobileNo = New System.Windows.Forms.Label()
        Me.PartyAddress = New System.Windows.Forms.Label()
        Me.TableList = New System.Windows.Forms.Label()
        Me.Narration = New System.Windows.Forms.Label()
        Me.ExtraCharge = New System.Windows.Forms.Label()
        Me.Time = New System.Windows.Forms.Label()
        Me.TaxSplit = New System.Windows.Forms.Label()
        Me.CardAmt = New System.Windows.Forms.Label()
        Me.Savings = New System.Windows.Forms.Label()
        Me.Roundoff = New System.Windows.Forms.Label()
        Me.Discount = New System.Windows.Forms.Label()
        Me.OtherExpense = New System.Windows.Forms.Label()
        Me.Balance = New System.Windows.Forms.Label()
        Me.Cash = New System.Windows.Forms.Label()
        Me.CompanyLogo = New System.Windows.Forms.PictureBox()
        Me.BillAmountInWords = New System.Windows.Forms.Label()
        Me.SalesMan = New System.Windows.Forms.Label()
        Me.TaxDeclaration = New System.Windows.Forms.Label()
        Me.PartyName = New System.Windows.Forms.Label()
        Me.AuthorisedSignatory = New System.Windows.Forms.Label()
        Me.GSTIN = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.SlNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Free = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ARate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrossAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisPer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxableAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NonTaxable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxPer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BillAmount = New System.Windows.Forms.Label()
        Me.Declaration = New System.Windows.Forms.Label()
        Me.MOP = New System.Windows.Forms.Label()
        Me.InvoiceDate = New System.Windows.Forms.Label()
        Me.InvoiceNo = New System.Windows.Forms.Label()
        Me.CompanyAddress = New System.Windows.Forms.Label()
        Me.CompanyName = New System.Windows.Forms.Label()
        Me.gbControl = New System.Windows.Forms.GroupBox()
        Me.lblBold = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.cboFont = New System.Windows.Forms.ComboBox()
        Me.chkBold = New System.Windows.Forms.CheckBox()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.lblY = New System.Windows.Forms.Label()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.txtSize = New System.Windows.Forms.TextBox()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.txtCaption = New System.Windows.Forms.TextBox()
        Me.gbLogo = New System.Windows.Forms.GroupBox()
        Me.lblLY = New System.Windows.Forms.Label()
        Me.lblLWidth = New System.Windows.Forms.Label()
        Me.lblLHeight = New System.Windows.Forms.Label()
        Me.txtLWidth = New System.Windows.Forms.TextBox()
        Me.txtLHeight = New System.Windows.Forms.TextBox()
        Me.txtLX = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.btnUpdate2 = New System.Windows.Forms.Button()
        Me.lblLX = New System.Windows.Forms.Label()
        Me.lblBrowseLogo = New System.Windows.Forms.Label()
        Me.txtLY = New System.Windows.Forms.TextBox()
        Me.gbDetail = New System.Windows.Forms.GroupBox()
        Me.cboAlignment = New System.Windows.Forms.ComboBox()
        Me.btnUpdate1 = New System.Windows.Forms.Button()
        Me.lblWidth1 = New System.Windows.Forms.Label()
        Me.lblCaption1 = New System.Windows.Forms.Label()
        Me.txtWidth1 = New System.Windows.Forms.TextBox()
        Me.txtCaption1 = New System.Windows.Forms.TextBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.gbQRCode = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtLink = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtQRHeight = New System.Windows.Forms.TextBox()
        Me.btnUpdateQR = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtQRWidth = New System.Windows.Forms.TextBox()
        Me.txtQRY = New System.Windows.Forms.TextBox()
        Me.txtQRX = New System.Windows.Forms.TextBox()
        Me.gbBox = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtHeight3 = New System.Windows.Forms.TextBox()
        Me.btnUpdate3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtWidth3 = New System.Windows.Forms.TextBox()
        Me.txtY3 = New System.Windows.Forms.TextBox()
        Me.txtX3 = New System.Windows.Forms.TextBox()
        Me.chkDoubleHeaderHeight = New System.Windows.Forms.CheckBox()
        Me.gbSettings.SuspendLayout()
        Me.plMain.SuspendLayout()
        Me.pl.SuspendLayout()
        CType(Me.Box3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Box4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Box2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Box1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPIQRCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompanyLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbControl.SuspendLayout()
        Me.gbLogo.SuspendLayout()
        Me.gbDetail.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.gbQRCode.SuspendLayout()
        Me.gbBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'tv
        '
        Me.tv.CheckBoxes = True
        Me.tv.Location = New System.Drawing.Point(10, 28)
        Me.tv.Name = "tv"
        TreeNode1.Name = "CompanyLogo"
        TreeNode1.Text = "CompanyLogo"
        TreeNode2.Checked = True
        TreeNode2.Name = "CompanyName"
        TreeNode2.Text = "CompanyName"
        TreeNode3.Checked = True
        TreeNode3.Name = "CompanyAddress"
        TreeNode3.Text = "CompanyAddress"
        TreeNode4.Name = "GSTIN"
        TreeNode4.Text = "GSTIN"
        TreeNode5.Name = "TaxDeclaration"
        TreeNode5.Text = "TaxDeclaration"
        TreeNode6.Checked = True
        TreeNode6.Name = "InvoiceDate"
        TreeNode6.Text = "InvoiceDate"
        TreeNode7.Name = "Time"
        TreeNode7.Text = "Time"
        TreeNode8.Checked = True
        TreeNode8.Name = "InvoiceNo"
        TreeNode8.Text = "InvoiceNo"
        TreeNode9.Checked = True
        TreeNode9.Name = "MOP"
        TreeNode9.Text = "MOP"
        TreeNode10.Name = "PartyName"
        TreeNode10.Text = "PartyName"
        TreeNode11.Name = "PartyAddress"
        TreeNode11.Text = "PartyAddress"
        TreeNode12.Name = "PartyMobileNo"
        TreeNode12.Text = "PartyMobileNo"
        TreeNode13.Name = "PartyGSTIN"
        TreeNode13.Text = "PartyGSTIN"
        TreeNode14.Name = "PriceList"
        TreeNode14.Text = "PriceList"
        TreeNode15.Name = "Box1"
        TreeNode15.Text = "Box1"
        TreeNode16.Name = "Box2"
        TreeNode16.Text = "Box2"
        TreeNode17.Name = "Note1"
        TreeNode17.Text = "Note1"
        TreeNode18.Name = "Note2"
        TreeNode18.Text = "Note2"
        TreeNode19.Name = "FDS"
        TreeNode19.Text = "FDS"
        TreeNode20.Name = "SalesMan1"
        TreeNode20.Text = "SalesMan"
        TreeNode21.Name = "TableList1"
        TreeNode21.Text = "TableList"
        TreeNode22.Name = "Header"
        TreeNode22.Text = "Header"
        TreeNode23.Name = "SlNo"
        TreeNode23.Text = "SlNo"
        TreeNode24.Name = "ItemCode"
        TreeNode24.Text = "ItemCode"
        TreeNode25.Checked = True
        TreeNode25.Name = "ItemName"
        TreeNode25.Text = "ItemName"
        TreeNode26.Checked = True
        TreeNode26.Name = "Qty"
        TreeNode26.Text = "Qty"
        TreeNode27.Name = "Free"
        TreeNode27.Text = "Free"
        TreeNode28.Checked = True
        TreeNode28.Name = "Rate"
        TreeNode28.Text = "Rate"
        TreeNode29.Name = "ARate"
        TreeNode29.Text = "A.Rate"
        TreeNode30.Name = "AAmt"
        TreeNode30.Text = "A.Amt"
        TreeNode31.Name = "GrossAmt"
        TreeNode31.Text = "GrossAmt"
        TreeNode32.Name = "DisPer"
        TreeNode32.Text = "DisPer"
        TreeNode33.Name = "DisAmt"
        TreeNode33.Text = "DisAmt"
        TreeNode34.Checked = True
        TreeNode34.Name = "Amount"
        TreeNode34.Text = "Amount"
        TreeNode35.Name = "TaxableAmt"
        TreeNode35.Text = "Taxable"
        TreeNode36.Name = "NonTaxable"
        TreeNode36.Text = "NonTaxable"
        TreeNode37.Name = "TaxPer"
        TreeNode37.Text = "TaxPer"
        TreeNode38.Name = "TaxAmt"
        TreeNode38.Text = "TaxAmt"
        TreeNode39.Name = "NetAmt"
        TreeNode39.Text = "NetAmt"
        TreeNode40.Name = "Detail"
        TreeNode40.Text = "Detail"
        TreeNode41.Checked = True
        TreeNode41.Name = "TotalQty"
        TreeNode41.Text = "Qty"
        TreeNode42.Name = "TotalFree"
        TreeNode42.Text = "Free"
        TreeNode43.Name = "TotalAAmt"
        TreeNode43.Text = "A.Amt"
        TreeNode44.Name = "TotalGrossAmt"
        TreeNode44.Text = "GrossAmt"
        TreeNode45.Name = "TotalDisAmt"
        TreeNode45.Text = "DisAmt"
        TreeNode46.Checked = True
        TreeNode46.Name = "TotalAmount"
        TreeNode46.Text = "Amount"
        TreeNode47.Name = "TotalTaxableAmt"
        TreeNode47.Text = "Taxable"
        TreeNode48.Name = "TotalNonTaxableAmt"
        TreeNode48.Text = "NonTaxable"
        TreeNode49.Name = "TotalTaxAmt"
        TreeNode49.Text = "TaxAmt"
        TreeNode50.Name = "TotalNetAmt"
        TreeNode50.Text = "NetAmt"
        TreeNode51.Name = "Summation"
        TreeNode51.Text = "Summation"
        TreeNode52.Checked = True
        TreeNode52.Name = "BillAmount"
        TreeNode52.Text = "BillAmount"
        TreeNode53.Checked = True
        TreeNode53.Name = "BillAmountInWords"
        TreeNode53.Text = "BillAmountInWords"
        TreeNode54.Name = "BillAmtInArabic"
        TreeNode54.Text = "BillAmtInArabic"
        TreeNode55.Checked = True
        TreeNode55.Name = "Declaration"
        TreeNode55.Text = "Declaration"
        TreeNode56.Name = "SalesMan"
        TreeNode56.Text = "SalesMan"
        TreeNode57.Name = "AuthorisedSignatory"
        TreeNode57.Text = "AuthorisedSignatory"
        TreeNode58.Name = "AAmtTotal"
        TreeNode58.Text = "A.AmtTotal"
        TreeNode59.Name = "Taxable"
        TreeNode59.Text = "Taxable"
        TreeNode60.Name = "FTaxAmt"
        TreeNode60.Text = "TaxAmt"
        TreeNode61.Name = "Cash"
        TreeNode61.Text = "Cash"
        TreeNode62.Name = "Balance"
        TreeNode62.Text = "Balance"
        TreeNode63.Name = "Savings"
        TreeNode63.Text = "Savings"
        TreeNode64.Name = "OtherExpense"
        TreeNode64.Text = "OtherExpense"
        TreeNode65.Name = "Discount"
        TreeNode65.Text = "Discount"
        TreeNode66.Name = "Roundoff"
        TreeNode66.Text = "Roundoff"
        TreeNode67.Name = "CardAmt"
        TreeNode67.Text = "CardAmt"
        TreeNode68.Name = "TaxSplit"
        TreeNode68.Text = "TaxSplit"
        TreeNode69.Name = "ExtraCharge"
        TreeNode69.Text = "ExtraCharge"
        TreeNode70.Name = "TableList"
        TreeNode70.Text = "TableList"
        TreeNode71.Name = "Narration"
        TreeNode71.Text = "Narration"
        TreeNode72.Name = "TokenNo"
        TreeNode72.Text = "TokenNo"
        TreeNode73.Name = "OrderList"
        TreeNode73.Text = "OrderList"
        TreeNode74.Name = "DeliveryCharge"
        TreeNode74.Text = "DeliveryCharge"
        TreeNode75.Name = "ServiceCharge"
        TreeNode75.Text = "Service Charge"
        TreeNode76.Name = "UPIQRCode"
        TreeNode76.Text = "UPI QR Code"
        TreeNode77.Name = "Barcode"
        TreeNode77.Text = "Barcode"
        TreeNode78.Name = "Box3"
        TreeNode78.Text = "Box3"
        TreeNode79.Name = "Box4"
        TreeNode79.Text = "Box4"
        TreeNode80.Name = "Note3"
        TreeNode80.Text = "Note3"
        TreeNode81.Name = "Note4"
        TreeNode81.Text = "Note4"
        TreeNode82.Name = "Footer"
        TreeNode82.Text = "Footer"
        Me.tv.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode22, TreeNode40, TreeNode51, TreeNode82})
        Me.tv.Size = New System.Drawing.Size(190, 580)
        Me.tv.TabIndex = 40
        '
        'gbSettings
        '
        Me.gbSettings.Controls.Add(Me.chkDoubleHeaderHeight)
        Me.gbSettings.Controls.Add(Me.chkModifierAsItemExtension)
        Me.gbSettings.Controls.Add(Me.chkDescriptionASLine2)
        Me.gbSettings.Controls.Add(Me.chkCashDrawer)
        Me.gbSettings.Controls.Add(Me.Label4)
        Me.gbSettings.Controls.Add(Me.txtItemWidth)
        Me.gbSettings.Controls.Add(Me.Label3)
        Me.gbSettings.Controls.Add(Me.chkItemLine2)
        Me.gbSettings.Controls.Add(Me.txtItemSize)
        Me.gbSettings.Controls.Add(Me.btnPageUpdate)
        Me.gbSettings.Controls.Add(Me.cboItemFont)
        Me.gbSettings.Controls.Add(Me.chkVerticalLine)
        Me.gbSettings.Controls.Add(Me.Label2)
        Me.gbSettings.Controls.Add(Me.txtPaperWidth)
        Me.gbSettings.Controls.Add(Me.label1)
        Me.gbSettings.Controls.Add(Me.txtFooterHeight)
        Me.gbSettings.Controls.Add(Me.lblMargin)
        Me.gbSettings.Controls.Add(Me.lblHeaderHeight)
        Me.gbSettings.Controls.Add(Me.txtMargin)
        Me.gbSettings.Controls.Add(Me.txtHeaderHeight)
        Me.gbSettings.Location = New System.Drawing.Point(702, 20)
        Me.gbSettings.Name = "gbSettings"
        Me.gbSettings.Size = New System.Drawing.Size(190, 259)
        Me.gbSettings.TabIndex = 41
        Me.gbSettings.TabStop = False
        '
        'chkModifierAsItemExtension
        '
        Me.chkModifierAsItemExtension.AutoSize = True
        Me.chkModifierAsItemExtension.Location = New System.Drawing.Point(15, 184)
        Me.chkModifierAsItemExtension.Name = "chkModifierAsItemExtension"
        Me.chkModifierAsItemExtension.Size = New System.Drawing.Size(150, 17)
        Me.chkModifierAsItemExtension.TabIndex = 54
        Me.chkModifierAsItemExtension.Text = "Modifier As Item Extension"
        Me.chkModifierAsItemExtension.UseVisualStyleBackColor = True
        '
        'chkDescriptionASLine2
        '
        Me.chkDescriptionASLine2.AutoSize = True
        Me.chkDescriptionASLine2.Location = New System.Drawing.Point(15, 163)
        Me.chkDescriptionASLine2.Name = "chkDescriptionASLine2"
        Me.chkDescriptionASLine2.Size = New System.Drawing.Size(128, 17)
        Me.chkDescriptionASLine2.TabIndex = 53
        Me.chkDescriptionASLine2.Text = "Description AS Line 2"
        Me.chkDescriptionASLine2.UseVisualStyleBackColor = True
        '
        'chkCashDrawer
        '
        Me.chkCashDrawer.AutoSize = True
        Me.chkCashDrawer.Location = New System.Drawing.Point(11, 101)
        Me.chkCashDrawer.Name = "chkCashDrawer"
        Me.chkCashDrawer.Size = New System.Drawing.Size(87, 17)
        Me.chkCashDrawer.TabIndex = 52
        Me.chkCashDrawer.Text = "Cash Drawer"
        Me.chkCashDrawer.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(106, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Item Width :"
        '
        'txtItemWidth
        '
        Me.txtItemWidth.Location = New System.Drawing.Point(107, 74)
        Me.txtItemWidth.Name = "txtItemWidth"
        Me.txtItemWidth.Size = New System.Drawing.Size(73, 20)
        Me.txtItemWidth.TabIndex = 50
        Me.txtItemWidth.Text = "30"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Item Font :"
        '
        'chkItemLine2
        '
        Me.chkItemLine2.AutoSize = True
        Me.chkItemLine2.Location = New System.Drawing.Point(103, 101)
        Me.chkItemLine2.Name = "chkItemLine2"
        Me.chkItemLine2.Size = New System.Drawing.Size(78, 17)
        Me.chkItemLine2.TabIndex = 35
        Me.chkItemLine2.Text = "Item Line 2"
        Me.chkItemLine2.UseVisualStyleBackColor = True
        '
        'txtItemSize
        '
        Me.txtItemSize.Location = New System.Drawing.Point(139, 136)
        Me.txtItemSize.Name = "txtItemSize"
        Me.txtItemSize.Size = New System.Drawing.Size(40, 20)
        Me.txtItemSize.TabIndex = 48
        Me.txtItemSize.Text = "9"
        '
        'btnPageUpdate
        '
        Me.btnPageUpdate.Location = New System.Drawing.Point(54, 228)
        Me.btnPageUpdate.Name = "btnPageUpdate"
        Me.btnPageUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnPageUpdate.TabIndex = 34
        Me.btnPageUpdate.Text = "Update"
        Me.btnPageUpdate.UseVisualStyleBackColor = True
        '
        'cboItemFont
        '
        Me.cboItemFont.FormattingEnabled = True
        Me.cboItemFont.Location = New System.Drawing.Point(9, 136)
        Me.cboItemFont.Name = "cboItemFont"
        Me.cboItemFont.Size = New System.Drawing.Size(127, 21)
        Me.cboItemFont.TabIndex = 47
        Me.cboItemFont.Text = "Tahoma"
        '
        'chkVerticalLine
        '
        Me.chkVerticalLine.AutoSize = True
        Me.chkVerticalLine.Location = New System.Drawing.Point(14, 137)
        Me.chkVerticalLine.Name = "chkVerticalLine"
        Me.chkVerticalLine.Size = New System.Drawing.Size(84, 17)
        Me.chkVerticalLine.TabIndex = 33
        Me.chkVerticalLine.Text = "Vertical Line"
        Me.chkVerticalLine.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Paper Width :"
        '
        'txtPaperWidth
        '
        Me.txtPaperWidth.Location = New System.Drawing.Point(8, 74)
        Me.txtPaperWidth.Name = "txtPaperWidth"
        Me.txtPaperWidth.Size = New System.Drawing.Size(73, 20)
        Me.txtPaperWidth.TabIndex = 31
        Me.txtPaperWidth.Text = "300"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(69, 18)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(43, 13)
        Me.label1.TabIndex = 30
        Me.label1.Text = "Footer :"
        '
        'txtFooterHeight
        '
        Me.txtFooterHeight.Location = New System.Drawing.Point(72, 34)
        Me.txtFooterHeight.Name = "txtFooterHeight"
        Me.txtFooterHeight.Size = New System.Drawing.Size(50, 20)
        Me.txtFooterHeight.TabIndex = 29
        Me.txtFooterHeight.Text = "250"
        '
        'lblMargin
        '
        Me.lblMargin.AutoSize = True
        Me.lblMargin.Location = New System.Drawing.Point(129, 18)
        Me.lblMargin.Name = "lblMargin"
        Me.lblMargin.Size = New System.Drawing.Size(45, 13)
        Me.lblMargin.TabIndex = 17
        Me.lblMargin.Text = "Margin :"
        '
        'lblHeaderHeight
        '
        Me.lblHeaderHeight.AutoSize = True
        Me.lblHeaderHeight.Location = New System.Drawing.Point(7, 18)
        Me.lblHeaderHeight.Name = "lblHeaderHeight"
        Me.lblHeaderHeight.Size = New System.Drawing.Size(48, 13)
        Me.lblHeaderHeight.TabIndex = 16
        Me.lblHeaderHeight.Text = "Header :"
        '
        'txtMargin
        '
        Me.txtMargin.Location = New System.Drawing.Point(130, 34)
        Me.txtMargin.Name = "txtMargin"
        Me.txtMargin.Size = New System.Drawing.Size(50, 20)
        Me.txtMargin.TabIndex = 15
        Me.txtMargin.Text = "5"
        '
        'txtHeaderHeight
        '
        Me.txtHeaderHeight.Location = New System.Drawing.Point(8, 34)
        Me.txtHeaderHeight.Name = "txtHeaderHeight"
        Me.txtHeaderHeight.Size = New System.Drawing.Size(50, 20)
        Me.txtHeaderHeight.TabIndex = 14
        Me.txtHeaderHeight.Text = "180"
        '
        'plMain
        '
        Me.plMain.AutoScroll = True
        Me.plMain.AutoScrollMargin = New System.Drawing.Size(100, 100)
        Me.plMain.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.plMain.Controls.Add(Me.pl)
        Me.plMain.Location = New System.Drawing.Point(205, 28)
        Me.plMain.Name = "plMain"
        Me.plMain.Size = New System.Drawing.Size(490, 580)
        Me.plMain.TabIndex = 42
        '
        'pl
        '
        Me.pl.BackColor = System.Drawing.Color.White
        Me.pl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pl.Controls.Add(Me.TableList1)
        Me.pl.Controls.Add(Me.SalesMan1)
        Me.pl.Controls.Add(Me.FDS)
        Me.pl.Controls.Add(Me.Note4)
        Me.pl.Controls.Add(Me.Note3)
        Me.pl.Controls.Add(Me.Note2)
        Me.pl.Controls.Add(Me.Note1)
        Me.pl.Controls.Add(Me.BillAmtInArabic)
        Me.pl.Controls.Add(Me.PriceList)
        Me.pl.Controls.Add(Me.Box3)
        Me.pl.Controls.Add(Me.Box4)
        Me.pl.Controls.Add(Me.Box2)
        Me.pl.Controls.Add(Me.Box1)
        Me.pl.Controls.Add(Me.Barcode)
        Me.pl.Controls.Add(Me.UPIQRCode)
        Me.pl.Controls.Add(Me.ServiceCharge)
        Me.pl.Controls.Add(Me.PartyGSTIN)
        Me.pl.Controls.Add(Me.DeliveryCharge)
        Me.pl.Controls.Add(Me.OrderList)
        Me.pl.Controls.Add(Me.AAmtTotal)
        Me.pl.Controls.Add(Me.FTaxAmt)
        Me.pl.Controls.Add(Me.Taxable)
        Me.pl.Controls.Add(Me.TokenNo)
        Me.pl.Controls.Add(Me.PartyMobileNo)
        Me.pl.Controls.Add(Me.PartyAddress)
        Me.pl.Controls.Add(Me.TableList)
        Me.pl.Controls.Add(Me.Narration)
        Me.pl.Controls.Add(Me.ExtraCharge)
        Me.pl.Controls.Add(Me.Time)
        Me.pl.Controls.Add(Me.TaxSplit)
        Me.pl.Controls.Add(Me.CardAmt)
        Me.pl.Controls.Add(Me.Savings)
        Me.pl.Controls.Add(Me.Roundoff)
        Me.pl.Controls.Add(Me.Discount)
        Me.pl.Controls.Add(Me.OtherExpense)
        Me.pl.Controls.Add(Me.Balance)
        Me.pl.Controls.Add(Me.Cash)
        Me.pl.Controls.Add(Me.CompanyLogo)
        Me.pl.Controls.Add(Me.BillAmountInWords)
        Me.pl.Controls.Add(Me.SalesMan)
        Me.pl.Controls.Add(Me.TaxDeclaration)
        Me.pl.Controls.Add(Me.PartyName)
        Me.pl.Controls.Add(Me.AuthorisedSignatory)
        Me.pl.Controls.Add(Me.GSTIN)
        Me.pl.Controls.Add(Me.dgv)
        Me.pl.Controls.Add(Me.BillAmount)
        Me.pl.Controls.Add(Me.Declaration)
        Me.pl.Controls.Add(Me.MOP)
        Me.pl.Controls.Add(Me.InvoiceDate)
        Me.pl.Controls.Add(Me.InvoiceNo)
        Me.pl.Controls.Add(Me.CompanyAddress)
        Me.pl.Controls.Add(Me.CompanyName)
        Me.pl.Location = New System.Drawing.Point(3, 10)
        Me.pl.Name = "pl"
        Me.pl.Size = New System.Drawing.Size(300, 630)
        Me.pl.TabIndex = 1
        '
        'TableList1
        '
        Me.TableList1.AutoSize = True
        Me.TableList1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableList1.Location = New System.Drawing.Point(99, 158)
        Me.TableList1.Name = "TableList1"
        Me.TableList1.Size = New System.Drawing.Size(47, 18)
        Me.TableList1.TabIndex = 0
        Me.TableList1.Tag = "Header"
        Me.TableList1.Text = "Table :"
        Me.TableList1.Visible = False
        '
        'SalesMan1
        '
        Me.SalesMan1.AutoSize = True
        Me.SalesMan1.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalesMan1.Location = New System.Drawing.Point(140, 7)
        Me.SalesMan1.Name = "SalesMan1"
        Me.SalesMan1.Size = New System.Drawing.Size(71, 18)
        Me.SalesMan1.TabIndex = 0
        Me.SalesMan1.Tag = "Header"
        Me.SalesMan1.Text = "SalesMan :"
        Me.SalesMan1.Visible = False
        '
        'FDS
        '
        Me.FDS.AutoSize = True
        Me.FDS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FDS.Location = New System.Drawing.Point(208, 69)
        Me.FDS.Name = "FDS"
        Me.FDS.Size = New System.Drawing.Size(33, 13)
        Me.FDS.TabIndex = 0
        Me.FDS.Tag = "Header"
        Me.FDS.Text = "FDS :"
        Me.FDS.Visible = False
        '
        'Note4
        '
        Me.Note4.AutoSize = True
        Me.Note4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Note4.Location = New System.Drawing.Point(178, 568)
        Me.Note4.Name = "Note4"
        Me.Note4.Size = New System.Drawing.Size(36, 13)
        Me.Note4.TabIndex = 4
        Me.Note4.Tag = "Footer"
        Me.Note4.Text = "Note4"
        Me.Note4.Visible = False
        '
        'Note3
        '
        Me.Note3.AutoSize = True
        Me.Note3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Note3.Location = New System.Drawing.Point(136, 568)
        Me.Note3.Name = "Note3"
        Me.Note3.Size = New System.Drawing.Size(36, 13)
        Me.Note3.TabIndex = 4
        Me.Note3.Tag = "Footer"
        Me.Note3.Text = "Note3"
        Me.Note3.Visible = False
        '
        'Note2
        '
        Me.Note2.AutoSize = True
        Me.Note2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Note2.Location = New System.Drawing.Point(57, 82)
        Me.Note2.Name = "Note2"
        Me.Note2.Size = New System.Drawing.Size(36, 13)
        Me.Note2.TabIndex = 0
        Me.Note2.Tag = "Header"
        Me.Note2.Text = "Note2"
        Me.Note2.Visible = False
        '
        'Note1
        '
        Me.Note1.AutoSize = True
        Me.Note1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Note1.Location = New System.Drawing.Point(57, 62)
        Me.Note1.Name = "Note1"
        Me.Note1.Size = New System.Drawing.Size(36, 13)
        Me.Note1.TabIndex = 0
        Me.Note1.Tag = "Header"
        Me.Note1.Text = "Note1"
        Me.Note1.Visible = False
        '
        'BillAmtInArabic
        '
        Me.BillAmtInArabic.AutoSize = True
        Me.BillAmtInArabic.Font = New System.Drawing.Font("Helvetica", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BillAmtInArabic.Location = New System.Drawing.Point(4, 510)
        Me.BillAmtInArabic.Name = "BillAmtInArabic"
        Me.BillAmtInArabic.Size = New System.Drawing.Size(65, 14)
        Me.BillAmtInArabic.TabIndex = 4
        Me.BillAmtInArabic.Tag = "Footer"
        Me.BillAmtInArabic.Text = "Rupees ...."
        '
        'PriceList
        '
        Me.PriceList.AutoSize = True
        Me.PriceList.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.PriceList.Location = New System.Drawing.Point(76, 9)
        Me.PriceList.Name = "PriceList"
        Me.PriceList.Size = New System.Drawing.Size(58, 16)
        Me.PriceList.TabIndex = 0
        Me.PriceList.Tag = "Header"
        Me.PriceList.Text = "Price List"
        Me.PriceList.Visible = False
        '
        'Box3
        '
        Me.Box3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Box3.Location = New System.Drawing.Point(25, 577)
        Me.Box3.Name = "Box3"
        Me.Box3.Size = New System.Drawing.Size(30, 30)
        Me.Box3.TabIndex = 45
        Me.Box3.TabStop = False
        Me.Box3.Visible = False
        '
        'Box4
        '
        Me.Box4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Box4.Location = New System.Drawing.Point(246, 577)
        Me.Box4.Name = "Box4"
        Me.Box4.Size = New System.Drawing.Size(30, 30)
        Me.Box4.TabIndex = 44
        Me.Box4.TabStop = False
        Me.Box4.Visible = False
        '
        'Box2
        '
        Me.Box2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Box2.Location = New System.Drawing.Point(254, 69)
        Me.Box2.Name = "Box2"
        Me.Box2.Size = New System.Drawing.Size(30, 30)
        Me.Box2.TabIndex = 44
        Me.Box2.TabStop = False
        Me.Box2.Visible = False
        '
        'Box1
        '
        Me.Box1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Box1.Location = New System.Drawing.Point(9, 69)
        Me.Box1.Name = "Box1"
        Me.Box1.Size = New System.Drawing.Size(30, 30)
        Me.Box1.TabIndex = 43
        Me.Box1.TabStop = False
        Me.Box1.Visible = False
        '
        'Barcode
        '
        Me.Barcode.BackgroundImage = My.Resources.Resources.barcode
        Me.Barcode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Barcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Barcode.Location = New System.Drawing.Point(140, 585)
        Me.Barcode.Name = "Barcode"
        Me.Barcode.Size = New System.Drawing.Size(90, 30)
        Me.Barcode.TabIndex = 42
        Me.Barcode.TabStop = False
        Me.Barcode.Visible = False
        '
        'UPIQRCode
        '
        Me.UPIQRCode.BackgroundImage = My.Resources.Resources.QRCode
        Me.UPIQRCode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UPIQRCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UPIQRCode.Location = New System.Drawing.Point(69, 577)
        Me.UPIQRCode.Name = "UPIQRCode"
        Me.UPIQRCode.Size = New System.Drawing.Size(50, 40)
        Me.UPIQRCode.TabIndex = 41
        Me.UPIQRCode.TabStop = False
        Me.UPIQRCode.Visible = False
        '
        'ServiceCharge
        '
        Me.ServiceCharge.AutoSize = True
        Me.ServiceCharge.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServiceCharge.Location = New System.Drawing.Point(94, 424)
        Me.ServiceCharge.Name = "ServiceCharge"
        Me.ServiceCharge.Size = New System.Drawing.Size(87, 13)
        Me.ServiceCharge.TabIndex = 4
        Me.ServiceCharge.Tag = "Footer"
        Me.ServiceCharge.Text = "Service Charge :"
        Me.ServiceCharge.Visible = False
        '
        'PartyGSTIN
        '
        Me.PartyGSTIN.AutoSize = True
        Me.PartyGSTIN.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartyGSTIN.Location = New System.Drawing.Point(203, 118)
        Me.PartyGSTIN.Name = "PartyGSTIN"
        Me.PartyGSTIN.Size = New System.Drawing.Size(78, 14)
        Me.PartyGSTIN.TabIndex = 0
        Me.PartyGSTIN.Tag = "Header"
        Me.PartyGSTIN.Text = "PartyGSTIN :"
        Me.PartyGSTIN.Visible = False
        '
        'DeliveryCharge
        '
        Me.DeliveryCharge.AutoSize = True
        Me.DeliveryCharge.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeliveryCharge.Location = New System.Drawing.Point(197, 425)
        Me.DeliveryCharge.Name = "DeliveryCharge"
        Me.DeliveryCharge.Size = New System.Drawing.Size(88, 13)
        Me.DeliveryCharge.TabIndex = 4
        Me.DeliveryCharge.Tag = "Footer"
        Me.DeliveryCharge.Text = "DeliveryCharge :"
        Me.DeliveryCharge.Visible = False
        '
        'OrderList
        '
        Me.OrderList.AutoSize = True
        Me.OrderList.Location = New System.Drawing.Point(208, 442)
        Me.OrderList.Name = "OrderList"
        Me.OrderList.Size = New System.Drawing.Size(58, 13)
        Me.OrderList.TabIndex = 4
        Me.OrderList.Tag = "Footer"
        Me.OrderList.Text = "Order List :"
        Me.OrderList.Visible = False
        '
        'AAmtTotal
        '
        Me.AAmtTotal.AutoSize = True
        Me.AAmtTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AAmtTotal.Location = New System.Drawing.Point(4, 409)
        Me.AAmtTotal.Name = "AAmtTotal"
        Me.AAmtTotal.Size = New System.Drawing.Size(50, 14)
        Me.AAmtTotal.TabIndex = 4
        Me.AAmtTotal.Tag = "Footer"
        Me.AAmtTotal.Text = "A.Amt :"
        Me.AAmtTotal.Visible = False
        '
        'FTaxAmt
        '
        Me.FTaxAmt.AutoSize = True
        Me.FTaxAmt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTaxAmt.Location = New System.Drawing.Point(218, 512)
        Me.FTaxAmt.Name = "FTaxAmt"
        Me.FTaxAmt.Size = New System.Drawing.Size(58, 14)
        Me.FTaxAmt.TabIndex = 4
        Me.FTaxAmt.Tag = "Footer"
        Me.FTaxAmt.Text = "TaxAmt :"
        Me.FTaxAmt.Visible = False
        '
        'Taxable
        '
        Me.Taxable.AutoSize = True
        Me.Taxable.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Taxable.Location = New System.Drawing.Point(155, 512)
        Me.Taxable.Name = "Taxable"
        Me.Taxable.Size = New System.Drawing.Size(57, 14)
        Me.Taxable.TabIndex = 4
        Me.Taxable.Tag = "Footer"
        Me.Taxable.Text = "Taxable :"
        Me.Taxable.Visible = False
        '
        'TokenNo
        '
        Me.TokenNo.AutoSize = True
        Me.TokenNo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TokenNo.Location = New System.Drawing.Point(76, 470)
        Me.TokenNo.Name = "TokenNo"
        Me.TokenNo.Size = New System.Drawing.Size(70, 18)
        Me.TokenNo.TabIndex = 4
        Me.TokenNo.Tag = "Footer"
        Me.TokenNo.Text = "Token No :"
        Me.TokenNo.Visible = False
        '
        'PartyMobileNo
        '
        Me.PartyMobileNo.AutoSize = True
        Me.PartyMobileNo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartyMobileNo.Location = New System.Drawing.Point(97, 118)
        Me.PartyMobileNo.Name = "PartyMobileNo"
        Me.PartyMobileNo.Size = New System.Drawing.Size(84, 14)
        Me.PartyMobileNo.TabIndex = 0
        Me.PartyMobileNo.Tag = "Header"
        Me.PartyMobileNo.Text = "PartyMobileNo"
        Me.PartyMobileNo.Visible = False
        '
        'PartyAddress
        '
        Me.PartyAddress.AutoSize = True
        Me.PartyAddress.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartyAddress.Location = New System.Drawing.Point(3, 118)
        Me.PartyAddress.Name = "PartyAddress"
        Me.PartyAddress.Size = New System.Drawing.Size(78, 14)
        Me.PartyAddress.TabIndex = 0
        Me.PartyAddress.Tag = "Header"
        Me.PartyAddress.Text = "PartyAddress"
        Me.PartyAddress.Visible = False
        '
        'TableList
        '
        Me.TableList.AutoSize = True
        Me.TableList.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableList.Location = New System.Drawing.Point(158, 440)
        Me.TableList.Name = "TableList"
        Me.TableList.Size = New System.Drawing.Size(45, 18)
        Me.TableList.TabIndex = 4
        Me.TableList.Tag = "Footer"
        Me.TableList.Text = "Table :"
        Me.TableList.Visible = False
        '
        'Narration
        '
        Me.Narration.AutoSize = True
        Me.Narration.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Narration.Location = New System.Drawing.Point(6, 552)
        Me.Narration.Name = "Narration"
        Me.Narration.Size = New System.Drawing.Size(64, 14)
        Me.Narration.TabIndex = 4
        Me.Narration.Tag = "Footer"
        Me.Narration.Text = "Narration :"
        Me.Narration.Visible = False
        '
        'ExtraCharge
        '
        Me.ExtraCharge.AutoSize = True
        Me.ExtraCharge.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraCharge.Location = New System.Drawing.Point(198, 551)
        Me.ExtraCharge.Name = "ExtraCharge"
        Me.ExtraCharge.Size = New System.Drawing.Size(85, 14)
        Me.ExtraCharge.TabIndex = 4
        Me.ExtraCharge.Tag = "Footer"
        Me.ExtraCharge.Text = "Extra Charge :"
        Me.ExtraCharge.Visible = False
        '
        'Time
        '
        Me.Time.AutoSize = True
        Me.Time.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Time.Location = New System.Drawing.Point(176, 158)
        Me.Time.Name = "Time"
        Me.Time.Size = New System.Drawing.Size(46, 18)
        Me.Time.TabIndex = 0
        Me.Time.Tag = "Header"
        Me.Time.Text = "Time :"
        Me.Time.Visible = False
        '
        'TaxSplit
        '
        Me.TaxSplit.AutoSize = True
        Me.TaxSplit.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaxSplit.Location = New System.Drawing.Point(83, 455)
        Me.TaxSplit.Name = "TaxSplit"
        Me.TaxSplit.Size = New System.Drawing.Size(63, 15)
        Me.TaxSplit.TabIndex = 4
        Me.TaxSplit.Tag = "Footer"
        Me.TaxSplit.Text = "TaxSplit"
        Me.TaxSplit.Visible = False
        '
        'CardAmt
        '
        Me.CardAmt.AutoSize = True
        Me.CardAmt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CardAmt.Location = New System.Drawing.Point(233, 532)
        Me.CardAmt.Name = "CardAmt"
        Me.CardAmt.Size = New System.Drawing.Size(66, 14)
        Me.CardAmt.TabIndex = 4
        Me.CardAmt.Tag = "Footer"
        Me.CardAmt.Text = "Card Amt :"
        Me.CardAmt.Visible = False
        '
        'Savings
        '
        Me.Savings.AutoSize = True
        Me.Savings.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Savings.Location = New System.Drawing.Point(4, 475)
        Me.Savings.Name = "Savings"
        Me.Savings.Size = New System.Drawing.Size(55, 14)
        Me.Savings.TabIndex = 4
        Me.Savings.Tag = "Footer"
        Me.Savings.Text = "Savings :"
        Me.Savings.Visible = False
        '
        'Roundoff
        '
        Me.Roundoff.AutoSize = True
        Me.Roundoff.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Roundoff.Location = New System.Drawing.Point(166, 532)
        Me.Roundoff.Name = "Roundoff"
        Me.Roundoff.Size = New System.Drawing.Size(65, 14)
        Me.Roundoff.TabIndex = 4
        Me.Roundoff.Tag = "Footer"
        Me.Roundoff.Text = "Roundoff :"
        Me.Roundoff.Visible = False
        '
        'Discount
        '
        Me.Discount.AutoSize = True
        Me.Discount.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Discount.Location = New System.Drawing.Point(103, 532)
        Me.Discount.Name = "Discount"
        Me.Discount.Size = New System.Drawing.Size(62, 14)
        Me.Discount.TabIndex = 4
        Me.Discount.Tag = "Footer"
        Me.Discount.Text = "Discount :"
        Me.Discount.Visible = False
        '
        'OtherExpense
        '
        Me.OtherExpense.AutoSize = True
        Me.OtherExpense.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherExpense.Location = New System.Drawing.Point(3, 532)
        Me.OtherExpense.Name = "OtherExpense"
        Me.OtherExpense.Size = New System.Drawing.Size(97, 14)
        Me.OtherExpense.TabIndex = 4
        Me.OtherExpense.Tag = "Footer"
        Me.OtherExpense.Text = "Other Expense :"
        Me.OtherExpense.Visible = False
        '
        'Balance
        '
        Me.Balance.AutoSize = True
        Me.Balance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Balance.Location = New System.Drawing.Point(132, 551)
        Me.Balance.Name = "Balance"
        Me.Balance.Size = New System.Drawing.Size(56, 14)
        Me.Balance.TabIndex = 4
        Me.Balance.Tag = "Footer"
        Me.Balance.Text = "Balance :"
        Me.Balance.Visible = False
        '
        'Cash
        '
        Me.Cash.AutoSize = True
        Me.Cash.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cash.Location = New System.Drawing.Point(83, 552)
        Me.Cash.Name = "Cash"
        Me.Cash.Size = New System.Drawing.Size(40, 14)
        Me.Cash.TabIndex = 4
        Me.Cash.Tag = "Footer"
        Me.Cash.Text = "Cash :"
        Me.Cash.Visible = False
        '
        'CompanyLogo
        '
        Me.CompanyLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CompanyLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CompanyLogo.Location = New System.Drawing.Point(1, 22)
        Me.CompanyLogo.Name = "CompanyLogo"
        Me.CompanyLogo.Size = New System.Drawing.Size(50, 40)
        Me.CompanyLogo.TabIndex = 20
        Me.CompanyLogo.TabStop = False
        Me.CompanyLogo.Visible = False
        '
        'BillAmountInWords
        '
        Me.BillAmountInWords.AutoSize = True
        Me.BillAmountInWords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BillAmountInWords.Location = New System.Drawing.Point(4, 430)
        Me.BillAmountInWords.Name = "BillAmountInWords"
        Me.BillAmountInWords.Size = New System.Drawing.Size(70, 16)
        Me.BillAmountInWords.TabIndex = 4
        Me.BillAmountInWords.Tag = "Footer"
        Me.BillAmountInWords.Text = "Rupees ...."
        '
        'SalesMan
        '
        Me.SalesMan.AutoSize = True
        Me.SalesMan.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalesMan.Location = New System.Drawing.Point(4, 455)
        Me.SalesMan.Name = "SalesMan"
        Me.SalesMan.Size = New System.Drawing.Size(66, 18)
        Me.SalesMan.TabIndex = 4
        Me.SalesMan.Tag = "Footer"
        Me.SalesMan.Text = "SalesMan :"
        Me.SalesMan.Visible = False
        '
        'TaxDeclaration
        '
        Me.TaxDeclaration.AutoSize = True
        Me.TaxDeclaration.Location = New System.Drawing.Point(61, 99)
        Me.TaxDeclaration.Name = "TaxDeclaration"
        Me.TaxDeclaration.Size = New System.Drawing.Size(187, 13)
        Me.TaxDeclaration.TabIndex = 0
        Me.TaxDeclaration.Tag = "Header"
        Me.TaxDeclaration.Text = "The Goods and Service Tax Act 2017"
        Me.TaxDeclaration.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TaxDeclaration.Visible = False
        '
        'PartyName
        '
        Me.PartyName.AutoSize = True
        Me.PartyName.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.PartyName.Location = New System.Drawing.Point(3, 160)
        Me.PartyName.Name = "PartyName"
        Me.PartyName.Size = New System.Drawing.Size(82, 16)
        Me.PartyName.TabIndex = 0
        Me.PartyName.Tag = "Header"
        Me.PartyName.Text = "Party Name :"
        Me.PartyName.Visible = False
        '
        'AuthorisedSignatory
        '
        Me.AuthorisedSignatory.AutoSize = True
        Me.AuthorisedSignatory.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuthorisedSignatory.Location = New System.Drawing.Point(158, 458)
        Me.AuthorisedSignatory.Name = "AuthorisedSignatory"
        Me.AuthorisedSignatory.Size = New System.Drawing.Size(126, 30)
        Me.AuthorisedSignatory.TabIndex = 4
        Me.AuthorisedSignatory.Tag = "Footer"
        Me.AuthorisedSignatory.Text = "Authorised Signatory" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(With Status and Seal)"
        Me.AuthorisedSignatory.Visible = False
        '
        'GSTIN
        '
        Me.GSTIN.AutoSize = True
        Me.GSTIN.Location = New System.Drawing.Point(208, 12)
        Me.GSTIN.Name = "GSTIN"
        Me.GSTIN.Size = New System.Drawing.Size(46, 13)
        Me.GSTIN.TabIndex = 0
        Me.GSTIN.Tag = "Header"
        Me.GSTIN.Text = "GSTIN :"
        Me.GSTIN.Visible = False
        '
        'dgv
        '
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToOrderColumns = True
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv.ColumnHeadersHeight = 25
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SlNo, Me.ItemCode, Me.ItemName, Me.Qty, Me.Free, Me.Rate, Me.MRP, Me.ARate, Me.AAmt, Me.GrossAmt, Me.DisPer, Me.DisAmt, Me.Amount, Me.TaxableAmt, Me.NonTaxable, Me.TaxPer, Me.TaxAmt, Me.NetAmt})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgv.EnableHeadersVisualStyles = False
        Me.dgv.GridColor = System.Drawing.Color.Black
        Me.dgv.Location = New System.Drawing.Point(3, 180)
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgv.RowTemplate.Height = 40
        Me.dgv.Size = New System.Drawing.Size(292, 200)
        Me.dgv.TabIndex = 19
        '
        'SlNo
        '
        Me.SlNo.HeaderText = "SlNo"
        Me.SlNo.Name = "SlNo"
        Me.SlNo.Visible = False
        Me.SlNo.Width = 40
        '
        'ItemCode
        '
        Me.ItemCode.HeaderText = "ItemCode"
        Me.ItemCode.Name = "ItemCode"
        Me.ItemCode.Visible = False
        Me.ItemCode.Width = 70
        '
        'ItemName
        '
        Me.ItemName.HeaderText = "ItemName"
        Me.ItemName.Name = "ItemName"
        Me.ItemName.Width = 140
        '
        'Qty
        '
        Me.Qty.HeaderText = "Qty"
        Me.Qty.Name = "Qty"
        Me.Qty.Width = 40
        '
        'Free
        '
        Me.Free.HeaderText = "Free"
        Me.Free.Name = "Free"
        Me.Free.Visible = False
        Me.Free.Width = 50
        '
        'Rate
        '
        Me.Rate.HeaderText = "Rate"
        Me.Rate.Name = "Rate"
        Me.Rate.Width = 45
        '
        'MRP
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MRP.DefaultCellStyle = DataGridViewCellStyle11
        Me.MRP.HeaderText = "MRP"
        Me.MRP.Name = "MRP"
        Me.MRP.Visible = False
        Me.MRP.Width = 60
        '
        'ARate
        '
        Me.ARate.HeaderText = "A.Rate"
        Me.ARate.Name = "ARate"
        Me.ARate.ReadOnly = True
        Me.ARate.Visible = False
        Me.ARate.Width = 50
        '
        'AAmt
        '
        Me.AAmt.HeaderText = "A.Amt"
        Me.AAmt.Name = "AAmt"
        Me.AAmt.ReadOnly = True
        Me.AAmt.Visible = False
        Me.AAmt.Width = 60
        '
        'GrossAmt
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.GrossAmt.DefaultCellStyle = DataGridViewCellStyle12
        Me.GrossAmt.HeaderText = "GrossAmt"
        Me.GrossAmt.Name = "GrossAmt"
        Me.GrossAmt.Visible = False
        Me.GrossAmt.Width = 70
        '
        'DisPer
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DisPer.DefaultCellStyle = DataGridViewCellStyle13
        Me.DisPer.HeaderText = "DistPer"
        Me.DisPer.Name = "DisPer"
        Me.DisPer.Visible = False
        Me.DisPer.Width = 50
        '
        'DisAmt
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DisAmt.DefaultCellStyle = DataGridViewCellStyle14
        Me.DisAmt.HeaderText = "DisAmt"
        Me.DisAmt.Name = "DisAmt"
        Me.DisAmt.Visible = False
        Me.DisAmt.Width = 60
        '
        'Amount
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle15
        Me.Amount.HeaderText = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.Width = 60
        '
        'TaxableAmt
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TaxableAmt.DefaultCellStyle = DataGridViewCellStyle16
        Me.TaxableAmt.HeaderText = "Taxable"
        Me.TaxableAmt.Name = "TaxableAmt"
        Me.TaxableAmt.ReadOnly = True
        Me.TaxableAmt.Visible = False
        Me.TaxableAmt.Width = 70
        '
        'NonTaxable
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NonTaxable.DefaultCellStyle = DataGridViewCellStyle17
        Me.NonTaxable.HeaderText = "NonTaxable"
        Me.NonTaxable.Name = "NonTaxable"
        Me.NonTaxable.ReadOnly = True
        Me.NonTaxable.Visible = False
        Me.NonTaxable.Width = 70
        '
        'TaxPer
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TaxPer.DefaultCellStyle = DataGridViewCellStyle18
        Me.TaxPer.HeaderText = "TaxPer"
        Me.TaxPer.Name = "TaxPer"
        Me.TaxPer.Visible = False
        Me.TaxPer.Width = 50
        '
        'TaxAmt
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TaxAmt.DefaultCellStyle = DataGridViewCellStyle19
        Me.TaxAmt.HeaderText = "TaxAmt"
        Me.TaxAmt.Name = "TaxAmt"
        Me.TaxAmt.Visible = False
        Me.TaxAmt.Width = 60
        '
        'NetAmt
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NetAmt.DefaultCellStyle = DataGridViewCellStyle20
        Me.NetAmt.HeaderText = "NetAmt"
        Me.NetAmt.Name = "NetAmt"
        Me.NetAmt.Visible = False
        Me.NetAmt.Width = 80
        '
        'BillAmount
        '
        Me.BillAmount.AutoSize = True
        Me.BillAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BillAmount.Location = New System.Drawing.Point(114, 402)
        Me.BillAmount.Name = "BillAmount"
        Me.BillAmount.Size = New System.Drawing.Size(97, 16)
        Me.BillAmount.TabIndex = 4
        Me.BillAmount.Tag = "Footer"
        Me.BillAmount.Text = "Grand Total :"
        '
        'Declaration
        '
        Me.Declaration.AutoSize = True
        Me.Declaration.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Declaration.Location = New System.Drawing.Point(29, 492)
        Me.Declaration.Name = "Declaration"
        Me.Declaration.Size = New System.Drawing.Size(200, 14)
        Me.Declaration.TabIndex = 4
        Me.Declaration.Tag = "Footer"
        Me.Declaration.Text = "*** THANK YOU VISIT AGAIN ***"
        '
        'MOP
        '
        Me.MOP.AutoSize = True
        Me.MOP.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MOP.Location = New System.Drawing.Point(118, 134)
        Me.MOP.Name = "MOP"
        Me.MOP.Size = New System.Drawing.Size(36, 18)
        Me.MOP.TabIndex = 0
        Me.MOP.Tag = "Header"
        Me.MOP.Text = "Cash"
        '
        'InvoiceDate
        '
        Me.InvoiceDate.AutoSize = True
        Me.InvoiceDate.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvoiceDate.Location = New System.Drawing.Point(178, 134)
        Me.InvoiceDate.Name = "InvoiceDate"
        Me.InvoiceDate.Size = New System.Drawing.Size(44, 18)
        Me.InvoiceDate.TabIndex = 0
        Me.InvoiceDate.Tag = "Header"
        Me.InvoiceDate.Text = "Date :"
        '
        'InvoiceNo
        '
        Me.InvoiceNo.AutoSize = True
        Me.InvoiceNo.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvoiceNo.Location = New System.Drawing.Point(3, 134)
        Me.InvoiceNo.Name = "InvoiceNo"
        Me.InvoiceNo.Size = New System.Drawing.Size(78, 18)
        Me.InvoiceNo.TabIndex = 0
        Me.InvoiceNo.Tag = "Header"
        Me.InvoiceNo.Text = "Invoice No :"
        '
        'CompanyAddress
        '
        Me.CompanyAddress.AutoSize = True
        Me.CompanyAddress.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyAddress.Location = New System.Drawing.Point(109, 70)
        Me.CompanyAddress.Name = "CompanyAddress"
        Me.CompanyAddress.Size = New System.Drawing.Size(88, 18)
        Me.CompanyAddress.TabIndex = 0
        Me.CompanyAddress.Tag = "Header"
        Me.CompanyAddress.Text = "Cochin,Kerala"
        '
        'CompanyName
        '
        Me.CompanyName.AutoSize = True
        Me.CompanyName.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyName.Location = New System.Drawing.Point(46, 30)
        Me.CompanyName.Name = "CompanyName"
        Me.CompanyName.Size = New System.Drawing.Size(207, 25)
        Me.CompanyName.TabIndex = 0
        Me.CompanyName.Tag = "Header"
        Me.CompanyName.Text = "DEMO COMPANY"
        '
        'gbControl
        '
        Me.gbControl.Controls.Add(Me.lblBold)
        Me.gbControl.Controls.Add(Me.btnUpdate)
        Me.gbControl.Controls.Add(Me.cboFont)
        Me.gbControl.Controls.Add(Me.chkBold)
        Me.gbControl.Controls.Add(Me.lblWidth)
        Me.gbControl.Controls.Add(Me.lblY)
        Me.gbControl.Controls.Add(Me.lblX)
        Me.gbControl.Controls.Add(Me.lblCaption)
        Me.gbControl.Controls.Add(Me.txtWidth)
        Me.gbControl.Controls.Add(Me.txtY)
        Me.gbControl.Controls.Add(Me.txtX)
        Me.gbControl.Controls.Add(Me.lblSize)
        Me.gbControl.Controls.Add(Me.txtSize)
        Me.gbControl.Controls.Add(Me.lblFont)
        Me.gbControl.Controls.Add(Me.txtCaption)
        Me.gbControl.Location = New System.Drawing.Point(702, 281)
        Me.gbControl.Name = "gbControl"
        Me.gbControl.Size = New System.Drawing.Size(190, 220)
        Me.gbControl.TabIndex = 43
        Me.gbControl.TabStop = False
        '
        'lblBold
        '
        Me.lblBold.AutoSize = True
        Me.lblBold.Location = New System.Drawing.Point(149, 83)
        Me.lblBold.Name = "lblBold"
        Me.lblBold.Size = New System.Drawing.Size(34, 13)
        Me.lblBold.TabIndex = 18
        Me.lblBold.Text = "Bold :"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(58, 184)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 17
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'cboFont
        '
        Me.cboFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFont.FormattingEnabled = True
        Me.cboFont.Location = New System.Drawing.Point(6, 99)
        Me.cboFont.Name = "cboFont"
        Me.cboFont.Size = New System.Drawing.Size(100, 21)
        Me.cboFont.TabIndex = 16
        '
        'chkBold
        '
        Me.chkBold.AutoSize = True
        Me.chkBold.Location = New System.Drawing.Point(158, 102)
        Me.chkBold.Name = "chkBold"
        Me.chkBold.Size = New System.Drawing.Size(15, 14)
        Me.chkBold.TabIndex = 13
        Me.chkBold.UseVisualStyleBackColor = True
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(110, 130)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(41, 13)
        Me.lblWidth.TabIndex = 12
        Me.lblWidth.Text = "Width :"
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(54, 130)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(20, 13)
        Me.lblY.TabIndex = 11
        Me.lblY.Text = "Y :"
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(9, 130)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(20, 13)
        Me.lblX.TabIndex = 10
        Me.lblX.Text = "X :"
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Location = New System.Drawing.Point(8, 14)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(49, 13)
        Me.lblCaption.TabIndex = 9
        Me.lblCaption.Text = "Caption :"
        '
        'txtWidth
        '
        Me.txtWidth.Location = New System.Drawing.Point(111, 146)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(70, 20)
        Me.txtWidth.TabIndex = 8
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(53, 146)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(40, 20)
        Me.txtY.TabIndex = 7
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(6, 146)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(40, 20)
        Me.txtX.TabIndex = 6
        '
        'lblSize
        '
        Me.lblSize.AutoSize = True
        Me.lblSize.Location = New System.Drawing.Point(107, 83)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(33, 13)
        Me.lblSize.TabIndex = 4
        Me.lblSize.Text = "Size :"
        '
        'txtSize
        '
        Me.txtSize.Location = New System.Drawing.Point(109, 99)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Size = New System.Drawing.Size(40, 20)
        Me.txtSize.TabIndex = 3
        '
        'lblFont
        '
        Me.lblFont.AutoSize = True
        Me.lblFont.Location = New System.Drawing.Point(7, 83)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(34, 13)
        Me.lblFont.TabIndex = 2
        Me.lblFont.Text = "Font :"
        '
        'txtCaption
        '
        Me.txtCaption.Location = New System.Drawing.Point(6, 30)
        Me.txtCaption.Multiline = True
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Size = New System.Drawing.Size(175, 48)
        Me.txtCaption.TabIndex = 0
        '
        'gbLogo
        '
        Me.gbLogo.Controls.Add(Me.lblLY)
        Me.gbLogo.Controls.Add(Me.lblLWidth)
        Me.gbLogo.Controls.Add(Me.lblLHeight)
        Me.gbLogo.Controls.Add(Me.txtLWidth)
        Me.gbLogo.Controls.Add(Me.txtLHeight)
        Me.gbLogo.Controls.Add(Me.txtLX)
        Me.gbLogo.Controls.Add(Me.btnBrowse)
        Me.gbLogo.Controls.Add(Me.txtPath)
        Me.gbLogo.Controls.Add(Me.btnUpdate2)
        Me.gbLogo.Controls.Add(Me.lblLX)
        Me.gbLogo.Controls.Add(Me.lblBrowseLogo)
        Me.gbLogo.Controls.Add(Me.txtLY)
        Me.gbLogo.Location = New System.Drawing.Point(702, 289)
        Me.gbLogo.Name = "gbLogo"
        Me.gbLogo.Size = New System.Drawing.Size(190, 170)
        Me.gbLogo.TabIndex = 45
        Me.gbLogo.TabStop = False
        Me.gbLogo.Visible = False
        '
        'lblLY
        '
        Me.lblLY.AutoSize = True
        Me.lblLY.Location = New System.Drawing.Point(91, 115)
        Me.lblLY.Name = "lblLY"
        Me.lblLY.Size = New System.Drawing.Size(20, 13)
        Me.lblLY.TabIndex = 40
        Me.lblLY.Text = "Y :"
        '
        'lblLWidth
        '
        Me.lblLWidth.AutoSize = True
        Me.lblLWidth.Location = New System.Drawing.Point(25, 64)
        Me.lblLWidth.Name = "lblLWidth"
        Me.lblLWidth.Size = New System.Drawing.Size(41, 13)
        Me.lblLWidth.TabIndex = 39
        Me.lblLWidth.Text = "Width :"
        '
        'lblLHeight
        '
        Me.lblLHeight.AutoSize = True
        Me.lblLHeight.Location = New System.Drawing.Point(113, 67)
        Me.lblLHeight.Name = "lblLHeight"
        Me.lblLHeight.Size = New System.Drawing.Size(44, 13)
        Me.lblLHeight.TabIndex = 37
        Me.lblLHeight.Text = "Height :"
        '
        'txtLWidth
        '
        Me.txtLWidth.Location = New System.Drawing.Point(27, 80)
        Me.txtLWidth.Name = "txtLWidth"
        Me.txtLWidth.Size = New System.Drawing.Size(50, 20)
        Me.txtLWidth.TabIndex = 36
        '
        'txtLHeight
        '
        Me.txtLHeight.Location = New System.Drawing.Point(115, 83)
        Me.txtLHeight.Name = "txtLHeight"
        Me.txtLHeight.Size = New System.Drawing.Size(50, 20)
        Me.txtLHeight.TabIndex = 35
        '
        'txtLX
        '
        Me.txtLX.Location = New System.Drawing.Point(27, 112)
        Me.txtLX.Name = "txtLX"
        Me.txtLX.Size = New System.Drawing.Size(50, 20)
        Me.txtLX.TabIndex = 34
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(152, 29)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 23)
        Me.btnBrowse.TabIndex = 33
        Me.btnBrowse.Text = ">"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(9, 31)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(140, 20)
        Me.txtPath.TabIndex = 32
        '
        'btnUpdate2
        '
        Me.btnUpdate2.Location = New System.Drawing.Point(58, 141)
        Me.btnUpdate2.Name = "btnUpdate2"
        Me.btnUpdate2.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate2.TabIndex = 30
        Me.btnUpdate2.Text = "Update"
        Me.btnUpdate2.UseVisualStyleBackColor = True
        '
        'lblLX
        '
        Me.lblLX.AutoSize = True
        Me.lblLX.Location = New System.Drawing.Point(5, 115)
        Me.lblLX.Name = "lblLX"
        Me.lblLX.Size = New System.Drawing.Size(20, 13)
        Me.lblLX.TabIndex = 29
        Me.lblLX.Text = "X :"
        '
        'lblBrowseLogo
        '
        Me.lblBrowseLogo.AutoSize = True
        Me.lblBrowseLogo.Location = New System.Drawing.Point(10, 14)
        Me.lblBrowseLogo.Name = "lblBrowseLogo"
        Me.lblBrowseLogo.Size = New System.Drawing.Size(75, 13)
        Me.lblBrowseLogo.TabIndex = 26
        Me.lblBrowseLogo.Text = "Browse Logo :"
        '
        'txtLY
        '
        Me.txtLY.Location = New System.Drawing.Point(115, 112)
        Me.txtLY.Name = "txtLY"
        Me.txtLY.Size = New System.Drawing.Size(50, 20)
        Me.txtLY.TabIndex = 25
        '
        'gbDetail
        '
        Me.gbDetail.Controls.Add(Me.cboAlignment)
        Me.gbDetail.Controls.Add(Me.btnUpdate1)
        Me.gbDetail.Controls.Add(Me.lblWidth1)
        Me.gbDetail.Controls.Add(Me.lblCaption1)
        Me.gbDetail.Controls.Add(Me.txtWidth1)
        Me.gbDetail.Controls.Add(Me.txtCaption1)
        Me.gbDetail.Location = New System.Drawing.Point(702, 286)
        Me.gbDetail.Name = "gbDetail"
        Me.gbDetail.Size = New System.Drawing.Size(190, 162)
        Me.gbDetail.TabIndex = 44
        Me.gbDetail.TabStop = False
        Me.gbDetail.Visible = False
        '
        'cboAlignment
        '
        Me.cboAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignment.FormattingEnabled = True
        Me.cboAlignment.Items.AddRange(New Object() {"Alignment", "Left", "Center", "Right"})
        Me.cboAlignment.Location = New System.Drawing.Point(100, 94)
        Me.cboAlignment.Name = "cboAlignment"
        Me.cboAlignment.Size = New System.Drawing.Size(80, 21)
        Me.cboAlignment.TabIndex = 31
        '
        'btnUpdate1
        '
        Me.btnUpdate1.Location = New System.Drawing.Point(58, 132)
        Me.btnUpdate1.Name = "btnUpdate1"
        Me.btnUpdate1.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate1.TabIndex = 30
        Me.btnUpdate1.Text = "Update"
        Me.btnUpdate1.UseVisualStyleBackColor = True
        '
        'lblWidth1
        '
        Me.lblWidth1.AutoSize = True
        Me.lblWidth1.Location = New System.Drawing.Point(9, 98)
        Me.lblWidth1.Name = "lblWidth1"
        Me.lblWidth1.Size = New System.Drawing.Size(41, 13)
        Me.lblWidth1.TabIndex = 29
        Me.lblWidth1.Text = "Width :"
        '
        'lblCaption1
        '
        Me.lblCaption1.AutoSize = True
        Me.lblCaption1.Location = New System.Drawing.Point(9, 16)
        Me.lblCaption1.Name = "lblCaption1"
        Me.lblCaption1.Size = New System.Drawing.Size(49, 13)
        Me.lblCaption1.TabIndex = 26
        Me.lblCaption1.Text = "Caption :"
        '
        'txtWidth1
        '
        Me.txtWidth1.Location = New System.Drawing.Point(53, 95)
        Me.txtWidth1.Name = "txtWidth1"
        Me.txtWidth1.Size = New System.Drawing.Size(40, 20)
        Me.txtWidth1.TabIndex = 25
        '
        'txtCaption1
        '
        Me.txtCaption1.Location = New System.Drawing.Point(8, 32)
        Me.txtCaption1.Multiline = True
        Me.txtCaption1.Name = "txtCaption1"
        Me.txtCaption1.Size = New System.Drawing.Size(175, 48)
        Me.txtCaption1.TabIndex = 19
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator2, Me.HelpToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(897, 25)
        Me.ToolStrip.TabIndex = 46
        Me.ToolStrip.Text = "ToolStrip"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "New"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Save"
        Me.SaveToolStripButton.ToolTipText = "Save [F2]"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "Print"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintPreviewToolStripButton.Text = "Print Preview"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "Help"
        '
        'gbQRCode
        '
        Me.gbQRCode.Controls.Add(Me.Label5)
        Me.gbQRCode.Controls.Add(Me.Label16)
        Me.gbQRCode.Controls.Add(Me.txtLink)
        Me.gbQRCode.Controls.Add(Me.Label12)
        Me.gbQRCode.Controls.Add(Me.txtQRHeight)
        Me.gbQRCode.Controls.Add(Me.btnUpdateQR)
        Me.gbQRCode.Controls.Add(Me.Label13)
        Me.gbQRCode.Controls.Add(Me.Label14)
        Me.gbQRCode.Controls.Add(Me.Label15)
        Me.gbQRCode.Controls.Add(Me.txtQRWidth)
        Me.gbQRCode.Controls.Add(Me.txtQRY)
        Me.gbQRCode.Controls.Add(Me.txtQRX)
        Me.gbQRCode.Location = New System.Drawing.Point(702, 288)
        Me.gbQRCode.Name = "gbQRCode"
        Me.gbQRCode.Size = New System.Drawing.Size(190, 179)
        Me.gbQRCode.TabIndex = 48
        Me.gbQRCode.TabStop = False
        Me.gbQRCode.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(97, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Tag : <BillAmt>"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 13)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Link :"
        '
        'txtLink
        '
        Me.txtLink.Location = New System.Drawing.Point(17, 36)
        Me.txtLink.Name = "txtLink"
        Me.txtLink.Size = New System.Drawing.Size(156, 20)
        Me.txtLink.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(97, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Height :"
        '
        'txtQRHeight
        '
        Me.txtQRHeight.Location = New System.Drawing.Point(98, 117)
        Me.txtQRHeight.Name = "txtQRHeight"
        Me.txtQRHeight.Size = New System.Drawing.Size(75, 20)
        Me.txtQRHeight.TabIndex = 18
        '
        'btnUpdateQR
        '
        Me.btnUpdateQR.Location = New System.Drawing.Point(63, 148)
        Me.btnUpdateQR.Name = "btnUpdateQR"
        Me.btnUpdateQR.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdateQR.TabIndex = 17
        Me.btnUpdateQR.Text = "Update"
        Me.btnUpdateQR.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Width :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(98, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Y :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 59)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "X :"
        '
        'txtQRWidth
        '
        Me.txtQRWidth.Location = New System.Drawing.Point(17, 117)
        Me.txtQRWidth.Name = "txtQRWidth"
        Me.txtQRWidth.Size = New System.Drawing.Size(75, 20)
        Me.txtQRWidth.TabIndex = 8
        '
        'txtQRY
        '
        Me.txtQRY.Location = New System.Drawing.Point(98, 75)
        Me.txtQRY.Name = "txtQRY"
        Me.txtQRY.Size = New System.Drawing.Size(75, 20)
        Me.txtQRY.TabIndex = 7
        '
        'txtQRX
        '
        Me.txtQRX.Location = New System.Drawing.Point(17, 75)
        Me.txtQRX.Name = "txtQRX"
        Me.txtQRX.Size = New System.Drawing.Size(75, 20)
        Me.txtQRX.TabIndex = 6
        '
        'gbBox
        '
        Me.gbBox.Controls.Add(Me.Label6)
        Me.gbBox.Controls.Add(Me.txtHeight3)
        Me.gbBox.Controls.Add(Me.btnUpdate3)
        Me.gbBox.Controls.Add(Me.Label7)
        Me.gbBox.Controls.Add(Me.Label8)
        Me.gbBox.Controls.Add(Me.Label9)
        Me.gbBox.Controls.Add(Me.txtWidth3)
        Me.gbBox.Controls.Add(Me.txtY3)
        Me.gbBox.Controls.Add(Me.txtX3)
        Me.gbBox.Location = New System.Drawing.Point(702, 286)
        Me.gbBox.Name = "gbBox"
        Me.gbBox.Size = New System.Drawing.Size(190, 179)
        Me.gbBox.TabIndex = 49
        Me.gbBox.TabStop = False
        Me.gbBox.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(97, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Height :"
        '
        'txtHeight3
        '
        Me.txtHeight3.Location = New System.Drawing.Point(98, 88)
        Me.txtHeight3.Name = "txtHeight3"
        Me.txtHeight3.Size = New System.Drawing.Size(75, 20)
        Me.txtHeight3.TabIndex = 18
        '
        'btnUpdate3
        '
        Me.btnUpdate3.Location = New System.Drawing.Point(61, 139)
        Me.btnUpdate3.Name = "btnUpdate3"
        Me.btnUpdate3.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate3.TabIndex = 17
        Me.btnUpdate3.Text = "Update"
        Me.btnUpdate3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Width :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(99, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Y :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "X :"
        '
        'txtWidth3
        '
        Me.txtWidth3.Location = New System.Drawing.Point(17, 88)
        Me.txtWidth3.Name = "txtWidth3"
        Me.txtWidth3.Size = New System.Drawing.Size(75, 20)
        Me.txtWidth3.TabIndex = 8
        '
        'txtY3
        '
        Me.txtY3.Location = New System.Drawing.Point(98, 46)
        Me.txtY3.Name = "txtY3"
        Me.txtY3.Size = New System.Drawing.Size(40, 20)
        Me.txtY3.TabIndex = 7
        '
        'txtX3
        '
        Me.txtX3.Location = New System.Drawing.Point(18, 46)
        Me.txtX3.Name = "txtX3"
        Me.txtX3.Size = New System.Drawing.Size(40, 20)
        Me.txtX3.TabIndex = 6
        '
        'chkDoubleHeaderHeight
        '
        Me.chkDoubleHeaderHeight.AutoSize = True
        Me.chkDoubleHeaderHeight.Location = New System.Drawing.Point(15, 205)
        Me.chkDoubleHeaderHeight.Name = "chkDoubleHeaderHeight"
        Me.chkDoubleHeaderHeight.Size = New System.Drawing.Size(132, 17)
        Me.chkDoubleHeaderHeight.TabIndex = 60
        Me.chkDoubleHeaderHeight.Text = "Double Header Height"
        Me.chkDoubleHeaderHeight.UseVisualStyleBackColor = True
        '
        'frmRollPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(897, 615)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.gbSettings)
        Me.Controls.Add(Me.plMain)
        Me.Controls.Add(Me.gbControl)
        Me.Controls.Add(Me.gbLogo)
        Me.Controls.Add(Me.gbDetail)
        Me.Controls.Add(Me.gbQRCode)
        Me.Controls.Add(Me.gbBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRollPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Thermal (Windows) Print"
        Me.gbSettings.ResumeLayout(False)
        Me.gbSettings.PerformLayout()
        Me.plMain.ResumeLayout(False)
        Me.pl.ResumeLayout(False)
        Me.pl.PerformLayout()
        CType(Me.Box3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Box4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Box2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Box1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPIQRCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompanyLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbControl.ResumeLayout(False)
        Me.gbControl.PerformLayout()
        Me.gbLogo.ResumeLayout(False)
        Me.gbLogo.PerformLayout()
        Me.gbDetail.ResumeLayout(False)
        Me.gbDetail.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.gbQRCode.ResumeLayout(False)
        Me.gbQRCode.PerformLayout()
        Me.gbBox.ResumeLayout(False)
        Me.gbBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
