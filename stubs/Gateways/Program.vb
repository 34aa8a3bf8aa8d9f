' Stand-in for the outside services Trader sends to, for running Trader here, on 127.0.0.1 only:
' an HTTP SMS/WhatsApp gateway (each request is appended to sms.log), a mail server (SMTP; each
' message is saved as a .eml file) and the Live App's FTP server (uploads are saved under ftp/).
' Arguments: <folder> <http port> <smtp port> <ftp port>.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Dim Folder As String

    Sub Main(args As String())
        Folder = args(0)
        Directory.CreateDirectory(Path.Combine(Folder, "ftp"))
        Serve(CInt(args(1)), AddressOf Http)
        Serve(CInt(args(2)), AddressOf Smtp)
        Serve(CInt(args(3)), AddressOf Ftp)
        Console.WriteLine("listening on 127.0.0.1:" & args(1) & "," & args(2) & "," & args(3))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Sub Serve(Port As Integer, Session As Action(Of TcpClient))
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Dim t As New Thread(Sub()
                                Do
                                    Dim c = Listener.AcceptTcpClient()
                                    Dim s As New Thread(Sub()
                                                            Try
                                                                Using c : Session(c) : End Using
                                                            Catch ex As Exception
                                                                Console.WriteLine(ex.Message)
                                                            End Try
                                                        End Sub) With {.IsBackground = True}
                                    s.Start()
                                Loop
                            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Sub Http(c As TcpClient)
        Dim r As New StreamReader(c.GetStream()), w As New StreamWriter(c.GetStream()) With {.AutoFlush = True}
        Dim Request = r.ReadLine()
        Do While r.ReadLine() <> ""
        Loop
        SyncLock Folder
            File.AppendAllText(Path.Combine(Folder, "sms.log"), Request & vbLf)
        End SyncLock
        w.Write("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 2" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & "OK")
    End Sub

    Sub Smtp(c As TcpClient)
        Dim r As New StreamReader(c.GetStream()), w As New StreamWriter(c.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
        w.WriteLine("220 localhost mail stand-in")
        Do
            Dim Line = r.ReadLine()
            If Line Is Nothing Then Exit Do
            Dim Cmd = Line.Split(" "c)(0).ToUpperInvariant()
            If Cmd = "DATA" Then
                w.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                Dim Mail As New Text.StringBuilder()
                Do
                    Line = r.ReadLine()
                    If Line Is Nothing OrElse Line = "." Then Exit Do
                    Mail.AppendLine(If(Line.StartsWith(".."), Line.Substring(1), Line))
                Loop
                File.WriteAllText(Path.Combine(Folder, Now.ToString("yyyyMMddHHmmssfff") & ".eml"), Mail.ToString())
                w.WriteLine("250 Queued")
            ElseIf Cmd = "QUIT" Then
                w.WriteLine("221 Bye")
                Exit Do
            Else
                ' Every command other than DATA and QUIT, EHLO, MAIL and RCPT among them, gets a
                ' bare 250 in any order, unlike a real SMTP server, which lists its extensions for
                ' EHLO and refuses commands out of sequence.
                w.WriteLine("250 OK")
            End If
        Loop
    End Sub

    Sub Ftp(c As TcpClient)
        Dim r As New StreamReader(c.GetStream()), w As New StreamWriter(c.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
        Dim Data As TcpListener = Nothing
        w.WriteLine("220 FTP stand-in")
        Do
            Dim Line = r.ReadLine()
            If Line Is Nothing Then Exit Do
            Dim Cmd = Line.Split(" "c)(0).ToUpperInvariant(), Arg = If(Line.Length > Cmd.Length, Line.Substring(Cmd.Length + 1), "")
            Select Case Cmd
                Case "USER" : w.WriteLine("331 Password required")
                Case "PASS" : w.WriteLine("230 Logged in")
                Case "PWD" : w.WriteLine("257 ""/"" is the current directory")
                Case "PASV", "EPSV"
                    Data = New TcpListener(IPAddress.Loopback, 0)
                    Data.Start()
                    Dim p = CType(Data.LocalEndpoint, IPEndPoint).Port
                    w.WriteLine(If(Cmd = "PASV", "227 Entering Passive Mode (127,0,0,1," & (p \ 256) & "," & (p Mod 256) & ")", "229 Entering Extended Passive Mode (|||" & p & "|)"))
                Case "STOR"
                    w.WriteLine("150 Opening data connection")
                    Using d = Data.AcceptTcpClient(), f As New FileStream(Path.Combine(Folder, "ftp", Path.GetFileName(Arg)), FileMode.Create)
                        d.GetStream().CopyTo(f)
                    End Using
                    Data.Stop()
                    w.WriteLine("226 Transfer complete")
                Case "QUIT"
                    w.WriteLine("221 Bye")
                    Exit Do
                ' Any other command, CWD and TYPE included, gets 200 and changes nothing, and STOR
                ' keeps only the file name, so every upload lands in ftp/ whatever directory was
                ' asked for, unlike a real FTP server.
                Case Else : w.WriteLine("200 OK")
            End Select
        Loop
    End Sub
End Module
