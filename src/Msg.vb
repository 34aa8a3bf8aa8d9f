''' <summary>
''' Messages to customers: SMS and WhatsApp through the gateway addresses in the settings, and
''' e-mail through the SMTP server in the settings with the mail account of the application
''' settings.
''' </summary>
Module Msg
    Public Function SendSMS(ByVal MobileNo As String, ByVal Message As String) As Boolean
        Return SendToGateway(My.Settings.SMSGateway, MobileNo, Uri.EscapeDataString(Message))
    End Function

    ''' <summary>
    ''' The message comes already encoded for the address.
    ''' </summary>
    Public Sub SendWhatsApp(ByVal MobileNo As String, ByVal Message As String)
        SendToGateway(My.Settings.WhatsAppGateway, MobileNo, Message)
    End Sub

    Private Function SendToGateway(ByVal Url As String, ByVal MobileNo As String, ByVal Message As String) As Boolean
        Try
            Using wc As New System.Net.WebClient
                wc.DownloadString(String.Format(Url, Uri.EscapeDataString(MobileNo), Message))
            End Using
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Public Function SendMail(ByVal ToAddress As String, ByVal Subject As String, ByVal Body As String) As Boolean
        Try
            Using Mail As New System.Net.Mail.MailMessage(GMailAddress, ToAddress, Subject, Body)
                Dim Smtp As New System.Net.Mail.SmtpClient(My.Settings.MailServer, My.Settings.MailPort)
                Smtp.EnableSsl = My.Settings.MailSSL
                Smtp.Credentials = New System.Net.NetworkCredential(GMailAddress, GMailPassword)
                Smtp.Send(Mail)
            End Using
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
End Module
