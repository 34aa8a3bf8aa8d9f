<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCounterManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCounterManager))
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblOpBalance = New System.Windows.Forms.Label()
        Me.txtOpCashAmt = New System.Windows.Forms.TextBox()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboCounter = New System.Windows.Forms.ComboBox()
        Me.lblCounter = New System.Windows.Forms.Label()
        Me.dtpOpeningDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpClosingDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpOpeningTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpClosingTime = New System.Windows.Forms.DateTimePicker()
        Me.txtCashAmt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCardAmt = New System.Windows.Forms.TextBox()
        Me.txtUPIAmt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCashBalance = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboUser = New System.Windows.Forms.ComboBox()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.cboPrinter = New System.Windows.Forms.ComboBox()
        Me.lblReceipts = New System.Windows.Forms.Label()
        Me.lblPayments = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.dtpTTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpFTime = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(177, 355)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "DAY END"
        Me.ToolTip.SetToolTip(Me.btnSave, "F2 To Close")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblOpBalance
        '
        Me.lblOpBalance.AutoSize = True
        Me.lblOpBalance.ForeColor = System.Drawing.Color.White
        Me.lblOpBalance.Location = New System.Drawing.Point(58, 194)
        Me.lblOpBalance.Name = "lblOpBalance"
        Me.lblOpBalance.Size = New System.Drawing.Size(75, 13)
        Me.lblOpBalance.TabIndex = 0
        Me.lblOpBalance.Text = "Op.Cash Amt :"
        '
        'txtOpCashAmt
        '
        Me.txtOpCashAmt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOpCashAmt.Location = New System.Drawing.Point(137, 191)
        Me.txtOpCashAmt.Name = "txtOpCashAmt"
        Me.txtOpCashAmt.Size = New System.Drawing.Size(183, 20)
        Me.txtOpCashAmt.TabIndex = 1
        Me.txtOpCashAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnReport
        '
        Me.btnReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReport.ForeColor = System.Drawing.Color.White
        Me.btnReport.Location = New System.Drawing.Point(34, 141)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(100, 23)
        Me.btnReport.TabIndex = 7
        Me.btnReport.Text = "Show Report"
        Me.ToolTip.SetToolTip(Me.btnReport, "Esc To Close")
        Me.btnReport.UseVisualStyleBackColor = True
        '
        'ToolTip
        '
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.ShowAlways = True
        Me.ToolTip.ToolTipTitle = "Short Key"
        '
        'cboCounter
        '
        Me.cboCounter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCounter.FormattingEnabled = True
        Me.cboCounter.Location = New System.Drawing.Point(137, 136)
        Me.cboCounter.Name = "cboCounter"
        Me.cboCounter.Size = New System.Drawing.Size(183, 21)
        Me.cboCounter.TabIndex = 8
        '
        'lblCounter
        '
        Me.lblCounter.AutoSize = True
        Me.lblCounter.ForeColor = System.Drawing.Color.White
        Me.lblCounter.Location = New System.Drawing.Point(83, 140)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.Size = New System.Drawing.Size(50, 13)
        Me.lblCounter.TabIndex = 9
        Me.lblCounter.Text = "Counter :"
        '
        'dtpOpeningDate
        '
        Me.dtpOpeningDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpOpeningDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOpeningDate.Location = New System.Drawing.Point(137, 69)
        Me.dtpOpeningDate.Name = "dtpOpeningDate"
        Me.dtpOpeningDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpOpeningDate.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(19, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Opening Date && Time :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(25, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Closing Date && Time :"
        '
        'dtpClosingDate
        '
        Me.dtpClosingDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpClosingDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpClosingDate.Location = New System.Drawing.Point(137, 99)
        Me.dtpClosingDate.Name = "dtpClosingDate"
        Me.dtpClosingDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpClosingDate.TabIndex = 12
        '
        'dtpOpeningTime
        '
        Me.dtpOpeningTime.CustomFormat = "hh:mm  tt"
        Me.dtpOpeningTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOpeningTime.Location = New System.Drawing.Point(240, 69)
        Me.dtpOpeningTime.Name = "dtpOpeningTime"
        Me.dtpOpeningTime.Size = New System.Drawing.Size(80, 20)
        Me.dtpOpeningTime.TabIndex = 14
        '
        'dtpClosingTime
        '
        Me.dtpClosingTime.CustomFormat = "hh:mm  tt"
        Me.dtpClosingTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpClosingTime.Location = New System.Drawing.Point(240, 99)
        Me.dtpClosingTime.Name = "dtpClosingTime"
        Me.dtpClosingTime.Size = New System.Drawing.Size(80, 20)
        Me.dtpClosingTime.TabIndex = 15
        '
        'txtCashAmt
        '
        Me.txtCashAmt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCashAmt.Location = New System.Drawing.Point(137, 216)
        Me.txtCashAmt.Name = "txtCashAmt"
        Me.txtCashAmt.ReadOnly = True
        Me.txtCashAmt.Size = New System.Drawing.Size(183, 20)
        Me.txtCashAmt.TabIndex = 16
        Me.txtCashAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(75, 220)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Cash Amt :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(77, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Card Amt :"
        '
        'txtCardAmt
        '
        Me.txtCardAmt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCardAmt.Location = New System.Drawing.Point(137, 270)
        Me.txtCardAmt.Name = "txtCardAmt"
        Me.txtCardAmt.ReadOnly = True
        Me.txtCardAmt.Size = New System.Drawing.Size(183, 20)
        Me.txtCardAmt.TabIndex = 19
        Me.txtCardAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUPIAmt
        '
        Me.txtUPIAmt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUPIAmt.Location = New System.Drawing.Point(137, 296)
        Me.txtUPIAmt.Name = "txtUPIAmt"
        Me.txtUPIAmt.ReadOnly = True
        Me.txtUPIAmt.Size = New System.Drawing.Size(183, 20)
        Me.txtUPIAmt.TabIndex = 20
        Me.txtUPIAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(81, 299)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "UPI Amt :"
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.Black
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotal.Font = New System.Drawing.Font("Helvetica", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.White
        Me.lblTotal.Location = New System.Drawing.Point(137, 323)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(183, 22)
        Me.lblTotal.TabIndex = 22
        Me.lblTotal.Text = "0"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(96, 327)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Total :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(54, 247)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Cash Balance :"
        '
        'lblCashBalance
        '
        Me.lblCashBalance.BackColor = System.Drawing.Color.Black
        Me.lblCashBalance.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCashBalance.Font = New System.Drawing.Font("Helvetica", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCashBalance.ForeColor = System.Drawing.Color.White
        Me.lblCashBalance.Location = New System.Drawing.Point(137, 243)
        Me.lblCashBalance.Name = "lblCashBalance"
        Me.lblCashBalance.Size = New System.Drawing.Size(183, 22)
        Me.lblCashBalance.TabIndex = 24
        Me.lblCashBalance.Text = "0"
        Me.lblCashBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(98, 167)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "User :"
        '
        'cboUser
        '
        Me.cboUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUser.FormattingEnabled = True
        Me.cboUser.Location = New System.Drawing.Point(137, 163)
        Me.cboUser.Name = "cboUser"
        Me.cboUser.Size = New System.Drawing.Size(183, 21)
        Me.cboUser.TabIndex = 26
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(137, 40)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpDate.TabIndex = 28
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(97, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Date :"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator2, Me.HelpToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(517, 25)
        Me.ToolStrip.TabIndex = 38
        Me.ToolStrip.Text = "ToolStrip"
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
        'cboPrinter
        '
        Me.cboPrinter.FormattingEnabled = True
        Me.cboPrinter.Location = New System.Drawing.Point(138, 2)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(120, 21)
        Me.cboPrinter.TabIndex = 39
        '
        'lblReceipts
        '
        Me.lblReceipts.AutoSize = True
        Me.lblReceipts.ForeColor = System.Drawing.Color.White
        Me.lblReceipts.Location = New System.Drawing.Point(24, 364)
        Me.lblReceipts.Name = "lblReceipts"
        Me.lblReceipts.Size = New System.Drawing.Size(13, 13)
        Me.lblReceipts.TabIndex = 40
        Me.lblReceipts.Text = "0"
        Me.lblReceipts.Visible = False
        '
        'lblPayments
        '
        Me.lblPayments.AutoSize = True
        Me.lblPayments.ForeColor = System.Drawing.Color.White
        Me.lblPayments.Location = New System.Drawing.Point(24, 332)
        Me.lblPayments.Name = "lblPayments"
        Me.lblPayments.Size = New System.Drawing.Size(13, 13)
        Me.lblPayments.TabIndex = 41
        Me.lblPayments.Text = "0"
        Me.lblPayments.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(91, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Printer :"
        '
        'dtpFrom
        '
        Me.dtpFrom.CustomFormat = "dd-MMM-yyyy"
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom.Location = New System.Drawing.Point(9, 64)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(81, 20)
        Me.dtpFrom.TabIndex = 43
        '
        'dtpTo
        '
        Me.dtpTo.CustomFormat = "dd-MMM-yyyy"
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo.Location = New System.Drawing.Point(8, 106)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(82, 20)
        Me.dtpTo.TabIndex = 44
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(6, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "From :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(6, 90)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "To :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboType)
        Me.GroupBox1.Controls.Add(Me.dtpTTime)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.dtpFTime)
        Me.GroupBox1.Controls.Add(Me.dtpTo)
        Me.GroupBox1.Controls.Add(Me.dtpFrom)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.btnReport)
        Me.GroupBox1.Location = New System.Drawing.Point(339, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(169, 196)
        Me.GroupBox1.TabIndex = 47
        Me.GroupBox1.TabStop = False
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"COUNTER", "ITEM", "DAYBOOK", "FDS"})
        Me.cboType.Location = New System.Drawing.Point(9, 23)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(152, 21)
        Me.cboType.TabIndex = 48
        '
        'dtpTTime
        '
        Me.dtpTTime.CustomFormat = "hh:mm  tt"
        Me.dtpTTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTTime.Location = New System.Drawing.Point(91, 106)
        Me.dtpTTime.Name = "dtpTTime"
        Me.dtpTTime.Size = New System.Drawing.Size(70, 20)
        Me.dtpTTime.TabIndex = 47
        '
        'dtpFTime
        '
        Me.dtpFTime.CustomFormat = "hh:mm  tt"
        Me.dtpFTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFTime.Location = New System.Drawing.Point(91, 64)
        Me.dtpFTime.Name = "dtpFTime"
        Me.dtpFTime.Size = New System.Drawing.Size(70, 20)
        Me.dtpFTime.TabIndex = 46
        '
        'frmCounterManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(517, 391)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblPayments)
        Me.Controls.Add(Me.lblReceipts)
        Me.Controls.Add(Me.cboPrinter)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboUser)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblCashBalance)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtUPIAmt)
        Me.Controls.Add(Me.txtCardAmt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCashAmt)
        Me.Controls.Add(Me.dtpClosingTime)
        Me.Controls.Add(Me.dtpOpeningTime)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpClosingDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpOpeningDate)
        Me.Controls.Add(Me.lblCounter)
        Me.Controls.Add(Me.cboCounter)
        Me.Controls.Add(Me.txtOpCashAmt)
        Me.Controls.Add(Me.lblOpBalance)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCounterManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Counter Manager"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblOpBalance As System.Windows.Forms.Label
    Friend WithEvents txtOpCashAmt As System.Windows.Forms.TextBox
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents cboCounter As System.Windows.Forms.ComboBox
    Friend WithEvents lblCounter As System.Windows.Forms.Label
    Friend WithEvents dtpOpeningDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpClosingDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOpeningTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpClosingTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCashAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCardAmt As System.Windows.Forms.TextBox
    Friend WithEvents txtUPIAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCashBalance As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboUser As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblReceipts As System.Windows.Forms.Label
    Friend WithEvents lblPayments As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpTTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
End Class
