<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrderPrint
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CompanyName")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("VchDate")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("VchNo")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PartyName")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MobileNo")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Table")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Waiter")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("FDS")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Header", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SlNo")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ItemCode")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ItemName")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Qty")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Free")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rate")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MRP")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Amt")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Desc")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Detail", New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17, TreeNode18, TreeNode19})
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotQty")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotFree")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TotAmt")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Summation", New System.Windows.Forms.TreeNode() {TreeNode21, TreeNode22, TreeNode23})
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Total")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SM")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Narration")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Footer", New System.Windows.Forms.TreeNode() {TreeNode25, TreeNode26, TreeNode27})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrderPrint))
        Me.txt = New System.Windows.Forms.RichTextBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.tv = New System.Windows.Forms.TreeView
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
        TreeNode1.Name = "CompanyName"
        TreeNode1.Text = "CompanyName"
        TreeNode2.Name = "VchDate"
        TreeNode2.Text = "VchDate"
        TreeNode3.Name = "Time"
        TreeNode3.Text = "Time"
        TreeNode4.Name = "VchNo"
        TreeNode4.Text = "VchNo"
        TreeNode5.Name = "PartyName"
        TreeNode5.Text = "PartyName"
        TreeNode6.Name = "MobileNo"
        TreeNode6.Text = "MobileNo"
        TreeNode7.Name = "Table"
        TreeNode7.Text = "Table"
        TreeNode8.Name = "Waiter"
        TreeNode8.Text = "Waiter"
        TreeNode9.Name = "FDS"
        TreeNode9.Text = "FDS"
        TreeNode10.Name = "Header"
        TreeNode10.Text = "Header"
        TreeNode11.Name = "SN"
        TreeNode11.Text = "SlNo"
        TreeNode12.Name = "ItemCode"
        TreeNode12.Text = "ItemCode"
        TreeNode13.Name = "ItemName"
        TreeNode13.Text = "ItemName"
        TreeNode14.Name = "Qty"
        TreeNode14.Text = "Qty"
        TreeNode15.Name = "Free"
        TreeNode15.Text = "Free"
        TreeNode16.Name = "Rate"
        TreeNode16.Text = "Rate"
        TreeNode17.Name = "MRP"
        TreeNode17.Text = "MRP"
        TreeNode18.Name = "Amt"
        TreeNode18.Text = "Amt"
        TreeNode19.Name = "Desc"
        TreeNode19.Text = "Desc"
        TreeNode20.Name = "Detail"
        TreeNode20.Text = "Detail"
        TreeNode21.Name = "TotQty"
        TreeNode21.Text = "TotQty"
        TreeNode22.Name = "TotFree"
        TreeNode22.Text = "TotFree"
        TreeNode23.Name = "TotAmt"
        TreeNode23.Text = "TotAmt"
        TreeNode24.Name = "Summation"
        TreeNode24.Text = "Summation"
        TreeNode25.Name = "Total"
        TreeNode25.Text = "Total"
        TreeNode26.Name = "SM"
        TreeNode26.Text = "SM"
        TreeNode27.Name = "Narration"
        TreeNode27.Text = "Narration"
        TreeNode28.Name = "Footer"
        TreeNode28.Text = "Footer"
        Me.tv.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode20, TreeNode24, TreeNode28})
        Me.tv.Size = New System.Drawing.Size(190, 500)
        Me.tv.TabIndex = 33
        '
        'frmOrderPrint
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
        Me.Name = "frmOrderPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Order Print"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txt As System.Windows.Forms.RichTextBox
    Private WithEvents btnPrint As System.Windows.Forms.Button
    Private WithEvents btnSave As System.Windows.Forms.Button
    Private WithEvents tv As System.Windows.Forms.TreeView
End Class
