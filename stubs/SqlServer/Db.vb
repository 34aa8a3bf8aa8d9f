' SqlServer stand-in for running Trader here: the engine. One SQLite file per catalog (<folder>/<NAME>.db);
' a Db is one session's SQLite connection. T-SQL statements are rewritten to SQLite and run; DDL,
' RESTORE/BACKUP (a backup is a T-SQL script of the catalog) and ALTER DATABASE are done by hand.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>What one statement gave: a result set (Cols/Rows), a row count, or an error.</summary>
Public Class Result
    Public Cols As List(Of Col), Rows As List(Of Object()), Count As Long = -1, Cmd As Integer, Err As SqlErr, NewDb As String
End Class

''' <summary>Result column. Ty: int, bigint, float, money, bit, datetime, nvarchar, varbinary.</summary>
Public Class Col
    Public Name As String, Ty As String, Max As Boolean
End Class

Public Class CInfo
    Public Name As String, Type As String, NotNull As Boolean, Dflt As String, Pk As Integer
End Class

Public Class TInfo
    Public Name As String, Cols As New List(Of CInfo), ByName As New Dictionary(Of String, CInfo)(StringComparer.OrdinalIgnoreCase)
End Class

Public Module Catalogs
    Public Folder As String
    Public ReadOnly Gate As New Object

    ''' <summary>Path of a catalog's file (an existing one matched without case, else a new name).</summary>
    Function FileOf(name As String) As String
        Dim f = Directory.GetFiles(Folder, "*.db").FirstOrDefault(Function(x) String.Equals(Path.GetFileNameWithoutExtension(x), name, StringComparison.OrdinalIgnoreCase))
        Return If(f, Path.Combine(Folder, name & ".db"))
    End Function
    Function Exists(name As String) As Boolean
        Return File.Exists(FileOf(name))
    End Function
    Function Names() As List(Of String)
        Dim l = Directory.GetFiles(Folder, "*.db").Select(Function(x) Path.GetFileNameWithoutExtension(x)).OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase).ToList()
        l.RemoveAll(Function(x) x.Equals("master", StringComparison.OrdinalIgnoreCase))
        l.Insert(0, "master")
        Return l
    End Function

    ''' <summary>A path from a statement ('C:\x\y.BAK', 'dir\file'): '\' to '/', no drive letter, case-insensitive match of existing parts.</summary>
    Function MapPath(p As String) As String
        p = p.Replace("\"c, "/"c)
        If Regex.IsMatch(p, "^[A-Za-z]:/") Then p = p.Substring(2)
        If File.Exists(p) OrElse Directory.Exists(p) Then Return p
        Dim parts = p.Split("/"c), cur = If(p.StartsWith("/"), "/", ".")
        For k = 0 To parts.Length - 1
            If parts(k) = "" Then Continue For
            Dim part = parts(k), nx = Path.Combine(cur, part)
            If Not File.Exists(nx) AndAlso Not Directory.Exists(nx) AndAlso Directory.Exists(cur) Then
                Dim m = Directory.GetFileSystemEntries(cur).FirstOrDefault(Function(x) String.Equals(Path.GetFileName(x), part, StringComparison.OrdinalIgnoreCase))
                If m IsNot Nothing Then nx = m
            End If
            cur = nx
        Next
        Return cur
    End Function
End Module

Public Class Db
    Implements IDisposable
    Public Cat As String, Cn As SqliteConnection, Dmy As Boolean, InTran As Boolean
    Private ReadOnly Att As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Cache As New Dictionary(Of String, Tuple(Of Long, Dictionary(Of String, TInfo)))

    Sub New(cat As String)
        Open(cat)
    End Sub

    Sub Open(cat As String)
        Dim f = FileOf(cat)
        If Cn IsNot Nothing Then Cn.Dispose()
        Att.Clear() : Cache.Clear() : InTran = False
        Me.Cat = Path.GetFileNameWithoutExtension(f)
        Cn = New SqliteConnection("Data Source=" & f & ";Pooling=False")
        Cn.Open()
        Exec("PRAGMA busy_timeout=20000")
        Cn.CreateFunction(Of Object, Object, Object)("ms_date", Function(x, s) ToDate(x, s), True)
        Cn.CreateFunction(Of Object, Object, Object, Object)("ms_text", Function(x, s, l) ToText(x, s, l), True)
        ' DB_NAME with an argument gives that argument back unchanged in this stub, whereas SQL
        ' Server's DB_NAME turns a numeric database id into the catalog's name.
        Cn.CreateFunction(Of Object)("DB_NAME", Function() Me.Cat)
        Cn.CreateFunction(Of Object, Object)("DB_NAME", Function(x) x)
        For Each p In {"YEAR", "MONTH", "DAY"}
            Dim part = p
            Cn.CreateFunction(Of Object, Object)(part, Function(x)
                                                           Dim d = ToDate(x, 0L)
                                                           If d Is DBNull.Value Then Return d
                                                           Dim v = DateTime.Parse(CStr(d), CultureInfo.InvariantCulture)
                                                           Return CLng(If(part = "YEAR", v.Year, If(part = "MONTH", v.Month, v.Day)))
                                                       End Function, True)
        Next
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        If Cn IsNot Nothing Then Cn.Dispose()
        Cn = Nothing
    End Sub

    Function ToDate(x As Object, style As Object) As Object
        If x Is Nothing OrElse TypeOf x Is DBNull Then Return DBNull.Value
        Dim s = Convert.ToString(x, CultureInfo.InvariantCulture).Trim()
        If s = "" Then Return "1900-01-01 00:00:00"
        If IsoRx.IsMatch(s) Then Return s
        Dim st = If(TypeOf style Is Long, CInt(style), 0)
        Dim d = ParseDate(s, If(st = 0, Dmy, {3, 4, 5, 103, 104, 105, 106}.Contains(st)))
        If d Is Nothing Then Throw New SqlErr(241, "Conversion failed when converting date and/or time from character string.")
        Return Iso(d.Value)
    End Function

    Function ToText(x As Object, style As Object, len As Object) As Object
        If x Is Nothing OrElse TypeOf x Is DBNull Then Return DBNull.Value
        Dim s = Convert.ToString(x, CultureInfo.InvariantCulture), st = If(TypeOf style Is Long, CInt(style), 0)
        If st <> 0 AndAlso IsoRx.IsMatch(s) Then s = FormatStyle(DateTime.Parse(s, CultureInfo.InvariantCulture), st)
        Dim n = If(TypeOf len Is Long, CInt(len), 0)
        Return If(n > 0 AndAlso s.Length > n, s.Substring(0, n), s)
    End Function

    Function Exec(s As String) As Integer
        Using c = Cn.CreateCommand()
            c.CommandText = s
            Return c.ExecuteNonQuery()
        End Using
    End Function

    Function Scalar(s As String) As Object
        Using c = Cn.CreateCommand()
            c.CommandText = s
            Return c.ExecuteScalar()
        End Using
    End Function

    ' ------------------------------------------------------------------ schema knowledge
    Function Schema(Optional al As String = "main") As Dictionary(Of String, TInfo)
        Dim ver = CLng(Scalar("PRAGMA " & Q(al) & ".schema_version")), c As Tuple(Of Long, Dictionary(Of String, TInfo)) = Nothing
        If Cache.TryGetValue(al, c) AndAlso c.Item1 = ver Then Return c.Item2
        Dim d As New Dictionary(Of String, TInfo)(StringComparer.OrdinalIgnoreCase), names As New List(Of String)
        Using cm = Cn.CreateCommand()
            cm.CommandText = "SELECT name FROM " & Q(al) & ".sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%' ORDER BY rowid"
            Using r = cm.ExecuteReader()
                While r.Read() : names.Add(r.GetString(0)) : End While
            End Using
            For Each n In names
                Dim t As New TInfo With {.Name = n}
                cm.CommandText = "PRAGMA " & Q(al) & ".table_info(" & Q(n) & ")"
                Using r = cm.ExecuteReader()
                    While r.Read()
                        Dim ci As New CInfo With {.Name = r.GetString(1), .Type = r.GetString(2).ToUpperInvariant(), .NotNull = r.GetInt64(3) <> 0, .Dflt = If(r.IsDBNull(4), Nothing, r.GetString(4)), .Pk = CInt(r.GetInt64(5))}
                        t.Cols.Add(ci) : t.ByName(ci.Name) = ci
                    End While
                End Using
                d(n) = t
            Next
        End Using
        Cache(al) = Tuple.Create(ver, d)
        Return d
    End Function

    Shared Function BaseType(t As String) As String
        If t Is Nothing Then Return ""
        Return Regex.Replace(t.ToUpperInvariant(), "\s*\(.*$", "").Trim()
    End Function
    Shared Function IsDateType(t As String) As Boolean
        Return {"DATETIME", "DATE", "SMALLDATETIME", "DATETIME2", "DATETIMEOFFSET"}.Contains(BaseType(t))
    End Function

    ' ------------------------------------------------------------------ running a batch
    Function Run(text As String, Optional prm As Dictionary(Of String, Tok) = Nothing) As List(Of Result)
        Dim res As New List(Of Result)
        Try
            Dim toks = Lex(text)
            If prm IsNot Nothing Then
                For i = 0 To toks.Count - 1
                    Dim p As Tok = Nothing
                    If toks(i).K = "W"c AndAlso toks(i).T.StartsWith("@") AndAlso prm.TryGetValue(toks(i).T.ToUpperInvariant(), p) Then toks(i) = p
                Next
            End If
            For Each st In SplitStatements(toks)
                Try
                    res.Add(RunStmt(st))
                Catch ex As Exception
                    Dim e = MapErr(ex)
                    res.Add(New Result With {.Err = e})
                    If e.Abort Then Exit For
                End Try
            Next
        Catch ex As Exception
            res.Add(New Result With {.Err = MapErr(ex)})
        End Try
        Return res
    End Function

    Private Shared Function Unq(x As String) As String
        x = x.Trim().Trim(""""c)
        Dim p = x.LastIndexOf("."c)
        Return If(p >= 0, x.Substring(p + 1).Trim(""""c), x)
    End Function

    ''' <summary>SQLite's complaint → SQL Server's error number and text.</summary>
    Shared Function MapErr(ex As Exception) As SqlErr
        If TypeOf ex Is SqlErr Then Return ex
        If TypeOf ex.InnerException Is SqlErr Then Return ex.InnerException
        Dim m = ex.Message, g As Match
        Dim mm = Regex.Match(m, "^SQLite Error \d+: '(.*)'\.?$", RegexOptions.Singleline)
        If mm.Success Then m = mm.Groups(1).Value
        g = Regex.Match(m, "no such table: (.+)$")
        If g.Success Then Return New SqlErr(208, "Invalid object name '" & Unq(g.Groups(1).Value) & "'.", True)
        g = Regex.Match(m, "no such column: (.+)$")
        If g.Success Then Return New SqlErr(207, "Invalid column name '" & Unq(g.Groups(1).Value) & "'.", True)
        g = Regex.Match(m, "ambiguous column name: (.+)$")
        If g.Success Then Return New SqlErr(209, "Ambiguous column name '" & Unq(g.Groups(1).Value) & "'.", True)
        g = Regex.Match(m, "(UNIQUE|PRIMARY KEY) constraint failed: ([^.\s,]+)\.")
        ' Any UNIQUE or PRIMARY KEY failure comes back as 2627 naming PK_ plus the table, whereas
        ' SQL Server names the constraint that failed and calls a unique one a UNIQUE KEY
        ' constraint.
        If g.Success Then Return New SqlErr(2627, "Violation of PRIMARY KEY constraint 'PK_" & g.Groups(2).Value & "'. Cannot insert duplicate key in object 'dbo." & g.Groups(2).Value & "'.", cls:=14)
        g = Regex.Match(m, "NOT NULL constraint failed: ([^.\s]+)\.(\S+)")
        If g.Success Then Return New SqlErr(515, "Cannot insert the value NULL into column '" & g.Groups(2).Value & "', table '" & g.Groups(1).Value & "'; column does not allow nulls. INSERT fails.")
        g = Regex.Match(m, "(?:table|trigger|index|view) ""?([^""\s]+)""? already exists")
        If g.Success Then Return New SqlErr(2714, "There is already an object named '" & Unq(g.Groups(1).Value) & "' in the database.")
        g = Regex.Match(m, "duplicate column name: (.+)$")
        If g.Success Then Return New SqlErr(2705, "Column names in each table must be unique. Column name '" & g.Groups(1).Value & "' is specified more than once.")
        If m.Contains("values were supplied") OrElse m.Contains("values for") Then Return New SqlErr(213, "Column name or number of supplied values does not match table definition.")
        g = Regex.Match(m, "near ""(.*?)"": syntax error")
        If g.Success Then Return New SqlErr(102, "Incorrect syntax near '" & g.Groups(1).Value & "'.", True, 15)
        If m.Contains("syntax error") OrElse m.Contains("incomplete input") Then Return New SqlErr(102, "Incorrect syntax near the end of the statement.", True, 15)
        g = Regex.Match(m, "no such function: (.+)$")
        If g.Success Then Return New SqlErr(195, "'" & g.Groups(1).Value & "' is not a recognized built-in function name.", True, 15)
        If m.Contains("interrupted") Then Return New SqlErr(3617, "The query was cancelled.", True, 25)
        If m.Contains("Conversion failed") Then Return New SqlErr(241, "Conversion failed when converting date and/or time from character string.")
        If m.Contains("database is locked") OrElse m.Contains("busy") Then Return New SqlErr(1222, "Lock request time out period exceeded.")
        ' A message none of the patterns above match is returned in SQLite's own wording under
        ' 50000, the number SQL Server keeps for errors raised by user code, so the client gets no
        ' real SQL Server error number for it.
        Return New SqlErr(50000, m, True)
    End Function

    ' ------------------------------------------------------------------ one statement
    Function RunStmt(st As List(Of Tok)) As Result
        st = Resolve(st)
        Dim u1 = If(st.Count > 1, st(1).U, "")
        Select Case st(0).U
            Case "SELECT" : Return Query(Emit(FixLiterals(st)), AggTypes(st))
            Case "INSERT", "UPDATE", "DELETE" : Return Dml(st)
            Case "CREATE"
                If u1 = "TABLE" Then Return CreateTable(st)
                If u1 = "TRIGGER" Then Return CreateTrigger(st)
                If u1 = "DATABASE" Then Return CreateDatabase(st(2).T)
                If u1 = "PROCEDURE" OrElse u1 = "PROC" OrElse u1 = "FUNCTION" Then Throw New SqlErr(50000, "The SQL Server stand-in keeps no stored procedures or functions.")
                Return Ddl(Emit(st))
            Case "ALTER"
                If u1 = "TABLE" Then Return AlterTable(st)
                If u1 = "DATABASE" Then Return AlterDatabase(st)
                ' ALTER of anything but a table or a catalog (a view, an index, a procedure)
                ' succeeds here without doing anything, where SQL Server would carry it out or
                ' report an error.
                Return Ddl(Nothing)
            Case "DROP"
                If u1 = "DATABASE" Then Return DropDatabase(st(2).T)
                Try
                    Return Ddl(Emit(st))
                Catch ex As SqliteException When ex.Message.Contains("no such")
                    Throw New SqlErr(3701, "Cannot drop the " & u1.ToLowerInvariant() & " '" & st(st.Count - 1).T & "', because it does not exist or you do not have permission.")
                End Try
            Case "TRUNCATE"
                ' TRUNCATE runs as a DELETE, so SQLite DELETE triggers fire for each row, unlike
                ' SQL Server, where TRUNCATE TABLE fires no DELETE trigger.
                Exec("DELETE FROM " & Emit(st, 2)) : Return Ddl(Nothing)
            Case "RESTORE" : Return Restore(st)
            Case "BACKUP" : Return Backup(st)
            Case "USE"
                If Not Exists(st(1).T) Then Throw New SqlErr(911, "Database '" & st(1).T & "' does not exist. Make sure that the name is entered correctly.", True)
                ' SQL Server allows USE inside an open transaction; here it is refused, since Open
                ' disposes the connection and SQLite would roll the transaction back.
                If InTran Then Throw New SqlErr(50000, "USE is not allowed in an open transaction here.")
                Open(st(1).T)
                Return New Result With {.NewDb = Cat}
            Case "SET"
                ' Only SET DATEFORMAT has an effect, and only through its first letter: dmy and
                ' dym make day-first parsing, every other order month-first; SET NOCOUNT,
                ' XACT_ABORT and the rest are ignored.
                If u1 = "DATEFORMAT" AndAlso st.Count > 2 Then Dmy = st(2).T.ToUpperInvariant().StartsWith("D")
                Return Ddl(Nothing)
            Case "BEGIN"
                ' Transactions do not nest here: a second BEGIN is ignored and the first COMMIT or
                ' ROLLBACK ends everything, whereas SQL Server counts nested BEGIN TRANSACTIONs
                ' and commits only when the count falls to zero.
                If Not InTran Then Exec("BEGIN IMMEDIATE") : InTran = True
                Return Ddl(Nothing)
            Case "COMMIT", "ROLLBACK"
                ' Both verbs report 3902 here; SQL Server uses 3903 for an unmatched ROLLBACK.
                If Not InTran Then Throw New SqlErr(3902, "The " & st(0).U & " TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                EndTran(st(0).U = "COMMIT") : Return Ddl(Nothing)
            Case "PRINT", "DECLARE"
                ' PRINT sends no message and DECLARE keeps no variable here; both simply succeed.
                Return Ddl(Nothing)
            Case "EXEC", "EXECUTE"
                Throw New SqlErr(2812, "Could not find stored procedure '" & If(st.Count > 1, st(1).T, "") & "'.", True)
        End Select
        Throw New SqlErr(156, "Incorrect syntax near the keyword '" & st(0).T & "'.", True, 15)
    End Function

    Sub BeginTran()
        If Not InTran Then Exec("BEGIN IMMEDIATE") : InTran = True
    End Sub
    Sub EndTran(commit As Boolean)
        If Not InTran Then Return
        InTran = False
        Try
            Exec(If(commit, "COMMIT", "ROLLBACK"))
        Catch ex As SqliteException When ex.Message.Contains("no transaction")
        End Try
    End Sub

    Function Ddl(sqlite As String) As Result
        If sqlite IsNot Nothing Then Exec(sqlite)
        Return New Result()
    End Function

    ''' <summary>[db].[dbo].[t] → attached alias; dbo. dropped; sys.databases → the catalog list.</summary>
    Function Resolve(st As List(Of Tok)) As List(Of Tok)
        Dim r As New List(Of Tok), n = st.Count, i = 0
        Dim at = Function(j As Integer, s As String) j < n AndAlso st(j).Iss(s)
        While i < n
            Dim k = st(i), afterDot = i > 0 AndAlso st(i - 1).Iss(".")
            If k.IsName AndAlso Not afterDot AndAlso at(i + 1, ".") AndAlso i + 4 < n AndAlso st(i + 2).IsName AndAlso at(i + 3, ".") AndAlso st(i + 4).IsName AndAlso k.T.ToUpperInvariant() <> "SYS" Then
                AddObj(r, k.T, st(i + 4)) : i += 5 : Continue While
            End If
            If k.IsName AndAlso Not afterDot AndAlso at(i + 1, ".") AndAlso at(i + 2, ".") AndAlso i + 3 < n AndAlso st(i + 3).IsName Then
                AddObj(r, k.T, st(i + 3)) : i += 4 : Continue While
            End If
            If k.IsName AndAlso Not afterDot AndAlso k.T.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso at(i + 1, ".") AndAlso i + 2 < n AndAlso st(i + 2).IsName Then
                i += 2 : Continue While
            End If
            If k.IsName AndAlso k.T.Equals("sys", StringComparison.OrdinalIgnoreCase) AndAlso at(i + 1, ".") AndAlso i + 2 < n AndAlso st(i + 2).T.Equals("databases", StringComparison.OrdinalIgnoreCase) Then
                ' Unlike SQL Server's sys.databases, these rows hold only master and the catalog
                ' files, database_id holds the catalog's name rather than a number, and dbid is
                ' the catalog's place in the sorted list (master first), so it shifts when
                ' catalogs are added.
                Dim rows = Names().Select(Function(x, ix) "SELECT " & Lit(x) & " AS name, " & Lit(x) & " AS database_id, " & (ix + 1) & " AS dbid")
                r.Add(New Tok("R"c, "(" & String.Join(" UNION ALL ", rows) & ")")) : i += 3
                If i < n AndAlso Not st(i).IsName AndAlso Not st(i).Iss("AS") Then r.Add(New Tok("I"c, "databases"))
                Continue While
            End If
            r.Add(k) : i += 1
        End While
        Return r
    End Function

    Private Sub AddObj(r As List(Of Tok), db As String, obj As Tok)
        If Not db.Equals(Cat, StringComparison.OrdinalIgnoreCase) Then
            r.Add(New Tok("I"c, AliasOf(db, obj.T))) : r.Add(New Tok("P"c, "."))
        End If
        r.Add(New Tok("I"c, obj.T))
    End Sub

    Function AliasOf(db As String, obj As String) As String
        Dim al As String = Nothing
        If Att.TryGetValue(db, al) Then Return al
        If Not Exists(db) Then Throw New SqlErr(208, "Invalid object name '" & db & ".dbo." & obj & "'.", True)
        al = "c_" & Regex.Replace(db.ToLowerInvariant(), "[^a-z0-9_]", "_")
        ' A first reference to another catalog attaches its file, which SQLite cannot do inside a
        ' transaction, so such references fail in an open transaction here while SQL Server allows
        ' them.
        If InTran Then Throw New SqlErr(50000, "The stand-in cannot open catalog '" & db & "' inside a transaction.", True)
        Exec("ATTACH DATABASE " & Lit(FileOf(db)) & " AS " & Q(al))
        Att(db) = al
        Return al
    End Function

    Sub DetachAll()
        For Each al In Att.Values.ToList()
            Try
                Exec("DETACH DATABASE " & Q(al))
            Catch
            End Try
        Next
        Att.Clear()
        For Each k In Cache.Keys.Where(Function(x) x <> "main").ToList() : Cache.Remove(k) : Next
    End Sub

    ' ------------------------------------------------------------------ literals against typed columns
    ''' <summary>Date literals compared with / stored into date columns → ISO text; 'True'/'False' for bit columns → 1/0.</summary>
    Function FixLiterals(st As List(Of Tok)) As List(Of Tok)
        If Not st.Any(Function(x) x.K = "S"c) Then Return st
        Dim refs As New List(Of TInfo), byName As New Dictionary(Of String, TInfo)(StringComparer.OrdinalIgnoreCase), n = st.Count
        For j = 0 To n - 1
            If Not st(j).IsName OrElse (j + 1 < n AndAlso st(j + 1).Iss(".")) Then Continue For
            If j + 1 < n AndAlso st(j + 1).Iss("(") AndAlso st(j).K = "W"c AndAlso Not (j > 0 AndAlso st(j - 1).U = "INTO") Then Continue For
            Dim al = "main"
            If j >= 2 AndAlso st(j - 1).Iss(".") Then
                If st(j - 2).K = "I"c AndAlso Att.ContainsValue(st(j - 2).T) Then al = st(j - 2).T Else Continue For
            End If
            Dim ti As TInfo = Nothing
            If Schema(al).TryGetValue(st(j).T, ti) Then
                If Not refs.Contains(ti) Then refs.Add(ti)
                byName(ti.Name) = ti
                Dim a = j + 1
                If a < n AndAlso st(a).U = "AS" Then a += 1
                If a < n AndAlso st(a).IsName AndAlso Not st(a).Iss("WHERE", "SET", "INNER", "LEFT", "RIGHT", "CROSS", "FULL", "OUTER", "VALUES", "ORDER", "GROUP", "UNION", "HAVING", "LIMIT") Then byName(st(a).T) = ti
            End If
        Next
        If refs.Count = 0 Then Return st
        Dim colType = Function(j As Integer) As String
                          If j < 0 OrElse j >= n OrElse Not st(j).IsName Then Return Nothing
                          Dim c As CInfo = Nothing, t As TInfo = Nothing
                          If j >= 2 AndAlso st(j - 1).Iss(".") Then
                              If byName.TryGetValue(st(j - 2).T, t) AndAlso t.ByName.TryGetValue(st(j).T, c) Then Return c.Type
                              Return Nothing
                          End If
                          For Each t In refs
                              If t.ByName.TryGetValue(st(j).T, c) Then Return c.Type
                          Next
                          Return Nothing
                      End Function
        Dim colAfter = Function(j As Integer) As Integer
                           If j + 2 < n AndAlso st(j + 1).Iss(".") Then Return j + 2
                           Return j
                       End Function
        Dim cmp = {"=", "<>", "!=", "<", ">", "<=", ">="}
        For i = 0 To n - 1
            If st(i).K <> "S"c Then Continue For
            Dim ty As String = Nothing
            If i >= 2 AndAlso st(i - 1).K = "P"c AndAlso cmp.Contains(st(i - 1).T) Then
                ty = colType(i - 2)
            ElseIf i + 2 < n AndAlso st(i + 1).K = "P"c AndAlso cmp.Contains(st(i + 1).T) Then
                ty = colType(colAfter(i + 2))
            ElseIf i >= 2 AndAlso st(i - 1).U = "BETWEEN" Then
                ty = colType(i - 2)
            ElseIf i >= 4 AndAlso st(i - 1).U = "AND" AndAlso st(i - 2).K = "S"c AndAlso st(i - 3).U = "BETWEEN" Then
                ty = colType(i - 4)
            Else
                Dim k = i - 1
                While k > 0 AndAlso (st(k).K = "S"c OrElse st(k).Iss(",")) : k -= 1 : End While
                If k >= 2 AndAlso st(k).Iss("(") AndAlso st(k - 1).U = "IN" Then ty = colType(k - 2)
            End If
            If ty IsNot Nothing Then st(i) = FixLit(st(i), ty)
        Next
        ' INSERT INTO t [(cols)] VALUES (...), (...)
        If st(0).U = "INSERT" Then
            Dim p = 1
            If p < n AndAlso st(p).U = "INTO" Then p += 1
            Dim tEnd = colAfter(p), ti As TInfo = Nothing
            If tEnd < n AndAlso byName.TryGetValue(st(tEnd).T, ti) Then
                p = tEnd + 1
                Dim cols = ti.Cols.Select(Function(c) c.Type).ToList()
                If p < n AndAlso st(p).Iss("(") Then
                    Dim e = Close(st, p)
                    cols = Commas(st, p + 1, e).Select(Function(c) If(c.Count > 0 AndAlso ti.ByName.ContainsKey(c(c.Count - 1).T), ti.ByName(c(c.Count - 1).T).Type, Nothing)).ToList()
                    p = e + 1
                End If
                If p < n AndAlso st(p).U = "VALUES" Then
                    p += 1
                    While p < n AndAlso st(p).Iss("(")
                        Dim e = Close(st, p), idx = 0, s0 = p + 1, d = 0
                        For j = p + 1 To e
                            If st(j).Iss("(") Then d += 1
                            If st(j).Iss(")") AndAlso j < e Then d -= 1
                            If d = 0 AndAlso (j = e OrElse st(j).Iss(",")) Then
                                If j - s0 = 1 AndAlso st(s0).K = "S"c AndAlso idx < cols.Count AndAlso cols(idx) IsNot Nothing Then st(s0) = FixLit(st(s0), cols(idx))
                                idx += 1 : s0 = j + 1
                            End If
                        Next
                        p = e + 1
                        If p < n AndAlso st(p).Iss(",") Then p += 1
                    End While
                End If
            End If
        End If
        Return st
    End Function

    Function FixLit(k As Tok, ty As String) As Tok
        Dim v = k.T.Trim()
        If IsDateType(ty) Then
            If v = "" Then Return New Tok("S"c, "1900-01-01 00:00:00")
            If IsoRx.IsMatch(v) Then Return k
            Dim d = ParseDate(v, Dmy)
            If d Is Nothing Then Throw New SqlErr(241, "Conversion failed when converting date and/or time from character string.")
            Return New Tok("S"c, Iso(d.Value))
        ElseIf BaseType(ty) = "BIT" Then
            Select Case v.ToUpperInvariant()
                Case "TRUE", "1" : Return New Tok("N"c, "1")
                Case "FALSE", "0", "" : Return New Tok("N"c, "0")
            End Select
            Throw New SqlErr(245, "Conversion failed when converting the varchar value '" & k.T & "' to data type bit.")
        End If
        Return k
    End Function

    ' ------------------------------------------------------------------ SELECT / DML
    ' SUM/MIN/MAX/AVG of one column keep that column's type, as SQL Server's do (SQLite gives
    ' integers for whole sums). One entry per select-list item; "" where there is no hint.
    Function AggTypes(st As List(Of Tok)) As List(Of String)
        Dim res As New List(Of String), item As New List(Of Tok), depth = 0
        For Each t In st.Skip(1)
            If t.K = "P"c AndAlso t.T = "(" Then depth += 1
            If t.K = "P"c AndAlso t.T = ")" Then depth -= 1
            If depth = 0 AndAlso (t.U = "FROM" OrElse (t.K = "P"c AndAlso t.T = ",")) Then
                res.Add(AggType(item)) : item.Clear()
                If t.U = "FROM" Then Return res
            Else
                item.Add(t)
            End If
        Next
        res.Add(AggType(item))
        Return res
    End Function

    Private Function AggType(item As List(Of Tok)) As String
        If item.Count < 4 OrElse Not item(0).Iss("SUM", "MIN", "MAX", "AVG") OrElse item(1).T <> "(" Then Return ""
        Dim close = item.FindIndex(Function(t) t.K = "P"c AndAlso t.T = ")")
        If close < 3 OrElse Not item.Skip(2).Take(close - 2).All(Function(t) t.IsName OrElse t.T = ".") Then Return ""
        For Each t In Schema().Values
            Dim ci As CInfo = Nothing
            If t.ByName.TryGetValue(item(close - 1).T, ci) Then
                Select Case BaseType(ci.Type)
                    Case "MONEY", "SMALLMONEY" : Return "MONEY"
                    Case "FLOAT", "REAL", "DECIMAL", "NUMERIC" : Return "FLOAT"
                End Select
                Return ""
            End If
        Next
        Return ""
    End Function

    Function Query(sql As String, Optional hints As List(Of String) = Nothing) As Result
        Dim res As New Result With {.Cols = New List(Of Col), .Rows = New List(Of Object()), .Cmd = &HC1}
        Dim decl As New List(Of String)
        Using c = Cn.CreateCommand()
            c.CommandText = sql
            Using r = c.ExecuteReader()
                For i = 0 To r.FieldCount - 1
                    res.Cols.Add(New Col With {.Name = r.GetName(i)})
                    decl.Add(r.GetDataTypeName(i).ToUpperInvariant())
                Next
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    r.GetValues(row)
                    res.Rows.Add(row)
                End While
            End Using
        End Using
        For i = 0 To res.Cols.Count - 1
            If hints IsNot Nothing AndAlso hints.Count = res.Cols.Count AndAlso hints(i) <> "" Then decl(i) = hints(i)
            TypeCol(res.Cols(i), decl(i), res.Rows, i)
        Next
        res.Count = res.Rows.Count
        Return res
    End Function

    ''' <summary>Pick the TDS type of a result column: from the declared type, else from the values.</summary>
    Shared Sub TypeCol(c As Col, decl As String, rows As List(Of Object()), i As Integer)
        Dim vals = rows.Select(Function(r) r(i)).Where(Function(v) v IsNot Nothing AndAlso Not TypeOf v Is DBNull).ToList()
        Select Case BaseType(decl)
            ' SMALLINT and TINYINT come back as int, DECIMAL and NUMERIC as float and DATE as
            ' datetime, so clients see these columns with other types than SQL Server would
            ' report.
            Case "INT", "SMALLINT", "TINYINT" : c.Ty = "int"
            Case "BIGINT" : c.Ty = "bigint"
            Case "BIT" : c.Ty = "bit"
            Case "FLOAT", "DOUBLE", "DECIMAL", "NUMERIC" : c.Ty = "float"
            Case "MONEY", "SMALLMONEY" : c.Ty = "money"
            Case "DATETIME", "DATE", "SMALLDATETIME", "DATETIME2", "DATETIMEOFFSET" : c.Ty = "datetime"
            Case "VARBINARY", "BINARY", "IMAGE" : c.Ty = "varbinary"
            Case "INTEGER", "REAL", "TEXT", "BLOB", "", "NUMERIC"
                If vals.Count = 0 OrElse vals.All(Function(v) TypeOf v Is Long) Then
                    c.Ty = "int"
                ElseIf vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then
                    c.Ty = "float"
                ElseIf vals.All(Function(v) TypeOf v Is Byte()) Then
                    c.Ty = "varbinary"
                ElseIf vals.All(Function(v) TypeOf v Is String AndAlso IsoRx.IsMatch(v)) Then
                    c.Ty = "datetime"
                Else
                    c.Ty = "nvarchar"
                End If
            Case Else : c.Ty = "nvarchar"
        End Select
        If c.Ty = "int" AndAlso vals.Any(Function(v) TypeOf v Is Long AndAlso (CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue)) Then c.Ty = "bigint"
        ' An nvarchar column is marked as max only when some value in this result is longer than
        ' 4000 characters, so the same column can be typed differently from one query to the next.
        If c.Ty = "nvarchar" Then c.Max = vals.Any(Function(v) Convert.ToString(v, CultureInfo.InvariantCulture).Length > 4000)
    End Sub

    Function Dml(st As List(Of Tok)) As Result
        If st(0).U = "DELETE" AndAlso st.Count > 1 AndAlso st(1).U <> "FROM" Then st.Insert(1, New Tok("W"c, "FROM"))
        st = FixLiterals(st)
        Dim n = Exec(Emit(st))
        Return New Result With {.Count = n, .Cmd = If(st(0).U = "INSERT", &HC3, If(st(0).U = "DELETE", &HC4, &HC5))}
    End Function

    ' ------------------------------------------------------------------ DDL
    ''' <summary>Reads "[alias.]name" at st(p); returns the SQLite text of the name and moves p past it.</summary>
    Private Function ObjName(st As List(Of Tok), ByRef p As Integer, ByRef al As String, ByRef name As String) As String
        al = "main"
        If p + 2 < st.Count AndAlso st(p + 1).Iss(".") Then al = st(p).T : p += 2
        name = st(p).T : p += 1
        Return If(al = "main", "", Q(al) & ".") & Q(name)
    End Function

    ''' <summary>One column definition in SQL Server form → SQLite form.</summary>
    Function ColDef(it As List(Of Tok), ByRef identity As Boolean) As String
        Dim j = 1, ty = "", out As New List(Of Tok), pk = False
        identity = False
        If j < it.Count AndAlso (it(j).K = "I"c OrElse (it(j).K = "W"c AndAlso Not it(j).Iss("NOT", "NULL", "PRIMARY", "DEFAULT", "IDENTITY", "CONSTRAINT", "UNIQUE"))) Then
            ty = it(j).T.ToUpperInvariant() : j += 1
            If ty = "DOUBLE" AndAlso j < it.Count AndAlso it(j).U = "PRECISION" Then j += 1
            If j < it.Count AndAlso it(j).Iss("(") Then
                Dim e = Close(it, j)
                ty &= "(" & String.Join(",", it.Skip(j + 1).Take(e - j - 1).Where(Function(x) Not x.Iss(",")).Select(Function(x) If(x.U = "MAX", "-1", x.T.ToUpperInvariant()))) & ")"
                j = e + 1
            End If
        End If
        While j < it.Count
            Dim k = it(j)
            If k.U = "IDENTITY" Then
                identity = True
                j = If(j + 1 < it.Count AndAlso it(j + 1).Iss("("), Close(it, j + 1) + 1, j + 1) : Continue While
            End If
            If k.Iss("CLUSTERED", "NONCLUSTERED", "ROWGUIDCOL", "SPARSE") Then j += 1 : Continue While
            If k.U = "COLLATE" Then j += 2 : Continue While
            If k.U = "PRIMARY" Then pk = True
            If k.U = "DEFAULT" AndAlso j + 1 < it.Count Then
                Dim a = j + 1, e = a
                If it(a).Iss("(") Then
                    e = Close(it, a)
                ElseIf a + 1 < it.Count AndAlso it(a + 1).Iss("(") Then
                    e = Close(it, a + 1)
                ElseIf it(a).Iss("-", "+") AndAlso a + 1 < it.Count Then
                    e = a + 1
                End If
                Dim term = it.Skip(a).Take(e - a + 1).ToList()
                If BaseType(ty) = "BIT" Then term = term.Select(Function(x) If(x.K = "S"c AndAlso "TRUE FALSE 1 0".Contains(x.T.Trim().ToUpperInvariant()) AndAlso x.T.Trim() <> "", FixLit(x, "BIT"), x)).ToList()
                out.Add(k) : out.Add(New Tok("R"c, "(" & Emit(term) & ")"))
                j = e + 1 : Continue While
            End If
            out.Add(k) : j += 1
        End While
        Dim decl = If(ty = "", "NVARCHAR", ty)
        ' IDENTITY seed and increment were skipped above. An identity integer primary key becomes
        ' SQLite's INTEGER PRIMARY KEY, whose new rowid is one past the largest present; any other
        ' identity column is filled by IdentityTrigger with MAX+1. Either way, deleting the
        ' highest row lets its value be handed out again, which SQL Server's identity does not do
        ' without a reseed.
        If identity AndAlso pk AndAlso {"INT", "BIGINT", "SMALLINT", "INTEGER"}.Contains(BaseType(decl)) Then decl = "INTEGER" : identity = False
        ' NOCASE folds only the ASCII letters, so A-Z compare without case as under SQL Server's
        ' usual case-insensitive collations, but accented and other non-ASCII letters stay
        ' case-sensitive, unlike there.
        Dim textual = decl.Contains("CHAR") OrElse decl.Contains("TEXT")
        Return Q(it(0).T) & " " & decl & If(textual, " COLLATE NOCASE", "") & If(out.Count > 0, " " & Emit(out), "")
    End Function

    Function IdentityTrigger(al As String, t As String, c As String) As String
        Return "CREATE TRIGGER " & If(al = "main", "", Q(al) & ".") & Q("identity_" & t & "_" & c) & " AFTER INSERT ON " & Q(t) & " FOR EACH ROW WHEN NEW." & Q(c) &
            " IS NULL BEGIN UPDATE " & Q(t) & " SET " & Q(c) & " = (SELECT IFNULL(MAX(" & Q(c) & "),0)+1 FROM " & Q(t) & ") WHERE rowid = NEW.rowid; END"
    End Function

    Function CreateTable(st As List(Of Tok)) As Result
        Dim p = 2, al = "", name = ""
        Dim full = ObjName(st, p, al, name)
        If p >= st.Count OrElse Not st(p).Iss("(") Then Throw New SqlErr(102, "Incorrect syntax near '" & name & "'.", True, 15)
        Dim e = Close(st, p), defs As New List(Of String), idents As New List(Of String)
        For Each it In Commas(st, p + 1, e)
            If it.Count = 0 Then Continue For
            If it(0).Iss("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") Then
                Dim c As New List(Of Tok), j = 0
                While j < it.Count
                    If it(j).Iss("CLUSTERED", "NONCLUSTERED") Then
                        j += 1
                    ElseIf it(j).U = "WITH" AndAlso j + 1 < it.Count AndAlso it(j + 1).Iss("(") Then
                        j = Close(it, j + 1) + 1
                    ElseIf it(j).U = "ON" AndAlso j + 1 < it.Count AndAlso (it(j + 1).T.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase)) Then
                        j += 2
                    Else
                        c.Add(it(j)) : j += 1
                    End If
                End While
                ' FOREIGN KEY and CHECK constraints are dropped, and INDEX items are skipped
                ' below, so this stub enforces neither and builds no such index, unlike SQL
                ' Server.
                If c(0).U = "FOREIGN" OrElse c(0).U = "CHECK" OrElse (c(0).U = "CONSTRAINT" AndAlso c.Count > 2 AndAlso c(2).Iss("FOREIGN", "CHECK")) Then Continue For
                defs.Add(Emit(c))
            ElseIf Not it(0).Iss("INDEX") Then
                Dim ident = False
                defs.Add(ColDef(it, ident))
                If ident Then idents.Add(it(0).T)
            End If
        Next
        Exec("CREATE TABLE " & full & " (" & String.Join(", ", defs) & ")")
        For Each c In idents : Exec(IdentityTrigger(al, name, c)) : Next
        Return New Result()
    End Function

    Function AlterTable(st As List(Of Tok)) As Result
        Dim p = 2, al = "", name = ""
        Dim full = ObjName(st, p, al, name)
        Dim ti As TInfo = Nothing
        If Not Schema(al).TryGetValue(name, ti) Then Throw New SqlErr(4902, "Cannot find the object """ & name & """ because it does not exist or you do not have permissions.", True)
        If p >= st.Count Then Throw New SqlErr(102, "Incorrect syntax near '" & name & "'.", True, 15)
        Dim op = st(p).U
        If op = "ADD" Then
            p += 1
            ' ADD of a constraint or default succeeds without changing the table, unlike SQL
            ' Server.
            If p < st.Count AndAlso st(p).Iss("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "DEFAULT") Then Return New Result()
            If p < st.Count AndAlso st(p).U = "COLUMN" Then p += 1
            Dim items = Commas(st, p, st.Count), seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase), defs As New List(Of String)
            For Each it In items
                If it.Count = 0 Then Continue For
                If ti.ByName.ContainsKey(it(0).T) OrElse Not seen.Add(it(0).T) Then
                    Throw New SqlErr(2705, "Column names in each table must be unique. Column name '" & it(0).T & "' in table '" & name & "' is specified more than once.")
                End If
                Dim ident = False
                defs.Add(ColDef(it, ident))
            Next
            Exec("SAVEPOINT addcols")
            Try
                For Each d In defs : Exec("ALTER TABLE " & full & " ADD COLUMN " & d) : Next
                Exec("RELEASE addcols")
            Catch
                Exec("ROLLBACK TO addcols") : Exec("RELEASE addcols")
                Throw
            End Try
        ElseIf op = "DROP" Then
            p += 1
            If p < st.Count AndAlso st(p).U = "COLUMN" Then
                For Each it In Commas(st, p + 1, st.Count)
                    If Not ti.ByName.ContainsKey(it(0).T) Then Throw New SqlErr(4924, "ALTER TABLE DROP COLUMN failed because column '" & it(0).T & "' does not exist in table '" & name & "'.")
                    Exec("ALTER TABLE " & full & " DROP COLUMN " & Q(it(0).T))
                Next
            End If
        End If
        ' Actions other than ADD and DROP COLUMN, such as ALTER COLUMN or DROP CONSTRAINT, reach
        ' here having done nothing and still report success.
        Return New Result()
    End Function

    Function CreateTrigger(st As List(Of Tok)) As Result
        Dim p = 2, al = "", name = "", tal = "", tname = ""
        ObjName(st, p, al, name)
        If p >= st.Count OrElse st(p).U <> "ON" Then Throw New SqlErr(102, "Incorrect syntax near '" & name & "'.", True, 15)
        p += 1
        ObjName(st, p, tal, tname)
        Dim timing = "AFTER", events As New List(Of String)
        While p < st.Count AndAlso st(p).U <> "AS"
            If st(p).U = "INSTEAD" Then timing = "INSTEAD OF"
            If st(p).Iss("INSERT", "UPDATE", "DELETE") Then events.Add(st(p).U)
            p += 1
        End While
        Dim a = p + 1, b = st.Count
        If a < b AndAlso st(a).U = "BEGIN" AndAlso st(b - 1).U = "END" Then a += 1 : b -= 1
        Dim body As New List(Of String)
        For Each s In SplitStatements(st.Skip(a).Take(b - a).ToList())
            ' SET statements in a trigger body (SET NOCOUNT ON and the like) are dropped, since
            ' SQLite allows only data statements there.
            If s(0).U = "SET" Then Continue For
            body.Add(Emit(FixLiterals(s)))
        Next
        If events.Count = 0 OrElse body.Count = 0 Then Throw New SqlErr(102, "Incorrect syntax near 'AS'.", True, 15)
        Dim pre = If(tal = "main", "", Q(tal) & ".")
        Exec("SAVEPOINT trg")
        Try
            For k = 0 To events.Count - 1
                ' Each trigger fires once per affected row, whereas a SQL Server trigger fires
                ' once per statement with all rows in its inserted and deleted tables; several
                ' events become one SQLite trigger each, the later ones suffixed with _ and the
                ' event.
                Exec("CREATE TRIGGER " & pre & Q(name & If(k = 0, "", "_" & events(k))) & " " & timing & " " & events(k) & " ON " & Q(tname) &
                     " FOR EACH ROW BEGIN " & String.Join("; ", body) & "; END")
            Next
            Exec("RELEASE trg")
        Catch
            Exec("ROLLBACK TO trg") : Exec("RELEASE trg")
            Throw
        End Try
        Return New Result()
    End Function

    ' ------------------------------------------------------------------ catalogs: create, drop, rename, restore, backup
    Function CreateDatabase(name As String) As Result
        SyncLock Gate
            If Exists(name) Then Throw New SqlErr(1801, "Database '" & name & "' already exists. Choose a different database name.")
            Using d As New Db(name)
            End Using
        End SyncLock
        Return New Result()
    End Function

    Function DropDatabase(name As String) As Result
        SyncLock Gate
            If Not Exists(name) OrElse name.Equals("master", StringComparison.OrdinalIgnoreCase) Then Throw New SqlErr(3701, "Cannot drop the database '" & name & "', because it does not exist or you do not have permission.")
            DetachAll()
            File.Delete(FileOf(name))
        End SyncLock
        Return New Result()
    End Function

    Function AlterDatabase(st As List(Of Tok)) As Result
        Dim name = st(2).T
        If Not Exists(name) Then Throw New SqlErr(5011, "User does not have permission to alter database '" & name & "', the database does not exist, or the database is not in a state that allows access checks.")
        Dim i = st.FindIndex(Function(x) x.U = "NAME")
        If i > 3 AndAlso st(i - 1).U = "MODIFY" AndAlso i + 2 < st.Count AndAlso st(i + 1).Iss("=") Then
            Dim nw = st(i + 2).T
            SyncLock Gate
                If Exists(nw) Then Throw New SqlErr(1801, "Database '" & nw & "' already exists. Choose a different database name.")
                DetachAll()
                Dim f = FileOf(name)
                File.Move(f, Path.Combine(Folder, nw & ".db"))
                If File.Exists(f & "-journal") Then File.Move(f & "-journal", Path.Combine(Folder, nw & ".db-journal"))
                If name.Equals(Cat, StringComparison.OrdinalIgnoreCase) Then Cat = nw
            End SyncLock
        End If
        Return New Result() ' MODIFY FILE, SET OFFLINE/ONLINE: nothing to do for a SQLite file
    End Function

    Private Function DiskPath(st As List(Of Tok), verb As String) As String
        Dim i = st.FindIndex(Function(x) x.U = "DISK")
        If i < 0 OrElse i + 2 >= st.Count OrElse st(i + 2).K <> "S"c Then Throw New SqlErr(102, "Incorrect syntax near '" & verb & "'.", True, 15)
        Return st(i + 2).T
    End Function

    ''' <summary>RESTORE DATABASE x FROM DISK = 'f': the file is a T-SQL script (GO lines allowed), run into a fresh catalog x.</summary>
    Function Restore(st As List(Of Tok)) As Result
        If st.Count < 3 OrElse st(1).U <> "DATABASE" Then Throw New SqlErr(3013, "RESTORE is supported for DATABASE only here.", True)
        Dim name = st(2).T, disk = DiskPath(st, "RESTORE"), f = MapPath(disk)
        If Not File.Exists(f) Then
            Throw New SqlErr(3201, "Cannot open backup device '" & disk & "'. Operating system error 2(The system cannot find the file specified.).", True)
        End If
        Dim script = File.ReadAllText(f)
        SyncLock Gate
            Using d As New Db(name)
                d.Exec("BEGIN IMMEDIATE")
                Try
                    Dim drop As New List(Of String)
                    Using c = d.Cn.CreateCommand()
                        c.CommandText = "SELECT type, name FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%'"
                        Using r = c.ExecuteReader()
                            While r.Read() : drop.Add("DROP " & r.GetString(0) & " " & Q(r.GetString(1))) : End While
                        End Using
                    End Using
                    For Each s In drop : d.Exec(s) : Next
                    For Each r In d.Run(script)
                        If r.Err IsNot Nothing Then Throw New SqlErr(3013, "RESTORE DATABASE is terminating abnormally. " & r.Err.Message, True)
                    Next
                    d.Exec("COMMIT")
                Catch
                    d.Exec("ROLLBACK")
                    Throw
                End Try
            End Using
        End SyncLock
        ' WITH MOVE 'logical' TO 'file': the data files are made where they are named, taken as the
        ' client names them, relative to the folder the stand-in runs in (the program's).
        For i = 0 To st.Count - 3
            ' Files named by WITH MOVE are only created empty here, while SQL Server writes the
            ' restored data and log into them; the rows themselves go into the catalog's .db file.
            If st(i).U = "TO" AndAlso st(i + 1).K = "S"c AndAlso i > 2 AndAlso st(i - 2).U = "MOVE" Then
                Try : If Not File.Exists(st(i + 1).T) Then File.WriteAllBytes(st(i + 1).T, New Byte() {})
                Catch : End Try
            End If
        Next
        Return New Result()
    End Function

    ''' <summary>BACKUP DATABASE x TO DISK = 'f': writes CREATE TABLE statements (declared types) and INSERT rows.</summary>
    Function Backup(st As List(Of Tok)) As Result
        Dim name = st(2).T, disk = DiskPath(st, "BACKUP"), f = MapPath(disk)
        If Not Exists(name) Then Throw New SqlErr(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.", True)
        Dim sb As New StringBuilder()
        sb.AppendLine("-- Backup of catalog " & name & " written by the SQL Server stand-in (a T-SQL script: tables, then rows).")
        Using d As New Db(name)
            Dim trig As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Using c = d.Cn.CreateCommand()
                c.CommandText = "SELECT name FROM sqlite_master WHERE type='trigger' AND name LIKE 'identity_%'"
                Using r = c.ExecuteReader()
                    While r.Read() : trig.Add(r.GetString(0)) : End While
                End Using
            End Using
            ' Only tables and rows are written: views, indexes and triggers other than the
            ' identity ones are left out, so a restore of this script brings back tables and rows
            ' alone.
            For Each t In d.Schema().Values
                Dim pks = t.Cols.Where(Function(c) c.Pk > 0).ToList(), defs As New List(Of String)
                For Each c In t.Cols
                    Dim ident = (c.Type = "INTEGER" AndAlso pks.Count = 1 AndAlso c.Pk = 1) OrElse trig.Contains("identity_" & t.Name & "_" & c.Name)
                    Dim s = "[" & c.Name & "] " & If(c.Type = "INTEGER" AndAlso ident, "INT", If(c.Type = "", "NVARCHAR(MAX)", c.Type.Replace("(-1)", "(MAX)"))) & If(ident, " IDENTITY(1,1)", "") & If(c.NotNull OrElse c.Pk > 0, " NOT NULL", " NULL")
                    If pks.Count = 1 AndAlso c.Pk = 1 Then s &= " PRIMARY KEY"
                    If c.Dflt IsNot Nothing Then s &= " DEFAULT " & c.Dflt.Replace("datetime('now','localtime')", "GETDATE()")
                    defs.Add(s)
                Next
                If pks.Count > 1 Then defs.Add("PRIMARY KEY (" & String.Join(", ", pks.OrderBy(Function(c) c.Pk).Select(Function(c) "[" & c.Name & "]")) & ")")
                sb.AppendLine("CREATE TABLE [dbo].[" & t.Name & "] (" & String.Join(", ", defs) & ")")
                Dim head = "INSERT INTO [" & t.Name & "] (" & String.Join(",", t.Cols.Select(Function(c) "[" & c.Name & "]")) & ") VALUES ("
                Using c = d.Cn.CreateCommand()
                    c.CommandText = "SELECT * FROM " & Q(t.Name)
                    Using r = c.ExecuteReader()
                        While r.Read()
                            Dim vals(r.FieldCount - 1) As String
                            For i = 0 To r.FieldCount - 1 : vals(i) = SqlLiteral(r.GetValue(i)) : Next
                            sb.Append(head).Append(String.Join(", ", vals)).AppendLine(")")
                        End While
                    End Using
                End Using
                sb.AppendLine("GO")
            Next
        End Using
        Try
            Dim dir = Path.GetDirectoryName(Path.GetFullPath(f))
            Directory.CreateDirectory(dir)
            File.WriteAllText(Path.Combine(dir, Path.GetFileName(f)), sb.ToString())
        Catch ex As Exception
            Throw New SqlErr(3201, "Cannot open backup device '" & disk & "'. Operating system error 5(" & ex.Message & ").", True)
        End Try
        Return New Result()
    End Function

    ''' <summary>A stored value as a T-SQL literal.</summary>
    Shared Function SqlLiteral(v As Object) As String
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return "NULL"
        If TypeOf v Is Long Then Return CLng(v).ToString(CultureInfo.InvariantCulture)
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
        If TypeOf v Is Byte() Then Return "0x" & Convert.ToHexString(CType(v, Byte()))
        Return "N'" & CStr(v).Replace("'", "''") & "'"
    End Function
End Class
