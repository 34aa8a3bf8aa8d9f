Namespace My
    ' Startup: the server name (or its first-run dialog) and the first-run restore, before the
    ' main window opens.
    Partial Friend Class MyApplication
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            mdlStartUp.StartUp()
        End Sub
    End Class
End Namespace
