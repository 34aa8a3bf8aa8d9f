Imports System.IO
Imports System.Net
''' <summary>
''' Form that exports eight database queries as XML files, uploads each one over FTP to the host
''' typed in txtUrl, and saves that host as a setting.
''' </summary>
Public Class frmWebAPI
    ''' <summary>
    ''' The steps run in a fixed order: query, write XML, upload, advance the bar. Any exception
    ''' skips the remaining steps, but files uploaded before it stay on the server.
    ''' </summary>
    Private Sub btnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSync.Click
        If My.Computer.Network.IsAvailable = False Then
            MsgBox("Network is not available")
            Exit Sub
        End If
        Try
            pb.Visible = True
            pb.Value = 0
            ' Maximum 8 matches the eight export steps below, each adding one to the bar.
            pb.Maximum = 8
            Dim db As New clsdbConnect("")
            Dim sql As String
            'User
            sql = " SELECT [UserId],[UserGroupId],[DisplayName],[UserName],[Password],[Active] FROM [tblUser] ORDER BY [UserID]"
            Dim ds As DataSet = db.ExcuteSelectQuery(sql)
            ' WriteSchema stores the column schema with the rows so a reader can rebuild typed
            ' columns. Each run overwrites the local file.
            ds.WriteXml(Application.StartupPath & "/User.xml", XmlWriteMode.WriteSchema)
            Upload("ftp://" & txtUrl.Text & "/User.xml", Application.StartupPath & "/User.xml")
            pb.Value = pb.Value + 1
            ' The click handler blocks the UI thread, so DoEvents lets the progress bar repaint
            ' between steps.
            Application.DoEvents()
            'Company
            sql = "SELECT [CompanyCode],[CompanyName],[Address],[PhoneNo],[FyStartDate],[FyEndDate],[TRN],[BatchCode]," & _
                   "[TSStartDate],[TSEndDate] FROM [tblCompanyMaster]"
            ds = db.ExcuteSelectQuery(sql)
            ds.WriteXml(Application.StartupPath & "/Company.xml", XmlWriteMode.WriteSchema)
            Upload("ftp://" & txtUrl.Text & "/Company.xml", Application.StartupPath & "/Company.xml")
            pb.Value = pb.Value + 1
            Application.DoEvents()
            'Sales
            sql = "SELECT [InvDate] AS [Date],[InvNo],[Party] AS [Customer],[Qty],[BillAmt] AS [Bill Amt] FROM [tblSales] WHERE [Cancelled]='False' ORDER BY [InvId]"
            ds = db.ExcuteSelectQuery(sql)
            ds.WriteXml(Application.StartupPath & "/Sales.xml", XmlWriteMode.WriteSchema)
            Upload("ftp://" & txtUrl.Text & "/Sales.xml", Application.StartupPath & "/Sales.xml")
            pb.Value = pb.Value + 1
            Application.DoEvents()
            'Stock
            sql = "SELECT DISTINCT [tblItemMaster].[ItemName] AS [Item Name],SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS [Qty],AVG([tblStockHistory].[PRate]) AS Cost,(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG([tblStockHistory].[PRate])) AS Value " & _
                " FROM tblItemMaster,tblStockHistory WHERE tblStockHistory.ItemID=tblItemMaster.ItemID  GROUP BY tblItemMaster.[ItemName],tblItemMaster.[ItemCode],[tblItemMaster].[Unit]"
            ds = db.ExcuteSelectQuery(sql)
            ds.WriteXml(Application.StartupPath & "/Stock.xml", XmlWriteMode.WriteSchema)
            Upload("ftp://" & txtUrl.Text & "/Stock.xml", Application.StartupPath & "/Stock.xml")
            pb.Value = pb.Value + 1
            Application.DoEvents()
            'Purchase
            sql = "SELECT [VchDate] AS [Date],[VchNo],[Party] AS [Supplier],[Qty],[BillAmount] AS [Bill Amt] FROM [tblPurchase] ORDER BY [VchID]"
            ds = db.ExcuteSelectQuery(sql)
            ds.WriteXml(Application.StartupPath & "/Purchase.xml", XmlWriteMode.WriteSchema)
            Upload("ftp://" & txtUrl.Text & "/Purchase.xml", Application.StartupPath & "/Purchase.xml")
            pb.Value = pb.Value + 1
            Application.DoEvents()
            'Item
            sql = "SELECT DISTINCT [tblItemMaster].[ItemName] AS [Item Name],[tblItemMaster].[SRate] AS [Rate],[tblItemMaster].[MRP]," & _
            "SUM(([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) + ([tblStockHistory].[FreeQtyIn]-[tblStockHistory].[FreeQtyOut])) AS SOH " & _
            "FROM [tblItemMaster] LEFT JOIN [tblStockHistory] ON [tblItemMaster].[ItemID]=[tblStockHistory].[ItemID] " & _
            "GROUP BY [tblItemMaster].[ItemName],[tblItemMaster].[SRate],[tblItemMaster].[MRP] ORDER BY [tblItemMaster].[ItemName]"
            ds = db.ExcuteSelectQuery(sql)
            ds.WriteXml(Application.StartupPath & "/Item.xml", XmlWriteMode.WriteSchema)
            Upload("ftp://" & txtUrl.Text & "/Item.xml", Application.StartupPath & "/Item.xml")
            pb.Value = pb.Value + 1
            Application.DoEvents()
            'Ledger
            sql = "SELECT [LedgerID],[LedgerName],[AliasName],[AccountGroupID],[AccountGroup] FROM [tblLedger] WHERE [LedgerID]<>1 ORDER BY [LedgerID]"
            ds = db.ExcuteSelectQuery(sql)
            ds.WriteXml(Application.StartupPath & "/Ledger.xml", XmlWriteMode.WriteSchema)
            Upload("ftp://" & txtUrl.Text & "/Ledger.xml", Application.StartupPath & "/Ledger.xml")
            pb.Value = pb.Value + 1
            Application.DoEvents()
            ''Accounts
            sql = "SELECT [DrLId],[TrDate] AS [Date],[Particulars],SUM([AmountD]) AS Debit,SUM([AmountC]) AS Credit,SUM([AmountD]-[AmountC]) AS [Balance] FROM [tblAccounts] GROUP BY [DrLId],[TrDate],[Particulars]"
            ds = db.ExcuteSelectQuery(sql)
            ds.WriteXml(Application.StartupPath & "/Accounts.xml", XmlWriteMode.WriteSchema)
            Upload("ftp://" & txtUrl.Text & "/Accounts.xml", Application.StartupPath & "/Accounts.xml")
            pb.Value = pb.Value + 1

            ' This is reached only when all eight uploads finish without an exception.
            MsgBox("Sync Completed")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This runs after both success and a caught error, so the bar is always hidden at the end.
        pb.Visible = False
    End Sub
    ''' <summary>
    ''' Reads the whole local file into memory, then opens the FTP upload stream and writes every
    ''' byte in a single call. Exceptions from reading, connecting or writing pass up to the caller.
    ''' </summary>
    Public Sub Upload(ByVal UploadPath As String, ByVal LocalPath As String)
        Dim request As FtpWebRequest

        request = DirectCast(WebRequest.Create(UploadPath), FtpWebRequest)
        request.Credentials = New NetworkCredential("<FTP_USER>", "<FTP_PASSWORD>")
        request.Method = WebRequestMethods.Ftp.UploadFile

        Dim bytes() As Byte = File.ReadAllBytes(LocalPath)
        ' The stream is opened before the Try, so if GetRequestStream fails there is nothing to
        ' close.
        Dim stream As Stream = request.GetRequestStream()

        Try
            stream.Write(bytes, 0, bytes.Length)
        Finally
            stream.Close()
            stream.Dispose()
        End Try

    End Sub

    
    Private Sub WebAPI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Prefills the host from the global value so a sync can run without retyping it.
        txtUrl.Text = GLiveAppUrl
    End Sub

    Private Sub frmWebAPI_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Offsets the form from the midpoint of frmMain's size. With a 1000×700 main form and a
        ' 400×300 form, Left = 500 − 200 − 60 = 240 and Top = 350 − 150 − 45 = 155.
        Me.Left = CInt((frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 60)
        Me.Top = CInt((frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 45)
    End Sub

    ''' <summary>
    ''' The global is updated before SetSettings, so the current session uses the new host even if
    ''' saving the "LiveAppUrl" setting throws.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim Sql As String = "LiveAppUrl"
            Dim Value As String = txtUrl.Text
            GLiveAppUrl = txtUrl.Text
            SetSettings(Sql, Value)
            MsgBox("Saved")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
