Imports System.IO

Public Class StartTests
    ' The start reads ServerName.ini, restores the databases on the first run, and the
    ' main window opens with the login window inside it.
    <Fact>
    Public Sub StartReadsServerNameAndShowsLogin()
        TestApp.Start()
        Assert.Equal(TestApp.Server, mdlMain.DataSource)
        Assert.Equal("SERVER", mdlMain.ServerModel)
        Assert.True(File.Exists(TestApp.ResourcePath("dbLog.txt")))
        Dim Main = Forms.frmMain, Login = Forms.frmLogin
        Main.Show()
        Assert.True(Login.Visible)
        Assert.Same(Main, Login.MdiParent)
        Assert.True(Login.cboCompany.Items.Count > 0)
        Main.Hide()
    End Sub
End Class

Public Class FirstRunTests
    ' With no ServerName.ini the server dialog comes first and writes it.
    <Fact>
    Public Sub ServerDialogWritesServerName()
        TestApp.Start()
        File.Delete(TestApp.ResourcePath("ServerName.ini"))
        TestApp.Answer = Sub(f)
                             Dim s = DirectCast(f, frmServer)
                             s.txtServerName.Text = TestApp.Server
                             s.cboServerModel.Text = "CLIENT"
                             s.btnSave.PerformClick()
                         End Sub
        mdlStartUp.StartUp()
        Assert.Equal({TestApp.Server, "CLIENT"}, File.ReadAllLines(TestApp.ResourcePath("ServerName.ini")))
        Assert.Equal("CLIENT", mdlMain.ServerModel)
        File.WriteAllLines(TestApp.ResourcePath("ServerName.ini"), {TestApp.Server, "SERVER"})
        mdlMain.ServerModel = "SERVER"
    End Sub
End Class
