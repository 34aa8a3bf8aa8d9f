<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProgressEvent
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pbrEvent = New System.Windows.Forms.ProgressBar()
        Me.tblFrame = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.tblFrame.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbrEvent
        '
        Me.pbrEvent.Location = New System.Drawing.Point(6, 24)
        Me.pbrEvent.Name = "pbrEvent"
        Me.pbrEvent.Size = New System.Drawing.Size(355, 20)
        Me.pbrEvent.TabIndex = 0
        '
        'tblFrame
        '
        Me.tblFrame.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.tblFrame.ColumnCount = 1
        Me.tblFrame.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblFrame.Controls.Add(Me.pbrEvent, 0, 1)
        Me.tblFrame.Controls.Add(Me.lblStatus, 0, 2)
        Me.tblFrame.Controls.Add(Me.lblTitle, 0, 0)
        Me.tblFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblFrame.Location = New System.Drawing.Point(0, 0)
        Me.tblFrame.Name = "tblFrame"
        Me.tblFrame.RowCount = 3
        Me.tblFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.tblFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tblFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.tblFrame.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblFrame.Size = New System.Drawing.Size(367, 69)
        Me.tblFrame.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(6, 50)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Status"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(6, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(27, 13)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "Title"
        '
        'frmProgressEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 69)
        Me.Controls.Add(Me.tblFrame)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmProgressEvent"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmProgressEvent"
        Me.TopMost = True
        Me.tblFrame.ResumeLayout(False)
        Me.tblFrame.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbrEvent As System.Windows.Forms.ProgressBar
    Friend WithEvents tblFrame As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
End Class
