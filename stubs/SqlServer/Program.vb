Imports Microsoft.Data.Sqlite
Module Program
    Sub Main(args As String())
        Dim c As New SqliteConnection("Data Source=:memory:;Pooling=False")
        c.Open()
        Dim cm = c.CreateCommand
        cm.CommandText = "CREATE TABLE t (a INT, b BIT, c NVARCHAR(50) COLLATE NOCASE, d DATETIME, e MONEY DEFAULT (0))" : cm.ExecuteNonQuery()
        cm.CommandText = "INSERT INTO t VALUES (1, 1, 'x', '2024-01-05 00:00:00', '0.00'),(2,0,'y',NULL,1.5)" : Console.WriteLine(cm.ExecuteNonQuery())
        cm.CommandText = "BEGIN IMMEDIATE" : cm.ExecuteNonQuery()
        cm.CommandText = "CREATE TABLE u (x INT)" : Console.WriteLine("ddl " & cm.ExecuteNonQuery())
        cm.CommandText = "COMMIT" : cm.ExecuteNonQuery()
        cm.CommandText = "SELECT a, b, c, d, e, COUNT(*), MAX(a)+1, NULL, t.a * 2.5 FROM t WHERE 1=0"
        Using r = cm.ExecuteReader()
            For i = 0 To r.FieldCount - 1 : Console.Write(r.GetName(i) & ":" & r.GetDataTypeName(i) & " ") : Next
            Console.WriteLine()
            While r.Read()
                For i = 0 To r.FieldCount - 1 : Console.Write(r.GetName(i) & ":" & r.GetDataTypeName(i) & "=" & r.GetValue(i).GetType().Name & " ") : Next
                Console.WriteLine()
            End While
        End Using
        cm.CommandText = "SELECT a, b, c, d, e, NULL, 1 FROM t"
        Using r = cm.ExecuteReader()
            While r.Read()
                For i = 0 To r.FieldCount - 1 : Console.Write(r.GetName(i) & ":" & r.GetDataTypeName(i) & "=" & r.GetValue(i).GetType().Name & " ") : Next
                Console.WriteLine()
            End While
        End Using
        cm.CommandText = "SELECT a FROM t;SELECT 1" : Try : cm.ExecuteNonQuery() : Console.WriteLine("multi ok") : Catch ex As Exception : Console.WriteLine(ex.Message) : End Try
        cm.CommandText = "INSERT INTO nosuch VALUES(1)" : Try : cm.ExecuteNonQuery() : Catch ex As SqliteException : Console.WriteLine(ex.Message & "|" & ex.SqliteErrorCode) : End Try
    End Sub
End Module
