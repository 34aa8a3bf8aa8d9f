''' <summary>
''' Form for sending an SMS or a mail and for storing the mail credentials. Each send handler checks
''' its fields, the network adapter and a ping to the configured host before it calls SendSMS or
''' SendMail. The save handler copies the credentials into the globals and writes each one through
''' SetSettings, which reports failures through a shared flag. On load, the text boxes are filled
''' from those same globals.
''' </summary>
Public Class frmMsg
    ''' <summary>
    ''' SetSettings sets this on any failure, and each save clears it first, so one failed key
    ''' suppresses the "Settings Saved" message.
    ''' </summary>
    Private SettingsSaveFailed As Boolean
    'Close the form
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    'Send SMS
    Private Sub btnSendSMS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendSMS.Click
        ' Checks run from cheapest to costliest, and the first one that fails shows a message and
        ' stops the send.
        If Trim(txtMobileNo.Text) = "" Then
            MsgBox("Enter Mobile No")
            Exit Sub
        ElseIf Trim(txtSMS.Text) = "" Then
            MsgBox("Enter Message")
            Exit Sub
        ElseIf Not My.Computer.Network.IsAvailable Then
            MsgBox("Computer is not connected to the network")
            Exit Sub
        ElseIf Not My.Computer.Network.Ping(My.Settings.InternetHost) Then
            MsgBox("Internet is not available")
            Exit Sub
        End If
        ' The message box is cleared only when SendSMS returns True, so the text stays for a retry
        ' after a failure.
        If SendSMS(txtMobileNo.Text, txtSMS.Text) Then
            txtSMS.Text = ""
            MsgBox("SMS Sent")
        End If
    End Sub

    'Send Mail
    Private Sub btnMailSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMailSend.Click
        If Trim(txtToAddess.Text) = "" Then
            MsgBox("Enter Mail Address")
            Exit Sub
        ElseIf Trim(txtMail.Text) = "" Then
            MsgBox("Enter Message")
            Exit Sub
        ElseIf Not My.Computer.Network.IsAvailable Then
            MsgBox("Computer is not connected to the network")
            Exit Sub
        ElseIf Not My.Computer.Network.Ping(My.Settings.InternetHost) Then
            MsgBox("Internet is not available")
            Exit Sub
        End If
        If SendMail(txtToAddess.Text, txtSubject.Text, txtMail.Text) Then
            txtMail.Text = ""
            MsgBox("Mail Sent")
        End If
    End Sub

    'Save Settings
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim Name, Value As String
        SettingsSaveFailed = False
        Name = "MailAddress"
        Value = txtMailAddress.Text
        ' The globals change before the database write, so the in-memory values update even if
        ' saving fails.
        GMailAddress = txtMailAddress.Text
        SetSettings(Name, Value)

        Name = "MailPassword"
        Value = txtMailPassword.Text
        GMailPassword = txtMailPassword.Text
        SetSettings(Name, Value)
        If Not SettingsSaveFailed Then
            MsgBox("Settings Saved")
        End If
    End Sub

    'Replace a setting in DB
    Public Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Try
            Dim Qry As String
            Dim dbCon As New clsdbConnect("")
            Dim ID As Integer
            ' Deleting then inserting replaces the key for this machine. Quotes are doubled so the
            ' values stay inside their SQL literals.
            Qry = "DELETE FROM [tblSettings] WHERE [KeyName]='" & Replace(KeyName, "'", "''") & "' AND [SystemName]='" & Replace(My.Computer.Name, "'", "''") & "'"
            dbCon.ExecuteQuery(Qry)
            ID = dbCon.GetMaxID("[ID]", "[tblSettings]")
            Qry = "INSERT INTO [tblSettings]([ID],[KeyName],[KeyValue],[SystemName]) VALUES('" & ID & "','" & Replace(KeyName, "'", "''") & "','" & Replace(KeyValue, "'", "''") & "','" & Replace(GetSystemName(), "'", "''") & "')"
            ' An insert that affects zero rows is treated as a failed save.
            If dbCon.ExecuteQuery(Qry) = 0 Then SettingsSaveFailed = True
        Catch ex As Exception
            SettingsSaveFailed = True
            MsgBox(ex.Message)
        End Try
    End Sub

    'Load the settings
    Private Sub frmMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMailAddress.Text = GMailAddress
        txtMailPassword.Text = GMailPassword
    End Sub

    'Event and Control Handlers
    Private Sub frmMsg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmMsg_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Uses frmMain's size, not its position. For example, with frmMain 1000 wide and this form
        ' 400 wide, Left = 500 - 200 - 7 = 293.
        Me.Left = CInt(frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7)
        Me.Top = CInt(frmMain.Size.Height / 2 - Me.Size.Height / 2 - 100)
    End Sub

End Class
