<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarCodeManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBarCodeManager))
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblCategory = New System.Windows.Forms.Label
        Me.txtSRate = New System.Windows.Forms.TextBox
        Me.txtItemName = New System.Windows.Forms.TextBox
        Me.cboItemCode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboBatchCode = New System.Windows.Forms.ComboBox
        Me.txtNewBatchCode = New System.Windows.Forms.TextBox
        Me.txtPRate = New System.Windows.Forms.TextBox
        Me.txtMRP = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabNew = New System.Windows.Forms.TabPage
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtExpDate = New System.Windows.Forms.TextBox
        Me.txtPackedDate = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.tabUpdate = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtMRP1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtSRate1 = New System.Windows.Forms.TextBox
        Me.txtPRate1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNewBatchCode1 = New System.Windows.Forms.TextBox
        Me.btnChange = New System.Windows.Forms.Button
        Me.cboItemCode1 = New System.Windows.Forms.ComboBox
        Me.txtItemName1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboBatchCode1 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.tabDelete = New System.Windows.Forms.TabPage
        Me.cboItemCode2 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.lv = New System.Windows.Forms.ListView
        Me.BatchId = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.BatchCode = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btnRemove = New System.Windows.Forms.Button
        Me.tabSettings = New System.Windows.Forms.TabPage
        Me.lblPrinter = New System.Windows.Forms.Label
        Me.cboPrinter = New System.Windows.Forms.ComboBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.tabTemplate = New System.Windows.Forms.TabPage
        Me.txtTemplate = New System.Windows.Forms.TextBox
        Me.btnSaveTemplate = New System.Windows.Forms.Button
        Me.lblTag = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabNew.SuspendLayout()
        Me.tabUpdate.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabDelete.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.tabTemplate.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(17, 90)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(69, 13)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "Batch Code :"
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Location = New System.Drawing.Point(22, 61)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(64, 13)
        Me.lblCategory.TabIndex = 2
        Me.lblCategory.Text = "Item Name :"
        '
        'txtSRate
        '
        Me.txtSRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSRate.Location = New System.Drawing.Point(80, 84)
        Me.txtSRate.Name = "txtSRate"
        Me.txtSRate.Size = New System.Drawing.Size(70, 20)
        Me.txtSRate.TabIndex = 5
        Me.txtSRate.Text = "0.00"
        Me.txtSRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtItemName
        '
        Me.txtItemName.AutoCompleteCustomSource.AddRange(New String() {"CHEAP"})
        Me.txtItemName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtItemName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtItemName.Location = New System.Drawing.Point(89, 58)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.ReadOnly = True
        Me.txtItemName.Size = New System.Drawing.Size(220, 20)
        Me.txtItemName.TabIndex = 3
        '
        'cboItemCode
        '
        Me.cboItemCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboItemCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboItemCode.FormattingEnabled = True
        Me.cboItemCode.Location = New System.Drawing.Point(89, 29)
        Me.cboItemCode.Name = "cboItemCode"
        Me.cboItemCode.Size = New System.Drawing.Size(220, 21)
        Me.cboItemCode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Item Code :"
        '
        'cboBatchCode
        '
        Me.cboBatchCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBatchCode.FormattingEnabled = True
        Me.cboBatchCode.Location = New System.Drawing.Point(89, 86)
        Me.cboBatchCode.Name = "cboBatchCode"
        Me.cboBatchCode.Size = New System.Drawing.Size(220, 21)
        Me.cboBatchCode.TabIndex = 5
        '
        'txtNewBatchCode
        '
        Me.txtNewBatchCode.AutoCompleteCustomSource.AddRange(New String() {"CHEAP"})
        Me.txtNewBatchCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtNewBatchCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtNewBatchCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNewBatchCode.Location = New System.Drawing.Point(9, 35)
        Me.txtNewBatchCode.Name = "txtNewBatchCode"
        Me.txtNewBatchCode.Size = New System.Drawing.Size(214, 20)
        Me.txtNewBatchCode.TabIndex = 0
        '
        'txtPRate
        '
        Me.txtPRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRate.Location = New System.Drawing.Point(7, 84)
        Me.txtPRate.Name = "txtPRate"
        Me.txtPRate.Size = New System.Drawing.Size(70, 20)
        Me.txtPRate.TabIndex = 3
        Me.txtPRate.Text = "0.00"
        Me.txtPRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMRP
        '
        Me.txtMRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMRP.Location = New System.Drawing.Point(153, 84)
        Me.txtMRP.Name = "txtMRP"
        Me.txtMRP.Size = New System.Drawing.Size(70, 20)
        Me.txtMRP.TabIndex = 0
        Me.txtMRP.Text = "0.00"
        Me.txtMRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "P.Rate :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(81, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "S.Rate :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(150, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "MRP :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNewBatchCode)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtMRP)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtSRate)
        Me.GroupBox1.Controls.Add(Me.txtPRate)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 113)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 161)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "New Batch"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(80, 127)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabNew)
        Me.tabMain.Controls.Add(Me.tabUpdate)
        Me.tabMain.Controls.Add(Me.tabDelete)
        Me.tabMain.Controls.Add(Me.tabTemplate)
        Me.tabMain.Controls.Add(Me.tabSettings)
        Me.tabMain.Location = New System.Drawing.Point(10, 13)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(348, 327)
        Me.tabMain.TabIndex = 0
        '
        'tabNew
        '
        Me.tabNew.Controls.Add(Me.Label15)
        Me.tabNew.Controls.Add(Me.Label14)
        Me.tabNew.Controls.Add(Me.txtExpDate)
        Me.tabNew.Controls.Add(Me.txtPackedDate)
        Me.tabNew.Controls.Add(Me.Label13)
        Me.tabNew.Controls.Add(Me.txtQty)
        Me.tabNew.Controls.Add(Me.btnPrint)
        Me.tabNew.Controls.Add(Me.cboItemCode)
        Me.tabNew.Controls.Add(Me.GroupBox1)
        Me.tabNew.Controls.Add(Me.txtItemName)
        Me.tabNew.Controls.Add(Me.lblCategory)
        Me.tabNew.Controls.Add(Me.cboBatchCode)
        Me.tabNew.Controls.Add(Me.lblDescription)
        Me.tabNew.Controls.Add(Me.Label1)
        Me.tabNew.Location = New System.Drawing.Point(4, 22)
        Me.tabNew.Name = "tabNew"
        Me.tabNew.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNew.Size = New System.Drawing.Size(340, 301)
        Me.tabNew.TabIndex = 0
        Me.tabNew.Text = "New"
        Me.tabNew.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(243, 199)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Exp Date :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(241, 159)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 13)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "PKD Date :"
        '
        'txtExpDate
        '
        Me.txtExpDate.Location = New System.Drawing.Point(244, 215)
        Me.txtExpDate.Name = "txtExpDate"
        Me.txtExpDate.Size = New System.Drawing.Size(75, 20)
        Me.txtExpDate.TabIndex = 39
        '
        'txtPackedDate
        '
        Me.txtPackedDate.Location = New System.Drawing.Point(244, 174)
        Me.txtPackedDate.Name = "txtPackedDate"
        Me.txtPackedDate.Size = New System.Drawing.Size(75, 20)
        Me.txtPackedDate.TabIndex = 38
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(244, 117)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "Qty :"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(244, 133)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(75, 20)
        Me.txtQty.TabIndex = 36
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(244, 248)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 35
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'tabUpdate
        '
        Me.tabUpdate.Controls.Add(Me.GroupBox2)
        Me.tabUpdate.Controls.Add(Me.Label2)
        Me.tabUpdate.Controls.Add(Me.txtNewBatchCode1)
        Me.tabUpdate.Controls.Add(Me.btnChange)
        Me.tabUpdate.Controls.Add(Me.cboItemCode1)
        Me.tabUpdate.Controls.Add(Me.txtItemName1)
        Me.tabUpdate.Controls.Add(Me.Label8)
        Me.tabUpdate.Controls.Add(Me.cboBatchCode1)
        Me.tabUpdate.Controls.Add(Me.Label9)
        Me.tabUpdate.Controls.Add(Me.Label10)
        Me.tabUpdate.Location = New System.Drawing.Point(4, 22)
        Me.tabUpdate.Name = "tabUpdate"
        Me.tabUpdate.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUpdate.Size = New System.Drawing.Size(340, 301)
        Me.tabUpdate.TabIndex = 1
        Me.tabUpdate.Text = "Update"
        Me.tabUpdate.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnUpdate)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtMRP1)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtSRate1)
        Me.GroupBox2.Controls.Add(Me.txtPRate1)
        Me.GroupBox2.Location = New System.Drawing.Point(67, 191)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(246, 100)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Update"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(86, 67)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(85, 23)
        Me.btnUpdate.TabIndex = 24
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(161, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "MRP :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(87, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "S.Rate :"
        '
        'txtMRP1
        '
        Me.txtMRP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMRP1.Location = New System.Drawing.Point(159, 35)
        Me.txtMRP1.Name = "txtMRP1"
        Me.txtMRP1.Size = New System.Drawing.Size(70, 20)
        Me.txtMRP1.TabIndex = 0
        Me.txtMRP1.Text = "0.00"
        Me.txtMRP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "P.Rate :"
        '
        'txtSRate1
        '
        Me.txtSRate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSRate1.Location = New System.Drawing.Point(86, 35)
        Me.txtSRate1.Name = "txtSRate1"
        Me.txtSRate1.Size = New System.Drawing.Size(70, 20)
        Me.txtSRate1.TabIndex = 5
        Me.txtSRate1.Text = "0.00"
        Me.txtSRate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPRate1
        '
        Me.txtPRate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRate1.Location = New System.Drawing.Point(13, 35)
        Me.txtPRate1.Name = "txtPRate1"
        Me.txtPRate1.Size = New System.Drawing.Size(70, 20)
        Me.txtPRate1.TabIndex = 3
        Me.txtPRate1.Text = "0.00"
        Me.txtPRate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "New Batch :"
        '
        'txtNewBatchCode1
        '
        Me.txtNewBatchCode1.AutoCompleteCustomSource.AddRange(New String() {"CHEAP"})
        Me.txtNewBatchCode1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtNewBatchCode1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtNewBatchCode1.Location = New System.Drawing.Point(93, 132)
        Me.txtNewBatchCode1.Name = "txtNewBatchCode1"
        Me.txtNewBatchCode1.Size = New System.Drawing.Size(220, 20)
        Me.txtNewBatchCode1.TabIndex = 9
        '
        'btnChange
        '
        Me.btnChange.Location = New System.Drawing.Point(153, 158)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(85, 23)
        Me.btnChange.TabIndex = 23
        Me.btnChange.Text = "Change"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'cboItemCode1
        '
        Me.cboItemCode1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboItemCode1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboItemCode1.FormattingEnabled = True
        Me.cboItemCode1.Location = New System.Drawing.Point(93, 39)
        Me.cboItemCode1.Name = "cboItemCode1"
        Me.cboItemCode1.Size = New System.Drawing.Size(220, 21)
        Me.cboItemCode1.TabIndex = 18
        '
        'txtItemName1
        '
        Me.txtItemName1.AutoCompleteCustomSource.AddRange(New String() {"CHEAP"})
        Me.txtItemName1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtItemName1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtItemName1.Location = New System.Drawing.Point(93, 68)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.ReadOnly = True
        Me.txtItemName1.Size = New System.Drawing.Size(220, 20)
        Me.txtItemName1.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Item Name :"
        '
        'cboBatchCode1
        '
        Me.cboBatchCode1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBatchCode1.FormattingEnabled = True
        Me.cboBatchCode1.Location = New System.Drawing.Point(93, 98)
        Me.cboBatchCode1.Name = "cboBatchCode1"
        Me.cboBatchCode1.Size = New System.Drawing.Size(220, 21)
        Me.cboBatchCode1.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Batch Code :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Item Code :"
        '
        'tabDelete
        '
        Me.tabDelete.Controls.Add(Me.cboItemCode2)
        Me.tabDelete.Controls.Add(Me.Label6)
        Me.tabDelete.Controls.Add(Me.btnDelete)
        Me.tabDelete.Controls.Add(Me.lv)
        Me.tabDelete.Controls.Add(Me.btnRemove)
        Me.tabDelete.Location = New System.Drawing.Point(4, 22)
        Me.tabDelete.Name = "tabDelete"
        Me.tabDelete.Size = New System.Drawing.Size(340, 301)
        Me.tabDelete.TabIndex = 2
        Me.tabDelete.Text = "Delete"
        Me.tabDelete.UseVisualStyleBackColor = True
        '
        'cboItemCode2
        '
        Me.cboItemCode2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboItemCode2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboItemCode2.FormattingEnabled = True
        Me.cboItemCode2.Location = New System.Drawing.Point(78, 27)
        Me.cboItemCode2.Name = "cboItemCode2"
        Me.cboItemCode2.Size = New System.Drawing.Size(220, 21)
        Me.cboItemCode2.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Item Code :"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(223, 233)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lv
        '
        Me.lv.CheckBoxes = True
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.BatchId, Me.BatchCode})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.Location = New System.Drawing.Point(68, 67)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(252, 151)
        Me.lv.TabIndex = 9
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'BatchId
        '
        Me.BatchId.Text = ""
        Me.BatchId.Width = 25
        '
        'BatchCode
        '
        Me.BatchCode.Text = "Batch Code"
        Me.BatchCode.Width = 200
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(141, 139)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(59, 23)
        Me.btnRemove.TabIndex = 8
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.lblPrinter)
        Me.tabSettings.Controls.Add(Me.cboPrinter)
        Me.tabSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSettings.Size = New System.Drawing.Size(340, 301)
        Me.tabSettings.TabIndex = 3
        Me.tabSettings.Text = "Settings"
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'lblPrinter
        '
        Me.lblPrinter.AutoSize = True
        Me.lblPrinter.Location = New System.Drawing.Point(43, 52)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(43, 13)
        Me.lblPrinter.TabIndex = 36
        Me.lblPrinter.Text = "Printer :"
        '
        'cboPrinter
        '
        Me.cboPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinter.FormattingEnabled = True
        Me.cboPrinter.Location = New System.Drawing.Point(90, 48)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(146, 21)
        Me.cboPrinter.TabIndex = 35
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(252, 342)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 24
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tabTemplate
        '
        Me.tabTemplate.Controls.Add(Me.lblTag)
        Me.tabTemplate.Controls.Add(Me.btnSaveTemplate)
        Me.tabTemplate.Controls.Add(Me.txtTemplate)
        Me.tabTemplate.Location = New System.Drawing.Point(4, 22)
        Me.tabTemplate.Name = "tabTemplate"
        Me.tabTemplate.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTemplate.Size = New System.Drawing.Size(340, 301)
        Me.tabTemplate.TabIndex = 4
        Me.tabTemplate.Text = "Template"
        Me.tabTemplate.UseVisualStyleBackColor = True
        '
        'txtTemplate
        '
        Me.txtTemplate.Location = New System.Drawing.Point(13, 50)
        Me.txtTemplate.Multiline = True
        Me.txtTemplate.Name = "txtTemplate"
        Me.txtTemplate.Size = New System.Drawing.Size(309, 215)
        Me.txtTemplate.TabIndex = 0
        Me.txtTemplate.Text = resources.GetString("txtTemplate.Text")
        Me.txtTemplate.WordWrap = False
        '
        'btnSaveTemplate
        '
        Me.btnSaveTemplate.Location = New System.Drawing.Point(133, 272)
        Me.btnSaveTemplate.Name = "btnSaveTemplate"
        Me.btnSaveTemplate.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveTemplate.TabIndex = 25
        Me.btnSaveTemplate.Text = "Save"
        Me.btnSaveTemplate.UseVisualStyleBackColor = True
        '
        'lblTag
        '
        Me.lblTag.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTag.Location = New System.Drawing.Point(13, 8)
        Me.lblTag.Name = "lblTag"
        Me.lblTag.Size = New System.Drawing.Size(309, 34)
        Me.lblTag.TabIndex = 26
        Me.lblTag.Text = "<ItemName>,<BCODE>," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<PRICE>,<PKD>,<Exp>,<N>,<MRP>"
        '
        'frmBarCodeManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 370)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.tabMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmBarCodeManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = " "
        Me.Text = "Barcode Manager"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tabNew.ResumeLayout(False)
        Me.tabNew.PerformLayout()
        Me.tabUpdate.ResumeLayout(False)
        Me.tabUpdate.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabDelete.ResumeLayout(False)
        Me.tabDelete.PerformLayout()
        Me.tabSettings.ResumeLayout(False)
        Me.tabSettings.PerformLayout()
        Me.tabTemplate.ResumeLayout(False)
        Me.tabTemplate.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents txtSRate As System.Windows.Forms.TextBox
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents cboItemCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboBatchCode As System.Windows.Forms.ComboBox
    Friend WithEvents txtNewBatchCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPRate As System.Windows.Forms.TextBox
    Friend WithEvents txtMRP As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabNew As System.Windows.Forms.TabPage
    Friend WithEvents tabUpdate As System.Windows.Forms.TabPage
    Friend WithEvents tabDelete As System.Windows.Forms.TabPage
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents cboItemCode1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtNewBatchCode1 As System.Windows.Forms.TextBox
    Friend WithEvents txtItemName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboBatchCode1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents BatchId As System.Windows.Forms.ColumnHeader
    Friend WithEvents BatchCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboItemCode2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMRP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSRate1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPRate1 As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Public WithEvents lblPrinter As System.Windows.Forms.Label
    Public WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtExpDate As System.Windows.Forms.TextBox
    Friend WithEvents txtPackedDate As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents tabTemplate As System.Windows.Forms.TabPage
    Friend WithEvents btnSaveTemplate As System.Windows.Forms.Button
    Friend WithEvents txtTemplate As System.Windows.Forms.TextBox
    Friend WithEvents lblTag As System.Windows.Forms.Label
End Class
