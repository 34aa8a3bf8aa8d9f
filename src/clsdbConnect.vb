Imports System.Data.SqlClient
Imports Trader.mdlMain

''' <summary>
''' The data class of the forms. Every instance works on the one global connection cn, so that a
''' form's Trans = cn.BeginTransaction and its calls on this class run together. A new instance
''' points cn at its database: "" is the current company database (DataBaseName), any other
''' name that catalog; instances made before it follow.
''' </summary>
Public Class clsdbConnect
    ''' <summary>
    ''' The connection string that cn was last built from, shared by all instances. New compares
    ''' against it to decide whether cn can be kept.
    ''' </summary>
    Private Shared ConnectionString As String

    Sub New(ByVal DBName As String)
        If DBName = "" Then DBName = DataBaseName
        Dim NewConnectionString As String = "Data Source=" & DataSource & ";Initial Catalog=" & DBName & ";User ID=sa;Password=" & My.Settings.ServerPassword
        ' A different string closes the old cn before replacing it. Closing a SqlConnection rolls
        ' back any transaction still open on it, so no instance for another catalog may be made
        ' while a form's Trans is pending.
        If cn Is Nothing OrElse ConnectionString <> NewConnectionString Then
            If cn IsNot Nothing Then cn.Close()
            cn = New SqlConnection(NewConnectionString)
            ConnectionString = NewConnectionString
        End If
        OpenConnection()
    End Sub

    Public Sub OpenConnection()
        Try
            ' Only a Closed or Broken connection is opened, so calling this before every command
            ' costs nothing when cn is already open. A failure is shown, not thrown, and the
            ' caller's command then fails inside its own Try.
            If cn.State = ConnectionState.Closed Or cn.State = ConnectionState.Broken Then
                cn.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' A command on cn joins the transaction the form has open on it.
    ''' </summary>
    Private Function Command(ByVal Query As String) As SqlCommand
        OpenConnection()
        Dim cmd As New SqlCommand(Query, cn)
        ' SqlClient rejects a command on a connection with a pending local transaction unless the
        ' command carries it. The Connection test skips a Trans left on an older cn or already
        ' ended, whose Connection is then Nothing.
        If Trans IsNot Nothing AndAlso Trans.Connection Is cn Then cmd.Transaction = Trans
        Return cmd
    End Function

    ''' <summary>
    ''' Insert, update, delete. Returns the records affected, 0 on error.
    ''' </summary>
    Function ExecuteQuery(ByVal Query As String) As Integer
        Try
            ' ExecuteNonQuery gives the rows affected, so a statement that matches nothing also
            ' returns 0, and callers cannot tell it from an error.
            Return Command(Query).ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same as ExecuteQuery, but ErrMsg False suppresses the message box, for statements whose
    ''' failure the caller tolerates.
    ''' </summary>
    Public Function Execute(ByVal Query As String, Optional ByVal ErrMsg As Boolean = True) As Integer
        Try
            Return Command(Query).ExecuteNonQuery()
        Catch ex As Exception
            If ErrMsg = True Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
    End Function

    Public Function Execute1(ByVal Query As String, Optional ByVal ErrMsg As Boolean = True) As Integer
        Return Execute(Query, ErrMsg)
    End Function

    ''' <summary>
    ''' On error the DataSet is returned with no tables, so a caller reading Tables(0) relies on the
    ''' query having succeeded.
    ''' </summary>
    Public Function ExcuteSelectQuery(ByVal Query As String) As DataSet
        Dim ds As New DataSet
        Try
            Dim da As New SqlDataAdapter(Command(Query))
            da.Fill(ds)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return ds
    End Function

    Public Function GetDataTable(ByVal Query As String) As DataTable
        Dim dt As New DataTable
        Try
            Dim da As New SqlDataAdapter(Command(Query))
            da.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The first value of the query, Nothing when there is none or on error.
    ''' </summary>
    Private Function Scalar(ByVal Query As String) As Object
        Try
            ' ExecuteScalar yields Nothing when there is no row and DBNull when the first column
            ' is null; both leave here as Nothing.
            Dim Value As Object = Command(Query).ExecuteScalar
            If IsDBNull(Value) Then Return Nothing
            Return Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return Nothing
        End Try
    End Function

    Public Function GetMaxID(ByVal FieldName As String, ByVal tblName As String) As Integer
        ' Nothing & "" is "" and Val("") is 0, so an empty table gives 1, and MAX 41 gives 42. The
        ' names are spliced in as given, bracketed or not.
        Return Val(Scalar("SELECT MAX(" & FieldName & ") FROM " & tblName) & "") + 1
    End Function

    Public Function GetLastID(ByVal FieldName As String, ByVal tblName As String) As Integer
        Return Val(Scalar("SELECT MAX(" & FieldName & ") FROM " & tblName) & "")
    End Function

    ''' <summary>
    ''' The next voucher number of a voucher type; an empty type counts the whole table.
    ''' </summary>
    Public Function GetVchID(ByVal FieldName As String, ByVal tblName As String, ByVal VchType As String) As Integer
        Dim Query As String = "SELECT MAX(" & FieldName & ") FROM " & tblName
        ' Example: Receipt vouchers with AN up to 7 give 8, however many vouchers of other types
        ' follow. The quote doubling keeps the type inside its SQL string.
        If VchType <> "" Then Query = Query & " WHERE [VchType]='" & Replace(VchType, "'", "''") & "'"
        Return Val(Scalar(Query) & "") + 1
    End Function

    Public Function GetBatchID(ByVal FieldName As String, ByVal tblName As String, ByVal BatchType As String) As Integer
        ' Counted per BatchType like GetVchID, but the WHERE is always added, so an empty type
        ' counts only rows with an empty BatchType.
        Return Val(Scalar("SELECT MAX(" & FieldName & ") FROM " & tblName & " WHERE [BatchType]='" & Replace(BatchType, "'", "''") & "'") & "") + 1
    End Function

    ''' <summary>
    ''' Tokens start again at 1 each day.
    ''' </summary>
    Public Function GetTokenNo(ByVal FieldName As String, ByVal tblName As String) As Integer
        ' The range runs from midnight today to 23:59:59. Both bounds go in as text in this
        ' machine's date format, which the server has to read the same way.
        Return Val(Scalar("SELECT MAX(" & FieldName & ") FROM " & tblName & " WHERE [TokenDate] BETWEEN '" & Today & "' AND '" & Today.AddDays(1).AddSeconds(-1) & "'") & "") + 1
    End Function

    Public Function GetID(ByVal Query As String) As Integer
        ' Val reads the leading number of the text, so a non-numeric or missing value gives 0.
        Return Val(Scalar(Query) & "")
    End Function

    Public Function GetCount(ByVal Query As String) As Integer
        Return Val(Scalar(Query) & "")
    End Function

    Public Function getItemID(ByVal ItemCode As String) As Integer
        Return GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(ItemCode, "'", "''") & "'")
    End Function

    Public Function isBatchExist(ByVal BatchCode As String) As Integer
        Return GetCount("SELECT COUNT(*) FROM [tblBatch] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
    End Function

    Public Function isDuplicate(ByVal Query As String) As Boolean
        Return GetCount(Query) > 0
    End Function

    Public Function isExist(ByVal Query As String) As Boolean
        ' No row, a null or an empty text is False; any other value, even 0, is True.
        Dim Value As Object = Scalar(Query)
        Return Value IsNot Nothing AndAlso Value.ToString <> ""
    End Function

    Public Function QOH(ByVal Query As String) As String
        ' A missing or null value comes back as "0".
        Return Val(Scalar(Query) & "").ToString
    End Function

    Public Function GetValue(ByVal Query As String) As String
        Return Scalar(Query) & ""
    End Function

    Public Function GetPrintTemplate(ByVal Query As String) As Object
        Return Scalar(Query)
    End Function

    Public Function Action(ByVal Query As String) As Boolean
        Dim Value As Object = Scalar(Query)
        ' No row or a null is False. A value that CBool cannot convert throws here, outside
        ' Scalar's Try, to the caller.
        Return Value IsNot Nothing AndAlso CBool(Value)
    End Function

    ''' <summary>
    ''' Runs a text of several statements at once; all or none of them, unless the form has its own
    ''' transaction open.
    ''' </summary>
    Public Function SQLBulkQuery(ByVal Query As String) As Boolean
        Dim cmd As SqlCommand = Command(Query)
        Dim Local As SqlTransaction = Nothing
        Try
            ' Command has already attached the form's Trans when one is pending. Only without it
            ' is a local transaction begun, and then committed or rolled back here.
            If cmd.Transaction Is Nothing Then
                Local = cn.BeginTransaction
                cmd.Transaction = Local
            End If
            cmd.ExecuteNonQuery()
            If Local IsNot Nothing Then Local.Commit()
            Return True
        Catch ex As Exception
            ' Only the local transaction is rolled back here. A form's Trans survives the error,
            ' for the form to decide.
            If Local IsNot Nothing Then Local.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Public Function SQLSingleQuery(ByVal Query As String) As Boolean
        Try
            Command(Query).ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Public Sub Log(ByVal Activity As String, ByVal Description As String)
        ' ErrMsg False keeps a failed log entry silent. The id is MAX+1 at call time, and inside a
        ' form's Trans the row commits or rolls back with the voucher.
        Execute("INSERT INTO [tblLog] ([LogId],[LogDate],[UserName],[Activity],[Description],[ComputerName]) VALUES (" & GetMaxID("[LogId]", "[tblLog]") & ",'" & Now & "','" & Replace(UserName, "'", "''") & "','" & Replace(Activity, "'", "''") & "','" & Replace(Description, "'", "''") & "','" & Replace(My.Computer.Name, "'", "''") & "')", False)
    End Sub

    ''' <summary>
    ''' Stores a print template of a voucher type and scheme, in place of the one before it.
    ''' </summary>
    Public Sub SP_PrintScheme(ByVal VchType As String, ByVal Scheme As String, ByVal Template As Byte())
        Try
            ' The delete clears the pair for the insert. Without a pending Trans the two
            ' statements commit separately.
            Execute("DELETE FROM [tblPrintScheme] WHERE [VchType]='" & Replace(VchType, "'", "''") & "' AND [Scheme]='" & Replace(Scheme, "'", "''") & "'", False)
            Dim cmd As SqlCommand = Command("INSERT INTO [tblPrintScheme] ([VchType],[Scheme],[Template]) VALUES ('" & Replace(VchType, "'", "''") & "','" & Replace(Scheme, "'", "''") & "',@Template)")
            ' Size -1 makes the parameter varbinary(max), so a template of any length passes as
            ' one binary value.
            cmd.Parameters.Add("@Template", SqlDbType.VarBinary, -1).Value = Template
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub CloseConnection()
        If cn.State <> ConnectionState.Closed Then
            cn.Close()
        End If
    End Sub
End Class
