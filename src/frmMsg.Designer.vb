<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMsg))
        Me.tabMsg = New System.Windows.Forms.TabControl()
        Me.tabMail = New System.Windows.Forms.TabPage()
        Me.btnMailSend = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.txtToAddess = New System.Windows.Forms.TextBox()
        Me.tabSMS = New System.Windows.Forms.TabPage()
        Me.btnSendSMS = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSMS = New System.Windows.Forms.TextBox()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.tabSettings = New System.Windows.Forms.TabPage()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMailPassword = New System.Windows.Forms.TextBox()
        Me.txtMailAddress = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tabMsg.SuspendLayout()
        Me.tabMail.SuspendLayout()
        Me.tabSMS.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMsg
        '
        Me.tabMsg.Controls.Add(Me.tabMail)
        Me.tabMsg.Controls.Add(Me.tabSMS)
        Me.tabMsg.Controls.Add(Me.tabSettings)
        Me.tabMsg.Location = New System.Drawing.Point(9, 11)
        Me.tabMsg.Name = "tabMsg"
        Me.tabMsg.SelectedIndex = 0
        Me.tabMsg.Size = New System.Drawing.Size(520, 289)
        Me.tabMsg.TabIndex = 0
        '
        'tabMail
        '
        Me.tabMail.Controls.Add(Me.btnMailSend)
        Me.tabMail.Controls.Add(Me.Label3)
        Me.tabMail.Controls.Add(Me.Label2)
        Me.tabMail.Controls.Add(Me.Label1)
        Me.tabMail.Controls.Add(Me.txtMail)
        Me.tabMail.Controls.Add(Me.txtSubject)
        Me.tabMail.Controls.Add(Me.txtToAddess)
        Me.tabMail.Location = New System.Drawing.Point(4, 22)
        Me.tabMail.Name = "tabMail"
        Me.tabMail.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMail.Size = New System.Drawing.Size(512, 263)
        Me.tabMail.TabIndex = 0
        Me.tabMail.Text = "Mail"
        Me.tabMail.UseVisualStyleBackColor = True
        '
        'btnMailSend
        '
        Me.btnMailSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMailSend.Location = New System.Drawing.Point(383, 221)
        Me.btnMailSend.Name = "btnMailSend"
        Me.btnMailSend.Size = New System.Drawing.Size(100, 23)
        Me.btnMailSend.TabIndex = 6
        Me.btnMailSend.Text = "Send"
        Me.btnMailSend.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Subject :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Message :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "To :"
        '
        'txtMail
        '
        Me.txtMail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMail.Location = New System.Drawing.Point(83, 115)
        Me.txtMail.Multiline = True
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(400, 100)
        Me.txtMail.TabIndex = 5
        '
        'txtSubject
        '
        Me.txtSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubject.Location = New System.Drawing.Point(83, 75)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(400, 20)
        Me.txtSubject.TabIndex = 3
        '
        'txtToAddess
        '
        Me.txtToAddess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtToAddess.Location = New System.Drawing.Point(83, 37)
        Me.txtToAddess.Name = "txtToAddess"
        Me.txtToAddess.Size = New System.Drawing.Size(400, 20)
        Me.txtToAddess.TabIndex = 1
        '
        'tabSMS
        '
        Me.tabSMS.Controls.Add(Me.btnSendSMS)
        Me.tabSMS.Controls.Add(Me.Label5)
        Me.tabSMS.Controls.Add(Me.Label6)
        Me.tabSMS.Controls.Add(Me.txtSMS)
        Me.tabSMS.Controls.Add(Me.txtMobileNo)
        Me.tabSMS.Location = New System.Drawing.Point(4, 22)
        Me.tabSMS.Name = "tabSMS"
        Me.tabSMS.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSMS.Size = New System.Drawing.Size(512, 263)
        Me.tabSMS.TabIndex = 1
        Me.tabSMS.Text = "SMS"
        Me.tabSMS.UseVisualStyleBackColor = True
        '
        'btnSendSMS
        '
        Me.btnSendSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendSMS.Location = New System.Drawing.Point(315, 211)
        Me.btnSendSMS.Name = "btnSendSMS"
        Me.btnSendSMS.Size = New System.Drawing.Size(100, 23)
        Me.btnSendSMS.TabIndex = 4
        Me.btnSendSMS.Text = "Send"
        Me.btnSendSMS.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(74, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "SMS :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(50, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Mobile No :"
        '
        'txtSMS
        '
        Me.txtSMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSMS.Location = New System.Drawing.Point(115, 101)
        Me.txtSMS.Multiline = True
        Me.txtSMS.Name = "txtSMS"
        Me.txtSMS.Size = New System.Drawing.Size(300, 100)
        Me.txtSMS.TabIndex = 3
        '
        'txtMobileNo
        '
        Me.txtMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobileNo.Location = New System.Drawing.Point(115, 59)
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(300, 20)
        Me.txtMobileNo.TabIndex = 1
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.btnSave)
        Me.tabSettings.Controls.Add(Me.Label7)
        Me.tabSettings.Controls.Add(Me.Label4)
        Me.tabSettings.Controls.Add(Me.txtMailPassword)
        Me.tabSettings.Controls.Add(Me.txtMailAddress)
        Me.tabSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSettings.Size = New System.Drawing.Size(512, 263)
        Me.tabSettings.TabIndex = 2
        Me.tabSettings.Text = "Settings"
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(230, 215)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(70, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Mail Password :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(70, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Mail Address :"
        '
        'txtMailPassword
        '
        Me.txtMailPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMailPassword.Location = New System.Drawing.Point(72, 89)
        Me.txtMailPassword.Name = "txtMailPassword"
        Me.txtMailPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMailPassword.Size = New System.Drawing.Size(250, 20)
        Me.txtMailPassword.TabIndex = 3
        '
        'txtMailAddress
        '
        Me.txtMailAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMailAddress.Location = New System.Drawing.Point(72, 45)
        Me.txtMailAddress.Name = "txtMailAddress"
        Me.txtMailAddress.Size = New System.Drawing.Size(250, 20)
        Me.txtMailAddress.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(421, 302)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 330)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.tabMsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMsg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Message"
        Me.tabMsg.ResumeLayout(False)
        Me.tabMail.ResumeLayout(False)
        Me.tabMail.PerformLayout()
        Me.tabSMS.ResumeLayout(False)
        Me.tabSMS.PerformLayout()
        Me.tabSettings.ResumeLayout(False)
        Me.tabSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMsg As System.Windows.Forms.TabControl
    Friend WithEvents tabMail As System.Windows.Forms.TabPage
    Friend WithEvents tabSMS As System.Windows.Forms.TabPage
    Friend WithEvents btnMailSend As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtToAddess As System.Windows.Forms.TextBox
    Friend WithEvents btnSendSMS As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSMS As System.Windows.Forms.TextBox
    Friend WithEvents txtMobileNo As System.Windows.Forms.TextBox
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMailPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtMailAddress As System.Windows.Forms.TextBox
End Class
