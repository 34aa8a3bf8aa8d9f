' Stand-in for a raw printer (line prints, labels, the cash drawer's kick), for running Trader here:
' it listens on 127.0.0.1:<port> as a network printer does (CUPS sends the queue LINE there through
' its socket backend) and appends every job it is sent to a file.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module Program
    Sub Main(args As String())
        Dim Port As Integer = CInt(args(0)), Output As String = args(1)
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & Port)
        Do
            Using Client = Listener.AcceptTcpClient(), Job = Client.GetStream(), Paper As New FileStream(Output, FileMode.Append)
                Job.CopyTo(Paper)
            End Using
        Loop
    End Sub
End Module
