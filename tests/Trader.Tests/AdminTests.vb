Public Class AdminTests
    ' Job 5: a new company gets its database from the template and is listed at login.
    <Fact>
    Public Sub NewCompanyGetsItsDatabase()
        TestApp.Login()
        Dim f As New frmCompany
        f.Show()
        f.btnNew.PerformClick()
        f.txtCompanyCode.Text = "T" & Now.ToString("HHmmss")
        f.txtCompanyName.Text = "Test Company"
        f.btnSave.PerformClick()
        Dim Code As String = f.txtCompanyCode.Text
        f.Close()
        Dim Setup As New clsdbConnect("TVRSETUP")
        Assert.True(Setup.isExist("SELECT [CompanyCode] FROM [tblCompany] WHERE [CompanyCode]='" & Code & "'"))
        Assert.True(New clsServerConnect().GetDataTable("SELECT DB_NAME(database_id) AS [Database] FROM sys.databases").Select("[Database]='TVR" & Code & "'").Length = 1)
        Dim Company As New clsdbConnect("TVR" & Code)
        Assert.Equal("Test Company", Company.GetValue("SELECT [CompanyName] FROM [tblCompanyMaster]"))
        Company = New clsdbConnect("")
    End Sub

    ' Job 72: a setting saved on its tab is read back at the next login.
    <Fact>
    Public Sub SettingIsReadBackAtLogin()
        TestApp.Login()
        Dim f As New frmApplicationSettings
        f.Show()
        f.tabMain.SelectedIndex = 2
        f.chkQuotation.Checked = False
        f.btnSave.PerformClick()
        mdlMain.GQuotation = True
        TestApp.Login()
        Assert.False(mdlMain.GQuotation)
        f.chkQuotation.Checked = True
        f.btnSave.PerformClick()
        f.Close()
    End Sub

    ' Jobs 80-82: a group without a right, a user in it refused that right, and a changed
    ' password that the login then wants.
    <Fact>
    Public Sub RestrictedUserIsRefusedAndChangesPassword()
        TestApp.Login()
        Dim Group As String = "G" & Now.ToString("HHmmssfff")
        Dim g As New frmUserGroups
        g.Show()
        g.cboUserGroup.Text = Group
        For r As Integer = 1 To g.grd.Rows - 1
            If g.grd.Cell(r, 1).Text = "Sales" Then g.grd.Cell(r, 3).Text = "0"
        Next
        g.btnSave.PerformClick()
        g.Close()
        Dim u As New frmUser
        u.Show()
        u.txtDisplayName.Text = Group
        u.txtUserName.Text = Group
        u.txtPassword.Text = "p1"
        u.txtConPassword.Text = "p1"
        For i As Integer = 0 To u.cboGroup.Items.Count - 1
            If u.cboGroup.Items(i).ToString = Group Then u.cboGroup.SelectedIndex = i
        Next
        u.btnSave.PerformClick()
        u.Close()
        TestApp.Login(Group, "p1")
        Assert.Equal(Group, mdlMain.UserGroup)
        Assert.True(mdlMain.CheckPermission("Sales", PermissionAction.View))
        Assert.False(mdlMain.CheckPermission("Sales", PermissionAction.Create))
        Assert.Contains("You are not permitted to perform this action", TestApp.Messages)
        Dim c As New frmChangePassword
        c.Show()
        c.txtOldPassword.Text = "p1"
        c.txtPassword.Text = "p2"
        c.txtConPassword.Text = "p2"
        c.btnSave.PerformClick()
        c.Close()
        Dim l As New frmLogin
        l.Show()
        l.txtUserName.Text = Group
        l.txtPassword.Text = "p1"
        Assert.False(l.LoginCheck())
        l.txtPassword.Text = "p2"
        Assert.True(l.LoginCheck())
        l.Dispose()
        TestApp.Login()
    End Sub

    ' Job 83: the licence stays in force: activation fails and the copy stays unregistered.
    <Fact>
    Public Sub ActivationFails()
        TestApp.Login()
        Dim f As New frmRegister
        f.Show()
        TestApp.Ctl(f, "txtPKey").Text = "TALDEVO-S"
        TestApp.Ctl(f, "txtSKey").Text = "123456"
        TestApp.Ctl(f, "txtActivation").Text = "ABCDEF"
        f.KeyActivate()
        f.Close()
        Assert.Contains("Activation Failed", TestApp.Messages)
        Assert.False(mdlMain.IsRegistered)
    End Sub

    ' Job 73: the system update runs again on an updated database without harm.
    <Fact>
    Public Sub SystemUpdateIsRepeatable()
        TestApp.Login()
        mdlMain.UpdateDB(False, "", False)
        mdlMain.UpdateDB(False, "", False)
        Assert.Empty(TestApp.Messages)
        Assert.Equal(1, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblCostCenter] WHERE [CostCenter]='MAIN'")))
    End Sub
End Class
