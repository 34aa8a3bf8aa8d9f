''' <summary>
''' Adds or edits one row of [tblUser]. LoadWindow sets the mode and user id, which frmUser_Load
''' then reads to fill the group list and, in edit mode, the fields from that user's row.
''' btnSave_Click, reached by the Save button or F2, checks permission and input, builds an INSERT
''' or UPDATE string and runs it through the shared obj connection. In edit mode a successful save
''' closes the form; after an add the form stays open for the next user.
''' </summary>
Public Class frmUser
    Dim obj As New clsdbConnect("")
    Dim EditMode As Boolean
    Dim RefId As Integer
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Try
            ' Only a UserGroupId of 1 may save; any other value stops here before the input is
            ' checked.
            If UserGroupId <> 1 Then
                MsgBox("You don't have Permission to do this")
                Exit Sub
            End If

            If txtUserName.Text = "" Then
                MsgBox("You should enter User Name")
                Exit Sub
            End If
            If txtPassword.Text = "" Then
                MsgBox("You should enter Password")
                Exit Sub
            End If
            ' The confirmation box must match exactly, so a blank confirmation blocks a non-empty
            ' password.
            If txtPassword.Text <> txtConPassword.Text Then
                MsgBox("Check your Password")
                Exit Sub
            End If

            Dim strSQL As String = ""
            If EditMode = True Then
                ' UserName is left out of the UPDATE, which is why Load disables that box in edit
                ' mode. Doubling single quotes keeps a name like O'Neil inside its SQL literal,
                ' and Checked is written as the text True or False.
                strSQL = "UPDATE [tblUser] SET " & _
                         "[UserGroupId] = " & DirectCast(cboGroup.SelectedItem, ValueDescriptionPair).Value & "," & _
                         "[DisplayName] ='" & Replace(txtDisplayName.Text, "'", "''") & "'," & _
                         "[Password]='" & Replace(txtPassword.Text, "'", "''") & "'," & _
                         "[Active] ='" & chkStatus.Checked & "' " & _
                         "WHERE [UserId] = " & RefId
            Else
                ' The new UserId comes from GetMaxID over [UserId] in [tblUser], read before the
                ' INSERT string is built.
                Dim intUsId As Integer = obj.GetMaxID("[UserId]", "[tblUser]")
                strSQL = "INSERT INTO [tblUser]" & _
                         "([UserID],[DisplayName],[UserName],[Password],[UserGroupID],[Active]) " & _
                         "VALUES (" & _
                         intUsId & "," & _
                         "'" & Replace(txtDisplayName.Text, "'", "''") & "'," & _
                         "'" & Replace(txtUserName.Text, "'", "''") & "'," & _
                         "'" & Replace(txtPassword.Text, "'", "''") & "'," & _
                         DirectCast(cboGroup.SelectedItem, ValueDescriptionPair).Value & "," & _
                         "'" & chkStatus.Checked & "'" & _
                         ")"
            End If

            ' When ExecuteQuery returns False, nothing on the form changes. After an insert the
            ' text boxes clear for the next user, while the group and status stay as chosen.
            If obj.ExecuteQuery(strSQL) Then
                If EditMode = True Then
                    Me.Close()
                Else
                    txtDisplayName.Text = ""
                    txtUserName.Text = ""
                    txtPassword.Text = ""
                    txtConPassword.Text = ""
                    txtDisplayName.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub frmUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub
    Private Sub frmUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillItemData(cboGroup, "SELECT [UserGroupId],[UserGroup] FROM [tblUserGroup]", True)
        If EditMode = True Then
            Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [tblUser].[DisplayName],[tblUser].[UserName],[tblUser].[Password],[tblUserGroup].[UserGroup],[tblUser].[Active] " & _
                                                      " FROM [tblUserGroup],[tblUser]" & _
                                                      " WHERE [tblUser].[UserGroupId]=[tblUserGroup].[UserGroupId] AND [tblUser].[UserId]=" & RefId)
            ' If the join finds no row, the fields stay blank; if it finds several, the last row's
            ' values are left in the fields.
            For Each drow As Object In ds.Tables(0).Rows
                txtDisplayName.Text = drow.Item("DisplayName").ToString
                txtUserName.Text = drow.Item("UserName").ToString
                cboGroup.Text = drow.Item("UserGroup").ToString
                txtPassword.Text = drow.Item("Password").ToString
                txtConPassword.Text = drow.Item("Password").ToString
                chkStatus.Checked = drow.Item("Active").ToString
            Next
            txtUserName.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Must be called before the form loads, since Load reads EditMode and RefId; RefId defaults to
    ''' 0 when adding a user.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0)

        EditMode = _EditMode
        RefId = _RefId

    End Sub
    Private Sub frmUser_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        ' Centres on frmMain with fixed offsets: with frmMain 1000 wide and this form 400 wide,
        ' Left = 500 - 200 - 7 = 293.
        Left = (frmMain.Size.Width / 2) - (Size.Width / 2) - 7
        Top = (frmMain.Size.Height / 2) - (Size.Height / 2) - 100
    End Sub
    Private Sub SF_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtUserName.KeyDown, txtPassword.KeyDown, txtConPassword.KeyDown, txtDisplayName.KeyDown, cboGroup.KeyDown, chkStatus.KeyDown
        mdlMain.SetFocus(e)
    End Sub
End Class
