''' <summary>
''' Adds or edits one manufacturer row in tblMnf through the clsdbConnect object. LoadWindow sets
''' the mode, the record ID and an optional calling form before the form loads. Load then fills the
''' name box's autocomplete list from every stored name and, in edit mode, fills both boxes from the
''' record. Save, by button or F2, checks permission and duplicate names and then updates or
''' inserts. When a caller was given, the new name is pushed into that caller's cboMnf and this form
''' closes.
''' </summary>
Public Class frmManufacturer
#Region "Variables"
    ''' <summary>
    ''' Until LoadWindow runs, these stay at their defaults: add mode, RefId 0 and no calling form.
    ''' </summary>
    Dim obj As New clsdbConnect(""), EditMode As Boolean, tp As Boolean, RefId As Integer, objItem = Nothing
#End Region
#Region "Activated"
    Private Sub frmManufacturer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtMnf.Focus()
    End Sub
#End Region
#Region "Key Down"
    Private Sub frmManufacturer_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' The KeyEventArgs is passed on as the click's EventArgs, so F2 saves exactly as the
        ' button does.
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Close()
    End Sub
#End Region
#Region "Load"
    Private Sub frmManufacturer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ds = obj.ExcuteSelectQuery("SELECT [Mnf] FROM [tblMnf]")
            For Each row As DataRow In ds.Tables(0).Rows
                txtMnf.AutoCompleteCustomSource.Add(row.Item("Mnf").ToString())
            Next
            If EditMode Then
                ' RefId is an Integer, so only a number is concatenated into this query.
                ds = obj.ExcuteSelectQuery("SELECT [Mnf],[Description] FROM [tblMnf] WHERE [MnfID]=" & RefId)
                ' If no row matches RefId, both boxes keep whatever text they already had.
                For Each row As DataRow In ds.Tables(0).Rows
                    txtMnf.Text = row.Item("Mnf").ToString()
                    txtDescription.Text = row.Item("Description").ToString()
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region
#Region "Save Click"
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim QuryString As String, isCompleted As Boolean
            If EditMode Then
                If Not CheckPermission("Manufacturer", 2, True) Then Exit Sub
                ' Excluding the record's own MnfID lets an unchanged or recased name be saved
                ' without colliding with itself.
                If obj.isExist("SELECT [Mnf] FROM [tblMnf] WHERE [Mnf] ='" & txtMnf.Text.Replace("'", "''") & "' AND [MnfID]<>" & RefId) Then
                    MsgBox("Manufacturer already Exist")
                    Exit Sub
                End If
            Else
                If Not CheckPermission("Manufacturer", 1, True) Then Exit Sub
                ' Adds are checked for a duplicate name; edits skip their own record. Quotes are
                ' doubled so the name stays one SQL literal.
                If obj.isExist("SELECT [Mnf] FROM [tblMnf] WHERE [Mnf] ='" & txtMnf.Text.Replace("'", "''") & "'") Then
                    MsgBox("Manufacturer already Exist")
                    Exit Sub
                End If
            End If
            ' This empty-name check comes after the duplicate check, so an empty name is first
            ' looked up as a duplicate.
            If txtMnf.Text = "" Then MsgBox("You please enter Manufacturer", MsgBoxStyle.Information) : Exit Sub
            If EditMode Then
                QuryString = "UPDATE [tblMnf] SET [Mnf] = '" & txtMnf.Text.Replace("'", "''") & "',[Description] = '" & txtDescription.Text.Replace("'", "''") & "' WHERE [MnfID]=" & RefId
                If obj.ExecuteQuery(QuryString) = 0 Then isCompleted = True
                ' Item rows hold their own copy of the name, so they are rewritten here whatever
                ' the first update returned.
                QuryString = "UPDATE [tblItemMaster] SET [Mnf] ='" & txtMnf.Text.Replace("'", "''") & "' WHERE [MnfID] =" & RefId
                obj.ExecuteQuery(QuryString)
            Else
                ' The new ID is taken from GetMaxID and written explicitly into MnfId by the
                ' insert.
                Dim ID As Integer = obj.GetMaxID("[MnfId]", "[tblMnf]")
                QuryString = "INSERT INTO [tblMnf]([MnfId],[Mnf],[Description],[Active]) VALUES(" & ID & ",'" & txtMnf.Text.Replace("'", "''") & "','" & txtDescription.Text.Replace("'", "''") & "','True')"
                If obj.ExecuteQuery(QuryString) = 0 Then isCompleted = True
            End If
            ' The follow-up steps run only when ExecuteQuery returned a nonzero value.
            If Not isCompleted Then
                If tp Then
                    ' objItem is late-bound and must expose cboMnf. The ID is found by name, which
                    ' is unique only because adds and edits reject duplicates.
                    If objItem.IsDisposed = False Then
                        Dim MnfId As Integer = obj.GetID("SELECT [MnfID] FROM [tblMnf] WHERE [Mnf]='" & txtMnf.Text.Replace("'", "''") & "'")
                        AddItemData(objItem.cboMnf, MnfId, txtMnf.Text)
                    End If
                    ' A form opened on behalf of a caller closes after one save, whether or not
                    ' the caller still exists.
                    Close()
                End If
                If EditMode Then Close()
                ' In add mode with no caller, the form stays open and clears itself for the next
                ' entry.
                txtMnf.Text = ""
                txtDescription.Text = ""
                txtMnf.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region
#Region "Close Click"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub
#End Region
#Region "Resize"
    Private Sub frmManufacturer_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Centres this form on frmMain with a 7-pixel shift left, e.g. frmMain 1000 wide and form
        ' 400 wide gives Left = 500 - 200 - 7 = 293.
        Left = frmMain.Size.Width / 2 - Size.Width / 2 - 7
        Top = frmMain.Size.Height / 2 - Size.Height / 2
    End Sub
#End Region
#Region "key Down"
    Private Sub txtMnf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMnf.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDescription.KeyDown
        SetFocus(e)
    End Sub
#End Region
#Region "Load Window "
    Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objItem As Object = Nothing)
        EditMode = _EditMode : tp = _tp : RefId = _RefId : objItem = _objItem
    End Sub
#End Region
End Class
