' Backs up the current company's SQL Server database into a folder per company and per month under
' the auto-backup path, and skips the demo company. Any failure shows a warning box instead of
' propagating.
Imports System.Windows.Forms
Imports Trader.mdlStartUp
Imports Trader.mdlMain
Imports System.IO

Module mdlShutDown
    Public Sub AutoBackup()
        Try

            If GCompanyCode = "DEMO" Then Exit Sub

            Dim FomatOne As String = Now.ToString("MMM-yyyy")
            Dim FileName As String = GCompanyCode + "_" + Now.ToString("dd-MMM-yyyy HH-mm-ss") + ".BAK"
            Dim BackupPath As String = GAutoBackupPath + "\" + GCompanyCode + "\" + FomatOne + "\" + FileName

            If Directory.Exists(GAutoBackupPath + "\" + GCompanyCode + "\" + FomatOne) = False Then
                Directory.CreateDirectory(GAutoBackupPath + "\" + GCompanyCode + "\" + FomatOne)
            End If

            Dim dbConnect As New clsdbConnect("")

            ' The database name is TVR plus the company code, so ACME backs up TVRACME; ] and '
            ' are doubled so the name and path stay inside their T-SQL delimiters.
            dbConnect.ExecuteQuery("BACKUP DATABASE [TVR" + Replace(GCompanyCode, "]", "]]") + "] TO DISK = '" + Replace(BackupPath, "'", "''") + "'")
            Application.DoEvents()
            dbConnect.CloseConnection()

        Catch ex As Exception
            MessageBox.Show("The automatic backup was not made." + vbCrLf + ex.Message, "Auto Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

    End Sub
End Module
