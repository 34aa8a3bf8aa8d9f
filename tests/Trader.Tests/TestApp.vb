Imports System.IO

' Runs the program's own start-up against the SQL Server stand-in that tests/run.sh started
' (TRADER_SQL), closes the message boxes the code shows and keeps their texts.
Public Module TestApp
    Public Messages As New List(Of String)
    Friend ReadOnly Property Forms As Trader.My.MyProject.MyForms
        Get
            Return Trader.My.MyProject.Forms
        End Get
    End Property
    Private Started As Boolean
    ' Answers the next dialog the code opens (other than a message box) when it shows.
    Public Answer As Action(Of Form)
    Private WithEvents Closer As Timer

    Public ReadOnly Property Server As String
        Get
            Return Environment.GetEnvironmentVariable("TRADER_SQL")
        End Get
    End Property

    Public Function ResourcePath(ByVal Name As String) As String
        Return Path.Combine(Application.StartupPath, "Resources", Name)
    End Function

    ' First run: ServerName.ini names the stand-in; StartUp restores TVRSETUP and TVRDEMO.
    Public Sub Start()
        WatchMessages()
        If Started Then Exit Sub
        File.WriteAllLines(ResourcePath("ServerName.ini"), {Server, "SERVER"})
        File.Delete(ResourcePath("dbLog.txt"))
        mdlStartUp.StartUp()
        Started = True
    End Sub

    ' Logs in to DEMO as admin through frmLogin, as the user does.
    Public Sub Login(Optional ByVal User As String = "admin", Optional ByVal Pwd As String = "admin")
        Start()
        Dim f As New frmLogin
        f.Show()
        f.cboCompany.SelectedIndex = 0
        f.txtUserName.Text = User
        f.txtPassword.Text = Pwd
        f.btnLogin.PerformClick()
        f.Dispose()
        ' The main window's timer then loads the item and ledger lists in the background.
        Dim Until As Date = Now.AddSeconds(15)
        While (mdlMain.dtLedger Is Nothing Or mdlMain.dtIM Is Nothing) And Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Public Sub WatchMessages()
        Messages.Clear()
        If Closer IsNot Nothing Then Exit Sub
        Closer = New Timer With {.Interval = 50}
        Closer.Start()
    End Sub

    Private Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name = "MessageBoxForm" Then
                Dim fi = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                f.DialogResult = DialogResult.OK
                f.Close()
            ElseIf Answer IsNot Nothing AndAlso f.Modal Then
                Dim a = Answer
                Answer = Nothing
                a(f)
            End If
        Next
    End Sub

    ' A control of a form by its name, for the ones the form keeps private.
    Public Function Ctl(ByVal f As Form, ByVal Name As String) As Control
        Return f.Controls.Find(Name, True)(0)
    End Function

    ' An item's stock, in one cost centre or in all.
    Public Function Stock(ByVal Item As Integer, Optional ByVal Center As Integer = 0) As Double
        Return Val(Scalar("SELECT SUM([QtyIN]-[QtyOut]) FROM [tblStockHistory] WHERE [ItemID]=" & Item & If(Center > 0, " AND [CostCenterId]=" & Center, "")) & "")
    End Function

    Public Function Scalar(ByVal Query As String) As Object
        Return New clsdbConnect("").GetDataTable(Query).Rows(0)(0)
    End Function
End Module
