''' <summary>
''' Adds a new counter to tblCounter or edits an existing one through the shared clsdbConnect
''' instance, and in edit mode also copies the new name onto matching tblSales rows. LoadWindow has
''' to run before the form loads, because the Load handler reads EditMode and RefId to decide
''' whether to pre-fill the fields. Saving checks permission, duplicates and blank input, then
''' writes the row. Afterwards it closes, clears the fields for another entry, or, when opened from
''' another form, pushes the saved counter into that form's cboCategory list.
''' </summary>
Public Class frmCounter

#Region " Variable Difination "
    Dim obj As New clsdbConnect("")
    Dim EditMode As Boolean
    ''' <summary>
    ''' Set through LoadWindow when another form opens this one and should receive the saved
    ''' counter.
    ''' </summary>
    Dim tp As Boolean
    ''' <summary>
    ''' CounterID of the row being edited; in add mode it is overwritten with the GetMaxID result
    ''' just before the insert.
    ''' </summary>
    Dim RefId As Integer
    ''' <summary>
    ''' Late-bound caller form; it must expose IsDisposed and cboCategory, and is only touched when
    ''' tp is True.
    ''' </summary>
    Dim objItem As Object = Nothing
#End Region

#Region " Save mode "
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim strQuery As String
            Dim Saved As Boolean

            If EditMode = True Then
                If CheckPermission("Counter", ActionEnum.Edit, True) = False Then
                    Exit Sub
                End If
            Else
                If CheckPermission("Counter", ActionEnum.Add, True) = False Then
                    Exit Sub
                End If
                ' The duplicate check runs only when adding. Doubling single quotes keeps a name
                ' that contains an apostrophe inside the SQL literal.
                If obj.isExist("SELECT [Counter] FROM [tblCounter] WHERE [Counter] ='" & Replace(txtCounter.Text, "'", "''") & "'") Then
                    MsgBox("Counter already Exist")
                    Exit Sub
                End If
            End If

            If txtCounter.Text = "" Then
                MsgBox("You please enter Counter", MsgBoxStyle.Information)
                txtCounter.Focus()
                Exit Sub
            End If

            If EditMode = True Then
                strQuery = "UPDATE [tblCounter] SET [Counter] ='" & Replace(txtCounter.Text, "'", "''") & "',[Description] = '" & Replace(txtDescription.Text, "'", "''") & "' WHERE [CounterID]=" & RefId
                If obj.ExecuteQuery(strQuery) = ExecutionResult.Completed Then
                    Saved = True
                End If

                ' Keeps the counter name stored on sales rows in step with the renamed counter.
                ' Its result is not checked, so Saved reflects only the tblCounter update.
                strQuery = ("UPDATE [tblSales] SET [Counter] ='" & Replace(txtCounter.Text, "'", "''") & "' WHERE [CounterID] =" & RefId)
                obj.ExecuteQuery(strQuery)

            Else
                RefId = obj.GetMaxID("[CounterID]", "[tblCounter]")
                strQuery = "INSERT INTO [tblCounter] ([CounterID],[Counter],[Description],[Active]) VALUES(" & RefId & ",'" & Replace(txtCounter.Text, "'", "''") & "','" & Replace(txtDescription.Text, "'", "''") & "','True')"
                If obj.ExecuteQuery(strQuery) = ExecutionResult.Completed Then
                    Saved = True
                End If
            End If

            If Saved Then
                If tp Then
                    ' If the caller form has already been closed, no item is added, but this form
                    ' still closes.
                    If objItem.IsDisposed = False Then
                        ' The ID is looked up again by counter name rather than taken from RefId.
                        Dim mID As Integer = obj.GetID("SELECT [CounterID] FROM [tblCounter] WHERE [Counter]='" & Replace(txtCounter.Text, "'", "''") & "'")
                        AddItemData(objItem.cboCategory, mID, txtCounter.Text)
                    End If
                    Me.Close()
                Else
                    If EditMode Then
                        Me.Close()
                    Else
                        ' In add mode without a caller form, the fields are cleared so another
                        ' counter can be entered straight away.
                        txtCounter.Text = ""
                        txtDescription.Text = ""
                        txtCounter.Focus()
                    End If
                End If
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region " Closing "

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region

    Private Sub frmCategory_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtCounter.Focus()
    End Sub

#Region " Key pressed "
    Private Sub frmCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then
            ' F2 reuses the save handler, so it goes through the same permission and validation
            ' checks as the button.
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
#End Region

#Region " Edit Mode "
    Private Sub frmCounter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Every existing counter name is offered as an autocomplete suggestion while typing.
            Dim rs As DataSet = obj.ExcuteSelectQuery("SELECT [Counter] FROM [tblCounter]")
            For Each R1 As DataRow In rs.Tables(0).Rows
                txtCounter.AutoCompleteCustomSource.Add(R1("Counter").ToString())
            Next

            If EditMode Then
                ' Loops over the result rows, so if more than one row came back the last one would
                ' win.
                rs = obj.ExcuteSelectQuery("SELECT [Counter],[Description] FROM [tblCounter] WHERE [CounterID]=" & RefId)
                For Each R1 As DataRow In rs.Tables(0).Rows
                    txtCounter.Text = R1("Counter").ToString
                    txtDescription.Text = R1("Description").ToString
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region " Form "

    Private Sub frmCategory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Centres the form on frmMain's size with fixed offsets. For example, with frmMain 1000
        ' wide and this form 400 wide, Left is 500 - 200 - 7 = 293.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 100
    End Sub

#End Region

#Region " Focus "

    Private Sub txtCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCounter.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDescription.KeyDown
        SetFocus(e)
    End Sub

#End Region

    ''' <summary>
    ''' Only stores the values. It must be called before the form is shown, since frmCounter_Load
    ''' reads them.
    ''' </summary>
    Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objItem As Object = Nothing)
        EditMode = _EditMode
        tp = _tp
        RefId = _RefId
        objItem = _objItem
    End Sub
End Class
