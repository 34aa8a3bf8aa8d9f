' Lets the user lay out controls on the panel pl by dragging them and edit a clicked label's
' caption, font, size, boldness, position and width through editor fields. On load it lists every
' installed font family in both font combo boxes and expands the tree. The drag handlers share
' dragging, startX and startY, so startDrag must run before whileDragging moves anything and
' endDrag stops it. Clicks store the sender in Ctrl.
Partial Public Class frmRollPrint
    Inherits System.Windows.Forms.Form

    Private WithEvents chkModifierAsItemExtension As CheckBox
    Private WithEvents BillAmtInArabic As Label
    Private WithEvents Note4 As Label
    Private WithEvents Note3 As Label
    Private WithEvents Note2 As Label
    Private WithEvents Note1 As Label
    Private WithEvents FDS As Label
    Private WithEvents SalesMan1 As Label
    Private WithEvents TableList1 As Label
    Private WithEvents chkDoubleHeaderHeight As CheckBox

    Private Sub frmRollPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            For Each ctl As Control In pl.Controls
                If Not (ctl.TabIndex <> 0 AndAlso ctl.TabIndex <> 4) OrElse TypeOf ctl Is PictureBox Then
                    If TypeOf ctl Is Label OrElse TypeOf ctl Is PictureBox Then
                    End If
                End If
            Next

            Ctrl_Settings()

            Dim fonts As FontFamily() = FontFamily.Families
            For Each Aryfont As FontFamily In fonts
                cboFont.Items.Add(Aryfont.Name)
                cboItemFont.Items.Add(Aryfont.Name)
            Next Aryfont
            cboFont.SelectedIndex = 0
            cboAlignment.SelectedIndex = 0
            tv.ExpandAll()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub frmRollPrint_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Centres the form in frmMain with fixed offsets; for example, a 1100-wide frmMain and a
        ' 400-wide form give (1000 / 2) - 200 - 12 = 288.
        Left = ((frmMain.Size.Width - 100) / 2) - (Size.Width / 2) - 12
        Top = (frmMain.Size.Height / 2) - (Size.Height / 2) - 45
    End Sub

    Private Sub frmRollPrint_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then Save()
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub startDrag(ByVal sender As Object, ByVal e As MouseEventArgs)
        dragging = True
        ' e.X and e.Y are relative to the control, so this records where inside it the grab
        ' happened.
        startX = e.X
        startY = e.Y
    End Sub

    Private Sub whileDragging(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim Ctrl As Control = sender

        If dragging Then
            ' Moving by the cursor's shift from the grab point keeps that point under the cursor;
            ' startX 10 and e.X 15 shift the control 5 pixels right.
            Ctrl.Location = New System.Drawing.Point(Ctrl.Location.X + e.X - startX, Ctrl.Location.Y + e.Y - startY)
            ' Repaints the panel at once so the control follows the mouse.
            pl.Update()
        End If

    End Sub

    Private Sub endDrag(ByVal sender As Object, ByVal e As EventArgs)
        dragging = False
    End Sub

    Private Sub Ctrl_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim Ctrl As Control = sender

        If TypeOf Ctrl Is Label Then
            Dim Lbl As Label = sender

            txtCaption.Text = Lbl.Text
            cboFont.Text = Lbl.Font.FontFamily.Name
            txtSize.Text = Lbl.Font.Size.ToString
            chkBold.Checked = Lbl.Font.Bold
            txtX.Text = Lbl.Location.X.ToString
            txtY.Text = Lbl.Location.Y.ToString
            txtWidth.Text = Lbl.Width.ToString

            ' Only the general control editor stays visible.
            gbLogo.Visible = False
            gbControl.Visible = True
            gbDetail.Visible = False
            gbQRCode.Visible = False
            gbBox.Visible = False

        End If

        ' Stored for every clicked control, even non-labels that leave the editor fields
        ' unchanged.
        Me.Ctrl = Ctrl

    End Sub


End Class
