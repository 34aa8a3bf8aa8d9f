<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountGroup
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
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblAccountGroup = New System.Windows.Forms.Label()
        Me.lblBaseGroup = New System.Windows.Forms.Label()
        Me.txtAccountGroup = New System.Windows.Forms.TextBox()
        Me.cboBaseGroup = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(192, 73)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(113, 73)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblAccountGroup
        '
        Me.lblAccountGroup.AutoSize = True
        Me.lblAccountGroup.Location = New System.Drawing.Point(13, 49)
        Me.lblAccountGroup.Name = "lblAccountGroup"
        Me.lblAccountGroup.Size = New System.Drawing.Size(85, 13)
        Me.lblAccountGroup.TabIndex = 2
        Me.lblAccountGroup.Text = "Account Group :"
        '
        'lblBaseGroup
        '
        Me.lblBaseGroup.AutoSize = True
        Me.lblBaseGroup.Location = New System.Drawing.Point(29, 20)
        Me.lblBaseGroup.Name = "lblBaseGroup"
        Me.lblBaseGroup.Size = New System.Drawing.Size(69, 13)
        Me.lblBaseGroup.TabIndex = 0
        Me.lblBaseGroup.Text = "Base Group :"
        '
        'txtAccountGroup
        '
        Me.txtAccountGroup.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtAccountGroup.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtAccountGroup.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAccountGroup.Location = New System.Drawing.Point(102, 46)
        Me.txtAccountGroup.Name = "txtAccountGroup"
        Me.txtAccountGroup.Size = New System.Drawing.Size(214, 20)
        Me.txtAccountGroup.TabIndex = 3
        '
        'cboBaseGroup
        '
        Me.cboBaseGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaseGroup.FormattingEnabled = True
        Me.cboBaseGroup.Items.AddRange(New Object() {"Current Asset", "Current Liability", "Direct Expense", "Direct Income", "Fixed Asset", "Indirect Expense", "Indirect Income", "Long Term Liability"})
        Me.cboBaseGroup.Location = New System.Drawing.Point(102, 16)
        Me.cboBaseGroup.Name = "cboBaseGroup"
        Me.cboBaseGroup.Size = New System.Drawing.Size(214, 21)
        Me.cboBaseGroup.Sorted = True
        Me.cboBaseGroup.TabIndex = 1
        '
        'frmAccountGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(334, 106)
        Me.Controls.Add(Me.cboBaseGroup)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblAccountGroup)
        Me.Controls.Add(Me.lblBaseGroup)
        Me.Controls.Add(Me.txtAccountGroup)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmAccountGroup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Account Group"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblAccountGroup As System.Windows.Forms.Label
    Friend WithEvents lblBaseGroup As System.Windows.Forms.Label
    Friend WithEvents txtAccountGroup As System.Windows.Forms.TextBox
    Friend WithEvents cboBaseGroup As System.Windows.Forms.ComboBox
End Class
