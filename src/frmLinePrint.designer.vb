<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLinePrint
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
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CompanyName")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("InvDate")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("InvNo")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MOP")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PartyName")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Table")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Header", New System.Windows.Forms.TreeNode() {TreeNode29, TreeNode30, TreeNode31, TreeNode32, TreeNode33, TreeNode34})
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SlNo")
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ItemCode")
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ItemName")
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Description")
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HSNCode")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Qty")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Free")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rate")
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MRP")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GrossAmt")
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DisPer")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DisAmt")
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Taxable")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("NonTaxable")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CGST(%)")
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CGSTAmt")
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SGST(%)")
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SGSTAmt")
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IGST(%)")
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IGSTAmt")
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cess(%)")
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CessAmt")
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TaxAmt")
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("NetAmt")
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Detail", New System.Windows.Forms.TreeNode() {TreeNode36, TreeNode37, TreeNode38, TreeNode39, TreeNode40, TreeNode41, TreeNode42, TreeNode43, TreeNode44, TreeNode45, TreeNode46, TreeNode47, TreeNode48, TreeNode49, TreeNode50, TreeNode51, TreeNode52, TreeNode53, TreeNode54, TreeNode55, TreeNode56, TreeNode57, TreeNode58, TreeNode59})
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotQty")
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotFreeQty")
        Dim TreeNode63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotGrosAmt")
        Dim TreeNode64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotDis")
        Dim TreeNode65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotTaxable")
        Dim TreeNode66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotNonTaxable")
        Dim TreeNode67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotCGSTAmt")
        Dim TreeNode68 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotSGSTAmt")
        Dim TreeNode69 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotIGSTAmt")
        Dim TreeNode70 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotCessAmt")
        Dim TreeNode71 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotTaxAmt")
        Dim TreeNode72 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotNetAmt")
        Dim TreeNode73 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Summation", New System.Windows.Forms.TreeNode() {TreeNode61, TreeNode62, TreeNode63, TreeNode64, TreeNode65, TreeNode66, TreeNode67, TreeNode68, TreeNode69, TreeNode70, TreeNode71, TreeNode72})
        Dim TreeNode74 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IGSTAmt")
        Dim TreeNode75 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CGSTAmt")
        Dim TreeNode76 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SGSTAmt")
        Dim TreeNode77 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CessAmt")
        Dim TreeNode78 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("FloodCess")
        Dim TreeNode79 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BillAmt")
        Dim TreeNode80 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("InWords")
        Dim TreeNode81 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SM")
        Dim TreeNode82 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("AuthorisedSignatory")
        Dim TreeNode83 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cash")
        Dim TreeNode84 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Balance")
        Dim TreeNode85 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Savings")
        Dim TreeNode86 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("OtherExpense")
        Dim TreeNode87 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Discount")
        Dim TreeNode88 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Roundoff")
        Dim TreeNode89 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CardAmt")
        Dim TreeNode90 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Footer", New System.Windows.Forms.TreeNode() {TreeNode74, TreeNode75, TreeNode76, TreeNode77, TreeNode78, TreeNode79, TreeNode80, TreeNode81, TreeNode82, TreeNode83, TreeNode84, TreeNode85, TreeNode86, TreeNode87, TreeNode88, TreeNode89})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLinePrint))
        Me.txt = New System.Windows.Forms.RichTextBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'txt
        '
        Me.txt.BackColor = System.Drawing.SystemColors.Window
        Me.txt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt.Location = New System.Drawing.Point(203, 32)
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(700, 500)
        Me.txt.TabIndex = 36
        Me.txt.Text = ""
        Me.txt.WordWrap = False
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(597, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 35
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(497, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 34
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'tv
        '
        Me.tv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tv.Location = New System.Drawing.Point(8, 32)
        Me.tv.Name = "tv"
        TreeNode29.Name = "CompanyName"
        TreeNode29.Text = "CompanyName"
        TreeNode30.Name = "InvDate"
        TreeNode30.Text = "InvDate"
        TreeNode31.Name = "InvNo"
        TreeNode31.Text = "InvNo"
        TreeNode32.Name = "MOP"
        TreeNode32.Text = "MOP"
        TreeNode33.Name = "PartyName"
        TreeNode33.Text = "PartyName"
        TreeNode34.Name = "Table"
        TreeNode34.Text = "Table"
        TreeNode35.Name = "Header"
        TreeNode35.Text = "Header"
        TreeNode36.Name = "SN"
        TreeNode36.Text = "SlNo"
        TreeNode37.Name = "ItemCode"
        TreeNode37.Text = "ItemCode"
        TreeNode38.Name = "ItemName"
        TreeNode38.Text = "ItemName"
        TreeNode39.Name = "Description"
        TreeNode39.Text = "Description"
        TreeNode40.Name = "HSNCode"
        TreeNode40.Text = "HSNCode"
        TreeNode41.Name = "Qty"
        TreeNode41.Text = "Qty"
        TreeNode42.Name = "Free"
        TreeNode42.Text = "Free"
        TreeNode43.Name = "Rate"
        TreeNode43.Text = "Rate"
        TreeNode44.Name = "MRP"
        TreeNode44.Text = "MRP"
        TreeNode45.Name = "GrosAmt"
        TreeNode45.Text = "GrossAmt"
        TreeNode46.Name = "DisPer"
        TreeNode46.Text = "DisPer"
        TreeNode47.Name = "DisAmt"
        TreeNode47.Text = "DisAmt"
        TreeNode48.Name = "Taxable"
        TreeNode48.Text = "Taxable"
        TreeNode49.Name = "NonTaxable"
        TreeNode49.Text = "NonTaxable"
        TreeNode50.Name = "CPer"
        TreeNode50.Text = "CGST(%)"
        TreeNode51.Name = "CAmt"
        TreeNode51.Text = "CGSTAmt"
        TreeNode52.Name = "SPer"
        TreeNode52.Text = "SGST(%)"
        TreeNode53.Name = "SAmt"
        TreeNode53.Text = "SGSTAmt"
        TreeNode54.Name = "IPer"
        TreeNode54.Text = "IGST(%)"
        TreeNode55.Name = "IAmt"
        TreeNode55.Text = "IGSTAmt"
        TreeNode56.Name = "CesPer"
        TreeNode56.Text = "Cess(%)"
        TreeNode57.Name = "CessAmt"
        TreeNode57.Text = "CessAmt"
        TreeNode58.Name = "TaxAmt"
        TreeNode58.Text = "TaxAmt"
        TreeNode59.Name = "NetAmt"
        TreeNode59.Text = "NetAmt"
        TreeNode60.Name = "Detail"
        TreeNode60.Text = "Detail"
        TreeNode61.Name = "TotQty"
        TreeNode61.Text = "TotQty"
        TreeNode62.Name = "TotFreeQty"
        TreeNode62.Text = "TotFreeQty"
        TreeNode63.Name = "TotGrosAmt"
        TreeNode63.Text = "TotGrosAmt"
        TreeNode64.Name = "TotDis"
        TreeNode64.Text = "TotDis"
        TreeNode65.Name = "TotTaxable"
        TreeNode65.Text = "TotTaxable"
        TreeNode66.Name = "TotNonTaxable"
        TreeNode66.Text = "TotNonTaxable"
        TreeNode67.Name = "TotCAmt"
        TreeNode67.Text = "TotCGSTAmt"
        TreeNode68.Name = "TotSAmt"
        TreeNode68.Text = "TotSGSTAmt"
        TreeNode69.Name = "TotIAmt"
        TreeNode69.Text = "TotIGSTAmt"
        TreeNode70.Name = "TotCesAmt"
        TreeNode70.Text = "TotCessAmt"
        TreeNode71.Name = "TotTaxAmt"
        TreeNode71.Text = "TotTaxAmt"
        TreeNode72.Name = "TotNetAmt"
        TreeNode72.Text = "TotNetAmt"
        TreeNode73.Name = "Summation"
        TreeNode73.Text = "Summation"
        TreeNode74.Name = "IGSTAmt"
        TreeNode74.Text = "IGSTAmt"
        TreeNode75.Name = "CGSTAmt"
        TreeNode75.Text = "CGSTAmt"
        TreeNode76.Name = "SGSTAmt"
        TreeNode76.Text = "SGSTAmt"
        TreeNode77.Name = "CessAmt"
        TreeNode77.Text = "CessAmt"
        TreeNode78.Name = "FloodCess"
        TreeNode78.Text = "FloodCess"
        TreeNode79.Name = "BillAmt"
        TreeNode79.Text = "BillAmt"
        TreeNode80.Name = "InWords"
        TreeNode80.Text = "InWords"
        TreeNode81.Name = "SM"
        TreeNode81.Text = "SM"
        TreeNode82.Name = "AuthorisedSignatory"
        TreeNode82.Text = "AuthorisedSignatory"
        TreeNode83.Name = "Cash"
        TreeNode83.Text = "Cash"
        TreeNode84.Name = "Balance"
        TreeNode84.Text = "Balance"
        TreeNode85.Name = "Savings"
        TreeNode85.Text = "Savings"
        TreeNode86.Name = "OtherExpense"
        TreeNode86.Text = "OtherExpense"
        TreeNode87.Name = "Discount"
        TreeNode87.Text = "Discount"
        TreeNode88.Name = "Roundoff"
        TreeNode88.Text = "Roundoff"
        TreeNode89.Name = "CardAmt"
        TreeNode89.Text = "CardAmt"
        TreeNode90.Name = "Footer"
        TreeNode90.Text = "Footer"
        Me.tv.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode35, TreeNode60, TreeNode73, TreeNode90})
        Me.tv.Size = New System.Drawing.Size(190, 500)
        Me.tv.TabIndex = 33
        '
        'frmLinePrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(917, 542)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.tv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLinePrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Line Print"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txt As System.Windows.Forms.RichTextBox
    Private WithEvents btnPrint As System.Windows.Forms.Button
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents tv As System.Windows.Forms.TreeView
End Class
