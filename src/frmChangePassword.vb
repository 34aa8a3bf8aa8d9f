''' <summary>
''' Lets the signed-in user replace their password by checking the old one against tblUser for the
''' global UserID, validating the new entry and its confirmation, then writing it and updating the
''' global Password. F2 and Escape repeat Save and Close, the form recentres on frmMain whenever it
''' resizes, and the three password boxes hand key presses to mdlMain.SetFocus.
''' </summary>
Public Class frmChangePassword
    Dim obj As New clsdbConnect("")

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Try
            ' Single quotes are doubled so the typed text stays inside the SQL literal. The old
            ' password is checked first, so a blank new password is reported only after the old
            ' one matches.
            If obj.isExist("SELECT [UserID] FROM [tblUser] WHERE [UserID]=" & UserID & " AND [Password]='" & Replace(txtOldPassword.Text, "'", "''") & "'") = False Then
                MsgBox("Old Password is incorrect")
                Exit Sub
            End If
            If txtPassword.Text = "" Then
                MsgBox("You should enter Password")
                Exit Sub
            End If
            If txtPassword.Text <> txtConPassword.Text Then
                MsgBox("Check your Password")
                Exit Sub
            End If
            ' The global Password changes only when ExecuteQuery's result converts to True;
            ' otherwise the form stays open with no message.
            If obj.ExecuteQuery("UPDATE [tblUser] SET [Password]='" & Replace(txtPassword.Text, "'", "''") & "' WHERE [UserID]=" & UserID) Then
                Password = txtPassword.Text
                MsgBox("Password Changed", MsgBoxStyle.Information)
                Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub frmChangePassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then
            ' F2 takes the full Save path, including every validation.
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub frmChangePassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUserName.Text = UserName
    End Sub

    Private Sub frmChangePassword_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        ' Only frmMain's size is used, not its position. Example: widths 1000 and 400 give Left =
        ' 500 - 200 - 7 = 293.
        Left = (frmMain.Size.Width / 2) - (Size.Width / 2) - 7
        Top = (frmMain.Size.Height / 2) - (Size.Height / 2) - 100
    End Sub

    Private Sub SF_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtOldPassword.KeyDown, txtPassword.KeyDown, txtConPassword.KeyDown
        mdlMain.SetFocus(e)
    End Sub
End Class
