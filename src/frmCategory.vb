''' <summary>
''' Dialog for adding or renaming a category in tblCategories. LoadWindow must run before the form
''' is shown, because Load reads EditMode and RefId to prefill the fields. Save checks permission,
''' rejects a duplicate name, then inserts or updates the row; a rename is also copied into
''' tblItemMaster. When tp is set, the saved category is pushed into the caller's cboCategory and
''' the form closes; otherwise a new-mode form stays open for the next entry.
''' </summary>
Public Class frmCategory
    Dim obj As New clsdbConnect("")
    Dim EditMode As Boolean
    Dim tp As Boolean
    Dim RefId As Integer
    Dim objItem = Nothing
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim Sql As String
        Dim Updt As Boolean
        Try
            If EditMode Then
                If CheckPermission("Category", Operation.EdtRec, True) = False Then Exit Sub
                ' The row being edited is excluded by CategoryID, so saving an unchanged name is
                ' not reported as a duplicate.
                If obj.isExist("SELECT [Category] FROM [tblCategories] WHERE [Category] ='" & txtCategory.Text.Replace("'", "''") & "' AND [CategoryID]<>" & RefId) = True Then
                    MsgBox("Category already Exist")
                    Exit Sub
                End If
            Else
                If CheckPermission("Category", Operation.NewRec, True) = False Then Exit Sub
                If obj.isExist("SELECT [Category] FROM [tblCategories] WHERE [Category] ='" & txtCategory.Text.Replace("'", "''") & "'") = True Then
                    MsgBox("Category already Exist")
                    Exit Sub
                End If
            End If

            ' This runs after the duplicate check, so an empty name is first matched against
            ' existing rows.
            If txtCategory.Text = "" Then
                MsgBox("You please enter Category", MsgBoxStyle.Information)
                txtCategory.Focus()
                Exit Sub
            End If

            If EditMode Then
                ' SalesItem is written as the Boolean's text ('True' or 'False'), which Load
                ' converts back when setting chkSalesItem.
                Sql = "UPDATE [tblCategories] SET [Category] ='" & txtCategory.Text.Replace("'", "''") & "',[Description] = '',[SalesItem]='" & chkSalesItem.Checked & "' WHERE [CategoryID]=" & RefId
                If obj.ExecuteQuery(Sql) = 0 Then
                    Updt = True
                End If

                'UPDATE CATEGORY TEXT ITEM MASTER
                Sql = "UPDATE [tblItemMaster] SET [Category] ='" & txtCategory.Text.Replace("'", "''") & "' WHERE [CategoryID] =" & RefId
                ' tblItemMaster keeps its own copy of the category text per CategoryID, so a
                ' rename must be repeated here; the result is not checked.
                obj.ExecuteQuery(Sql)
            Else
                ' RefId is overwritten with the value GetMaxID returns and used as the new
                ' CategoryID.
                RefId = obj.GetMaxID("[CategoryID]", "[tblCategories]")
                Sql = "INSERT INTO [tblCategories] ([CategoryID],[Category],[Description],[Printer],[SalesItem],[Active]) VALUES(" & RefId & ",'" & txtCategory.Text.Replace("'", "''") & "','','NONE','" & chkSalesItem.Checked & "','True')"

                If obj.ExecuteQuery(Sql) = 0 Then
                    Updt = True
                End If
            End If

            ' The follow-up steps run only when ExecuteQuery returned non-zero for the category
            ' statement; a 0 leaves the form as it is.
            If Updt = False Then
                If tp Then
                    ' objItem is late-bound, and the caller form may already be closed, so the
                    ' combo is only updated while it still exists. The id is looked up again by
                    ' name.
                    If objItem.IsDisposed = False Then
                        Dim _RefId As Integer = obj.GetID("SELECT [CategoryID] FROM [tblCategories] WHERE [Category]='" & txtCategory.Text.Replace("'", "''") & "'")
                        AddItemData(objItem.cboCategory, _RefId, txtCategory.Text)
                    End If
                    Me.Close()
                    Exit Sub
                End If

                If EditMode Then
                    Me.Close()
                    Exit Sub
                End If

                ' New mode with no caller form: the text is cleared so another category can be
                ' entered.
                txtCategory.Text = ""
                txtCategory.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub frmCategory_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        txtCategory.Focus()
    End Sub
    Private Sub frmCategory_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 saves and Escape closes from anywhere on the form.
        If e.KeyCode = Keys.F2 Then
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmCategory_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim objDs As DataSet
        Try
            If GUpperCasing = False Then txtCategory.CharacterCasing = CharacterCasing.Normal
            ' Every existing name becomes an autocomplete suggestion.
            objDs = obj.ExcuteSelectQuery("SELECT [Category] FROM [tblCategories]")
            For Each dr As DataRow In objDs.Tables(0).Rows
                txtCategory.AutoCompleteCustomSource.Add(dr("Category").ToString)
            Next
            If EditMode Then
                objDs = obj.ExcuteSelectQuery("SELECT [Category],[Description],[SalesItem] FROM [tblCategories] WHERE [CategoryID]=" & RefId)
                For Each dr As DataRow In objDs.Tables(0).Rows
                    txtCategory.Text = dr("Category").ToString
                    ' The stored 'True' or 'False' text is converted implicitly to Boolean.
                    chkSalesItem.Checked = dr("SalesItem").ToString
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmCategory_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Centres on frmMain, shifted 7 pixels left and 100 pixels up.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 100
    End Sub
    Private Sub txtCategory_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCategory.KeyDown
        SetFocus(e)
    End Sub
    Private Sub txtDescription_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        SetFocus(e)
    End Sub
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objItem As Object = Nothing)
        EditMode = _EditMode
        tp = _tp
        RefId = _RefId
        objItem = _objItem
    End Sub
End Class
