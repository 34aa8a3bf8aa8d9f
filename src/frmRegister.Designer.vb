<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegister))
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboBusiness = New System.Windows.Forms.ComboBox()
        Me.btnOnlineRegister = New System.Windows.Forms.Button()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtContactName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.txtMailID = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtAuthentication = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.txtActivation = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPKey = New System.Windows.Forms.TextBox()
        Me.cmsClipboard = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.toolStripPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSKey = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabOnline = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboCountry = New System.Windows.Forms.ComboBox()
        Me.tabOffline = New System.Windows.Forms.TabPage()
        Me.tabReReg = New System.Windows.Forms.TabPage()
        Me.btnReRegister = New System.Windows.Forms.Button()
        Me.bw = New System.ComponentModel.BackgroundWorker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.groupBox1.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        Me.cmsClipboard.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabOnline.SuspendLayout()
        Me.tabOffline.SuspendLayout()
        Me.tabReReg.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(78, 268)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 16)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "*"
        '
        'cboBusiness
        '
        Me.cboBusiness.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBusiness.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBusiness.FormattingEnabled = True
        Me.cboBusiness.Items.AddRange(New Object() {"-- Select --", "Restaurant", "Cafeteria", "Bakery", "Other"})
        Me.cboBusiness.Location = New System.Drawing.Point(23, 285)
        Me.cboBusiness.Name = "cboBusiness"
        Me.cboBusiness.Size = New System.Drawing.Size(229, 22)
        Me.cboBusiness.TabIndex = 17
        '
        'btnOnlineRegister
        '
        Me.btnOnlineRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOnlineRegister.Location = New System.Drawing.Point(23, 313)
        Me.btnOnlineRegister.Name = "btnOnlineRegister"
        Me.btnOnlineRegister.Size = New System.Drawing.Size(75, 25)
        Me.btnOnlineRegister.TabIndex = 19
        Me.btnOnlineRegister.Text = "Register"
        Me.btnOnlineRegister.UseVisualStyleBackColor = True
        '
        'txtCustomerName
        '
        Me.txtCustomerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustomerName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCustomerName.Location = New System.Drawing.Point(21, 27)
        Me.txtCustomerName.MaxLength = 50
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(230, 20)
        Me.txtCustomerName.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(84, 190)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 16)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "*"
        '
        'txtContactName
        '
        Me.txtContactName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactName.Location = New System.Drawing.Point(21, 67)
        Me.txtContactName.MaxLength = 50
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.Size = New System.Drawing.Size(230, 20)
        Me.txtContactName.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(75, 90)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 16)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "*"
        '
        'txtMobileNo
        '
        Me.txtMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobileNo.Location = New System.Drawing.Point(22, 206)
        Me.txtMobileNo.MaxLength = 20
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(230, 20)
        Me.txtMobileNo.TabIndex = 12
        '
        'txtMailID
        '
        Me.txtMailID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMailID.Location = New System.Drawing.Point(22, 245)
        Me.txtMailID.MaxLength = 50
        Me.txtMailID.Name = "txtMailID"
        Me.txtMailID.Size = New System.Drawing.Size(230, 20)
        Me.txtMailID.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Address :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Restaurant Name :"
        '
        'txtAddress
        '
        Me.txtAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress.Location = New System.Drawing.Point(21, 106)
        Me.txtAddress.MaxLength = 200
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(230, 40)
        Me.txtAddress.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Contact Name :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 269)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Business :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Mobile No :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 229)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Mail ID :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(113, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 16)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "*"
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.txtAuthentication)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Controls.Add(Me.btnActivate)
        Me.groupBox1.Controls.Add(Me.txtActivation)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Location = New System.Drawing.Point(9, 6)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(253, 178)
        Me.groupBox1.TabIndex = 4
        Me.groupBox1.TabStop = False
        '
        'txtAuthentication
        '
        Me.txtAuthentication.Location = New System.Drawing.Point(12, 40)
        Me.txtAuthentication.Name = "txtAuthentication"
        Me.txtAuthentication.ReadOnly = True
        Me.txtAuthentication.Size = New System.Drawing.Size(230, 20)
        Me.txtAuthentication.TabIndex = 1
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(10, 23)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(109, 13)
        Me.label2.TabIndex = 0
        Me.label2.Text = "Authentication Code :"
        '
        'btnActivate
        '
        Me.btnActivate.Location = New System.Drawing.Point(13, 137)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(75, 23)
        Me.btnActivate.TabIndex = 6
        Me.btnActivate.Text = "Activate"
        Me.btnActivate.UseVisualStyleBackColor = True
        '
        'txtActivation
        '
        Me.txtActivation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActivation.Location = New System.Drawing.Point(12, 92)
        Me.txtActivation.Name = "txtActivation"
        Me.txtActivation.Size = New System.Drawing.Size(230, 20)
        Me.txtActivation.TabIndex = 5
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(10, 76)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(88, 13)
        Me.label3.TabIndex = 4
        Me.label3.Text = "Activation Code :"
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.Label4)
        Me.groupBox2.Controls.Add(Me.txtPKey)
        Me.groupBox2.Controls.Add(Me.txtSKey)
        Me.groupBox2.Controls.Add(Me.label1)
        Me.groupBox2.ForeColor = System.Drawing.Color.White
        Me.groupBox2.Location = New System.Drawing.Point(14, 8)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(278, 65)
        Me.groupBox2.TabIndex = 0
        Me.groupBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(61, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "-"
        '
        'txtPKey
        '
        Me.txtPKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPKey.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPKey.ContextMenuStrip = Me.cmsClipboard
        Me.txtPKey.Location = New System.Drawing.Point(17, 27)
        Me.txtPKey.MaxLength = 5
        Me.txtPKey.Name = "txtPKey"
        Me.txtPKey.Size = New System.Drawing.Size(42, 20)
        Me.txtPKey.TabIndex = 1
        '
        'cmsClipboard
        '
        Me.cmsClipboard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripPaste})
        Me.cmsClipboard.Name = "cmsClipBoard"
        Me.cmsClipboard.Size = New System.Drawing.Size(96, 26)
        '
        'toolStripPaste
        '
        Me.toolStripPaste.Name = "toolStripPaste"
        Me.toolStripPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.toolStripPaste.ShowShortcutKeys = False
        Me.toolStripPaste.Size = New System.Drawing.Size(95, 22)
        Me.toolStripPaste.Text = "Paste"
        '
        'txtSKey
        '
        Me.txtSKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSKey.Location = New System.Drawing.Point(73, 27)
        Me.txtSKey.Name = "txtSKey"
        Me.txtSKey.Size = New System.Drawing.Size(178, 20)
        Me.txtSKey.TabIndex = 3
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(16, -1)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(60, 13)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Serial Key :"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabOnline)
        Me.tabMain.Controls.Add(Me.tabOffline)
        Me.tabMain.Controls.Add(Me.tabReReg)
        Me.tabMain.Location = New System.Drawing.Point(14, 80)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(278, 366)
        Me.tabMain.TabIndex = 1
        '
        'tabOnline
        '
        Me.tabOnline.Controls.Add(Me.Label16)
        Me.tabOnline.Controls.Add(Me.Label15)
        Me.tabOnline.Controls.Add(Me.cboCountry)
        Me.tabOnline.Controls.Add(Me.Label12)
        Me.tabOnline.Controls.Add(Me.cboBusiness)
        Me.tabOnline.Controls.Add(Me.btnOnlineRegister)
        Me.tabOnline.Controls.Add(Me.Label8)
        Me.tabOnline.Controls.Add(Me.txtCustomerName)
        Me.tabOnline.Controls.Add(Me.Label7)
        Me.tabOnline.Controls.Add(Me.Label14)
        Me.tabOnline.Controls.Add(Me.Label9)
        Me.tabOnline.Controls.Add(Me.txtContactName)
        Me.tabOnline.Controls.Add(Me.Label6)
        Me.tabOnline.Controls.Add(Me.Label13)
        Me.tabOnline.Controls.Add(Me.txtAddress)
        Me.tabOnline.Controls.Add(Me.txtMobileNo)
        Me.tabOnline.Controls.Add(Me.Label5)
        Me.tabOnline.Controls.Add(Me.txtMailID)
        Me.tabOnline.Controls.Add(Me.Label10)
        Me.tabOnline.Controls.Add(Me.Label11)
        Me.tabOnline.Location = New System.Drawing.Point(4, 22)
        Me.tabOnline.Name = "tabOnline"
        Me.tabOnline.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOnline.Size = New System.Drawing.Size(270, 340)
        Me.tabOnline.TabIndex = 0
        Me.tabOnline.Text = "Registration"
        Me.tabOnline.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(69, 149)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 16)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "*"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(20, 149)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Country :"
        '
        'cboCountry
        '
        Me.cboCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCountry.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCountry.FormattingEnabled = True
        Me.cboCountry.Items.AddRange(New Object() {"-- Select --", "UAE", "Saudi Arabia", "Bahrain", "Oman", "Qatar", "Kuwait", "Other"})
        Me.cboCountry.Location = New System.Drawing.Point(22, 165)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(229, 22)
        Me.cboCountry.TabIndex = 10
        '
        'tabOffline
        '
        Me.tabOffline.Controls.Add(Me.groupBox1)
        Me.tabOffline.Location = New System.Drawing.Point(4, 22)
        Me.tabOffline.Name = "tabOffline"
        Me.tabOffline.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOffline.Size = New System.Drawing.Size(270, 340)
        Me.tabOffline.TabIndex = 1
        Me.tabOffline.Text = "Offline"
        Me.tabOffline.UseVisualStyleBackColor = True
        '
        'tabReReg
        '
        Me.tabReReg.Controls.Add(Me.Label17)
        Me.tabReReg.Controls.Add(Me.btnReRegister)
        Me.tabReReg.Location = New System.Drawing.Point(4, 22)
        Me.tabReReg.Name = "tabReReg"
        Me.tabReReg.Padding = New System.Windows.Forms.Padding(3)
        Me.tabReReg.Size = New System.Drawing.Size(270, 340)
        Me.tabReReg.TabIndex = 2
        Me.tabReReg.Text = "Re-Registration"
        Me.tabReReg.UseVisualStyleBackColor = True
        '
        'btnReRegister
        '
        Me.btnReRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReRegister.Location = New System.Drawing.Point(85, 143)
        Me.btnReRegister.Name = "btnReRegister"
        Me.btnReRegister.Size = New System.Drawing.Size(100, 23)
        Me.btnReRegister.TabIndex = 20
        Me.btnReRegister.Text = "Re-Register"
        Me.btnReRegister.UseVisualStyleBackColor = True
        '
        'bw
        '
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(1, 71)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(268, 39)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Only relevant to consumers who have registered online." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The entire c" & _
    "omputer change is not supported" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               " & _
    "       by this functionality." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'frmRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(306, 458)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.groupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Register"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.cmsClipboard.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tabOnline.ResumeLayout(False)
        Me.tabOnline.PerformLayout()
        Me.tabOffline.ResumeLayout(False)
        Me.tabReReg.ResumeLayout(False)
        Me.tabReReg.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboBusiness As System.Windows.Forms.ComboBox
    Friend WithEvents btnOnlineRegister As System.Windows.Forms.Button
    Private WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents txtContactName As System.Windows.Forms.TextBox
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents txtMobileNo As System.Windows.Forms.TextBox
    Private WithEvents txtMailID As System.Windows.Forms.TextBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents txtAddress As System.Windows.Forms.TextBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents txtAuthentication As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents txtPKey As System.Windows.Forms.TextBox
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents txtSKey As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents txtActivation As System.Windows.Forms.TextBox
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabOnline As System.Windows.Forms.TabPage
    Friend WithEvents tabOffline As System.Windows.Forms.TabPage
    Private WithEvents cmsClipboard As System.Windows.Forms.ContextMenuStrip
    Private WithEvents toolStripPaste As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboCountry As System.Windows.Forms.ComboBox
    Friend WithEvents bw As System.ComponentModel.BackgroundWorker
    Friend WithEvents tabReReg As TabPage
    Friend WithEvents btnReRegister As Button
    Private WithEvents Label17 As Label
End Class
