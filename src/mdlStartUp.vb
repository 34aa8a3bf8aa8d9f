' Prepares the machine at launch. StartUp makes sure the Resources folder exists, then loads the
' server name and mode from ServerName.ini, or shows frmServer when that file is missing. Unless
' the mode is CLIENT, it runs Restoredb whenever dbLog.txt is absent. Restoredb restores TVRSETUP
' and TVRDEMO from backups in Resources if the server lacks them, then writes dbLog.txt, which
' stops later launches from restoring again.
Imports System.Windows.Forms
Imports System.IO
Imports System.Data.SqlClient
Imports Trader.mdlMain
Imports System.Deployment.Application

Module mdlStartUp
    Public Sub StartUp()

        Dim strPath As String = System.Windows.Forms.Application.StartupPath + "\Resources"
        If Directory.Exists(strPath) = False Then
            Directory.CreateDirectory(strPath)
        End If

        strPath = System.Windows.Forms.Application.StartupPath + "\Resources\ServerName.ini"
        If File.Exists(strPath) Then
            SetDataSource(strPath)
        Else
            frmServer.ShowDialog()
        End If

        ' CLIENT mode returns here, so only other modes reach the restore check.
        If ServerModel = "CLIENT" Then Exit Sub


        strPath = System.Windows.Forms.Application.StartupPath + "\Resources\dbLog.txt"

        If File.Exists(strPath) = False Then
            Restoredb()
        End If

    End Sub

    ''' <summary>
    ''' ServerName.ini holds the data source on its first line and the server model on its second; a
    ''' missing line leaves that value Nothing.
    ''' </summary>
    Public Sub SetDataSource(ByVal Path As String)
        Dim MyReader As StreamReader
        MyReader = New StreamReader(Path)

        mdlMain.DataSource = MyReader.ReadLine()
        mdlMain.ServerModel = MyReader.ReadLine()

        MyReader.Close()
    End Sub

    Public Sub Restoredb()
        Try

            If Directory.Exists("C:\TSDATA\SQLData") = False Then
                Directory.CreateDirectory("C:\TSDATA\SQLData")
            End If

            Dim strPath As String = System.Windows.Forms.Application.StartupPath + "\Resources"
            Dim SQLServerConnect As New clsServerConnect
            Dim SQLQuery As String = "SELECT DB_NAME(database_id) AS [Database] FROM sys.databases"
            Dim dtResult As DataTable = SQLServerConnect.GetDataTable(SQLQuery)

            Dim DemoFound As Boolean
            Dim SetupFound As Boolean

            ' Both flags start False and are set only from the server's database list, so only
            ' missing databases get restored.
            For Each RowDB As DataRow In dtResult.Rows
                If RowDB("Database").ToString = "TVRDEMO" Then DemoFound = True
                If RowDB("Database").ToString = "TVRSETUP" Then SetupFound = True
            Next
            Dim DataFileName As String
            Dim LogFileName As String


            If SetupFound = False Then

                DataFileName = "C:\TSDATA\SQLData\TVRSETUP.mdf"
                LogFileName = "C:\TSDATA\SQLData\TVRSETUP_log.ldf"

                ' MOVE places the backup's logical files TVRSETUP and TVRSETUP_log in
                ' C:\TSDATA\SQLData, and REPLACE lets the restore overwrite existing files there.
                SQLQuery = "RESTORE DATABASE TVRSETUP FROM DISK = " + "'" + Replace(strPath, "'", "''") + "\TVRSETUP.BAK'" _
                            + " WITH RECOVERY, MOVE 'TVRSETUP' TO '" + DataFileName + "'" _
                            + ", MOVE 'TVRSETUP_log' TO '" + LogFileName + "', REPLACE"


                SQLServerConnect.ExecuteQuery(SQLQuery)
                Application.DoEvents()

            End If

            If DemoFound = False Then

                DataFileName = "C:\TSDATA\SQLData\TVRDEMO.mdf"
                LogFileName = "C:\TSDATA\SQLData\TVRDEMO_log.ldf"

                SQLQuery = "RESTORE DATABASE TVRDEMO FROM DISK = " + "'" + Replace(strPath, "'", "''") + "\TVRDEMO.BAK'" _
                            + " WITH RECOVERY, MOVE 'TVRDEMO' TO '" + DataFileName + "'" _
                            + ", MOVE 'TVRDEMO_log' TO '" + LogFileName + "', REPLACE"


                SQLServerConnect.ExecuteQuery(SQLQuery)
                Application.DoEvents()

            End If

            SQLServerConnect.CloseConnection()

            ' Reached only when no step threw; an exception skips writing the log, so StartUp
            ' tries the restore again on the next launch.
            Dim fo As New StreamWriter(strPath + "\dbLog.txt")
            fo.WriteLine("Computer Name : " + My.Computer.Name + " DateTime : " + Now.ToString)
            fo.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub ApplicationStatus()
        If My.Application.Deployment.IsFirstRun Then
            SaveSetting("TVR", "APPSTATUS", "REGDATE", Now.Date)
        End If

        ' With no stored setting the registration date falls back to today, and the end date is 30
        ' days after it.
        Dim ApStatEnd As Date = CDate(GetSetting("TVR", "APPSTATUS", "REGDATE", Now.Date))
        Dim ApEnd As Date = ApStatEnd.Date.AddDays(30)

        If Now.Date > ApEnd Then

        End If


    End Sub

End Module
