''' <summary>
''' Fills the window's caption and labels from the application's assembly information when it loads,
''' and closes on OK or Escape. Every resize repositions it by frmMain's size: half of frmMain's
''' width less half its own, minus 7, and half of frmMain's height less half its own, minus 100.
''' </summary>
Public Class frmAboutBox

    Private Sub frmAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        Me.lblProductName.Text = My.Application.Info.ProductName
        Me.lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        Me.lblCopyright.Text = My.Application.Info.Copyright
        Me.lblCompanyName.Text = My.Application.Info.CompanyName
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub frmAboutBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmAboutBox_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        Left = (frmMain.Size.Width / 2) - (Size.Width / 2) - 7
        Top = (frmMain.Size.Height / 2) - (Size.Height / 2) - 100
    End Sub
End Class
