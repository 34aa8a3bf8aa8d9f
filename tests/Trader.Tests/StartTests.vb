Imports System.IO

Public Class StartTests
    ' Job 1-2: the start reads ServerName.ini, restores the databases on the first run, and the
    ' main window opens with the login window inside it.
    <Fact>
    Public Sub StartReadsServerNameAndShowsLogin()
        TestApp.Start()
        Assert.Equal(TestApp.Server, mdlMain.DataSource)
        Assert.Equal("SERVER", mdlMain.ServerModel)
        Assert.True(File.Exists(TestApp.ResourcePath("dbLog.txt")))
        frmMain.Show()
        Assert.True(frmLogin.Visible)
        Assert.Same(frmMain, frmLogin.MdiParent)
        Assert.True(frmLogin.cboCompany.Items.Count > 0)
        frmMain.Hide()
    End Sub
End Class
