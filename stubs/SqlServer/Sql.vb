' SqlServer stand-in for running Trader here: the T-SQL side. Lexer, batch splitter (statements
' need no ';'), date parsing/formatting, and the token-level rewrite of T-SQL into SQLite's dialect.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>One token. K: W word, I identifier ([x] or "x"), S string, N number, X hex (0x..), P punctuation, R raw SQLite text.</summary>
Public Class Tok
    Public K As Char, T As String, NL As Boolean
    Sub New(k As Char, t As String, Optional nl As Boolean = False)
        Me.K = k : Me.T = t : Me.NL = nl
    End Sub
    ReadOnly Property U As String
        Get
            Return If(K = "W"c, T.ToUpperInvariant(), "")
        End Get
    End Property
    Function Iss(ParamArray ws As String()) As Boolean
        If K = "P"c Then Return ws.Contains(T)
        Return K = "W"c AndAlso ws.Contains(U)
    End Function
    ReadOnly Property IsName As Boolean
        Get
            Return K = "I"c OrElse (K = "W"c AndAlso Not Sql.Reserved.Contains(U))
        End Get
    End Property
End Class

''' <summary>An error reported to the client as a TDS ERROR token. Abort: stop the rest of the batch.</summary>
Public Class SqlErr
    Inherits Exception
    Public Number As Integer, Cls As Byte = 16, Abort As Boolean
    Sub New(number As Integer, msg As String, Optional abort As Boolean = False, Optional cls As Byte = 16)
        MyBase.New(msg)
        Me.Number = number : Me.Abort = abort : Me.Cls = cls
    End Sub
End Class

Public Module Sql
    Public ReadOnly Reserved As New HashSet(Of String)(("SELECT FROM WHERE AND OR NOT NULL IS IN LIKE BETWEEN AS ON JOIN INNER LEFT RIGHT OUTER " &
        "GROUP ORDER BY HAVING UNION ALL DISTINCT TOP INTO VALUES SET UPDATE DELETE INSERT CREATE ALTER DROP TABLE " &
        "EXISTS CASE WHEN THEN ELSE END ASC DESC WITH").Split(" "c))

    ' ---------------------------------------------------------------- lexer
    Function Lex(s As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0, n = s.Length, nl = True
        While i < n
            Dim c = s(i)
            If c = vbLf OrElse c = vbCr Then
                nl = True : i += 1 : Continue While
            End If
            If Char.IsWhiteSpace(c) Then i += 1 : Continue While
            If c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
                While i < n AndAlso s(i) <> vbLf : i += 1 : End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
                Dim e = s.IndexOf("*/", i + 2) : i = If(e < 0, n, e + 2) : Continue While
            End If
            Dim st = i, t As Tok
            If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c Then i += 1 : c = "'"c
            If c = "'"c OrElse c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, c), sb As New StringBuilder()
                i += 1
                While True
                    If i >= n Then Throw New SqlErr(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.", True, 15)
                    If s(i) = close Then
                        If i + 1 < n AndAlso s(i + 1) = close Then
                            sb.Append(close) : i += 2 : Continue While
                        End If
                        i += 1 : Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                t = New Tok(If(c = "'"c, "S"c, "I"c), sb.ToString())
            ElseIf c = "0"c AndAlso i + 1 < n AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                i += 2
                While i < n AndAlso Uri.IsHexDigit(s(i)) : i += 1 : End While
                t = New Tok("X"c, s.Substring(st + 2, i - st - 2))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
                While i < n AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                If i + 1 < n AndAlso (s(i) = "e"c OrElse s(i) = "E"c) AndAlso (Char.IsDigit(s(i + 1)) OrElse ((s(i + 1) = "-"c OrElse s(i + 1) = "+"c) AndAlso i + 2 < n AndAlso Char.IsDigit(s(i + 2)))) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                End If
                t = New Tok("N"c, s.Substring(st, i - st))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse "_@#$".Contains(s(i))) : i += 1 : End While
                t = New Tok("W"c, s.Substring(st, i - st))
            Else
                Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                If {">=", "<=", "<>", "!=", "!<", "!>", "||"}.Contains(two) Then
                    t = New Tok("P"c, two) : i += 2
                Else
                    t = New Tok("P"c, c.ToString()) : i += 1
                End If
            End If
            t.NL = nl : nl = False
            r.Add(t)
        End While
        Return r
    End Function

    ''' <summary>Index of the ')' matching the '(' at i.</summary>
    Function Close(t As List(Of Tok), i As Integer) As Integer
        Dim d = 0
        For j = i To t.Count - 1
            If t(j).Iss("(") Then d += 1
            If t(j).Iss(")") Then
                d -= 1
                If d = 0 Then Return j
            End If
        Next
        Throw New SqlErr(102, "Incorrect syntax near '('.", True, 15)
    End Function

    ''' <summary>Split t(a..b-1) on commas at depth 0.</summary>
    Function Commas(t As List(Of Tok), a As Integer, b As Integer) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok)), cur As New List(Of Tok), d = 0
        For j = a To b - 1
            If t(j).Iss("(") Then d += 1
            If t(j).Iss(")") Then d -= 1
            If d = 0 AndAlso t(j).Iss(",") Then
                r.Add(cur) : cur = New List(Of Tok)
            Else
                cur.Add(t(j))
            End If
        Next
        If cur.Count > 0 OrElse r.Count > 0 Then r.Add(cur)
        Return r
    End Function

    ' ---------------------------------------------------------------- batch splitting
    Private ReadOnly SetOpts As New HashSet(Of String)(("NOCOUNT DATEFORMAT ANSI_NULLS ANSI_PADDING ANSI_WARNINGS QUOTED_IDENTIFIER ARITHABORT " &
        "XACT_ABORT TRANSACTION LANGUAGE IDENTITY_INSERT CONCAT_NULL_YIELDS_NULL NUMERIC_ROUNDABORT ROWCOUNT LOCK_TIMEOUT " &
        "DATEFIRST TEXTSIZE IMPLICIT_TRANSACTIONS DEADLOCK_PRIORITY STATISTICS ANSI_NULL_DFLT_ON CURSOR_CLOSE_ON_COMMIT").Split(" "c))

    ''' <summary>Split a batch into statements at statement-start keywords (depth 0), ';' and GO lines.</summary>
    Function SplitStatements(t As List(Of Tok)) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok)), cur As New List(Of Tok), d = 0, i = 0
        Dim flush = Sub()
                        If cur.Count > 0 Then r.Add(cur)
                        cur = New List(Of Tok)
                    End Sub
        While i < t.Count
            Dim k = t(i)
            If d = 0 AndAlso k.Iss(";") Then flush() : i += 1 : Continue While
            ' SQL Server itself rejects GO as a syntax error, since only client tools split
            ' batches on it, but this stub accepts it as a statement break.
            If d = 0 AndAlso k.U = "GO" AndAlso k.NL AndAlso (i + 1 = t.Count OrElse t(i + 1).NL OrElse t(i + 1).K = "N"c) Then
                flush() : i += 1
                If i < t.Count AndAlso t(i).K = "N"c AndAlso Not t(i).NL Then i += 1
                Continue While
            End If
            If d = 0 AndAlso cur.Count > 0 AndAlso StartsStatement(cur, t, i) Then flush()
            If cur.Count = 0 AndAlso k.U = "CREATE" AndAlso i + 1 < t.Count AndAlso t(i + 1).Iss("TRIGGER", "PROCEDURE", "PROC", "VIEW", "FUNCTION") Then
                ' the whole object definition is one statement: to the END matching its BEGIN, or to the end of the batch
                Dim j = i, depth = 0, began = False
                While j < t.Count
                    Dim u = t(j).U
                    If (u = "BEGIN" AndAlso Not (j + 1 < t.Count AndAlso t(j + 1).Iss("TRAN", "TRANSACTION"))) OrElse u = "CASE" Then depth += 1 : began = True
                    If u = "END" Then depth -= 1
                    cur.Add(t(j)) : j += 1
                    If began AndAlso depth = 0 Then Exit While
                End While
                i = j : flush() : Continue While
            End If
            If k.Iss("(") Then d += 1
            If k.Iss(")") Then d -= 1
            cur.Add(k) : i += 1
        End While
        flush()
        Return r
    End Function

    Private Function StartsStatement(cur As List(Of Tok), t As List(Of Tok), i As Integer) As Boolean
        Dim k = t(i), u = k.U, first = cur(0).U
        If k.K <> "W"c Then Return False
        Dim prev = cur(cur.Count - 1), nx = If(i + 1 < t.Count, t(i + 1), New Tok("P"c, ""))
        Select Case u
            Case "SELECT"
                If prev.Iss("UNION", "ALL", "EXCEPT", "INTERSECT", "(") Then Return False
                If first = "INSERT" AndAlso Not cur.Any(Function(x) x.Iss("VALUES", "SELECT")) Then Return False
                Return True
            Case "INSERT", "UPDATE", "DELETE"
                Return Not prev.Iss("ON", "FOR", "AFTER", "OF", ",", "INSTEAD")
            Case "CREATE", "RESTORE", "BACKUP", "TRUNCATE", "USE", "DECLARE", "EXEC", "EXECUTE", "PRINT", "COMMIT"
                Return True
            Case "ALTER" : Return nx.Iss("TABLE", "DATABASE", "INDEX", "TRIGGER", "VIEW", "PROCEDURE", "PROC")
            Case "DROP" : Return nx.Iss("TABLE", "DATABASE", "INDEX", "TRIGGER", "VIEW", "PROCEDURE", "PROC")
            Case "SET" : Return nx.K = "W"c AndAlso SetOpts.Contains(nx.U)
            Case "BEGIN" : Return nx.Iss("TRAN", "TRANSACTION")
            Case "ROLLBACK" : Return Not prev.Iss("WITH")
        End Select
        Return False
    End Function

    ' ---------------------------------------------------------------- dates
    Public ReadOnly IsoRx As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}(\.\d{1,3})?$", RegexOptions.Compiled)
    Private ReadOnly DateRx As New Regex("^\s*(\d{1,4})([-/.])(\d{1,2}|[A-Za-z]{3,9})\2(\d{1,4})(?:(?:\s+|T)(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.(\d{1,7}))?)?\s*([AaPp])?\.?[Mm]?\.?)?\s*$", RegexOptions.Compiled)

    ''' <summary>Parse a date literal the way the client wrote it. dmy: day before month for '/' dates
    ''' (SET DATEFORMAT); '-' and '.' dates with the day or month first are read day first (dd-MM-yyyy).</summary>
    Function ParseDate(s As String, dmy As Boolean) As DateTime?
        If s Is Nothing Then Return Nothing
        Dim m = DateRx.Match(s)
        If m.Success Then
            Try
                Dim a = m.Groups(1).Value, b = m.Groups(3).Value, c = m.Groups(4).Value, y%, mo%, d%
                If a.Length = 4 Then
                    y = CInt(a) : mo = CInt(b) : d = CInt(c)
                ElseIf Not Char.IsDigit(b(0)) Then
                    d = CInt(a) : y = CInt(c)
                    mo = Array.FindIndex(CultureInfo.InvariantCulture.DateTimeFormat.AbbreviatedMonthNames, Function(x) x <> "" AndAlso b.StartsWith(x, StringComparison.OrdinalIgnoreCase)) + 1
                Else
                    y = CInt(c)
                    ' Under SET DATEFORMAT mdy SQL Server reads '-' and '.' dates month first too,
                    ' so 01-02-2020 is 2 January there but 1 February here.
                    If dmy OrElse m.Groups(2).Value <> "/" Then d = CInt(a) : mo = CInt(b) Else mo = CInt(a) : d = CInt(b)
                    ' Here 13/05/2020 under mdy is swapped to 13 May, where SQL Server raises an
                    ' out-of-range conversion error instead.
                    If mo > 12 AndAlso d <= 12 Then
                        Dim x = mo : mo = d : d = x
                    End If
                End If
                If c.Length <= 2 AndAlso a.Length <> 4 Then y += If(y < 50, 2000, 1900)
                Dim h = If(m.Groups(5).Success, CInt(m.Groups(5).Value), 0), mi = If(m.Groups(6).Success, CInt(m.Groups(6).Value), 0)
                Dim sec = If(m.Groups(7).Success, CInt(m.Groups(7).Value), 0)
                Dim ms = If(m.Groups(8).Success, CInt(Math.Round(CDbl("0." & m.Groups(8).Value) * 1000)), 0)
                If m.Groups(9).Success Then
                    Dim pm = Char.ToUpperInvariant(m.Groups(9).Value(0)) = "P"c
                    If pm AndAlso h < 12 Then h += 12
                    If Not pm AndAlso h = 12 Then h = 0
                End If
                ' SQL Server's datetime rounds milliseconds to steps of .000, .003 or .007, while
                ' this stub keeps them as given.
                Return New DateTime(y, mo, d, h, mi, sec).AddMilliseconds(Math.Min(ms, 999))
            Catch
                Return Nothing
            End Try
        End If
        Dim r As DateTime
        If Regex.IsMatch(s, "^\s*\d{8}(\s+[\d:.]+)?\s*$") AndAlso DateTime.TryParseExact(s.Trim(), {"yyyyMMdd", "yyyyMMdd HH:mm", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.fff"}, CultureInfo.InvariantCulture, DateTimeStyles.None, r) Then Return r
        If Regex.IsMatch(s, "[A-Za-z]{3}") AndAlso DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, r) Then Return r
        Return Nothing
    End Function

    Function Iso(d As DateTime) As String
        Return d.ToString(If(d.Millisecond = 0, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.fff"), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>CONVERT(xxx, date, style) as text.</summary>
    Function FormatStyle(d As DateTime, style As Integer) As String
        Dim f As String
        Select Case style
            Case 1 : f = "MM/dd/yy"
            Case 101 : f = "MM/dd/yyyy"
            Case 3 : f = "dd/MM/yy"
            Case 103 : f = "dd/MM/yyyy"
            Case 4 : f = "dd.MM.yy"
            Case 104 : f = "dd.MM.yyyy"
            Case 5 : f = "dd-MM-yy"
            Case 105 : f = "dd-MM-yyyy"
            Case 102 : f = "yyyy.MM.dd"
            Case 106 : f = "dd MMM yyyy"
            Case 107 : f = "MMM dd, yyyy"
            Case 8, 108 : f = "HH:mm:ss"
            Case 10 : f = "MM-dd-yy"
            Case 110 : f = "MM-dd-yyyy"
            Case 111 : f = "yyyy/MM/dd"
            Case 112 : f = "yyyyMMdd"
            Case 23 : f = "yyyy-MM-dd"
            Case 120 : f = "yyyy-MM-dd HH:mm:ss"
            ' SQL Server puts a T between the date and the time in style 126, not the space used
            ' here for both styles.
            Case 121, 126 : f = "yyyy-MM-dd HH:mm:ss.fff"
            ' SQL Server rejects a style it lacks instead of falling back, and for style 0 or 100
            ' pads the day to two places, as in 'Jan  1 2020 12:00AM'.
            Case Else : f = "MMM d yyyy h:mmtt"
        End Select
        Return d.ToString(f, CultureInfo.InvariantCulture)
    End Function

    ' ---------------------------------------------------------------- emitting SQLite text
    Function Q(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function
    Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    ''' <summary>Rewrite tokens a..b-1 into SQLite text: quoting, TOP, CONVERT/CAST, GETDATE, ISNULL, string '+'.</summary>
    Function Emit(t As List(Of Tok), Optional a As Integer = 0, Optional b As Integer = -1) As String
        If b < 0 Then b = t.Count
        Dim sb As New StringBuilder(), limit As String = Nothing, i = a
        While i < b
            Dim k = t(i), u = k.U, nx = If(i + 1 < b, t(i + 1), Nothing)
            Dim call_ = nx IsNot Nothing AndAlso nx.Iss("(")
            Dim s As String
            If k.K = "W"c AndAlso u = "TOP" AndAlso i > a AndAlso t(i - 1).Iss("SELECT", "DISTINCT", "ALL") AndAlso nx IsNot Nothing Then
                If call_ Then
                    Dim e = Close(t, i + 1) : limit = Emit(t, i + 2, e) : i = e + 1
                Else
                    limit = nx.T : i += 2
                End If
                ' PERCENT is dropped, so TOP 10 PERCENT becomes LIMIT 10, unlike SQL Server, which
                ' returns that share of the rows.
                If i < b AndAlso t(i).U = "PERCENT" Then i += 1
                Continue While
            End If
            ' TRY_CONVERT and TRY_CAST take the same path as CONVERT and CAST, so a failed
            ' conversion does not give NULL as it does in SQL Server.
            If k.K = "W"c AndAlso call_ AndAlso (u = "CONVERT" OrElse u = "CAST" OrElse u = "TRY_CONVERT" OrElse u = "TRY_CAST") Then
                Dim e = Close(t, i + 1), ty As String, x As String, style = "0"
                If u.EndsWith("CAST") Then
                    Dim asAt = -1, d = 0
                    For j = i + 2 To e - 1
                        If t(j).Iss("(") Then d += 1
                        If t(j).Iss(")") Then d -= 1
                        If d = 0 AndAlso t(j).U = "AS" Then asAt = j
                    Next
                    If asAt < 0 Then Throw New SqlErr(102, "Incorrect syntax near 'CAST'.", True, 15)
                    x = Emit(t, i + 2, asAt) : ty = String.Concat(t.Skip(asAt + 1).Take(e - asAt - 1).Select(Function(z) z.T)).ToUpperInvariant()
                Else
                    Dim args = Commas(t, i + 2, e)
                    ty = String.Concat(args(0).Select(Function(z) z.T)).ToUpperInvariant()
                    x = Emit(args(1))
                    If args.Count > 2 Then style = Emit(args(2))
                End If
                sb.Append(Conv(ty, x, style)).Append(" "c) : i = e + 1 : Continue While
            End If
            If k.K = "W"c AndAlso u = "WITH" AndAlso call_ AndAlso i + 2 < b AndAlso t(i + 2).Iss("NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "TABLOCK", "TABLOCKX") Then
                i = Close(t, i + 1) + 1 : Continue While
            End If
            If k.K = "P"c AndAlso k.T = "(" Then
                Dim e = Close(t, i)
                sb.Append("(" & Emit(t, i + 1, e) & ") ") : i = e + 1 : Continue While
            End If
            Select Case k.K
                Case "I"c : s = Q(k.T)
                Case "S"c : s = Lit(k.T)
                Case "X"c : s = "X'" & If(k.T.Length Mod 2 = 1, "0", "") & k.T & "'"
                Case "W"c
                    s = k.T
                    If call_ Then
                        Select Case u
                            Case "GETDATE", "SYSDATETIME", "CURRENT_TIMESTAMP"
                                If i + 2 < b AndAlso t(i + 2).Iss(")") Then s = "datetime('now','localtime')" : i += 2
                            Case "ISNULL" : s = "IFNULL"
                            ' SQL Server's LEN ignores trailing spaces while SQLite's LENGTH
                            ' counts them, so LEN('ab  ') is 2 there and 4 here.
                            Case "LEN" : s = "LENGTH"
                            Case "SUBSTRING" : s = "SUBSTR"
                            Case "CEILING" : s = "CEIL"
                        End Select
                    ElseIf u = "CURRENT_TIMESTAMP" Then
                        s = "datetime('now','localtime')"
                    End If
                Case "P"c
                    s = k.T
                    ' Only a '+' beside a string literal becomes '||'. Two string columns are
                    ' added as numbers here, and '1'+2 gives '12', where SQL Server gives 3.
                    If s = "+" AndAlso ((i > a AndAlso t(i - 1).K = "S"c) OrElse (nx IsNot Nothing AndAlso nx.K = "S"c)) Then s = "||"
                Case Else : s = k.T
            End Select
            If k.Iss(".") OrElse (nx IsNot Nothing AndAlso nx.Iss(".")) Then sb.Append(s) Else sb.Append(s).Append(" "c)
            i += 1
        End While
        If limit IsNot Nothing Then sb.Append(" LIMIT ").Append(limit)
        Return sb.ToString().TrimEnd()
    End Function

    ''' <summary>CONVERT / CAST to a SQL Server type.</summary>
    Function Conv(ty As String, x As String, style As String) As String
        Dim base = Regex.Replace(ty, "\(.*$", "")
        Dim len = Regex.Match(ty, "\((\d+)\)").Groups(1).Value
        Select Case base
            ' CAST(5 AS BIT) stays 5 here, where SQL Server gives 1. SQLite also turns 'abc' into
            ' 0, where SQL Server raises a conversion error.
            Case "INT", "INTEGER", "BIGINT", "SMALLINT", "TINYINT", "BIT" : Return "CAST(" & x & " AS INTEGER)"
            ' Precision and scale are dropped, so CAST(1.005 AS DECIMAL(10,2)) is not rounded to
            ' 1.01 as it is in SQL Server.
            Case "FLOAT", "REAL", "MONEY", "SMALLMONEY", "DECIMAL", "NUMERIC" : Return "CAST(" & x & " AS REAL)"
            Case "DATETIME", "DATE", "SMALLDATETIME", "DATETIME2" : Return "ms_date(" & x & "," & style & ")"
            Case Else : Return "ms_text(" & x & "," & style & "," & If(len = "", "0", len) & ")"
        End Select
    End Function
End Module
