''' <summary>
''' Adds a new area to tblArea or edits an existing one, and can also feed a newly saved area back
''' into another form's area combo box. LoadWindow must run before the form loads, because the Load
''' handler reads EditMode and RefId to decide whether to fill the text boxes from the stored row.
''' Save checks permission first, then (for new entries only) looks for a duplicate name, then
''' rejects a blank name. It then builds an UPDATE or INSERT statement with single quotes doubled
''' and sends it through the shared obj helper. After a save, the form closes when tp is set or in
''' edit mode; in add mode it clears the fields for the next entry instead.
''' </summary>
Public Class frmArea
    Dim obj As New clsdbConnect("")
    Dim EditMode As Boolean
    Dim tp As Boolean
    Dim RefId As Integer
    ''' <summary>
    ''' Late-bound caller form; the code reads its IsDisposed and cboArea members, so whatever is
    ''' passed must expose both.
    ''' </summary>
    Dim objItem = Nothing
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            Dim Sql As String
            Dim Flag As Boolean

            If EditMode Then
                If CheckPermission("Area", 2, True) = False Then Exit Sub
            Else
                If CheckPermission("Area", 1, True) = False Then Exit Sub
                ' Only new entries are checked for a duplicate name; edits skip this query
                ' entirely.
                If obj.isExist("SELECT [Area] FROM [tblArea] WHERE [Area] ='" & Replace(txtArea.Text, "'", "''") & "'") Then
                    MsgBox("Area already Exist")
                    Exit Sub
                End If
            End If

            ' The blank check runs after the permission and duplicate checks, so an empty name
            ' still reaches isExist in add mode.
            If txtArea.Text = "" Then
                MsgBox("You please enter Area", MsgBoxStyle.Information)
                txtArea.Focus()
                Exit Sub
            End If

            If EditMode Then
                Sql = "UPDATE [tblArea] SET [Area] ='" & Replace(txtArea.Text, "'", "''") & "',[Description] = '" & Replace(txtDescription.Text, "'", "''") & "' WHERE [AreaID]=" & RefId
            Else
                ' In add mode RefId is overwritten with the value from GetMaxID and becomes the
                ' new row's AreaID; Active is written as the text 'True'.
                RefId = obj.GetMaxID("[AreaID]", "[tblArea]")
                Sql = "INSERT INTO [tblArea] ([AreaID],[Area],[Description],[Active]) VALUES(" & RefId & ",'" & Replace(txtArea.Text, "'", "''") & "','" & Replace(txtDescription.Text, "'", "''") & "','True')"
            End If
            ' Flag is set only when ExecuteQuery returns 0, and every follow-up step below runs
            ' only when it returns anything else.
            If obj.ExecuteQuery(Sql) = 0 Then Flag = True

            If Flag = False Then
                If tp Then
                    ' If the caller form was already closed, nothing is added to its combo, but
                    ' this form still closes.
                    If objItem.IsDisposed = False Then
                        ' The ID is fetched again by name rather than taken from RefId, so the
                        ' combo receives whichever row currently carries this name.
                        Dim catcode As Integer = obj.GetID("SELECT [AreaID] FROM [tblArea] WHERE [Area]='" & Replace(txtArea.Text, "'", "''") & "'")
                        AddItemData(objItem.cboArea, catcode, txtArea.Text)
                    End If
                    Me.Close()
                    Exit Sub
                End If

                If EditMode Then
                    Me.Close()
                Else
                    txtArea.Text = ""
                    txtDescription.Text = ""
                    txtArea.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmArea_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim Ds As DataSet
            Dim Dr As DataRow

            Ds = obj.ExcuteSelectQuery("SELECT [Area] FROM [tblArea]")
            For Each Dr In Ds.Tables(0).Rows
                txtArea.AutoCompleteCustomSource.Add(Dr.Item("Area").ToString)
            Next

            If EditMode Then
                Ds = obj.ExcuteSelectQuery("SELECT [Area],[Description] FROM [tblArea] WHERE [AreaID]=" & RefId)
                For Each Dr In Ds.Tables(0).Rows
                    txtArea.Text = Dr.Item("Area").ToString
                    txtDescription.Text = Dr.Item("Description").ToString
                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmArea_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Positions the form relative to frmMain's size rather than the screen, and this runs
        ' again on every resize.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 100
    End Sub

    Private Sub frmArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F2 Then
            ' F2 goes through the same path as clicking Save, including the permission and
            ' duplicate checks.
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' With only the first argument given, the form runs without a caller combo (tp False, objItem
    ''' Nothing), and RefId 0 is used only if EditMode is True.
    ''' </summary>
    Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objItem As Object = Nothing)
        EditMode = _EditMode
        tp = _tp
        RefId = _RefId
        objItem = _objItem
    End Sub
    Private Sub txtArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtArea.KeyDown
        ' Key handling is delegated to the shared SetFocus helper, the same for both text boxes.
        SetFocus(e)
    End Sub
    Private Sub txtDescription_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDescription.KeyDown
        SetFocus(e)
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
