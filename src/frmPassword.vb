''' <summary>
''' Asks the logged-in user for the password before a maintenance job; the answer goes to the
''' caller's public Authenticate field.
''' </summary>
Public Class frmPassword
    Dim obj As New clsdbConnect("")
    Dim frm As Object

    Public Sub LoadWindow(ByVal Caller As System.Windows.Forms.Form, ByVal Mode As Integer)
        frm = Caller
        frm.Authenticate = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If obj.isExist("SELECT [UserID] FROM [tblUser] WHERE [UserID]=" & UserID & " AND [Password]='" & txtPassword.Text.Replace("'", "''") & "'") Then
            frm.Authenticate = True
        Else
            MsgBox("Invalid Password", MsgBoxStyle.Exclamation)
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
