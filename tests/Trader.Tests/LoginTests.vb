Imports System.IO

Public Class LoginTests
    ' Login opens the chosen company's database, loads the user and the settings, and
    ' enables the menus.
    <Fact>
    Public Sub LoginLoadsCompanyUserAndSettings()
        ' The default login goes to the DEMO company.
        TestApp.Login()
        Assert.Equal("DEMO", mdlMain.GCompanyCode)
        Assert.Equal("TVRDEMO", mdlMain.DataBaseName)
        Assert.Equal("ADMIN", mdlMain.UserGroup.ToUpper)
        Assert.True(TestApp.Forms.frmMain.mnuMain.Enabled)
        ' DEMO's financial year is expected to start on 1-Apr-2026.
        Assert.Equal(New Date(2026, 4, 1), mdlMain.FyStartDate)
        ' A successful login records no messages.
        Assert.Empty(TestApp.Messages)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        TestApp.Start()
        Dim f As New frmLogin
        f.Show()
        f.txtUserName.Text = "admin"
        f.txtPassword.Text = "wrong"
        ' LoginCheck refuses the pair directly; the click that follows must show the refusal
        ' message.
        Assert.False(f.LoginCheck())
        f.btnLogin.PerformClick()
        Assert.Contains("Access is denied your UserName or Password may be incorrect", TestApp.Messages)
        f.Dispose()
    End Sub

    ' At exit a company other than DEMO is backed up into the backup folder.
    <Fact>
    Public Sub ExitBacksUpTheCompany()
        TestApp.Login()
        Dim Server As New clsServerConnect
        ' Restores the TVRTEMP database from the test resource file, replacing any copy already
        ' there, so that company TEMP exists.
        Server.ExecuteQuery("RESTORE DATABASE [TVRTEMP] FROM DISK = '" & TestApp.ResourcePath("TVRTEMP.BAK") & "' WITH RECOVERY, REPLACE")
        Dim Folder As String = Path.Combine(Path.GetTempPath, "TraderBackup")
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        mdlMain.GAutoBackupPath = Folder
        mdlMain.GCompanyCode = "DEMO"
        mdlShutDown.AutoBackup()
        ' For DEMO no backup is taken, so the deleted folder is never created.
        Assert.False(Directory.Exists(Folder))
        mdlMain.GCompanyCode = "TEMP"
        mdlShutDown.AutoBackup()
        mdlMain.GCompanyCode = "DEMO"
        ' The backup file must start with TEMP_ and may be in any subfolder; exactly one is
        ' expected.
        Dim Files = Directory.GetFiles(Folder, "TEMP_*.BAK", SearchOption.AllDirectories)
        Assert.Single(Files)
        ' The file must contain the text CREATE TABLE, so the backup is readable SQL script.
        Assert.Contains("CREATE TABLE", File.ReadAllText(Files(0)))
    End Sub
End Class
