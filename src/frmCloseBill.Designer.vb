<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCloseBill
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCloseBill))
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtCash = New System.Windows.Forms.TextBox()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblAmount1 = New System.Windows.Forms.Label()
        Me.lblCash = New System.Windows.Forms.Label()
        Me.lblBalance1 = New System.Windows.Forms.Label()
        Me.txtCardAmount = New System.Windows.Forms.TextBox()
        Me.lblCardAmount1 = New System.Windows.Forms.Label()
        Me.lblBank = New System.Windows.Forms.Label()
        Me.cboBank = New System.Windows.Forms.ComboBox()
        Me.grd = New FlexCell.Grid()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtDiscount = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblBillAmt = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.plCal = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btndot = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPaymentMethod = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUPIAmount = New System.Windows.Forms.TextBox()
        Me.plCal.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAmount
        '
        Me.lblAmount.BackColor = System.Drawing.Color.Black
        Me.lblAmount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAmount.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmount.ForeColor = System.Drawing.Color.White
        Me.lblAmount.Location = New System.Drawing.Point(96, 77)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(200, 27)
        Me.lblAmount.TabIndex = 5
        Me.lblAmount.Text = "0.00"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCash
        '
        Me.txtCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtCash.Location = New System.Drawing.Point(96, 144)
        Me.txtCash.Name = "txtCash"
        Me.txtCash.Size = New System.Drawing.Size(200, 20)
        Me.txtCash.TabIndex = 9
        Me.txtCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBalance
        '
        Me.lblBalance.BackColor = System.Drawing.Color.Black
        Me.lblBalance.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBalance.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.ForeColor = System.Drawing.Color.White
        Me.lblBalance.Location = New System.Drawing.Point(96, 253)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(200, 27)
        Me.lblBalance.TabIndex = 17
        Me.lblBalance.Text = "0.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(96, 303)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(123, 34)
        Me.btnOK.TabIndex = 18
        Me.btnOK.Text = "Close Bill"
        Me.ToolTip1.SetToolTip(Me.btnOK, "F2 to Close Bill")
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblAmount1
        '
        Me.lblAmount1.AutoSize = True
        Me.lblAmount1.Font = New System.Drawing.Font("Helvetica", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmount1.Location = New System.Drawing.Point(25, 82)
        Me.lblAmount1.Name = "lblAmount1"
        Me.lblAmount1.Size = New System.Drawing.Size(67, 17)
        Me.lblAmount1.TabIndex = 4
        Me.lblAmount1.Text = "Amount :"
        '
        'lblCash
        '
        Me.lblCash.AutoSize = True
        Me.lblCash.Font = New System.Drawing.Font("Helvetica", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCash.Location = New System.Drawing.Point(12, 146)
        Me.lblCash.Name = "lblCash"
        Me.lblCash.Size = New System.Drawing.Size(79, 15)
        Me.lblCash.TabIndex = 8
        Me.lblCash.Text = "Cash PAID :"
        '
        'lblBalance1
        '
        Me.lblBalance1.AutoSize = True
        Me.lblBalance1.Font = New System.Drawing.Font("Helvetica", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance1.Location = New System.Drawing.Point(23, 257)
        Me.lblBalance1.Name = "lblBalance1"
        Me.lblBalance1.Size = New System.Drawing.Size(69, 17)
        Me.lblBalance1.TabIndex = 16
        Me.lblBalance1.Text = "Balance :"
        '
        'txtCardAmount
        '
        Me.txtCardAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtCardAmount.Location = New System.Drawing.Point(96, 171)
        Me.txtCardAmount.Name = "txtCardAmount"
        Me.txtCardAmount.Size = New System.Drawing.Size(200, 20)
        Me.txtCardAmount.TabIndex = 11
        Me.txtCardAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCardAmount1
        '
        Me.lblCardAmount1.AutoSize = True
        Me.lblCardAmount1.Font = New System.Drawing.Font("Helvetica", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardAmount1.Location = New System.Drawing.Point(16, 173)
        Me.lblCardAmount1.Name = "lblCardAmount1"
        Me.lblCardAmount1.Size = New System.Drawing.Size(76, 15)
        Me.lblCardAmount1.TabIndex = 10
        Me.lblCardAmount1.Text = "Card PAID :"
        '
        'lblBank
        '
        Me.lblBank.AutoSize = True
        Me.lblBank.Font = New System.Drawing.Font("Helvetica", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBank.Location = New System.Drawing.Point(47, 229)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(45, 15)
        Me.lblBank.TabIndex = 14
        Me.lblBank.Text = "Bank :"
        '
        'cboBank
        '
        Me.cboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBank.FormattingEnabled = True
        Me.cboBank.Location = New System.Drawing.Point(96, 226)
        Me.cboBank.Name = "cboBank"
        Me.cboBank.Size = New System.Drawing.Size(200, 21)
        Me.cboBank.TabIndex = 15
        '
        'grd
        '
        Me.grd.BackColorBkg = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.grd.BorderStyle = FlexCell.BorderStyleEnum.FixedSingle
        Me.grd.CheckedImage = CType(resources.GetObject("grd.CheckedImage"), System.Drawing.Bitmap)
        Me.grd.Cols = 7
        Me.grd.DefaultFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grd.DefaultRowHeight = CType(21, Short)
        Me.grd.DisplayRowArrow = True
        Me.grd.DisplayRowNumber = True
        Me.grd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grd.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grd.Location = New System.Drawing.Point(312, 99)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.NullText = ""
        Me.grd.Rows = 2
        Me.grd.SelectionMode = FlexCell.SelectionModeEnum.ByRow
        Me.grd.Size = New System.Drawing.Size(416, 238)
        Me.grd.TabIndex = 19
        Me.grd.UncheckedImage = CType(resources.GetObject("grd.UncheckedImage"), System.Drawing.Bitmap)
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(225, 303)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(71, 34)
        Me.btnClose.TabIndex = 21
        Me.btnClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Esc to Close")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtDiscount
        '
        Me.txtDiscount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDiscount.Location = New System.Drawing.Point(96, 51)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.Size = New System.Drawing.Size(200, 20)
        Me.txtDiscount.TabIndex = 3
        Me.txtDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Helvetica", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(26, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Discount :"
        '
        'lblBillAmt
        '
        Me.lblBillAmt.BackColor = System.Drawing.Color.Black
        Me.lblBillAmt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBillAmt.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillAmt.ForeColor = System.Drawing.Color.White
        Me.lblBillAmt.Location = New System.Drawing.Point(96, 17)
        Me.lblBillAmt.Name = "lblBillAmt"
        Me.lblBillAmt.Size = New System.Drawing.Size(200, 27)
        Me.lblBillAmt.TabIndex = 1
        Me.lblBillAmt.Text = "0.00"
        Me.lblBillAmt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Helvetica", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Bill Amt :"
        '
        'plCal
        '
        Me.plCal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plCal.Controls.Add(Me.btnClear)
        Me.plCal.Controls.Add(Me.btndot)
        Me.plCal.Controls.Add(Me.btn0)
        Me.plCal.Controls.Add(Me.btn9)
        Me.plCal.Controls.Add(Me.btn8)
        Me.plCal.Controls.Add(Me.btn7)
        Me.plCal.Controls.Add(Me.btn6)
        Me.plCal.Controls.Add(Me.btn5)
        Me.plCal.Controls.Add(Me.btn4)
        Me.plCal.Controls.Add(Me.btn3)
        Me.plCal.Controls.Add(Me.btn2)
        Me.plCal.Controls.Add(Me.btn1)
        Me.plCal.Location = New System.Drawing.Point(312, 10)
        Me.plCal.Name = "plCal"
        Me.plCal.Size = New System.Drawing.Size(416, 78)
        Me.plCal.TabIndex = 20
        '
        'btnClear
        '
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Location = New System.Drawing.Point(336, 39)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(63, 30)
        Me.btnClear.TabIndex = 28
        Me.btnClear.Text = "C"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btndot
        '
        Me.btndot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btndot.Location = New System.Drawing.Point(270, 39)
        Me.btndot.Name = "btndot"
        Me.btndot.Size = New System.Drawing.Size(63, 30)
        Me.btndot.TabIndex = 25
        Me.btndot.Text = "."
        Me.btndot.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn0.Location = New System.Drawing.Point(204, 39)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(63, 30)
        Me.btn0.TabIndex = 24
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn9.Location = New System.Drawing.Point(138, 39)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(63, 30)
        Me.btn9.TabIndex = 23
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn8.Location = New System.Drawing.Point(72, 39)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(63, 30)
        Me.btn8.TabIndex = 22
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn7.Location = New System.Drawing.Point(6, 39)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(63, 30)
        Me.btn7.TabIndex = 21
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn6.Location = New System.Drawing.Point(336, 6)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(63, 30)
        Me.btn6.TabIndex = 20
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn5.Location = New System.Drawing.Point(270, 6)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(63, 30)
        Me.btn5.TabIndex = 19
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn4.Location = New System.Drawing.Point(204, 6)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(63, 30)
        Me.btn4.TabIndex = 18
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3.Location = New System.Drawing.Point(138, 6)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(63, 30)
        Me.btn3.TabIndex = 17
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn2.Location = New System.Drawing.Point(72, 6)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(63, 30)
        Me.btn2.TabIndex = 16
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn1.Location = New System.Drawing.Point(6, 6)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(63, 30)
        Me.btn1.TabIndex = 15
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Helvetica", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Method :"
        '
        'cboPaymentMethod
        '
        Me.cboPaymentMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentMethod.FormattingEnabled = True
        Me.cboPaymentMethod.Items.AddRange(New Object() {"Cash", "Card", "UPI"})
        Me.cboPaymentMethod.Location = New System.Drawing.Point(96, 111)
        Me.cboPaymentMethod.Name = "cboPaymentMethod"
        Me.cboPaymentMethod.Size = New System.Drawing.Size(200, 21)
        Me.cboPaymentMethod.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Helvetica", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 199)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 15)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "UPI PAID :"
        '
        'txtUPIAmount
        '
        Me.txtUPIAmount.Enabled = False
        Me.txtUPIAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtUPIAmount.Location = New System.Drawing.Point(96, 196)
        Me.txtUPIAmount.Name = "txtUPIAmount"
        Me.txtUPIAmount.Size = New System.Drawing.Size(200, 20)
        Me.txtUPIAmount.TabIndex = 13
        Me.txtUPIAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmCloseBill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 349)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUPIAmount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboPaymentMethod)
        Me.Controls.Add(Me.plCal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblBillAmt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDiscount)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cboBank)
        Me.Controls.Add(Me.lblBank)
        Me.Controls.Add(Me.lblCardAmount1)
        Me.Controls.Add(Me.txtCardAmount)
        Me.Controls.Add(Me.lblBalance1)
        Me.Controls.Add(Me.lblCash)
        Me.Controls.Add(Me.lblAmount1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblBalance)
        Me.Controls.Add(Me.txtCash)
        Me.Controls.Add(Me.lblAmount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCloseBill"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Settlement"
        Me.TopMost = True
        Me.plCal.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtCash As System.Windows.Forms.TextBox
    Public WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblAmount1 As System.Windows.Forms.Label
    Friend WithEvents lblCash As System.Windows.Forms.Label
    Friend WithEvents lblBalance1 As System.Windows.Forms.Label
    Friend WithEvents txtCardAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblCardAmount1 As System.Windows.Forms.Label
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents cboBank As System.Windows.Forms.ComboBox
    Public WithEvents grd As FlexCell.Grid
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblBillAmt As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents plCal As System.Windows.Forms.Panel
    Private WithEvents btnClear As System.Windows.Forms.Button
    Private WithEvents btndot As System.Windows.Forms.Button
    Private WithEvents btn0 As System.Windows.Forms.Button
    Private WithEvents btn9 As System.Windows.Forms.Button
    Private WithEvents btn8 As System.Windows.Forms.Button
    Private WithEvents btn7 As System.Windows.Forms.Button
    Private WithEvents btn6 As System.Windows.Forms.Button
    Private WithEvents btn5 As System.Windows.Forms.Button
    Private WithEvents btn4 As System.Windows.Forms.Button
    Private WithEvents btn3 As System.Windows.Forms.Button
    Private WithEvents btn2 As System.Windows.Forms.Button
    Private WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPaymentMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUPIAmount As System.Windows.Forms.TextBox
End Class
