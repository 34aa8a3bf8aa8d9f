' Lets the user drag labels and picture boxes around the panel pl, and shows or hides parts of the
' layout when nodes in a checkbox tree are ticked. The load handler attaches mouse handlers to
' qualifying controls. startDrag, whileDragging and endDrag then share the dragging flag and the
' startX/startY grab point, so a move only happens between a mouse-down and a mouse-up. TabIndex
' groups the panel's controls into sections: 0 for header, 3 for summation and 4 for footer, with
' picture boxes counted in both header and footer.
Imports BarcodeLib
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.SqlServer.Management.Common
Partial Public Class frmLaserPrint
    Inherits System.Windows.Forms.Form

    Private WithEvents Narration4 As System.Windows.Forms.Label
    Private WithEvents Narration3 As System.Windows.Forms.Label
    Private WithEvents Narration2 As System.Windows.Forms.Label
    Private WithEvents Narration1 As System.Windows.Forms.Label
    Private WithEvents BillType As System.Windows.Forms.Label
    Private WithEvents State As System.Windows.Forms.Label
    Private WithEvents PartyHead As System.Windows.Forms.Label
    Private WithEvents gbBox As System.Windows.Forms.GroupBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents txtHeight3 As System.Windows.Forms.TextBox
    Private WithEvents btnUpdate3 As System.Windows.Forms.Button
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents txtWidth3 As System.Windows.Forms.TextBox
    Private WithEvents txtY3 As System.Windows.Forms.TextBox
    Private WithEvents txtX3 As System.Windows.Forms.TextBox
    Private WithEvents Cess As System.Windows.Forms.Label
    Private WithEvents SGST As System.Windows.Forms.Label
    Private WithEvents CGST As System.Windows.Forms.Label
    Private WithEvents IGST As System.Windows.Forms.Label
    Private WithEvents Narration9 As System.Windows.Forms.Label
    Private WithEvents Narration8 As System.Windows.Forms.Label
    Private WithEvents Narration7 As System.Windows.Forms.Label
    Private WithEvents Narration6 As System.Windows.Forms.Label
    Private WithEvents Narration5 As System.Windows.Forms.Label
    Private WithEvents Narration As System.Windows.Forms.Label
    Private WithEvents Discount As System.Windows.Forms.Label
    Private WithEvents RoundOff As System.Windows.Forms.Label
    Private WithEvents OtherExpense As System.Windows.Forms.Label
    Private WithEvents FloodCess As System.Windows.Forms.Label

    Private Sub frmLaserPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Only header (TabIndex 0) and footer (TabIndex 4) labels and all picture boxes become
            ' draggable. Summation labels (TabIndex 3) and any other control type get no handlers.
            For Each Ctrl As Control In pl.Controls
                If Ctrl.TabIndex = 0 OrElse Ctrl.TabIndex = 4 OrElse TypeOf Ctrl Is PictureBox Then
                    If TypeOf Ctrl Is Label OrElse TypeOf Ctrl Is PictureBox Then
                        AddHandler Ctrl.MouseDown, AddressOf startDrag
                        AddHandler Ctrl.MouseMove, AddressOf whileDragging
                        AddHandler Ctrl.MouseUp, AddressOf endDrag
                        AddHandler Ctrl.Click, AddressOf Ctrl_Click
                    End If
                End If
            Next
            ' Ctrl_Settings runs only after every handler is attached. Any exception from the loop
            ' or from it is shown in a message box instead of stopping the form from loading.
            Ctrl_Settings()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub startDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        dragging = True

        ' e.X and e.Y are relative to the pressed control, so they record where inside the control
        ' it was grabbed.
        startX = e.X
        startY = e.Y
        Dim ctrl As Control = DirectCast(sender, Control)

        If TypeOf ctrl Is Label Then
            Dim lbl As Label = DirectCast(sender, Label)
            ' The temporary border marks the label being moved until endDrag removes it.
            lbl.BorderStyle = BorderStyle.FixedSingle
        End If

    End Sub
    Private Sub whileDragging(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ctrl As Control = DirectCast(sender, Control)

        If dragging Then
            ' The offset e.X - startX is the distance the mouse has moved from the grab point, so
            ' that point stays under the cursor. Example: grabbed at (10,5) on a control at
            ' (100,50), with the mouse now at (14,8) in control coordinates, the new location is
            ' (104,53).
            ctrl.Location = New Point(ctrl.Location.X + e.X - startX, ctrl.Location.Y + e.Y - startY)
            ' Repaints the panel right away so the control follows the mouse without lagging
            ' trails.
            pl.Update()
        End If
    End Sub
    Private Sub endDrag(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clearing the flag stops whileDragging from moving the control on later mouse movement
        ' that has no button held.
        dragging = False
        Dim ctrl As Control = DirectCast(sender, Control)
        If TypeOf ctrl Is Label Then
            Dim lbl As Label = DirectCast(sender, Label)
            lbl.BorderStyle = BorderStyle.None
        End If
    End Sub


    Private Sub tv_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterCheck

        ' Only level-1 nodes act; their parent's Name selects the section. The node's Name must
        ' equal a control name or a column name for anything to change.
        If e.Node.Level = 1 Then
            If e.Node.Parent.Name = "Header" Then
                For Each Ctrl As Control In pl.Controls
                    If Ctrl.TabIndex = 0 OrElse TypeOf Ctrl Is PictureBox Then
                        If TypeOf Ctrl Is Label OrElse TypeOf Ctrl Is PictureBox Then
                            If Ctrl.Name = e.Node.Name Then Ctrl.Visible = e.Node.Checked
                        End If
                    End If
                Next
            End If
            If e.Node.Parent.Name = "Detail" Then
                ' Detail items map to grid columns by name rather than to panel controls.
                dgv.Columns(e.Node.Name).Visible = e.Node.Checked
            End If
            If e.Node.Parent.Name = "Summation" Then
                For Each Ctrl As Control In pl.Controls
                    If Ctrl.TabIndex = 3 Then
                        If TypeOf Ctrl Is Label Then
                            If Ctrl.Name = e.Node.Name Then Ctrl.Visible = e.Node.Checked
                        End If
                    End If
                Next
            End If
            If e.Node.Parent.Name = "Footer" Then
                For Each Ctrl As Control In pl.Controls
                    ' A picture box passes the filter here and also under Header, so either
                    ' section's node with its name toggles it.
                    If Ctrl.TabIndex = 4 OrElse TypeOf Ctrl Is PictureBox Then
                        If TypeOf Ctrl Is Label OrElse TypeOf Ctrl Is PictureBox Then
                            If Ctrl.Name = e.Node.Name Then Ctrl.Visible = e.Node.Checked
                        End If
                    End If
                Next
            End If
        End If
    End Sub
End Class
