<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItem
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmItem))
        Me.txtItemCode = New System.Windows.Forms.TextBox()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtPRate = New System.Windows.Forms.TextBox()
        Me.txtSRate = New System.Windows.Forms.TextBox()
        Me.txtMRP = New System.Windows.Forms.TextBox()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.cboMnf = New System.Windows.Forms.ComboBox()
        Me.lblItemCode = New System.Windows.Forms.Label()
        Me.lblItemName = New System.Windows.Forms.Label()
        Me.LblCategory = New System.Windows.Forms.Label()
        Me.lblPRate = New System.Windows.Forms.Label()
        Me.lblSRate = New System.Windows.Forms.Label()
        Me.lblMnf = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.gbRate = New System.Windows.Forms.GroupBox()
        Me.lblMRPPer = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblSRatePer = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtMRPPer = New System.Windows.Forms.TextBox()
        Me.txtPVAT = New System.Windows.Forms.TextBox()
        Me.txtSRatePer = New System.Windows.Forms.TextBox()
        Me.txtVAT = New System.Windows.Forms.TextBox()
        Me.lblOpStock = New System.Windows.Forms.Label()
        Me.txtOpStock = New System.Windows.Forms.TextBox()
        Me.chkPurchase = New System.Windows.Forms.CheckBox()
        Me.chkSales = New System.Windows.Forms.CheckBox()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.cboUnit = New System.Windows.Forms.ComboBox()
        Me.chkRawMaterial = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboItemType = New System.Windows.Forms.ComboBox()
        Me.lblRack = New System.Windows.Forms.Label()
        Me.txtRack = New System.Windows.Forms.TextBox()
        Me.lblROL = New System.Windows.Forms.Label()
        Me.txtROL = New System.Windows.Forms.TextBox()
        Me.chkStatus = New System.Windows.Forms.CheckBox()
        Me.gbBatch = New System.Windows.Forms.GroupBox()
        Me.lblPLUNo = New System.Windows.Forms.Label()
        Me.txtPLUNo = New System.Windows.Forms.TextBox()
        Me.cboBarcodeType = New System.Windows.Forms.ComboBox()
        Me.txtBatchCode = New System.Windows.Forms.TextBox()
        Me.chkExpiry = New System.Windows.Forms.CheckBox()
        Me.tipItem = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnExpand = New System.Windows.Forms.Button()
        Me.chkReset = New System.Windows.Forms.CheckBox()
        Me.pbItemImage = New System.Windows.Forms.PictureBox()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.txtImagePath = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.gbImage = New System.Windows.Forms.GroupBox()
        Me.gbRate.SuspendLayout()
        Me.gbBatch.SuspendLayout()
        CType(Me.pbItemImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbImage.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtItemCode
        '
        Me.txtItemCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtItemCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemCode.Location = New System.Drawing.Point(104, 53)
        Me.txtItemCode.MaxLength = 50
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.Size = New System.Drawing.Size(240, 21)
        Me.txtItemCode.TabIndex = 3
        Me.tipItem.SetToolTip(Me.txtItemCode, "Item Code Should be Unique")
        '
        'txtItemName
        '
        Me.txtItemName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtItemName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtItemName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtItemName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName.Location = New System.Drawing.Point(104, 21)
        Me.txtItemName.MaxLength = 50
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.Size = New System.Drawing.Size(240, 21)
        Me.txtItemName.TabIndex = 1
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.Location = New System.Drawing.Point(104, 120)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(240, 21)
        Me.txtDescription.TabIndex = 7
        '
        'txtPRate
        '
        Me.txtPRate.Location = New System.Drawing.Point(10, 29)
        Me.txtPRate.Name = "txtPRate"
        Me.txtPRate.Size = New System.Drawing.Size(70, 20)
        Me.txtPRate.TabIndex = 1
        Me.txtPRate.Text = "0.00"
        Me.txtPRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSRate
        '
        Me.txtSRate.Location = New System.Drawing.Point(122, 29)
        Me.txtSRate.Name = "txtSRate"
        Me.txtSRate.Size = New System.Drawing.Size(70, 20)
        Me.txtSRate.TabIndex = 5
        Me.txtSRate.Text = "0.00"
        Me.txtSRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMRP
        '
        Me.txtMRP.Location = New System.Drawing.Point(122, 29)
        Me.txtMRP.Name = "txtMRP"
        Me.txtMRP.Size = New System.Drawing.Size(70, 20)
        Me.txtMRP.TabIndex = 9
        Me.txtMRP.Text = "0.00"
        Me.txtMRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboCategory
        '
        Me.cboCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(104, 85)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(240, 23)
        Me.cboCategory.TabIndex = 5
        Me.tipItem.SetToolTip(Me.cboCategory, "F3 [NEW]")
        '
        'cboMnf
        '
        Me.cboMnf.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMnf.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMnf.FormattingEnabled = True
        Me.cboMnf.Location = New System.Drawing.Point(113, 296)
        Me.cboMnf.Name = "cboMnf"
        Me.cboMnf.Size = New System.Drawing.Size(240, 21)
        Me.cboMnf.TabIndex = 10
        Me.tipItem.SetToolTip(Me.cboMnf, "F3 [NEW]")
        '
        'lblItemCode
        '
        Me.lblItemCode.AutoSize = True
        Me.lblItemCode.BackColor = System.Drawing.Color.Transparent
        Me.lblItemCode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemCode.ForeColor = System.Drawing.Color.White
        Me.lblItemCode.Location = New System.Drawing.Point(25, 55)
        Me.lblItemCode.Name = "lblItemCode"
        Me.lblItemCode.Size = New System.Drawing.Size(74, 16)
        Me.lblItemCode.TabIndex = 2
        Me.lblItemCode.Text = "Item Code :"
        '
        'lblItemName
        '
        Me.lblItemName.AutoSize = True
        Me.lblItemName.BackColor = System.Drawing.Color.Transparent
        Me.lblItemName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemName.ForeColor = System.Drawing.Color.White
        Me.lblItemName.Location = New System.Drawing.Point(21, 23)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Size = New System.Drawing.Size(78, 16)
        Me.lblItemName.TabIndex = 0
        Me.lblItemName.Text = "Item Name :"
        '
        'LblCategory
        '
        Me.LblCategory.AutoSize = True
        Me.LblCategory.BackColor = System.Drawing.Color.Transparent
        Me.LblCategory.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCategory.ForeColor = System.Drawing.Color.White
        Me.LblCategory.Location = New System.Drawing.Point(32, 88)
        Me.LblCategory.Name = "LblCategory"
        Me.LblCategory.Size = New System.Drawing.Size(67, 16)
        Me.LblCategory.TabIndex = 4
        Me.LblCategory.Text = "Category :"
        '
        'lblPRate
        '
        Me.lblPRate.AutoSize = True
        Me.lblPRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRate.Location = New System.Drawing.Point(10, 13)
        Me.lblPRate.Name = "lblPRate"
        Me.lblPRate.Size = New System.Drawing.Size(46, 13)
        Me.lblPRate.TabIndex = 0
        Me.lblPRate.Text = "P.Rate :"
        '
        'lblSRate
        '
        Me.lblSRate.AutoSize = True
        Me.lblSRate.Location = New System.Drawing.Point(120, 13)
        Me.lblSRate.Name = "lblSRate"
        Me.lblSRate.Size = New System.Drawing.Size(46, 13)
        Me.lblSRate.TabIndex = 4
        Me.lblSRate.Text = "S.Rate :"
        '
        'lblMnf
        '
        Me.lblMnf.AutoSize = True
        Me.lblMnf.BackColor = System.Drawing.Color.Transparent
        Me.lblMnf.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMnf.ForeColor = System.Drawing.Color.White
        Me.lblMnf.Location = New System.Drawing.Point(19, 299)
        Me.lblMnf.Name = "lblMnf"
        Me.lblMnf.Size = New System.Drawing.Size(90, 16)
        Me.lblMnf.TabIndex = 9
        Me.lblMnf.Text = "Manufacturer :"
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(137, 428)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 25)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "Save"
        Me.tipItem.SetToolTip(Me.btnSave, "F2 To Save")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(229, 428)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.TabIndex = 15
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.tipItem.SetToolTip(Me.btnClose, "Esc To Close")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.Color.White
        Me.lblDescription.Location = New System.Drawing.Point(19, 122)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(80, 16)
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Text = "Description :"
        '
        'gbRate
        '
        Me.gbRate.BackColor = System.Drawing.Color.Transparent
        Me.gbRate.Controls.Add(Me.lblMRPPer)
        Me.gbRate.Controls.Add(Me.Label10)
        Me.gbRate.Controls.Add(Me.lblSRatePer)
        Me.gbRate.Controls.Add(Me.Label9)
        Me.gbRate.Controls.Add(Me.txtMRPPer)
        Me.gbRate.Controls.Add(Me.txtPVAT)
        Me.gbRate.Controls.Add(Me.txtSRatePer)
        Me.gbRate.Controls.Add(Me.txtVAT)
        Me.gbRate.Controls.Add(Me.lblOpStock)
        Me.gbRate.Controls.Add(Me.txtOpStock)
        Me.gbRate.Controls.Add(Me.chkPurchase)
        Me.gbRate.Controls.Add(Me.chkSales)
        Me.gbRate.Controls.Add(Me.lblUnit)
        Me.gbRate.Controls.Add(Me.cboUnit)
        Me.gbRate.Controls.Add(Me.lblSRate)
        Me.gbRate.Controls.Add(Me.lblPRate)
        Me.gbRate.Controls.Add(Me.txtSRate)
        Me.gbRate.Controls.Add(Me.txtPRate)
        Me.gbRate.Controls.Add(Me.txtMRP)
        Me.gbRate.Controls.Add(Me.chkRawMaterial)
        Me.gbRate.ForeColor = System.Drawing.Color.White
        Me.gbRate.Location = New System.Drawing.Point(13, 152)
        Me.gbRate.Name = "gbRate"
        Me.gbRate.Size = New System.Drawing.Size(340, 124)
        Me.gbRate.TabIndex = 8
        Me.gbRate.TabStop = False
        '
        'lblMRPPer
        '
        Me.lblMRPPer.AutoSize = True
        Me.lblMRPPer.Location = New System.Drawing.Point(199, 12)
        Me.lblMRPPer.Name = "lblMRPPer"
        Me.lblMRPPer.Size = New System.Drawing.Size(15, 13)
        Me.lblMRPPer.TabIndex = 6
        Me.lblMRPPer.Text = "%"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(13, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "P.VAT :"
        '
        'lblSRatePer
        '
        Me.lblSRatePer.AutoSize = True
        Me.lblSRatePer.Location = New System.Drawing.Point(87, 13)
        Me.lblSRatePer.Name = "lblSRatePer"
        Me.lblSRatePer.Size = New System.Drawing.Size(15, 13)
        Me.lblSRatePer.TabIndex = 2
        Me.lblSRatePer.Text = "%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(122, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "VAT :"
        '
        'txtMRPPer
        '
        Me.txtMRPPer.Location = New System.Drawing.Point(193, 29)
        Me.txtMRPPer.Name = "txtMRPPer"
        Me.txtMRPPer.Size = New System.Drawing.Size(30, 20)
        Me.txtMRPPer.TabIndex = 7
        Me.txtMRPPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPVAT
        '
        Me.txtPVAT.Location = New System.Drawing.Point(12, 71)
        Me.txtPVAT.Name = "txtPVAT"
        Me.txtPVAT.Size = New System.Drawing.Size(102, 20)
        Me.txtPVAT.TabIndex = 11
        Me.txtPVAT.Text = "0"
        Me.txtPVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSRatePer
        '
        Me.txtSRatePer.Location = New System.Drawing.Point(83, 29)
        Me.txtSRatePer.Name = "txtSRatePer"
        Me.txtSRatePer.Size = New System.Drawing.Size(30, 20)
        Me.txtSRatePer.TabIndex = 3
        Me.txtSRatePer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVAT
        '
        Me.txtVAT.Location = New System.Drawing.Point(122, 71)
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.Size = New System.Drawing.Size(100, 20)
        Me.txtVAT.TabIndex = 13
        Me.txtVAT.Text = "0"
        Me.txtVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOpStock
        '
        Me.lblOpStock.AutoSize = True
        Me.lblOpStock.Location = New System.Drawing.Point(230, 55)
        Me.lblOpStock.Name = "lblOpStock"
        Me.lblOpStock.Size = New System.Drawing.Size(58, 13)
        Me.lblOpStock.TabIndex = 14
        Me.lblOpStock.Text = "Op.Stock :"
        '
        'txtOpStock
        '
        Me.txtOpStock.Location = New System.Drawing.Point(229, 71)
        Me.txtOpStock.Name = "txtOpStock"
        Me.txtOpStock.Size = New System.Drawing.Size(100, 20)
        Me.txtOpStock.TabIndex = 15
        Me.txtOpStock.Text = "0"
        Me.txtOpStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkPurchase
        '
        Me.chkPurchase.AutoSize = True
        Me.chkPurchase.Location = New System.Drawing.Point(122, 101)
        Me.chkPurchase.Name = "chkPurchase"
        Me.chkPurchase.Size = New System.Drawing.Size(101, 17)
        Me.chkPurchase.TabIndex = 17
        Me.chkPurchase.Text = "Purchase INCL."
        Me.chkPurchase.UseVisualStyleBackColor = True
        '
        'chkSales
        '
        Me.chkSales.AutoSize = True
        Me.chkSales.Checked = True
        Me.chkSales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSales.Location = New System.Drawing.Point(15, 101)
        Me.chkSales.Name = "chkSales"
        Me.chkSales.Size = New System.Drawing.Size(82, 17)
        Me.chkSales.TabIndex = 16
        Me.chkSales.Text = "Sales INCL."
        Me.chkSales.UseVisualStyleBackColor = True
        '
        'lblUnit
        '
        Me.lblUnit.AutoSize = True
        Me.lblUnit.Location = New System.Drawing.Point(231, 12)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(32, 13)
        Me.lblUnit.TabIndex = 8
        Me.lblUnit.Text = "Unit :"
        '
        'cboUnit
        '
        Me.cboUnit.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboUnit.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUnit.FormattingEnabled = True
        Me.cboUnit.Items.AddRange(New Object() {"BASIC", "PCS", "BOX", "Kg", "cm", "Ltr"})
        Me.cboUnit.Location = New System.Drawing.Point(229, 28)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.Size = New System.Drawing.Size(100, 21)
        Me.cboUnit.TabIndex = 9
        '
        'chkRawMaterial
        '
        Me.chkRawMaterial.AutoSize = True
        Me.chkRawMaterial.Location = New System.Drawing.Point(229, 101)
        Me.chkRawMaterial.Name = "chkRawMaterial"
        Me.chkRawMaterial.Size = New System.Drawing.Size(88, 17)
        Me.chkRawMaterial.TabIndex = 18
        Me.chkRawMaterial.Text = "Raw Material"
        Me.chkRawMaterial.UseVisualStyleBackColor = True
        Me.chkRawMaterial.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(603, 271)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Item Type :"
        '
        'cboItemType
        '
        Me.cboItemType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboItemType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemType.FormattingEnabled = True
        Me.cboItemType.Items.AddRange(New Object() {"STOCK ITEM", "SERVICE"})
        Me.cboItemType.Location = New System.Drawing.Point(603, 287)
        Me.cboItemType.Name = "cboItemType"
        Me.cboItemType.Size = New System.Drawing.Size(103, 21)
        Me.cboItemType.TabIndex = 23
        '
        'lblRack
        '
        Me.lblRack.AutoSize = True
        Me.lblRack.ForeColor = System.Drawing.Color.White
        Me.lblRack.Location = New System.Drawing.Point(447, 269)
        Me.lblRack.Name = "lblRack"
        Me.lblRack.Size = New System.Drawing.Size(39, 13)
        Me.lblRack.TabIndex = 18
        Me.lblRack.Text = "Rack :"
        '
        'txtRack
        '
        Me.txtRack.Location = New System.Drawing.Point(449, 286)
        Me.txtRack.Name = "txtRack"
        Me.txtRack.Size = New System.Drawing.Size(70, 20)
        Me.txtRack.TabIndex = 19
        Me.txtRack.Text = "0"
        Me.txtRack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblROL
        '
        Me.lblROL.AutoSize = True
        Me.lblROL.ForeColor = System.Drawing.Color.White
        Me.lblROL.Location = New System.Drawing.Point(523, 269)
        Me.lblROL.Name = "lblROL"
        Me.lblROL.Size = New System.Drawing.Size(35, 13)
        Me.lblROL.TabIndex = 20
        Me.lblROL.Text = "ROL :"
        '
        'txtROL
        '
        Me.txtROL.Location = New System.Drawing.Point(525, 286)
        Me.txtROL.Name = "txtROL"
        Me.txtROL.Size = New System.Drawing.Size(70, 20)
        Me.txtROL.TabIndex = 21
        Me.txtROL.Text = "0"
        Me.txtROL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkStatus
        '
        Me.chkStatus.AutoSize = True
        Me.chkStatus.BackColor = System.Drawing.Color.Transparent
        Me.chkStatus.Checked = True
        Me.chkStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatus.ForeColor = System.Drawing.Color.White
        Me.chkStatus.Location = New System.Drawing.Point(74, 439)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.Size = New System.Drawing.Size(56, 17)
        Me.chkStatus.TabIndex = 13
        Me.chkStatus.TabStop = False
        Me.chkStatus.Text = "Active"
        Me.chkStatus.UseVisualStyleBackColor = False
        '
        'gbBatch
        '
        Me.gbBatch.BackColor = System.Drawing.Color.Transparent
        Me.gbBatch.Controls.Add(Me.lblPLUNo)
        Me.gbBatch.Controls.Add(Me.txtPLUNo)
        Me.gbBatch.Controls.Add(Me.cboBarcodeType)
        Me.gbBatch.Controls.Add(Me.txtBatchCode)
        Me.gbBatch.Controls.Add(Me.chkExpiry)
        Me.gbBatch.ForeColor = System.Drawing.Color.White
        Me.gbBatch.Location = New System.Drawing.Point(22, 334)
        Me.gbBatch.Name = "gbBatch"
        Me.gbBatch.Size = New System.Drawing.Size(331, 74)
        Me.gbBatch.TabIndex = 11
        Me.gbBatch.TabStop = False
        Me.gbBatch.Text = "Batch Code"
        '
        'lblPLUNo
        '
        Me.lblPLUNo.AutoSize = True
        Me.lblPLUNo.BackColor = System.Drawing.Color.Transparent
        Me.lblPLUNo.Location = New System.Drawing.Point(213, 28)
        Me.lblPLUNo.Name = "lblPLUNo"
        Me.lblPLUNo.Size = New System.Drawing.Size(51, 13)
        Me.lblPLUNo.TabIndex = 2
        Me.lblPLUNo.Text = "PLU No :"
        '
        'txtPLUNo
        '
        Me.txtPLUNo.Location = New System.Drawing.Point(211, 44)
        Me.txtPLUNo.Name = "txtPLUNo"
        Me.txtPLUNo.Size = New System.Drawing.Size(86, 20)
        Me.txtPLUNo.TabIndex = 3
        '
        'cboBarcodeType
        '
        Me.cboBarcodeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarcodeType.FormattingEnabled = True
        Me.cboBarcodeType.Items.AddRange(New Object() {"MNF", "Normal", "WS"})
        Me.cboBarcodeType.Location = New System.Drawing.Point(57, 17)
        Me.cboBarcodeType.Name = "cboBarcodeType"
        Me.cboBarcodeType.Size = New System.Drawing.Size(150, 21)
        Me.cboBarcodeType.TabIndex = 0
        '
        'txtBatchCode
        '
        Me.txtBatchCode.Location = New System.Drawing.Point(57, 44)
        Me.txtBatchCode.Name = "txtBatchCode"
        Me.txtBatchCode.Size = New System.Drawing.Size(151, 20)
        Me.txtBatchCode.TabIndex = 1
        '
        'chkExpiry
        '
        Me.chkExpiry.AutoSize = True
        Me.chkExpiry.BackColor = System.Drawing.Color.Transparent
        Me.chkExpiry.Location = New System.Drawing.Point(268, 17)
        Me.chkExpiry.Name = "chkExpiry"
        Me.chkExpiry.Size = New System.Drawing.Size(54, 17)
        Me.chkExpiry.TabIndex = 4
        Me.chkExpiry.TabStop = False
        Me.chkExpiry.Text = "Expiry"
        Me.chkExpiry.UseVisualStyleBackColor = False
        '
        'tipItem
        '
        Me.tipItem.IsBalloon = True
        '
        'btnExpand
        '
        Me.btnExpand.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnExpand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExpand.ForeColor = System.Drawing.Color.White
        Me.btnExpand.Location = New System.Drawing.Point(323, 428)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(30, 25)
        Me.btnExpand.TabIndex = 16
        Me.btnExpand.TabStop = False
        Me.btnExpand.Text = ">"
        Me.tipItem.SetToolTip(Me.btnExpand, "Esc To Close")
        Me.btnExpand.UseVisualStyleBackColor = True
        '
        'chkReset
        '
        Me.chkReset.AutoSize = True
        Me.chkReset.BackColor = System.Drawing.Color.Transparent
        Me.chkReset.Checked = True
        Me.chkReset.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReset.ForeColor = System.Drawing.Color.White
        Me.chkReset.Location = New System.Drawing.Point(74, 422)
        Me.chkReset.Name = "chkReset"
        Me.chkReset.Size = New System.Drawing.Size(54, 17)
        Me.chkReset.TabIndex = 12
        Me.chkReset.TabStop = False
        Me.chkReset.Text = "Reset"
        Me.chkReset.UseVisualStyleBackColor = False
        '
        'pbItemImage
        '
        Me.pbItemImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.pbItemImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbItemImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbItemImage.Location = New System.Drawing.Point(35, 20)
        Me.pbItemImage.Name = "pbItemImage"
        Me.pbItemImage.Size = New System.Drawing.Size(230, 123)
        Me.pbItemImage.TabIndex = 26
        Me.pbItemImage.TabStop = False
        '
        'ofd
        '
        Me.ofd.FileName = "OpenFileDialog1"
        '
        'txtImagePath
        '
        Me.txtImagePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImagePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImagePath.Location = New System.Drawing.Point(35, 158)
        Me.txtImagePath.Name = "txtImagePath"
        Me.txtImagePath.ReadOnly = True
        Me.txtImagePath.Size = New System.Drawing.Size(230, 21)
        Me.txtImagePath.TabIndex = 0
        '
        'btnBrowse
        '
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.White
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBrowse.Location = New System.Drawing.Point(53, 201)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(85, 25)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSet.ForeColor = System.Drawing.Color.White
        Me.btnSet.Location = New System.Drawing.Point(164, 201)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(85, 25)
        Me.btnSet.TabIndex = 2
        Me.btnSet.Text = "Save"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'gbImage
        '
        Me.gbImage.Controls.Add(Me.btnSet)
        Me.gbImage.Controls.Add(Me.pbItemImage)
        Me.gbImage.Controls.Add(Me.btnBrowse)
        Me.gbImage.Controls.Add(Me.txtImagePath)
        Me.gbImage.Location = New System.Drawing.Point(414, 13)
        Me.gbImage.Name = "gbImage"
        Me.gbImage.Size = New System.Drawing.Size(292, 240)
        Me.gbImage.TabIndex = 17
        Me.gbImage.TabStop = False
        '
        'frmItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(369, 476)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExpand)
        Me.Controls.Add(Me.chkReset)
        Me.Controls.Add(Me.gbBatch)
        Me.Controls.Add(Me.chkStatus)
        Me.Controls.Add(Me.lblRack)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblROL)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtROL)
        Me.Controls.Add(Me.txtRack)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.LblCategory)
        Me.Controls.Add(Me.cboItemType)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.lblItemCode)
        Me.Controls.Add(Me.cboCategory)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblMnf)
        Me.Controls.Add(Me.txtItemName)
        Me.Controls.Add(Me.cboMnf)
        Me.Controls.Add(Me.txtItemCode)
        Me.Controls.Add(Me.gbRate)
        Me.Controls.Add(Me.gbImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Item"
        Me.gbRate.ResumeLayout(False)
        Me.gbRate.PerformLayout()
        Me.gbBatch.ResumeLayout(False)
        Me.gbBatch.PerformLayout()
        CType(Me.pbItemImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbImage.ResumeLayout(False)
        Me.gbImage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtItemCode As System.Windows.Forms.TextBox
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtPRate As System.Windows.Forms.TextBox
    Friend WithEvents txtSRate As System.Windows.Forms.TextBox
    Friend WithEvents txtMRP As System.Windows.Forms.TextBox
    Public WithEvents cboCategory As System.Windows.Forms.ComboBox
    Public WithEvents cboMnf As System.Windows.Forms.ComboBox
    Friend WithEvents lblItemCode As System.Windows.Forms.Label
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents LblCategory As System.Windows.Forms.Label
    Friend WithEvents lblPRate As System.Windows.Forms.Label
    Friend WithEvents lblSRate As System.Windows.Forms.Label
    Friend WithEvents lblMnf As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents gbRate As System.Windows.Forms.GroupBox
    Friend WithEvents chkStatus As System.Windows.Forms.CheckBox
    Friend WithEvents gbBatch As System.Windows.Forms.GroupBox
    Friend WithEvents chkPurchase As System.Windows.Forms.CheckBox
    Friend WithEvents chkSales As System.Windows.Forms.CheckBox
    Friend WithEvents lblROL As System.Windows.Forms.Label
    Friend WithEvents txtROL As System.Windows.Forms.TextBox
    Friend WithEvents tipItem As System.Windows.Forms.ToolTip
    Public WithEvents cboItemType As System.Windows.Forms.ComboBox
    Friend WithEvents chkRawMaterial As System.Windows.Forms.CheckBox
    Friend WithEvents lblRack As System.Windows.Forms.Label
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Public WithEvents cboUnit As System.Windows.Forms.ComboBox
    Friend WithEvents txtRack As System.Windows.Forms.TextBox
    Friend WithEvents lblPLUNo As System.Windows.Forms.Label
    Friend WithEvents txtPLUNo As System.Windows.Forms.TextBox
    Public WithEvents cboBarcodeType As System.Windows.Forms.ComboBox
    Friend WithEvents txtBatchCode As System.Windows.Forms.TextBox
    Friend WithEvents lblOpStock As System.Windows.Forms.Label
    Friend WithEvents txtOpStock As System.Windows.Forms.TextBox
    Friend WithEvents lblMRPPer As System.Windows.Forms.Label
    Friend WithEvents lblSRatePer As System.Windows.Forms.Label
    Friend WithEvents txtMRPPer As System.Windows.Forms.TextBox
    Friend WithEvents txtSRatePer As System.Windows.Forms.TextBox
    Friend WithEvents chkReset As System.Windows.Forms.CheckBox
    Friend WithEvents chkExpiry As System.Windows.Forms.CheckBox
    Friend WithEvents pbItemImage As System.Windows.Forms.PictureBox
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtImagePath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents gbImage As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExpand As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPVAT As System.Windows.Forms.TextBox
    Friend WithEvents txtVAT As System.Windows.Forms.TextBox
End Class
