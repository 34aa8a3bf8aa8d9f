''' <summary>
''' Form for adding one cost center row to tblCostCenter or editing an existing one. The caller
''' picks the mode through LoadWindow before showing the form, because Load and Save both read
''' EditMode and RefId. Load fills the name box's autocomplete list with every stored name and, in
''' edit mode, prefills both text boxes. Save checks permission for the mode and, when adding,
''' rejects a name that already exists. It then requires a name and builds an UPDATE or INSERT
''' string from the text boxes. F2 runs Save and Escape closes the form.
''' </summary>
Public Class frmCostCenter

    'Data 
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' EditMode and RefId are set by LoadWindow; an insert also overwrites RefId with the new row's
    ''' id.
    ''' </summary>
    Dim EditMode As Boolean
    Dim RefId As Integer

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        
        Dim SQL As String
        Dim Success As Boolean

        Try

            If EditMode = True Then
                If CheckPermission("CostCenter", DBOperation.Modify, True) = False Then Exit Sub
            Else
                If CheckPermission("CostCenter", DBOperation.Add, True) = False Then Exit Sub

                ' The uniqueness check runs only when adding, and it comes before the empty-name
                ' check below. Doubling single quotes keeps a typed quote inside the SQL literal,
                ' so O'Neil is sent as O''Neil.
                If obj.isExist("SELECT [CostCenter] FROM [tblCostCenter] WHERE [CostCenter] ='" & txtCostCenter.Text.Replace("'", "''") & "'") Then
                    MsgBox("CostCenter already Exist")
                    Exit Sub
                End If
            End If

            'Validation

            If txtCostCenter.Text = "" Then
                MsgBox("You please enter CostCenter", 64)
                txtCostCenter.Focus()
                Exit Sub
            End If

            If EditMode = True Then
                SQL = "UPDATE [tblCostCenter] SET [CostCenter] ='" & txtCostCenter.Text.Replace("'", "''") & "',[Description] = '" & txtDescription.Text.Replace("'", "''") & "' WHERE [CostCenterID]=" & RefId
                If obj.ExecuteQuery(SQL) = 0 Then
                    Success = True
                End If
            Else
                RefId = obj.GetMaxID("[CostCenterID]", "[tblCostCenter]")
                ' The new id comes from GetMaxID on CostCenterID rather than from the database,
                ' and Active is written as the string 'True'.
                SQL = "INSERT INTO [tblCostCenter] ([CostCenterID],[CostCenter],[Description],[Active]) VALUES(" & RefId & ",'" & txtCostCenter.Text.Replace("'", "''") & "','" & txtDescription.Text.Replace("'", "''") & "','True')"
                If obj.ExecuteQuery(SQL) = 0 Then
                    Success = True
                End If
            End If

            If Success = False Then
                If EditMode = True Then
                    Me.Close()
                Else
                    txtCostCenter.Text = ""
                    txtDescription.Text = ""
                    txtCostCenter.Focus()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmCostCenter_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtCostCenter.Focus()
    End Sub

    Private Sub frmCostCenter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' F2 calls the save handler directly, passing the key event args as its EventArgs.
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub


    Private Sub frmCostCenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ds As DataSet , row As DataRow

        Try
            ds = obj.ExcuteSelectQuery("SELECT [CostCenter] FROM [tblCostCenter]")
            For Each row In ds.Tables(0).Rows
                txtCostCenter.AutoCompleteCustomSource.Add(row.Item("CostCenter").ToString)
            Next

            If EditMode = True Then
                ds = obj.ExcuteSelectQuery("SELECT [CostCenter],[Description] FROM [tblCostCenter] WHERE [CostCenterID]=" & RefId)
                ' If no row matches RefId, both boxes stay empty; if several match, the last row's
                ' values remain.
                For Each row In ds.Tables(0).Rows
                    txtCostCenter.Text = row.Item("CostCenter").ToString
                    txtDescription.Text = row.Item("Description").ToString
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmCostCenter_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Centres the form on frmMain with fixed offsets. For example, a 1000-wide frmMain and a
        ' 400-wide form give Left = 500 - 200 - 7 = 293, and heights 800 and 300 give Top = 400 -
        ' 150 - 100 = 150.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 100

    End Sub

    Private Sub txtCostCenter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCostCenter.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDescription.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' This must run before the form loads, because Load uses these values to decide whether to
    ''' prefill. _RefId defaults to 0 for adding.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0)
        EditMode = _EditMode
        RefId = _RefId
    End Sub

End Class
