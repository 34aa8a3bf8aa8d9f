' SqlServer: a stand-in for Microsoft SQL Server for running Trader here. It listens on 127.0.0.1:<port>,
' speaks TDS 7.x to the SqlClient (PRELOGIN without encryption, LOGIN7, SQL batch, RPC sp_executesql,
' transaction manager requests, ATTENTION) and keeps one SQLite file per catalog in <datafolder>.
' Usage: SqlServer <port> <datafolder>
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Accepts TCP connections on the loopback address and runs each as a Session on its own background
''' thread, numbering sessions from 51. A Session reads whole TDS messages, dispatches on the packet
''' type, and hands SQL text to Db.Run under a timer that interrupts the SQLite call when the client
''' sends more data or disconnects. It writes the results back as tokens built with TokW, split into
''' packets of the negotiated size. LOGIN7 must come first on a connection, since batches, RPCs and
''' transaction requests all use the Db that login opens.
''' </summary>
Module Program
    Sub Main(args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServer <port> <datafolder>") : Environment.Exit(2)
        End If
        Dim port = Integer.Parse(args(0))
        Catalogs.Folder = Path.GetFullPath(args(1))
        Directory.CreateDirectory(Catalogs.Folder)
        Using d As New Db("master")
        End Using
        Dim l As New TcpListener(IPAddress.Loopback, port)
        l.Start()
        Console.WriteLine("listening on 127.0.0.1:" & port)
        Console.Out.Flush()
        Dim spid = 50
        Do
            Dim c = l.AcceptTcpClient()
            spid += 1
            Dim s As New Session(c, spid)
            Dim t As New Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module

''' <summary>Little-endian token writer.</summary>
Public Class TokW
    Public ReadOnly M As New MemoryStream()
    Sub B(ParamArray v As Byte())
        M.Write(v, 0, v.Length)
    End Sub
    Sub U16(v As Integer)
        B(CByte(v And &HFF), CByte((v >> 8) And &HFF))
    End Sub
    Sub I32(v As Integer)
        B(BitConverter.GetBytes(v))
    End Sub
    Sub I64(v As Long)
        B(BitConverter.GetBytes(v))
    End Sub
    Sub Str(s As String)
        B(Encoding.Unicode.GetBytes(s))
    End Sub
    ''' <summary>B_VARCHAR: 1-byte length in characters.</summary>
    Sub BStr(s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        B(CByte(s.Length)) : Str(s)
    End Sub
    ''' <summary>US_VARCHAR: 2-byte length in characters.</summary>
    Sub UStr(s As String)
        U16(s.Length) : Str(s)
    End Sub
End Class

Public Class Session
    Private ReadOnly Cl As TcpClient, Ns As NetworkStream, Spid As Integer
    Private PktSize As Integer = 4096, Db As Db, LoginCat As String, User As String = "sa", TranId As Long
    Private Shared TranSeq As Long
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Sub New(c As TcpClient, spid As Integer)
        Cl = c : Ns = c.GetStream() : Me.Spid = spid
        c.NoDelay = True
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte, status As Byte
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                If Db IsNot Nothing AndAlso (status And &H18) <> 0 Then ResetSession((status And &H8) <> 0)
                Select Case type
                    Case &H12 : Prelogin()
                    Case &H10 : If Not Login(msg) Then Exit Do
                    Case &H1 : Batch(msg)
                    Case &H3 : Rpc(msg)
                    Case &HE : TranMgr(msg)
                    Case &H6
                        Dim w As New TokW() : Done(w, &HFD, &H20, 0, 0) : Send(w)
                    Case Else
                        Exit Do
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As Exception
            Console.Error.WriteLine("session " & Spid & ": " & ex.ToString())
        Finally
            If Db IsNot Nothing Then Db.Dispose()
            Cl.Close()
        End Try
    End Sub

    Private Sub ResetSession(tran As Boolean)
        If tran Then Db.EndTran(False) : TranId = 0
        Db.Dmy = False
        If Not Db.InTran AndAlso Not Db.Cat.Equals(LoginCat, StringComparison.OrdinalIgnoreCase) AndAlso Catalogs.Exists(LoginCat) Then Db.Open(LoginCat)
    End Sub

    ' ------------------------------------------------------------------ packets
    Private Function ReadFull(n As Integer) As Byte()
        Dim b(n - 1) As Byte, o = 0
        While o < n
            Dim r = Ns.Read(b, o, n - o)
            If r <= 0 Then Return Nothing
            o += r
        End While
        Return b
    End Function

    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream(), first = True
        Do
            Dim h = ReadFull(8)
            If h Is Nothing Then Return Nothing
            If first Then type = h(0) : status = h(1) : first = False
            Dim len = (CInt(h(2)) << 8) Or h(3)
            Dim body = ReadFull(len - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Sub Send(w As TokW, Optional type As Byte = 4)
        Dim data = w.M.ToArray(), o = 0, id = 1, room = PktSize - 8
        Do
            Dim n = Math.Min(room, data.Length - o), last = o + n >= data.Length
            Dim h As Byte() = {type, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), CByte(Spid >> 8), CByte(Spid And &HFF), CByte(id And &HFF), 0}
            Ns.Write(h, 0, 8) : Ns.Write(data, o, n)
            o += n : id += 1
            If last Then Exit Do
        Loop
        Ns.Flush()
    End Sub

    ' ------------------------------------------------------------------ tokens
    Private Shared Sub Done(w As TokW, tok As Byte, status As Integer, cmd As Integer, count As Long)
        w.B(tok) : w.U16(status) : w.U16(cmd) : w.I64(count)
    End Sub

    Private Shared Sub EnvStr(w As TokW, type As Byte, nv As String, ov As String)
        w.B(&HE3) : w.U16(3 + 2 * (nv.Length + ov.Length)) : w.B(type) : w.BStr(nv) : w.BStr(ov)
    End Sub

    Private Shared Sub EnvBytes(w As TokW, type As Byte, nv As Byte(), ov As Byte())
        w.B(&HE3) : w.U16(3 + nv.Length + ov.Length) : w.B(type, CByte(nv.Length)) : w.B(nv) : w.B(CByte(ov.Length)) : w.B(ov)
    End Sub

    Private Shared Sub ErrTok(w As TokW, e As SqlErr, Optional tok As Byte = &HAA)
        Dim msg = e.Message
        If msg.Length > 4000 Then msg = msg.Substring(0, 4000)
        Dim srv = "TRADER-SQL"
        w.B(tok) : w.U16(4 + 1 + 1 + 2 + 2 * msg.Length + 1 + 2 * srv.Length + 1 + 4)
        ' The line number is always written as 1, the procedure name as empty and the server name
        ' as a fixed text, whereas a real server reports the line where the error arose.
        w.I32(e.Number) : w.B(1, e.Cls) : w.UStr(msg) : w.BStr(srv) : w.BStr("") : w.I32(1)
    End Sub

    ' ------------------------------------------------------------------ PRELOGIN / LOGIN7
    Private Sub Prelogin()
        ' A real server can negotiate TLS in this reply; this stub always answers that encryption
        ' is unsupported, so a client whose connection settings demand encryption cannot connect.
        Dim w As New TokW()
        ' option table: VERSION(6) ENCRYPTION(1) INSTOPT(1) THREADID(4) MARS(1), then terminator
        Dim hdr = 5 * 5 + 1, off = hdr
        Dim opts = {New Byte() {0, 6}, New Byte() {1, 1}, New Byte() {2, 1}, New Byte() {3, 4}, New Byte() {4, 1}}
        For Each o In opts
            w.B(o(0), CByte(off >> 8), CByte(off And &HFF), 0, o(1)) : off += o(1)
        Next
        w.B(&HFF)
        w.B(11, 0, 0, 0, 0, 0) ' version 11.0.0
        w.B(2)                 ' ENCRYPT_NOT_SUP
        w.B(0)
        w.I32(Spid)
        w.B(0)
        Send(w)
    End Sub

    Private Function Field(msg As Byte(), at As Integer) As String
        Dim o = BitConverter.ToUInt16(msg, at), n = BitConverter.ToUInt16(msg, at + 2)
        If n = 0 OrElse o + 2 * n > msg.Length Then Return ""
        Return Encoding.Unicode.GetString(msg, o, 2 * n)
    End Function

    Private Function Login(msg As Byte()) As Boolean
        Dim ps = BitConverter.ToInt32(msg, 8)
        ' Only the user name is read from LOGIN7 and the password field is never checked, so any
        ' credentials are accepted; a real server rejects a wrong password with error 18456. A
        ' login fails here only when the catalog is TSREG or does not exist.
        User = Field(msg, 40)
        Dim cat = Field(msg, 68)
        If cat = "" Then cat = "master"
        Dim w As New TokW()
        Dim fail As String = Nothing
        If cat.Equals("TSREG", StringComparison.OrdinalIgnoreCase) OrElse Not Catalogs.Exists(cat) Then fail = cat
        If fail IsNot Nothing Then
            ErrTok(w, New SqlErr(4060, "Cannot open database """ & cat & """ requested by the login. The login failed.", cls:=11))
            ErrTok(w, New SqlErr(18456, "Login failed for user '" & User & "'.", cls:=14))
            Done(w, &HFD, 2, 0, 0) : Send(w)
            Return False
        End If
        Db = New Db(cat) : LoginCat = Db.Cat
        If ps >= 512 AndAlso ps <= 32767 Then PktSize = ps
        EnvStr(w, 1, Db.Cat, "master")
        EnvBytes(w, 7, Collation, {})
        Dim prog = "Microsoft SQL Server"
        w.B(&HAD) : w.U16(1 + 4 + 1 + 2 * prog.Length + 4) : w.B(1, &H74, 0, 0, 4) : w.BStr(prog) : w.B(11, 0, 0, 0)
        EnvStr(w, 4, PktSize.ToString(), PktSize.ToString())
        Done(w, &HFD, 0, 0, 0)
        Send(w)
        Return True
    End Function

    ' ------------------------------------------------------------------ requests
    Private Shared Function SkipHeaders(msg As Byte()) As Integer
        If msg.Length >= 4 Then
            Dim total = BitConverter.ToInt32(msg, 0)
            If total >= 4 AndAlso total <= msg.Length AndAlso total < 1024 Then Return total
        End If
        Return 0
    End Function

    Private Sub Batch(msg As Byte())
        Dim o = SkipHeaders(msg)
        Dim text = Encoding.Unicode.GetString(msg, o, msg.Length - o)
        Dim w As New TokW()
        WriteResults(w, Watched(Function() Db.Run(text)), &HFD)
        Send(w)
    End Sub

    ''' <summary>Runs a batch; if the client sends anything meanwhile (an ATTENTION) or goes away, SQLite is interrupted.</summary>
    Private Function Watched(f As Func(Of List(Of Result))) As List(Of Result)
        Dim h = Db.Cn.Handle
        Using t As New Timer(Sub(x)
                                 Try
                                     If Cl.Client.Poll(0, SelectMode.SelectRead) Then SQLitePCL.raw.sqlite3_interrupt(h)
                                 Catch
                                 End Try
                             End Sub, Nothing, 200, 200)
            Return f()
        End Using
    End Function

    Private Sub WriteResults(w As TokW, res As List(Of Result), doneTok As Byte)
        If res.Count = 0 Then Done(w, doneTok, If(doneTok = &HFD, 0, 1), 0, 0)
        For k = 0 To res.Count - 1
            Dim r = res(k), more = If(k < res.Count - 1 OrElse doneTok <> &HFD, 1, 0)
            If r.Err IsNot Nothing Then
                ErrTok(w, r.Err) : Done(w, doneTok, 2 Or more, 0, 0)
            ElseIf r.Cols IsNot Nothing Then
                Rows(w, r) : Done(w, doneTok, &H10 Or more, &HC1, r.Count)
            Else
                If r.NewDb IsNot Nothing Then EnvStr(w, 1, r.NewDb, "master")
                Done(w, doneTok, If(r.Count >= 0, &H10, 0) Or more, r.Cmd, Math.Max(r.Count, 0))
            End If
        Next
    End Sub

    ' ------------------------------------------------------------------ result sets
    Private Shared Sub Rows(w As TokW, r As Result)
        w.B(&H81) : w.U16(r.Cols.Count)
        For Each c In r.Cols
            w.I32(0) : w.U16(1)
            Select Case c.Ty
                Case "int" : w.B(&H26, 4)
                Case "bigint" : w.B(&H26, 8)
                Case "float" : w.B(&H6D, 8)
                Case "money" : w.B(&H6E, 8)
                Case "bit" : w.B(&H68, 1)
                Case "datetime" : w.B(&H6F, 8)
                Case "varbinary" : w.B(&HA5) : w.U16(&HFFFF)
                Case Else : w.B(&HE7) : w.U16(If(c.Max, &HFFFF, 8000)) : w.B(Collation)
            End Select
            w.BStr(c.Name)
        Next
        For Each row In r.Rows
            w.B(&HD1)
            For i = 0 To r.Cols.Count - 1
                Value(w, r.Cols(i), row(i))
            Next
        Next
    End Sub

    Private Shared Function Num(v As Object) As Double
        If TypeOf v Is Long Then Return CLng(v)
        If TypeOf v Is Double Then Return CDbl(v)
        Dim d As Double
        If TypeOf v Is String AndAlso Double.TryParse(CStr(v), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
        If TypeOf v Is String AndAlso CStr(v).Trim().Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1
        Return 0
    End Function

    Private Shared Sub Plp(w As TokW, b As Byte())
        w.I64(b.Length)
        If b.Length > 0 Then w.I32(b.Length) : w.B(b)
        w.I32(0)
    End Sub

    Private Shared Sub Value(w As TokW, c As Col, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Dim dt As DateTime? = Nothing
        If Not isNull AndAlso c.Ty = "datetime" Then
            dt = ParseDate(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture), False)
            isNull = dt Is Nothing
        End If
        If isNull Then
            Select Case c.Ty
                Case "varbinary" : w.I64(-1)
                Case "nvarchar" : If c.Max Then w.I64(-1) Else w.U16(&HFFFF)
                Case Else : w.B(0)
            End Select
            Return
        End If
        Select Case c.Ty
            Case "int" : w.B(4) : w.I32(CInt(Math.Max(Integer.MinValue, Math.Min(Integer.MaxValue, If(TypeOf v Is Long, CLng(v), CLng(Math.Round(Num(v))))))))
            Case "bigint" : w.B(8) : w.I64(If(TypeOf v Is Long, CLng(v), CLng(Math.Round(Num(v)))))
            Case "float" : w.B(8) : w.B(BitConverter.GetBytes(Num(v)))
            Case "money"
                Dim m = CLng(Math.Round(CDec(Num(v)) * 10000D))
                w.B(8) : w.I32(CInt(m >> 32)) : w.B(BitConverter.GetBytes(CUInt(m And &HFFFFFFFFL)))
            Case "bit" : w.B(1, CByte(If(Num(v) <> 0, 1, 0)))
            Case "datetime"
                Dim d = dt.Value, days = CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays)
                Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then days += 1 : ticks -= 25920000
                w.B(8) : w.I32(days) : w.I32(CInt(ticks))
            Case "varbinary"
                Plp(w, If(TypeOf v Is Byte(), CType(v, Byte()), Encoding.UTF8.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))))
            Case Else
                Dim s = If(TypeOf v Is Double, CDbl(v).ToString("R", Globalization.CultureInfo.InvariantCulture), If(TypeOf v Is Byte(), "0x" & Convert.ToHexString(CType(v, Byte())), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))
                If c.Max Then
                    Plp(w, Encoding.Unicode.GetBytes(s))
                Else
                    w.U16(2 * s.Length) : w.Str(s)
                End If
        End Select
    End Sub

    ' ------------------------------------------------------------------ RPC (sp_executesql)
    Private Sub Rpc(msg As Byte())
        Dim p = SkipHeaders(msg), w As New TokW()
        Dim nameLen = BitConverter.ToUInt16(msg, p), proc As String
        p += 2
        If nameLen = &HFFFF Then
            Dim id = BitConverter.ToUInt16(msg, p) : p += 2
            proc = If(id = 10, "sp_executesql", "#" & id)
        Else
            proc = Encoding.Unicode.GetString(msg, p, 2 * nameLen) : p += 2 * nameLen
        End If
        p += 2 ' option flags
        Dim vals As New List(Of KeyValuePair(Of String, Object))
        Try
            While p < msg.Length AndAlso msg(p) <> &H80 AndAlso msg(p) <> &HFF AndAlso msg(p) <> &HFE
                Dim nl = msg(p) : p += 1
                Dim pname = Encoding.Unicode.GetString(msg, p, 2 * nl) : p += 2 * nl + 1
                vals.Add(New KeyValuePair(Of String, Object)(pname, ReadParam(msg, p)))
            End While
        Catch ex As Exception
            ErrTok(w, New SqlErr(8016, "The stand-in could not read an RPC parameter: " & ex.Message)) : Done(w, &HFE, 2, 0, 0) : Send(w) : Return
        End Try
        ' Only sp_executesql runs: its first parameter is the statement, the second (the
        ' declarations) is skipped, and the rest become named values. Any other procedure name
        ' yields error 2812, whereas a real server would execute that stored procedure.
        If Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse vals.Count = 0 Then
            ErrTok(w, New SqlErr(2812, "Could not find stored procedure '" & proc & "'."))
            Done(w, &HFE, 2, 0, 0) : Send(w) : Return
        End If
        Dim prm As New Dictionary(Of String, Tok)
        For k = 2 To vals.Count - 1
            prm(vals(k).Key.ToUpperInvariant()) = ParamTok(vals(k).Value)
        Next
        WriteResults(w, Watched(Function() Db.Run(CStr(vals(0).Value), prm)), &HFF)
        w.B(&H79) : w.I32(0)
        Done(w, &HFE, 0, 0, 0)
        Send(w)
    End Sub

    Private Shared Function ParamTok(v As Object) As Tok
        If v Is Nothing Then Return New Tok("R"c, "NULL")
        If TypeOf v Is String Then Return New Tok("S"c, CStr(v))
        If TypeOf v Is Byte() Then Return New Tok("X"c, Convert.ToHexString(CType(v, Byte())))
        If TypeOf v Is DateTime Then Return New Tok("S"c, Iso(CDate(v)))
        If TypeOf v Is Boolean Then Return New Tok("N"c, If(CBool(v), "1", "0"))
        Return New Tok("N"c, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
    End Function

    Private Shared Function Plp(msg As Byte(), ByRef p As Integer) As Byte()
        Dim total = BitConverter.ToInt64(msg, p) : p += 8
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = BitConverter.ToInt32(msg, p) : p += 4
            If n = 0 Then Exit Do
            ms.Write(msg, p, n) : p += n
        Loop
        Return ms.ToArray()
    End Function

    ''' <summary>One RPC parameter: TYPE_INFO then value.</summary>
    Private Shared Function ReadParam(msg As Byte(), ByRef p As Integer) As Object
        Dim t = msg(p) : p += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H6A, &H6C, &H28, &H29, &H2A, &H2B ' INTN BITN FLTN MONEYN DATETIMN DECIMALN NUMERICN DATEN TIMEN DATETIME2N DTOFFSETN
                Dim prec = 0, scale = 0
                If t = &H28 Then
                ElseIf t = &H29 OrElse t = &H2A OrElse t = &H2B Then
                    scale = msg(p) : p += 1
                Else
                    p += 1 ' max length
                    If t = &H6A OrElse t = &H6C Then prec = msg(p) : scale = msg(p + 1) : p += 2
                End If
                Dim n = msg(p) : p += 1
                If n = 0 Then Return Nothing
                Dim b = msg.Skip(p).Take(n).ToArray() : p += n
                Select Case t
                    Case &H26 : Return If(n = 1, CLng(b(0)), If(n = 2, CLng(BitConverter.ToInt16(b, 0)), If(n = 4, CLng(BitConverter.ToInt32(b, 0)), BitConverter.ToInt64(b, 0))))
                    Case &H68 : Return b(0) <> 0
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                    Case &H6E
                        If n = 4 Then Return BitConverter.ToInt32(b, 0) / 10000.0R
                        Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000.0R
                    Case &H6F
                        If n = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                        Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3))
                    Case &H6A, &H6C
                        Dim m As Decimal = 0
                        For k = n - 1 To 1 Step -1 : m = m * 256D + b(k) : Next
                        m /= CDec(Math.Pow(10, scale))
                        Return CDbl(If(b(0) = 0, -m, m))
                    Case Else ' date / time / datetime2: 3-byte day count after the time part
                        Dim days = 0
                        If t <> &H29 Then
                            Dim dOff = If(t = &H28, 0, n - 3 - If(t = &H2B, 2, 0))
                            days = b(dOff) Or (CInt(b(dOff + 1)) << 8) Or (CInt(b(dOff + 2)) << 16)
                        End If
                        Dim tlen = If(t = &H28, 0, n - 3 - If(t = &H2B, 2, 0)), ticks As Long = 0
                        If t = &H29 Then tlen = n
                        For k = tlen - 1 To 0 Step -1 : ticks = ticks * 256 + b(k) : Next
                        Return New DateTime(1, 1, 1).AddDays(days).AddTicks(CLng(ticks * Math.Pow(10, 7 - scale)))
                End Select
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' NVARCHAR NCHAR VARCHAR CHAR VARBINARY BINARY
                Dim max = BitConverter.ToUInt16(msg, p) : p += 2
                If t <> &HA5 AndAlso t <> &HAD Then p += 5
                Dim b As Byte()
                If max = &HFFFF Then
                    b = Plp(msg, p)
                Else
                    Dim n = BitConverter.ToUInt16(msg, p) : p += 2
                    If n = &HFFFF Then Return Nothing
                    b = msg.Skip(p).Take(n).ToArray() : p += n
                End If
                If b Is Nothing Then Return Nothing
                If t = &HA5 OrElse t = &HAD Then Return b
                Return If(t = &HE7 OrElse t = &HEF, Encoding.Unicode.GetString(b), Encoding.Latin1.GetString(b))
            Case &H63, &H23, &H22 ' NTEXT TEXT IMAGE
                p += 4 : If t <> &H22 Then p += 5
                Dim tp = msg(p) : p += 1
                If tp = 0 Then Return Nothing
                p += tp + 8
                Dim n = BitConverter.ToInt32(msg, p) : p += 4
                Dim b = msg.Skip(p).Take(n).ToArray() : p += n
                Return If(t = &H63, Encoding.Unicode.GetString(b), If(t = &H23, CObj(Encoding.Latin1.GetString(b)), b))
            Case &H30, &H32, &H34, &H38, &H3A, &H3B, &H3C, &H3D, &H3E, &H7A, &H7F
                Dim n = If(t = &H30 OrElse t = &H32, 1, If(t = &H34, 2, If(t = &H38 OrElse t = &H3A OrElse t = &H3B OrElse t = &H7A, 4, 8)))
                Dim b = msg.Skip(p).Take(n).ToArray() : p += n
                Return If(t = &H3E, CObj(BitConverter.ToDouble(b, 0)), CObj(If(n = 1, CLng(b(0)), If(n = 2, CLng(BitConverter.ToInt16(b, 0)), If(n = 4, CLng(BitConverter.ToInt32(b, 0)), BitConverter.ToInt64(b, 0))))))
        End Select
        Throw New Exception("type 0x" & t.ToString("X2"))
    End Function

    ' ------------------------------------------------------------------ transaction manager (BeginTransaction / Commit / Rollback)
    Private Sub TranMgr(msg As Byte())
        Dim p = SkipHeaders(msg), req = BitConverter.ToUInt16(msg, p), w As New TokW()
        Dim desc = Function() BitConverter.GetBytes(TranId)
        Try
            Select Case req
                Case 5 ' begin
                    Db.BeginTran()
                    TranId = Interlocked.Increment(TranSeq)
                    EnvBytes(w, 8, desc(), {})
                Case 7, 8 ' commit, rollback
                    p += 2
                    Dim nl = If(p < msg.Length, msg(p), CByte(0))
                    Dim flags = If(p + 1 + 2 * nl < msg.Length, msg(p + 1 + 2 * nl), CByte(0))
                    Dim old = desc()
                    Db.EndTran(req = 7)
                    TranId = 0
                    EnvBytes(w, CByte(If(req = 7, 9, 10)), {}, old)
                    If (flags And 1) <> 0 Then
                        Db.BeginTran() : TranId = Interlocked.Increment(TranSeq) : EnvBytes(w, 8, desc(), {})
                    End If
                ' A save point is accepted but not recorded, and a later rollback request ignores
                ' any name it carries and calls Db.EndTran(False) for the whole transaction; a
                ' real server can roll back to the named save point only.
                Case 9 ' save point: nothing to keep
                Case Else
                    Throw New SqlErr(50000, "Transaction request " & req & " is not supported by the stand-in.")
            End Select
            Done(w, &HFD, 0, 0, 0)
        Catch ex As Exception
            ErrTok(w, Db.MapErr(ex)) : Done(w, &HFD, 2, 0, 0)
        End Try
        Send(w)
    End Sub
End Class
