' Declares part of a Windows Forms form class, adding menu item fields that can raise handled
' events, plus private state fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in the class attach to this item's events through a Handles clause.
    ''' </summary>
    Friend WithEvents SoftwareUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FoodDeliveryServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private Tick As Integer
    Private IL As Boolean
End Class
