''' <summary>
''' Adds or renames account groups in tblAccountGroup through the shared clsdbConnect object.
''' LoadWindow sets the mode, record id and tp flag, and it must run before the form loads, because
''' Load reads them to fill the autocomplete list and, in edit mode, the stored values. Saving
''' checks permission and input, then runs an INSERT or an UPDATE. After a successful write, tp adds
''' the group to frmLedger's account group list and closes the form, edit mode also closes it, and
''' otherwise the form is cleared for another entry.
''' </summary>
Public Class frmAccountGroup
    Dim obj As New clsdbConnect("")
    Dim EditMode As Boolean
    Dim tp As Boolean
    Dim RefId As Integer
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Editing and adding are checked against different permission levels of the same
        ' AccountGroup area, and a failed check ends the save with nothing written.
        If EditMode Then
            If CheckPermission("AccountGroup", 2, True) = False Then Exit Sub
        Else
            If CheckPermission("AccountGroup", 1, True) = False Then Exit Sub
        End If

        Dim bgroup As String
        bgroup = cboBaseGroup.Text
        Try
            If txtAccountGroup.Text = "" Then
                MsgBox("You Must Enter Account Group", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' The duplicate-name check runs only when adding, so an edit can keep its own name.
            ' Quotes are doubled so that a name like O'Neil is matched as text.
            If EditMode = False AndAlso obj.isExist("SELECT [AccountGroup] FROM [tblAccountGroup] WHERE [AccountGroup] ='" & txtAccountGroup.Text.Replace("'", "''") & "'") = True Then
                MsgBox("Account Group already Exist")
                Exit Sub
            End If
            Dim query As String
            If EditMode = True Then
                query = "UPDATE [tblAccountGroup] SET [AccountGroup] ='" & txtAccountGroup.Text.Replace("'", "''") & "',[BaseGroup] ='" & bgroup.Replace("'", "''") & "' WHERE [AccountGroupID]=" & RefId
            Else
                Dim ID As Integer
                ' New ids come from the value GetMaxID returns, with a floor of 101: a result of
                ' 42 becomes 101, while 150 is kept as it is.
                ID = obj.GetMaxID("AccountGroupID", "tblAccountGroup")
                If ID <= 100 Then
                    ID = 101
                End If
                query = "INSERT INTO [tblAccountGroup] ([AccountGroupID],[AccountGroup],[BaseGroup],[Active]) VALUES(" & ID & ",'" & txtAccountGroup.Text.Replace("'", "''") & "','" & bgroup.Replace("'", "''") & "','True')"
            End If

            Dim num As Integer
            num = obj.ExecuteQuery(query)
            ' ExecuteQuery's count is used as a Boolean, so any nonzero count means success and
            ' zero skips the follow-up steps.
            If num Then
                If tp = True Then
                    Dim x As Integer
                    ' The id is read back by the name that was just written, then added with that
                    ' name to frmLedger's account group combo.
                    x = obj.GetID("SELECT [AccountGroupID] FROM [tblAccountGroup] WHERE [AccountGroup]='" & txtAccountGroup.Text.Replace("'", "''") & "'")
                    mdlMain.AddItemData(frmLedger.cboAccountGroup, x, txtAccountGroup.Text)
                    Me.Close()
                End If
                If EditMode = True Then
                    Me.Close()
                End If
                ' When adding without tp, the form stays open with an empty name, ready for the
                ' next group.
                txtAccountGroup.Text = ""
                cboBaseGroup.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmAccountGroup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cboBaseGroup.Focus()
    End Sub

    Private Sub frmAccountGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmAccountGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboBaseGroup.SelectedIndex = 0
        Dim Query As String
        Query = "SELECT [AccountGroup] FROM [tblAccountGroup]"
        Dim ds As DataSet
        ds = obj.ExcuteSelectQuery(Query)
        Dim dr As DataRow
        ' Every existing group name is added to the text box's autocomplete list.
        For Each dr In ds.Tables(0).Rows
            txtAccountGroup.AutoCompleteCustomSource.Add(dr.Item("AccountGroup").ToString)
        Next

        If EditMode Then
            Query = "SELECT [AccountGroup],[BaseGroup] FROM [tblAccountGroup] WHERE [AccountGroupID]=" & RefId
            ds = obj.ExcuteSelectQuery(Query)
            ' The query matches a single id; if several rows came back, the last one would fill
            ' the fields.
            For Each dr In ds.Tables(0).Rows
                txtAccountGroup.Text = dr.Item("AccountGroup").ToString
                cboBaseGroup.Text = dr.Item("BaseGroup").ToString
            Next
        End If

    End Sub

    Private Sub frmAccountGroup_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres the form using frmMain's size plus fixed offsets: with frmMain 1000 wide and
        ' this form 400 wide, Left = 500 - 200 - 7 = 293.
        Me.Left = ((frmMain.Size.Width) / 2) - (Me.Size.Width / 2) - 7
        Me.Top = ((frmMain.Size.Height) / 2) - (Me.Size.Height) / 2 - 70
    End Sub

    Private Sub cboBaseGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBaseGroup.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtAccountGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAccountGroup.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Stores the state that Load and btnSave_Click read later, so call it before the form is
    ''' shown. RefId defaults to 0 and is used only in edit mode.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False)
        EditMode = _EditMode
        tp = _tp
        RefId = _RefId


    End Sub
End Class
