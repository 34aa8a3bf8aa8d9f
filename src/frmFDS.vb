''' <summary>
''' A small form that creates or edits one food delivery service (FDS) entry in tblFDS. LoadWindow
''' must run before Show, because Load reads EditMode and RefId. Load fills the name box's
''' autocomplete with every stored FDS name and, in edit mode, fills the fields from the row with
''' RefId. Save checks permission, then rejects a duplicate name (create only) or an empty name. On
''' edit it renames the FDS in tblSales and tblOrder before updating tblFDS. F2 saves and Escape
''' closes.
''' </summary>
Public Class frmFDS
    Dim obj As New clsdbConnect("")
    Private EditMode As Boolean
    Private tp As Boolean
    Private RefId As Integer
    Private objItem As Object = Nothing
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim Sql As String
        Dim Flag As Boolean
        Try
            If EditMode Then
                If CheckPermission("FDS", PermissionAction.Edit, True) = False Then Exit Sub
            Else
                If CheckPermission("FDS", PermissionAction.Create, True) = False Then Exit Sub
                ' The duplicate check runs only on create, so an edit that keeps its name is not
                ' refused. It runs before the empty-name check.
                If obj.isExist("SELECT [FDS] FROM [tblFDS] WHERE [FDS] ='" & txtFDS.Text.Replace("'", "''") & "'") Then
                    MsgBox("FDS already Exist")
                    Exit Sub
                End If
            End If

            If txtFDS.Text = "" Then
                MsgBox("You please enter FDS", MsgBoxStyle.Information)
                txtFDS.Focus()
                Exit Sub
            End If

            If EditMode Then
                ' Sales and orders keep the FDS name, so a rename is repeated there first.
                obj.ExecuteQuery("UPDATE [tblSales] SET [FDS]='" & txtFDS.Text.Replace("'", "''") & "' WHERE [FDS]=(SELECT [FDS] FROM [tblFDS] WHERE [FdsId]=" & RefId & ")")
                obj.ExecuteQuery("UPDATE [tblOrder] SET [FDS]='" & txtFDS.Text.Replace("'", "''") & "' WHERE [FDS]=(SELECT [FDS] FROM [tblFDS] WHERE [FdsId]=" & RefId & ")")
                ' Active is stored as the text of Checked, "True" or "False". The POS screen
                ' filters on this with [Active]='True'.
                Sql = "UPDATE [tblFDS] SET [FDS] ='" & txtFDS.Text.Replace("'", "''") & "',[Description] = '" & txtDescription.Text.Replace("'", "''") & "',[Active]='" & chkActive.Checked & "' WHERE [FdsId]=" & RefId
            Else
                ' The new id from GetMaxID is kept in RefId and written into the insert.
                RefId = obj.GetMaxID("[FdsId]", "[tblFDS]")
                Sql = "INSERT INTO [tblFDS] ([FdsId],[FDS],[Description],[Active]) VALUES(" & RefId & ",'" & txtFDS.Text.Replace("'", "''") & "','" & txtDescription.Text.Replace("'", "''") & "','" & chkActive.Checked & "')"
            End If
            ' A result of 0 from ExecuteQuery sets Flag and leaves the form as it is. Any other
            ' result closes the form in edit mode, or clears the fields for the next entry in
            ' create mode.
            If obj.ExecuteQuery(Sql) = 0 Then Flag = True

            If Flag = False Then
                If EditMode Then
                    Me.Close()
                Else
                    txtFDS.Text = ""
                    txtDescription.Text = ""
                    txtFDS.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub frmFDS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtFDS.Focus()
    End Sub
    Private Sub frmFDS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 calls the save handler directly, so the same permission and name checks apply.
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub frmFDS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Casing is switched to Normal only when GUpperCasing is False; otherwise the box's
            ' existing casing stays.
            If GUpperCasing = False Then txtFDS.CharacterCasing = CharacterCasing.Normal
            Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [FDS] FROM [tblFDS]")
            For Each dr As DataRow In ds.Tables(0).Rows
                txtFDS.AutoCompleteCustomSource.Add(dr("FDS").ToString)
            Next
            If EditMode Then
                ds = obj.ExcuteSelectQuery("SELECT [FDS],[Description],[Active] FROM [tblFDS] WHERE [FdsId]=" & RefId)
                For Each dr As DataRow In ds.Tables(0).Rows
                    txtFDS.Text = dr("FDS").ToString
                    txtDescription.Text = dr("Description").ToString
                    ' CBool turns the stored "True"/"False" text back into the check state.
                    chkActive.Checked = CBool(dr("Active"))
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmFDS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The form is centred on frmMain and then shifted left 7 and up 100. For example, with
        ' frmMain at 1000x700 and this form at 400x300, Left is 500 - 200 - 7 = 293 and Top is 350
        ' - 150 - 100 = 100.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 100
    End Sub
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFDS.KeyDown, txtDescription.KeyDown, chkActive.KeyDown
        SetFocus(e)
    End Sub
    ''' <summary>
    ''' Call before Show, because Load reads EditMode and RefId. tp and objItem are only stored.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objItem As Object = Nothing)
        EditMode = _EditMode
        tp = _tp
        RefId = _RefId
        objItem = _objItem
    End Sub
End Class
