Imports System.IO

Public Class frmServer
    ' First run: the SQL Server this computer uses, and whether it holds the databases (SERVER)
    ' or uses those of another computer (CLIENT). Both go to Resources\ServerName.ini.
    Private Sub frmServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtServerName.Text = My.Computer.Name & "\SQLEXPRESS"
        cboServerModel.SelectedIndex = 0
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Trim(txtServerName.Text) = "" Then
            MsgBox("Enter Server Name", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Writer As New StreamWriter(Application.StartupPath + "\Resources\ServerName.ini")
        Writer.WriteLine(Trim(txtServerName.Text))
        Writer.WriteLine(cboServerModel.Text)
        Writer.Close()
        mdlMain.DataSource = Trim(txtServerName.Text)
        mdlMain.ServerModel = cboServerModel.Text
        Me.Close()
    End Sub

End Class
