''' <summary>
''' Adds or edits one row of tblSubcategory, which links a subcategory name to an item code, a rate
''' and an active flag. LoadWindow must set the mode and row id before the form loads, because Load
''' uses them. Load fills the name autocomplete list and the item combo and, when editing, copies
''' the stored row into the controls. Saving, by button or F2, checks permission, duplicates and
''' required fields, then runs an UPDATE, or an INSERT under a new id, through the one clsdbConnect
''' instance. When ExecuteQuery returns anything but 0, an edit closes the form and an insert clears
''' the fields for the next entry; a 0 leaves the form as it was.
''' </summary>
Public Class frmSubcategory
    Dim obj As New clsdbConnect("")
    Dim EditMode As Boolean
    Dim RefId As Integer
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim Sql As String
        Dim Updt As Boolean
        Try
            If EditMode Then
                If CheckPermission("Subcategory", PermissionAction.Edit, True) = False Then Exit Sub
            Else
                If CheckPermission("Subcategory", PermissionAction.Create, True) = False Then Exit Sub
                ' This check runs only when creating. A name counts as taken only together with
                ' the same item code. Each single quote is doubled so the typed text stays inside
                ' the SQL string literal.
                If obj.isExist("SELECT [Subcategory] FROM [tblSubcategory] WHERE [Subcategory] ='" & txtSubcategory.Text.Replace("'", "''") & "' AND [ItemCode]='" & cboItem.Text.Replace("'", "''") & "'") Then
                    MsgBox("Subcategory already Exist")
                    Exit Sub
                End If
            End If

            If txtSubcategory.Text = "" Then
                MsgBox("You please enter Subcategory", MsgBoxStyle.Information)
                txtSubcategory.Focus()
                Exit Sub
            End If
            ' A 0 from getItemID is taken to mean that the combo text names no item.
            Dim ItemId As Integer = obj.getItemID(cboItem.Text)
            If ItemId = 0 Then
                MsgBox("Please Select Any Item", MsgBoxStyle.Information)
                cboItem.Focus()
                Exit Sub
            End If

            If EditMode Then
                ' Val keeps only the leading number of the rate, so "12.5x" gives 12.5 and an
                ' empty box gives 0. Checked is written as the text True or False, which Load
                ' reads back with CBool.
                Sql = "UPDATE [tblSubcategory] SET [Subcategory] ='" & txtSubcategory.Text.Replace("'", "''") & "',[ItemID]=" & ItemId & ",[ItemCode]='" & cboItem.Text.Replace("'", "''") & "',[Rate]=" & Val(txtRate.Text) & ",[Active]='" & chkActive.Checked & "' WHERE [SubcategoryID]=" & RefId
            Else
                RefId = obj.GetMaxID("[SubcategoryID]", "[tblSubcategory]")
                Sql = "INSERT INTO [tblSubcategory] ([SubcategoryID],[Subcategory],[ItemID],[ItemCode],[Rate],[Active]) VALUES(" & RefId & ",'" & txtSubcategory.Text.Replace("'", "''") & "'," & ItemId & ",'" & cboItem.Text.Replace("'", "''") & "'," & Val(txtRate.Text) & ",'" & chkActive.Checked & "')"
            End If
            If obj.ExecuteQuery(Sql) = 0 Then Updt = True

            If Updt = False Then
                If EditMode Then
                    Me.Close()
                    Exit Sub
                End If
                ' The item and the Active box keep their values, so the next subcategory for the
                ' same item can be typed straight away.
                txtSubcategory.Text = ""
                txtRate.Text = "0.00"
                txtSubcategory.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub frmSubcategory_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtSubcategory.Focus()
    End Sub
    Private Sub frmSubcategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub frmSubcategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If GUpperCasing = False Then txtSubcategory.CharacterCasing = CharacterCasing.Normal
            Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [Subcategory] FROM [tblSubcategory]")
            For Each dr As DataRow In ds.Tables(0).Rows
                txtSubcategory.AutoCompleteCustomSource.Add(dr("Subcategory").ToString)
            Next
            FillItemData(cboItem, "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", False)
            If EditMode Then
                ' The combo is filled first so that the stored item code set below can match one
                ' of its entries.
                ds = obj.ExcuteSelectQuery("SELECT [Subcategory],[ItemCode],[Rate],[Active] FROM [tblSubcategory] WHERE [SubcategoryID]=" & RefId)
                For Each dr As DataRow In ds.Tables(0).Rows
                    txtSubcategory.Text = dr("Subcategory").ToString
                    cboItem.Text = dr("ItemCode").ToString
                    txtRate.Text = Val(dr("Rate").ToString)
                    chkActive.Checked = CBool(dr("Active"))
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmSubcategory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres the form on frmMain and raises it by 100 pixels. For example, a 1000-wide main
        ' form and a 400-wide form give Left = 500 - 200 - 7 = 293.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 100
    End Sub
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubcategory.KeyDown, cboItem.KeyDown, txtRate.KeyDown, chkActive.KeyDown
        SetFocus(e)
    End Sub
    Private Sub txtRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
        ' The key is tested as if it were added at the end of the text, wherever the caret is.
        ' "12" plus "." gives "12.", which is numeric, so the key is kept; a letter is dropped.
        If Not (IsNumeric(txtRate.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Call before Show, because Load reads EditMode and RefId.
    ''' </summary>
    Public Sub LoadWindow(ByVal EditMode As Boolean, ByVal RefId As Integer)
        Me.EditMode = EditMode
        Me.RefId = RefId
    End Sub
End Class
