''' <summary>
''' Shows the open company for editing; New makes another company: its row in TVRSETUP.tblCompany,
''' and its database TVR&lt;code&gt; restored from the empty template TVRTEMP.BAK with its
''' tblCompanyMaster row.
''' </summary>
Public Class frmCompany
    Dim obj As New clsdbConnect("")
    Dim EditMode As Boolean

    Private Sub frmCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each row overwrites the fields, so with several rows the last one shows; with no rows
        ' the fields keep their designer values but EditMode still becomes True.
        Dim dt As DataTable = obj.GetDataTable("SELECT [CompanyCode],[CompanyName],[Address],[TRN],[PhoneNo],[FyStartDate],[FyEndDate] FROM [tblCompanyMaster]")
        For Each dr As DataRow In dt.Rows
            txtCompanyCode.Text = dr("CompanyCode").ToString
            txtCompanyName.Text = dr("CompanyName").ToString
            txtAddress.Text = dr("Address").ToString
            txtTRN.Text = dr("TRN").ToString
            txtPhoneNo.Text = dr("PhoneNo").ToString
            dtpFyStartDate.Value = CDate(dr("FyStartDate"))
            dtpFyEndDate.Value = CDate(dr("FyEndDate"))
        Next
        txtCompanyCode.Enabled = False
        EditMode = True
    End Sub

    ''' <summary>
    ''' New clears the text boxes but leaves the date pickers as loaded, and unlocks the code so a
    ''' fresh company can be entered.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        txtCompanyCode.Text = ""
        txtCompanyName.Text = ""
        txtAddress.Text = ""
        txtTRN.Text = ""
        txtPhoneNo.Text = ""
        txtCompanyCode.Enabled = True
        EditMode = False
        txtCompanyCode.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' EditMode picks which permission is needed: Edit for the loaded company, Create after
        ' New.
        If EditMode Then
            If CheckPermission("Company", PermissionAction.Edit, True) = False Then Exit Sub
        Else
            If CheckPermission("Company", PermissionAction.Create, True) = False Then Exit Sub
        End If
        If txtCompanyCode.Text.Trim = "" Then
            MsgBox("You should enter Company Code")
            Exit Sub
        End If
        If txtCompanyName.Text.Trim = "" Then
            MsgBox("You should enter Company Name")
            Exit Sub
        End If
        Dim Code As String = txtCompanyCode.Text.Replace("'", "''")
        ' Closing brackets are doubled so the name stays inside the [..] quoting used by RESTORE
        ' and the INSERT. DBExists gets the unescaped name instead.
        Dim DBName As String = ("TVR" & txtCompanyCode.Text).Replace("]", "]]")
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim objcon As New clsServerConnect
            If EditMode Then
                ' This UPDATE has no WHERE, so it sets these values on every tblCompanyMaster row
                ' of the open database. Dates are joined as text in the current culture's format.
                obj.ExecuteQuery("UPDATE [tblCompanyMaster] SET [CompanyName]='" & txtCompanyName.Text.Replace("'", "''") & "',[Address]='" & txtAddress.Text.Replace("'", "''") & "',[TRN]='" & txtTRN.Text.Replace("'", "''") & "',[PhoneNo]='" & txtPhoneNo.Text.Replace("'", "''") & "',[FyStartDate]='" & dtpFyStartDate.Value.Date & "',[FyEndDate]='" & dtpFyEndDate.Value.Date & "'")
                ' In edit mode the code box is disabled, so Code is the loaded code and the
                ' TVRSETUP name stays in step with it.
                objcon.ExecuteQuery("UPDATE [TVRSETUP].[dbo].[tblCompany] SET [CompanyName]='" & txtCompanyName.Text.Replace("'", "''") & "' WHERE [CompanyCode]='" & Code & "'")
                Me.Cursor = Cursors.Arrow
                MsgBox("Company Updated", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Or evaluates both sides, so sys.databases is always queried. A code is refused if it
            ' is registered in TVRSETUP or if its database already exists.
            If objcon.GetDataTable("SELECT [CompanyCode] FROM [TVRSETUP].[dbo].[tblCompany] WHERE [CompanyCode]='" & Code & "'").Rows.Count > 0 Or DBExists(objcon, "TVR" & txtCompanyCode.Text) Then
                Me.Cursor = Cursors.Arrow
                MsgBox("Company Code already used try another one", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' DBName already has its brackets doubled; the quotes are doubled here because the
            ' path sits in a SQL string.
            Dim DataFileName As String = "C:\TSDATA\SQLData\" & DBName.Replace("'", "''")
            ' The template's logical files are moved to files named after the new database.
            ' Example: code 001 gives TVR001, stored as TVR001.mdf and TVR001_log.ldf in
            ' C:\TSDATA\SQLData.
            objcon.ExecuteQuery("RESTORE DATABASE [" & DBName & "] FROM DISK = '" & Replace(Application.StartupPath & "\Resources", "'", "''") & "\TVRTEMP.BAK' WITH RECOVERY, MOVE 'TVRTEMP' TO '" & DataFileName & ".mdf', MOVE 'TVRTEMP_log' TO '" & DataFileName & "_log.ldf'")
            ' The restore's own result is not checked, so success is judged by whether the
            ' database now appears.
            If DBExists(objcon, "TVR" & txtCompanyCode.Text) = False Then
                Me.Cursor = Cursors.Arrow
                MsgBox("Database creation Problem", MsgBoxStyle.Information)
                Exit Sub
            End If
            UpdateDB(False, "TVR" & txtCompanyCode.Text, False)
            obj = New clsdbConnect("")
            ' The three-part name sends this row to the new database. The registration dates reuse
            ' the fiscal dates, BatchCode is 'False' and Country is fixed to 'UAE'.
            objcon.ExecuteQuery("INSERT INTO [" & DBName & "].[dbo].[tblCompanyMaster] ([CompanyCode],[CompanyName],[Address],[TRN],[PhoneNo],[FyStartDate],[FyEndDate],[BatchCode],[TSStartDate],[TSEndDate],[RegExpiryDate],[Country]) VALUES ('" & Code & "','" & txtCompanyName.Text.Replace("'", "''") & "','" & txtAddress.Text.Replace("'", "''") & "','" & txtTRN.Text.Replace("'", "''") & "','" & txtPhoneNo.Text.Replace("'", "''") & "','" & dtpFyStartDate.Value.Date & "','" & dtpFyEndDate.Value.Date & "','False','" & dtpFyStartDate.Value.Date & "','" & dtpFyEndDate.Value.Date & "','" & dtpFyEndDate.Value.Date & "','UAE')")
            ' The company is registered in TVRSETUP only after its database and master row exist,
            ' as unlocked and active.
            objcon.ExecuteQuery("INSERT INTO [TVRSETUP].[dbo].[tblCompany] ([CompanyCode],[CompanyName],[Lock],[Active],[ClientID]) VALUES ('" & Code & "','" & txtCompanyName.Text.Replace("'", "''") & "','False','True','00000000000')")
            objcon.CloseConnection()
            Me.Cursor = Cursors.Arrow
            MsgBox("Company Created", MsgBoxStyle.Information)
            Me.Close()
        Catch ex As Exception
            ' The cursor is reset on every exit path because there is no Finally block.
            Me.Cursor = Cursors.Arrow
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Function DBExists(ByVal objcon As clsServerConnect, ByVal Name As String) As Boolean
        For Each RowDB As DataRow In objcon.GetDataTable("SELECT DB_NAME(database_id) AS [Database] FROM sys.databases").Rows
            ' The comparison ignores case, so tvr001 matches TVR001.
            If RowDB("Database").ToString.ToUpper = Name.ToUpper Then Return True
        Next
        Return False
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmCompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmCompany_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 100
    End Sub

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCompanyCode.KeyDown, txtCompanyName.KeyDown, txtTRN.KeyDown, txtPhoneNo.KeyDown, dtpFyStartDate.KeyDown, dtpFyEndDate.KeyDown
        ' txtAddress is not in this handler's list, so its keys are not passed to SetFocus.
        SetFocus(e)
    End Sub
End Class
