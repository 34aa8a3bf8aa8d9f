Imports System.Data.SqlClient

''' <summary>
''' Wraps SQL Server access in four classes. SQLReg and SQL are shared helpers that open a new
''' connection for each call, run one statement and close it. SQLReg targets the TSREG catalog on
''' My.Settings.RegServer; SQL targets DataBaseName on DataSource. SQLReg1 and clsServerConnect each
''' hold one connection per instance, which stays open between calls until CloseConnection. Most
''' methods catch errors and return 0, an empty table, False or an empty string, some after a
''' message box, while SQLReg1's Execute and ExecuteSelectQuery let exceptions reach the caller.
''' </summary>
Friend NotInheritable Class SQLReg
    ''' <summary>
    ''' A Shared initializer runs once, on first use of the class, so the server name is read from
    ''' settings only at that point.
    ''' </summary>
    Private Shared ConnectionString As String = "Data Source=" & My.Settings.RegServer & ";Initial Catalog=TSREG;User ID=sa;Password=<password>;Integrated Security=False;Connect Timeout=15;Encrypt=False;Packet Size=4096"
    ''' <summary>
    ''' Returns the ExecuteNonQuery count. On failure it returns 0, after a message box only when
    ''' ErrMsg is True, so callers cannot tell a failure from a statement that matched no rows.
    ''' </summary>
    Public Shared Function Execute(ByVal Query As String, Optional ByVal ErrMsg As Boolean = True) As Integer
        Try
            Dim cnn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand(Query, cnn)
            cmd.Connection.Open()
            Dim RecordsAffected As Integer = cmd.ExecuteNonQuery
            cmd.Connection.Close()
            Return RecordsAffected
        Catch ex As Exception
            If ErrMsg = True Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns True only if a connection opens within the 15-second Connect Timeout; any exception
    ''' means False.
    ''' </summary>
    Public Shared Function ServerTest() As Boolean

        Try
            Dim cnn As New SqlConnection(ConnectionString)
            cnn.Open()
            cnn.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Errors are swallowed without a message, and the caller gets the empty or partly filled
    ''' table.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal Query As String) As DataTable
        Dim dt As New DataTable
        Try
            Dim cnn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand(Query, cnn)
            cmd.CommandTimeout = 30
            Dim da As New SqlDataAdapter
            da.SelectCommand = cmd
            cmd.Connection.Open()
            ' Pumps pending window messages so the form can repaint before the blocking Fill,
            ' which may run up to the 30-second CommandTimeout.
            Application.DoEvents()
            da.Fill(dt)
            cmd.Connection.Close()
            Return dt
        Catch ex As Exception
            Return dt
        End Try
    End Function


    Public Shared Function GetRegStatus() As Integer
        Try
            Dim query As String = "SELECT [Active] FROM [tblRegister] WHERE [SerialKey]=@SerialKey"
            Dim cnn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand(query, cnn)
            ' Substitutes an empty string when LicenseKey is Nothing, so the parameter always
            ' carries a value.
            cmd.Parameters.AddWithValue("@SerialKey", If(LicenseKey, ""))
            cmd.Connection.Open()
            Dim Val As Object = cmd.ExecuteScalar
            cmd.Connection.Close()
            ' Maps the scalar to a status code: DBNull gives 0, a value equal to True gives 1,
            ' anything else gives 2. Any exception also gives 0.
            If IsDBNull(Val) Then
                Return 0 'Null no register
            ElseIf Val = True Then
                Return 1 'Active register
            Else
                Return 2 'Inactive register
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Builds the next key as MAX plus one. For example, a stored maximum of 41 gives 42, and an
    ''' empty table, where MAX yields NULL, gives 1.
    ''' </summary>
    Public Shared Function GetMaxID(ByVal FieldName As String, ByVal tblName As String) As Integer
        Try
            Dim query As String = "SELECT MAX(" & FieldName & ") FROM " & tblName
            Dim cnn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand(query, cnn)
            cmd.Connection.Open()
            Dim ID As Object = cmd.ExecuteScalar
            cmd.Connection.Close()
            If IsDBNull(ID) Then
                Return 1
            Else
                Return ID + 1
            End If
        Catch ex As Exception
            ' After the message the function ends without a Return, so it yields 0.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
    ''' <summary>
    ''' With no rows ExecuteScalar gives Nothing, and the ToString call then throws into the catch.
    ''' So no row, NULL and an empty string all yield False.
    ''' </summary>
    Public Shared Function isExist(ByVal Query As String) As Boolean
        Try
            Dim cnn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand(Query, cnn)
            cnn.Open()
            Dim Value As Object = cmd.ExecuteScalar
            cnn.Close()
            If IsDBNull(Value) Then
                Return False
            ElseIf Value.ToString = "" Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the first column of the first row as text. A NULL, no row, or any error all yield an
    ''' empty string.
    ''' </summary>
    Public Shared Function KeyCheck(ByVal Query As String) As String
        Try
            Dim cnn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand(Query, cnn)
            cnn.Open()
            Dim Value As Object = cmd.ExecuteScalar
            cnn.Close()
            If IsDBNull(Value) Then
                Return ""
            Else
                Return Value.ToString
            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function
End Class


''' <summary>
''' Holds one connection per instance that stays open across calls once opened. Callers must call
''' CloseConnection when done.
''' </summary>
Class SQLReg1
    Dim cn As New SqlClient.SqlConnection("Data Source=" & My.Settings.RegServer & ";Initial Catalog=TSREG;User ID=sa;Password=<password>;Integrated Security=False;Connect Timeout=15;Encrypt=False;Packet Size=4096")
    ''' <summary>
    ''' open the connection.
    ''' </summary>
    Private Sub OpenConnection()
        ' Opens only when not already open, so repeated calls reuse the same live connection.
        If cn.State <> ConnectionState.Open Then
            cn.Open()
        End If
    End Sub
    ''' <summary>
    ''' Insert,update,delete method
    ''' </summary>
    ''' <param name="strQuery">Query Trying to Execute</param>
    ''' <returns>No of affected rows</returns>
    Public Function Execute(ByVal strQuery As String) As Integer
        ' There is no Try here, so connection and SQL errors propagate to the caller.
        OpenConnection()
        Dim cmd As New SqlClient.SqlCommand(strQuery, cn)
        Dim i As Integer
        i = cmd.ExecuteNonQuery()
        Return i
    End Function
    ''' <summary>
    ''' Execute select statement and returns DataSet
    ''' </summary>
    ''' <param name="strQuery">SELECT statement</param>
    ''' <returns>DataSet containing result</returns>
    Public Function ExecuteSelectQuery(ByVal strQuery As String) As DataSet
        OpenConnection()
        ' Because the connection is already open, Fill leaves it open afterward instead of closing
        ' it.
        Dim da As New SqlClient.SqlDataAdapter(strQuery, cn)
        Dim ds As New DataSet
        da.Fill(ds)
        Return ds
    End Function

    ''' <summary>
    ''' Same result rules as SQLReg.KeyCheck, but on the shared instance connection, which is left
    ''' open.
    ''' </summary>
    Public Function KeyCheck(ByVal Query As String) As String
        Try
            OpenConnection()
            Dim cmd As New SqlClient.SqlCommand(Query, cn)
            Dim Value As Object = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                Return ""
            Else
                Return Value.ToString
            End If
        Catch ex As Exception
            Return ""
        End Try

    End Function


    Public Sub CloseConnection()
        cn.Close()
    End Sub

End Class

''' <summary>
''' The constructor opens the connection immediately, and every query method reopens it on demand
''' through OpenConnection.
''' </summary>
Public Class clsServerConnect
    Private Connect As SqlClient.SqlConnection
    Sub New()
        ' No Initial Catalog is given, so queries run in the login's default database unless they
        ' name one.
        Connect = New SqlClient.SqlConnection("Data Source=" & DataSource & ";User ID=sa;Password=" & My.Settings.ServerPassword)
        OpenConnection()
    End Sub

    ''' <summary>
    ''' open the connection.
    ''' </summary>
    Public Sub OpenConnection()
        Try
            ' Reopens only from Closed or Broken, so a call on an open connection does nothing
            ' here.
            If Connect.State = ConnectionState.Closed Or Connect.State = ConnectionState.Broken Then
                Connect.Open()
                Application.DoEvents()
            End If
            ' For busy states it only pumps window messages once and does not wait for the state
            ' to change.
            If Connect.State = ConnectionState.Connecting Or Connect.State = ConnectionState.Executing Or Connect.State = ConnectionState.Fetching Then
                Application.DoEvents()
            End If
        Catch ex As Exception

            ' Failures are reported by message box only. Callers then proceed and fail on their
            ' own command.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Insert,update,delete method
    ''' </summary>
    ''' <param name="Query">The Query to be Executed</param>
    ''' <returns>No of Effected Records</returns>
    Function ExecuteQuery(ByVal Query As String) As Integer
        ' Unlike Execute, this has no ErrMsg switch. On error it always shows a message and then
        ' returns the default 0.
        Try

            OpenConnection()
            Dim cmd As New SqlClient.SqlCommand(Query, Connect)
            Dim i As Integer = cmd.ExecuteNonQuery()
            Return i
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function


    Public Function Execute(ByVal Query As String, Optional ByVal ErrMsg As Boolean = True) As Integer
        Try
            OpenConnection()
            Dim cmd As New SqlClient.SqlCommand(Query, Connect)
            Dim RecordsAffected As Integer = cmd.ExecuteNonQuery
            Return RecordsAffected
        Catch ex As Exception
            If ErrMsg = True Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Shows a message on error and returns the table, empty or partly filled.
    ''' </summary>
    Public Function GetDataTable(ByVal Query As String) As DataTable
        Dim dt As New DataTable
        Try
            OpenConnection()
            Dim da As New SqlClient.SqlDataAdapter(Query, Connect)
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return dt
        End Try
    End Function
    Sub CloseConnection()
        ' Skips Close when already closed. The instance can be reused, because later calls reopen
        ' the connection through OpenConnection.
        If Connect.State <> ConnectionState.Closed Then
            Connect.Close()
        End If
    End Sub
End Class
''' <summary>
''' Same per-call pattern as SQLReg, with the connection string built once from DataSource,
''' DataBaseName and the stored server password.
''' </summary>
Friend NotInheritable Class SQL
    Private Shared ConnectionString As String = "Data Source=" & DataSource & ";Initial Catalog=" & DataBaseName & ";User ID=sa;Password=" & My.Settings.ServerPassword
    Public Shared Function Execute(ByVal Query As String, Optional ByVal ErrMsg As Boolean = True) As Integer
        Try
            ' Using disposes the connection when the Return leaves the block and also when an
            ' exception is thrown.
            Using cnn As New SqlConnection(ConnectionString)
                Dim cmd As New SqlCommand(Query, cnn)
                cmd.Connection.Open()
                Dim RecordsAffected As Integer = cmd.ExecuteNonQuery
                cmd.Connection.Close()
                Return RecordsAffected
            End Using
        Catch ex As Exception
            If ErrMsg = True Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unlike SQLReg.GetDataTable, failures here are shown in a message box before the table is
    ''' returned.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal Query As String) As DataTable
        Dim dt As New DataTable
        Try
            Using cnn As New SqlConnection(ConnectionString)
                Dim cmd As New SqlCommand(Query, cnn)
                cmd.CommandTimeout = 30
                Dim da As New SqlDataAdapter
                da.SelectCommand = cmd
                cmd.Connection.Open()
                Application.DoEvents()
                da.Fill(dt)
                cmd.Connection.Close()
                Return dt
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return dt
        End Try
    End Function

    ''' <summary>
    ''' Same MAX plus one rule as SQLReg.GetMaxID: NULL gives 1, and an exception gives a message
    ''' and then 0.
    ''' </summary>
    Public Shared Function GetMaxID(ByVal FieldName As String, ByVal tblName As String) As Integer
        Try
            Dim query As String = "SELECT MAX(" & FieldName & ") FROM " & tblName
            Dim cnn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand(query, cnn)
            cmd.Connection.Open()
            Dim ID As Object = cmd.ExecuteScalar
            cmd.Connection.Close()
            If IsDBNull(ID) Then
                Return 1
            Else
                Return ID + 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
    ''' <summary>
    ''' Same rules as SQLReg.isExist: no row, NULL, an empty string or any error all give False.
    ''' </summary>
    Public Shared Function isExist(ByVal Query As String) As Boolean
        Try
            Dim cnn As New SqlConnection(ConnectionString)
            Dim cmd As New SqlCommand(Query, cnn)
            cnn.Open()
            Dim Value As Object = cmd.ExecuteScalar
            cnn.Close()
            If IsDBNull(Value) Then
                Return False
            ElseIf Value.ToString = "" Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
