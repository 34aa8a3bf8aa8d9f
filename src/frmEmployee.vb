''' <summary>
''' Adds or edits one row of tblEmployeeMaster, where each salesman has a code, a name, a
''' designation and an active flag. A caller sets the mode with LoadWindow before the form loads.
''' Load then clears the inputs and, in edit mode, fills them from the row whose EmpID equals RefId.
''' Saving checks permission and code uniqueness, requires a code and a name, then builds an UPDATE
''' or an INSERT by concatenation with single quotes doubled. After a save, edit mode closes the
''' form and add mode clears it for the next salesman.
''' </summary>
Public Class frmEmployee
    ''' <summary>
    ''' One connection helper serves every query this form runs.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    Dim EditMode As Boolean
    Dim tp As Boolean
    Dim RefId As Integer
    Dim objItem As Object = Nothing
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim str As String
            Dim Flg As Boolean
            If EditMode Then
                ' Edits and additions pass different levels to CheckPermission; a refusal exits
                ' before any query runs.
                If CheckPermission("SalesMan", 2, True) = False Then Exit Sub
                ' Excluding the row's own EmpID lets an edit keep its current code; e.g. saving
                ' row 7 with a code held only by row 7 passes.
                If obj.isExist("SELECT [EmpCode] FROM [tblEmployeeMaster] WHERE [EmpCode] ='" & Replace(txtEmpCode.Text, "'", "''") & "' AND [EmpID] <> " & RefId) = True Then
                    MsgBox("Salesman Code already Exist")
                    Exit Sub
                End If
            Else
                If CheckPermission("SalesMan", 1, True) = False Then Exit Sub


                ' A new record is checked for a taken code; an edit checks the other records. Doubling quotes keeps the literal
                ' intact, e.g. O'NEIL becomes 'O''NEIL'.
                If obj.isExist("SELECT [EmpCode] FROM [tblEmployeeMaster] WHERE [EmpCode] ='" & Replace(txtEmpCode.Text, "'", "''") & "'") = True Then
                    MsgBox("Salesman Code already Exist")
                    Exit Sub
                End If
            End If

            ' These blank checks run after the duplicate query, so an empty code is first looked
            ' up as '' before it is rejected here.
            If txtEmpCode.Text = "" Then
                MsgBox("Please Enter Salesman Code", MsgBoxStyle.Information)
                Exit Sub
            End If
            If txtEmpName.Text = "" Then
                MsgBox("Please Enter Salesman Name", MsgBoxStyle.Information)
                Exit Sub
            End If

            If EditMode Then
                ' Concatenating chkActive.Checked writes the text True or False into Active.
                str = "UPDATE [tblEmployeeMaster]" & _
                      "SET [EmpCode] = '" & Replace(txtEmpCode.Text, "'", "''") & "'," & _
                      "[EmpName] = '" & Replace(txtEmpName.Text, "'", "''") & "'," & _
                      "[Designation] = '" & Replace(cboDesignation.Text, "'", "''") & "'," & _
                      "[Active]='" & chkActive.Checked & "'" & _
                      " WHERE [EmpID] = " & RefId
            Else
                ' The value from GetMaxID becomes the new EmpID, so the insert supplies the key
                ' itself.
                Dim nId As Integer = obj.GetMaxID("[EmpID]", "[tblEmployeeMaster]")
                ' Only the code, name, designation and active flag come from the form; gender is
                ' fixed to MALE, the three money columns to 0.00 and the other columns to empty
                ' text.
                str = "INSERT INTO [tblEmployeeMaster]" & _
                                        "([EmpID]," & _
                                        "[EmpCode]," & _
                                        "[EmpName]," & _
                                        "[Gender]," & _
                                        "[Address]," & _
                                        "[PhoneNo]," & _
                                        "[MobileNo]," & _
                                        "[EmailId]," & _
                                        "[Designation]," & _
                                        "[Description]," & _
                                        "[Salary]," & _
                                        "[CommissionPer]," & _
                                        "[Target]," & _
                                        "[Active])" & _
                                  "VALUES (" & _
                                         nId & "," & _
                                        "'" & Replace(txtEmpCode.Text, "'", "''") & "'," & _
                                        "'" & Replace(txtEmpName.Text, "'", "''") & "'," & _
                                        "'MALE'," & _
                                        "''," & _
                                        "''," & _
                                        "''," & _
                                        "''," & _
                                        "'" & Replace(cboDesignation.Text, "'", "''") & "'," & _
                                        "''," & _
                                        "'0.00'," & _
                                        "'0.00'," & _
                                        "'0.00'," & _
                                        "'" & chkActive.Checked & "')"
            End If
            ' A return of 0 sets Flg, which skips the close or reset below; any other return leads
            ' to the close or reset.
            If obj.ExecuteQuery(str) = 0 Then
                Flg = True
            End If
            If Not Flg Then
                If EditMode Then
                    Close()
                Else
                    ' Add mode stays open and clears only the code and the name, so the
                    ' designation and the active flag carry over to the next entry.
                    NewEntry()
                End If

            End If
        Catch ex As Exception
            ' Any failure, including a database error, only shows its message, and the form keeps
            ' its current input.
            MsgBox(ex.Message)
        End Try
    End Sub
    Sub NewEntry()
        txtEmpCode.Text = ""
        txtEmpName.Text = ""
        txtEmpCode.Focus()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmEmployee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 runs the same save path as the button; Escape closes without saving.
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub frmEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillItemData(txtEmpCode, "SELECT [EmpCode] FROM [tblEmployeeMaster]", True)
        ' The designation list needs at least one item, or setting index 0 throws.
        cboDesignation.SelectedIndex = 0
        NewEntry()
        If EditMode = True Then
            ' RefId from LoadWindow selects the row; if no row matches, the fields cleared by
            ' NewEntry stay empty, and if several match, the last one's values remain.
            Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [EmpCode],[EmpName],[Designation],[Active] FROM [tblEmployeeMaster] WHERE [EmpId]=" & RefId)
            For Each po In ds.Tables(0).Rows
                txtEmpCode.Text = po("EmpCode").ToString
                txtEmpName.Text = po("EmpName").ToString
                cboDesignation.Text = po("Designation").ToString
                Try
                    ' CBool accepts the text True or False; any other stored text throws here and
                    ' is swallowed, leaving the box unchanged.
                    chkActive.Checked = CBool(po("Active").ToString)
                Catch ex As Exception

                End Try
            Next
        End If
    End Sub
    Private Sub frmEmployee_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres the form on frmMain with fixed offsets; e.g. a main form 1000 wide and this form
        ' 400 wide give Left = 500 - 200 - 7 = 293.
        Me.Left = ((frmMain.Size.Width / 2) - (Me.Size.Width / 2)) - 7
        Me.Top = ((frmMain.Size.Height / 2) - (Me.Size.Height / 2)) - 42
    End Sub

    Private Sub txtEmpName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmpName.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtEmpCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpName.GotFocus
        ' When the name box gains focus while empty, it takes the code as a starting name.
        If txtEmpName.Text = "" Then txtEmpName.Text = txtEmpCode.Text
    End Sub

    Private Sub txtEmpCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmpCode.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboGender_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        SetFocus(e)
    End Sub

    Private Sub txtDescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        SetFocus(e)
    End Sub

    Private Sub txtDesignation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        SetFocus(e)
    End Sub

    Private Sub txtEmailId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        SetFocus(e)
    End Sub

    Private Sub txtPhoneNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        SetFocus(e)
    End Sub
    ''' <summary>
    ''' Must run before the form loads, because Load reads EditMode and RefId; tp and objItem are
    ''' only stored here.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objItem As Object = Nothing)
        EditMode = _EditMode
        tp = _tp
        RefId = _RefId
        objItem = _objItem
    End Sub

    Private Sub cboDesignation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDesignation.KeyDown
        SetFocus(e)
    End Sub
End Class
