' Builds a new financial-year company database from the current one. Apply first checks the new
' code against tblCompany in the setup database. CreateNewDB then restores a template backup and
' renames it to the new database, and MigrateData copies master tables and carries closing stock
' and ledger balances forward as opening entries. If the split box is ticked, SplitData also
' copies transactions dated on or after the split date. Finally Apply registers the company and
' copies its resource folder. The steps share the globals GCompanyCode, FyEndDate and BarCode and
' the form's controls, and CreateNewDB must succeed before anything is copied into the target.
Imports System.IO
Public Class frmEOY
    Private Sub frmEOY_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres this form over frmMain on every resize. The divisions give Doubles that are
        ' converted to Integer on assignment; e.g. frmMain 1000 wide and this form 400 wide gives
        ' Left = 500 - 200 - 10 = 290.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 10
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub
    Private Sub frmEOY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 runs the same Apply routine as the button, passing the key event args through as
        ' plain EventArgs.
        If e.KeyCode = Keys.F2 Then Apply(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Order matters: duplicate check, database creation, schema update, data migration, optional
    ''' split, company registration, then the resource copy. MigrateData and SplitData rethrow their
    ''' errors into the outer Catch, which shows the message. The new database then exists already,
    ''' but no tblCompany row has been added.
    ''' </summary>
    Private Sub Apply(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Me.Cursor = Cursors.WaitCursor
        Dim objCon As clsdbConnect
        ' reqstarted starts False and becomes True only when the registration insert's
        ' ExecuteQuery returns 0; in that case the completion message is not shown.
        Dim reqstarted As Boolean
        Try
            objCon = New clsdbConnect("TVRSETUP")
            ' The company code is checked before any database work, with single quotes doubled so
            ' the code can sit inside the SQL literal.
            If objCon.isDuplicate("SELECT COUNT(*) FROM [tblCompany] WHERE [CompanyCode]='" & txtNewCompanyCode.Text.Replace("'", "''") & "'") Then
                Me.Cursor = Cursors.Arrow
                MsgBox("Company Code already used try another one", MsgBoxStyle.Information) : Exit Sub
            End If
            Dim query As String
            ' Database names are "TVR" plus the company code, e.g. new code ABC_2024 gives
            ' TVRABC_2024 and the current GCompanyCode gives the source name.
            Dim DestDB As String = "TVR" & txtNewCompanyCode.Text
            Dim SourceDB As String = "TVR" & GCompanyCode
            ' CreateNewDB returns False on any exception. It builds the same "TVR"+code name from
            ' the text box itself.
            If CreateNewDB(DestDB) = False Then Me.Cursor = Cursors.Arrow : MsgBox("Database creation Problem", MsgBoxStyle.Information) : Exit Sub
            UpdateDB(False, DestDB, False) 'Database created already updated so parameters set False,i.e DB_Excel,service installation 
            MigrateData(SourceDB, DestDB)
            ' The split runs after MigrateData, so the opening stock and balance rows are already
            ' in the target when the period transactions are appended.
            If chkSplitData.Checked Then SplitData(SourceDB, DestDB)
            If reqstarted = False Then
                objCon = New clsdbConnect("TVRSETUP")
                ' Registers the new company as unlocked and active with a fixed ClientID string.
                ' This happens only after all database work has finished without an exception.
                query = "INSERT INTO [tblCompany]([CompanyCode],[CompanyName],[Lock],[Active],[ClientID]) VALUES('" & txtNewCompanyCode.Text.Replace("'", "''") & "','" & txtCompanyName.Text.Replace("'", "''") & "','" & "False" & "','" & "True" & "','" & "00000000000" & "')"
                If objCon.ExecuteQuery(query) = 0 Then reqstarted = True
            End If
            ' The resource folder copy has its own Try with an empty Catch, so a file error here
            ' never reaches the outer handler. An existing folder for the new code is left as it
            ' is.
            Try
                Dim var_newDir = Application.StartupPath & "\Resources\" & txtNewCompanyCode.Text
                Dim var_oldDir = Application.StartupPath & "\Resources\" & GCompanyCode
                If IO.Directory.Exists(var_oldDir) Then
                    If IO.Directory.Exists(var_newDir) = False Then My.Computer.FileSystem.CopyDirectory(var_oldDir, var_newDir)
                End If
            Catch ex As Exception
            End Try
            If reqstarted = False Then
                Me.Cursor = Cursors.Arrow
                MsgBox("End of year completed")
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Restores the bundled TVRTEMP.BAK as database TVRTEMP, points its data and log files at the
    ''' new names, takes it offline, moves the physical files, brings it back online, and then
    ''' renames the logical files and the database. Any exception returns False, and steps already
    ''' done stay done.
    ''' </summary>
    Function CreateNewDB(ByVal DestDB As String) As Boolean
        Try
            Dim query As String
            Dim DestDBCode As String = "TVR" & txtNewCompanyCode.Text
            Dim BackupLocation As String = "C:\TSDATA\SQLData\TVRTEMP.mdf"
            Dim BackupLog As String = "C:\TSDATA\SQLData\TVRTEMP_log.ldf"
            Dim sourcelocation As String = Application.StartupPath & "\Resources"
            ' This copy has quotes doubled for use inside SQL string literals. The File.Move paths
            ' below use the unescaped DestDBCode.
            Dim DestDBFile As String = DestDBCode.Replace("'", "''")
            Dim objcon As New clsServerConnect
            ' REPLACE overwrites any existing TVRTEMP database. MOVE places the logical files
            ' TVRTEMP and TVRTEMP_log at the fixed C:\TSDATA\SQLData paths that the rename step
            ' below expects.
            query = "RESTORE DATABASE [TVRTEMP] FROM DISK = '" & sourcelocation.Replace("'", "''") & "\TVRTEMP.BAK' WITH RECOVERY, MOVE 'TVRTEMP' TO '" & BackupLocation & "', MOVE 'TVRTEMP_log' TO '" & BackupLog & "', REPLACE"
            objcon.ExecuteQuery(query)
            ' In SQL Server a MODIFY FILE FILENAME change only takes effect when the database next
            ' starts. That is why the files are moved while the database is offline and only then
            ' set online.
            query = "ALTER DATABASE [TVRTEMP] MODIFY FILE (NAME = 'TVRTEMP', FILENAME = 'C:\TSDATA\SQLData\" & DestDBFile & ".mdf')"
            objcon.ExecuteQuery(query)
            query = "ALTER DATABASE [TVRTEMP] MODIFY FILE (NAME = 'TVRTEMP_log', FILENAME = 'C:\TSDATA\SQLData\" & DestDBFile & "_log.ldf')"
            objcon.ExecuteQuery(query)
            ' ROLLBACK IMMEDIATE ends any open sessions so the files are released before
            ' File.Move.
            query = "ALTER DATABASE [TVRTEMP] SET OFFLINE WITH ROLLBACK IMMEDIATE"
            objcon.ExecuteQuery(query)
            '----------------Rename files------------------
            Dim oldfilepath As String = "C:\TSDATA\SQLData\TVRTEMP.mdf"
            Dim newfilepath As String = "C:\TSDATA\SQLData\" & DestDBCode & ".mdf"
            ' File.Move throws if the target file already exists, e.g. files left from an earlier
            ' run for the same code; the Catch then returns False.
            File.Move(oldfilepath, newfilepath)
            oldfilepath = "C:\TSDATA\SQLData\TVRTEMP_log.ldf"
            newfilepath = "C:\TSDATA\SQLData\" & DestDBCode & "_log.ldf"
            File.Move(oldfilepath, newfilepath)
            '--------------------------------
            query = "ALTER DATABASE [TVRTEMP] SET ONLINE"
            objcon.ExecuteQuery(query)
            ' Logical file names and the database name are bracket-quoted through QuoteName, so a
            ' code containing "]" still forms a valid identifier.
            query = "ALTER DATABASE [TVRTEMP] MODIFY FILE (NAME = TVRTEMP, NEWNAME = " & QuoteName(DestDBCode) & ")"
            objcon.ExecuteQuery(query)
            query = "ALTER DATABASE [TVRTEMP] MODIFY FILE (NAME = TVRTEMP_log, NEWNAME = " & QuoteName(DestDBCode & "_log") & ")"
            objcon.ExecuteQuery(query)
            query = "ALTER DATABASE [TVRTEMP] MODIFY NAME = " & QuoteName(DestDBCode)
            objcon.ExecuteQuery(query)
            ' Lets the form repaint after the long run of server commands.
            Application.DoEvents()
            objcon.CloseConnection()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Wraps a name in square brackets and doubles any closing bracket, e.g. "A]B" becomes
    ''' "[A]]B]".
    ''' </summary>
    Private Function QuoteName(ByVal name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Each master table is emptied in the target and then refilled with SELECT * from the source.
    ''' This relies on both databases having the same column order, since both come from the same
    ''' template after UpdateDB. Opening stock and ledger balances are computed from the source and
    ''' written dated the day after FyEndDate. Errors hide the progress bar and are rethrown.
    ''' </summary>
    Function MigrateData(ByVal SourceDB As String, ByVal DestDB As String) As Boolean
        Try
            Dim objDb As New clsServerConnect
            Dim dscommon As DataSet
            Dim query As String
            ' Names are placed inside [ ] below, so any "]" is doubled here, matching QuoteName.
            SourceDB = SourceDB.Replace("]", "]]")
            DestDB = DestDB.Replace("]", "]]")
            ' The twenty increments below take the bar to 20 of its maximum of 21 before it is
            ' hidden.
            pbar.Value = 0 : pbar.Maximum = 21
            ' Deleting first removes any rows the restored template already holds, so the copy
            ' does not duplicate them.
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblUserGroup]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblUserGroup] SELECT * FROM [" & SourceDB & "].[dbo].[tblUserGroup] ORDER BY [UserGroupId]"
            objDb.ExecuteQuery(query)
            pbar.Value += 1
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblUser]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblUser] SELECT * FROM  [" & SourceDB & "].[dbo].[tblUser] ORDER BY [UserId]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblAccountGroup]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccountGroup] SELECT * FROM [" & SourceDB & "].[dbo].[tblAccountGroup]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblCategories]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblCategories] SELECT * FROM [" & SourceDB & "].[dbo].[tblCategories]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1

            pbar.Value += 1
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblItemMaster]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblItemMaster] SELECT *  FROM [" & SourceDB & "].[dbo].[tblItemMaster]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1
            Application.DoEvents()

            query = "DELETE FROM [" & DestDB & "].[dbo].[tblTable]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblTable] SELECT *  FROM [" & SourceDB & "].[dbo].[tblTable]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblCounter]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblCounter] SELECT *  FROM [" & SourceDB & "].[dbo].[tblCounter]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblPack]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblPack] SELECT *  FROM [" & SourceDB & "].[dbo].[tblPack]"
            objDb.ExecuteQuery(query)
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblPackDetails]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblPackDetails] SELECT *  FROM [" & SourceDB & "].[dbo].[tblPackDetails]"
            objDb.ExecuteQuery(query)
            pbar.Value += 1
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblPriceList]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblPriceList] SELECT *  FROM [" & SourceDB & "].[dbo].[tblPriceList]"
            objDb.ExecuteQuery(query)
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblPriceListDetail]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblPriceListDetail] SELECT *  FROM [" & SourceDB & "].[dbo].[tblPriceListDetail]"
            objDb.ExecuteQuery(query)
            pbar.Value += 1

            ' BarCode selects between per-batch and per-item opening stock. In batch mode the
            ' batch table is copied first so the opening rows can reference batch ids.
            Dim cn As New clsdbConnect("")
            If BarCode Then
                query = "DELETE FROM [" & DestDB & "].[dbo].[tblBatch]"
                objDb.ExecuteQuery(query)
                query = "INSERT INTO [" & DestDB & "].[dbo].[tblBatch] SELECT *  FROM [" & SourceDB & "].[dbo].[tblBatch]"
                objDb.ExecuteQuery(query)
                query = "SELECT [BatchId],[BatchType],[BatchCode],[ItemID],[PRate],[CRate],[SRate],[MRP],[PLUNo],[Active] FROM [" & SourceDB & "].[dbo].[tblBatch]"
                dscommon = cn.ExcuteSelectQuery(query)
                For Each dr As DataRow In dscommon.Tables(0).Rows
                    ' Balance is SUM(QtyIN) - SUM(QtyOut) for the batch code over the whole source
                    ' history, e.g. 50 in and 30 out gives 20. With no history rows, SUM returns
                    ' NULL, which the IsDBNull test skips, and zero balances are skipped too.
                    query = "SELECT (SUM(QtyIN)-SUM(QtyOut)) AS Balance " & _
                            " FROM [" & SourceDB & "].[dbo].[tblStockHistory] WHERE [BatchCode]='" & dr.Item("BatchCode").ToString.Replace("'", "''") & "'"
                    Dim dscal As DataSet = cn.ExcuteSelectQuery(query)
                    For Each dr_one As DataRow In dscal.Tables(0).Rows
                        If IsDBNull(dr_one.Item("Balance")) = False Then
                            If Val(dr_one.Item("Balance")) <> 0 Then
                                ' The next id is MAX+1 read from the target before each insert.
                                ' Each insert is made before the next lookup, so ids rise by one
                                ' per row.
                                Dim ID As Integer = cn.GetID("SELECT ISNULL(MAX([StockHisId]),0)+1 FROM [" & DestDB & "].[dbo].[tblStockHistory]")
                                ' The opening row is dated one day after FyEndDate, e.g. 31-Mar
                                ' gives 1-Apr, and the date is concatenated as text. RefId is also
                                ' filled with the ItemID value, and the balance goes in as QtyIN
                                ' even when negative.
                                query = "INSERT INTO [" & DestDB & "].[dbo].[tblStockHistory] " & _
                                    " ([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[QtyIN],[PRate],[SRate],[CRate],[MRP]) VALUES(" & ID & ",'Opening'" & _
                                            ",'" & FyEndDate.Date.AddDays(1) & "'," & dr.Item("ItemID") & "," & dr.Item("ItemID") & "," & dr.Item("BatchId") & _
                                            ",'" & dr.Item("BatchType").ToString.Replace("'", "''") & "','" & dr.Item("BatchCode").ToString.Replace("'", "''") & "'," & Val(dr_one.Item("Balance")) & "," & Val(dr.Item("PRate")) & _
                                            "," & Val(dr.Item("SRate")) & "," & Val(dr.Item("CRate")) & "," & Val(dr.Item("MRP")) & ")"
                                objDb.ExecuteQuery(query)
                            End If
                        End If
                    Next
                Next
            Else
                ' Without batch tracking, the opening stock is the net quantity per item, using
                ' the item master's rates.
                query = "SELECT [ItemID],[PRate],[SRate],[CRate],[MRP] FROM [" & SourceDB & "].[dbo].[tblItemMaster]"
                dscommon = cn.ExcuteSelectQuery(query)
                For Each dr As DataRow In dscommon.Tables(0).Rows
                    query = "SELECT (SUM(QtyIN)-SUM(QtyOut)) AS Balance " & _
                            " FROM [" & SourceDB & "].[dbo].[tblStockHistory] WHERE [ItemID]=" & dr.Item("ItemID").ToString

                    Dim dscal As DataSet = cn.ExcuteSelectQuery(query)
                    For Each dr_one As DataRow In dscal.Tables(0).Rows
                        If IsDBNull(dr_one.Item("Balance")) = False Then
                            If Val(dr_one.Item("Balance")) <> 0 Then
                                Dim ID As Integer = cn.GetID("SELECT ISNULL(MAX([StockHisId]),0)+1 FROM [" & DestDB & "].[dbo].[tblStockHistory]")
                                query = "INSERT INTO [" & DestDB & "].[dbo].[tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[QtyIN],[PRate],[SRate],[CRate],[MRP]) VALUES(" & ID & ",'Opening'" & _
                                            ",'" & FyEndDate.Date.AddDays(1) & "'," & dr.Item("ItemID") & "," & dr.Item("ItemID") & "," & Val(dr_one.Item("Balance")) & _
                                            "," & Val(dr.Item("PRate")) & "," & Val(dr.Item("SRate")) & "," & Val(dr.Item("CRate")) & "," & Val(dr.Item("MRP")) & ")"

                                objDb.ExecuteQuery(query)
                            End If
                        End If
                    Next
                Next
            End If
            pbar.Value += 1

            query = "DELETE FROM [" & DestDB & "].[dbo].[tblEmployeeMaster]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblEmployeeMaster] SELECT * FROM [" & SourceDB & "].[dbo].[tblEmployeeMaster]"
            objDb.ExecuteQuery(query)
            pbar.Value += 1

            query = "DELETE FROM [" & DestDB & "].[dbo].[tblLedger]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblLedger] SELECT * FROM [" & SourceDB & "].[dbo].[tblLedger] ORDER BY [LedgerID]"
            objDb.ExecuteQuery(query)
            pbar.Value += 1
            Application.DoEvents()


            ' For each ledger whose Type is not NULL, the balance is debits minus credits over the
            ' source rows where that ledger is DrLID. This matches the pairs written here, where
            ' each row carries its own ledger in DrLID.
            query = "SELECT [LedgerID],[Type] FROM [" & SourceDB & "].[dbo].[tblLedger]"
            dscommon = cn.ExcuteSelectQuery(query)
            For Each dr As DataRow In dscommon.Tables(0).Rows
                If IsDBNull(dr.Item("Type")) = False Then
                    query = "SELECT SUM([AmountD])- SUM([AmountC]) as Balance " & _
                            "FROM [" & SourceDB & "].[dbo].[tblAccounts] WHERE [DrLID]=" & dr.Item("LedgerID").ToString
                    Dim dscal As DataSet = cn.ExcuteSelectQuery(query)
                    For Each dr_one As DataRow In dscal.Tables(0).Rows
                        If IsDBNull(dr_one.Item("Balance")) = False Then
                            If Val(dr_one.Item("Balance")) <> 0 Then
                                Dim DrLedgerId, CrLedgerId As Integer
                                Dim LedgerId As Integer = dr.Item("LedgerID")
                                ' The opening-balance ledger is looked up by its exact name in the
                                ' source, once per ledger that has a balance.
                                Dim OpeningLedgerId As Integer = cn.GetID("SELECT [LedgerID] FROM [" & SourceDB & "].[dbo].[tblLedger] WHERE [LedgerName]='OPENING BALANCE'")
                                DrLedgerId = LedgerId
                                CrLedgerId = OpeningLedgerId
                                Dim ID = cn.GetID("SELECT ISNULL(MAX([AccountID]),0)+1 FROM [" & DestDB & "].[dbo].[tblAccounts]")
                                ' The Dr row puts the ledger in DrLID against the opening ledger,
                                ' with the balance in AmountD. VchId holds the ledger id.
                                query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[AmountD],[VchId],[Set],[SalesManID],[Narration]) " & _
                                        "VALUES(" & ID & ",'','OpeningBalance','" & FyEndDate.Date.AddDays(1) & "'," & _
                                        DrLedgerId & ",'Dr'," & CrLedgerId & ",'Opening Balance'," & _
                                        Val(dr_one.Item("Balance")) & "," & LedgerId & ",0,0,'')"
                                objDb.ExecuteQuery(query)

                                ID = cn.GetID("SELECT ISNULL(MAX([AccountID]),0)+1 FROM [" & DestDB & "].[dbo].[tblAccounts]")
                                ' The mirror Cr row swaps the two ledgers and puts the same value
                                ' in AmountC. A balance of -500 is written as -500 on both rows
                                ' rather than flipping sides.
                                query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[AmountC],[VchId],[Set],[SalesManID],[Narration]) " & _
                                        "VALUES(" & ID & ",'','OpeningBalance','" & FyEndDate.Date.AddDays(1) & "'," & _
                                        CrLedgerId & ",'Cr'," & DrLedgerId & ",'Opening Balance'," & _
                                        Val(dr_one.Item("Balance")) & "," & LedgerId & ",0,0,'')"
                                objDb.ExecuteQuery(query)

                            End If
                        End If
                    Next
                End If
            Next

            pbar.Value += 1
            Application.DoEvents()

            query = "DELETE FROM [" & DestDB & "].[dbo].[tblMnf]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblMnf] SELECT * FROM [" & SourceDB & "].[dbo].[tblMnf]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblSettings]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblSettings] SELECT * FROM [" & SourceDB & "].[dbo].[tblSettings]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1
            query = "DELETE FROM [" & DestDB & "].[dbo].[tblUserPermissions]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblUserPermissions] SELECT * FROM [" & SourceDB & "].[dbo].[tblUserPermissions]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1
            ' tblCompanyMaster is appended to without a prior delete. The UPDATE has no WHERE, so
            ' every row in the target gets the new code and the picker dates, which are
            ' concatenated as text.
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblCompanyMaster] SELECT * FROM [" & SourceDB & "].[dbo].[tblCompanyMaster]"
            objDb.ExecuteQuery(query)
            query = "UPDATE [" & DestDB & "].[dbo].[tblCompanyMaster] SET [CompanyCode] ='" & txtNewCompanyCode.Text.Replace("'", "''") & "',[FyStartDate]='" & dtpFyStartDate.Value & "',[FyEndDate]='" & dtpFyEndDate.Value & "'"
            objDb.ExecuteQuery(query)

            pbar.Value += 1

            query = "DELETE FROM [" & DestDB & "].[dbo].[tblPrinterCategory]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblPrinterCategory] SELECT * FROM [" & SourceDB & "].[dbo].[tblPrinterCategory]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1

            query = "DELETE FROM [" & DestDB & "].[dbo].[tblPrintScheme]"
            objDb.ExecuteQuery(query)
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblPrintScheme] SELECT * FROM [" & SourceDB & "].[dbo].[tblPrintScheme]"
            objDb.ExecuteQuery(query)

            pbar.Value += 1

            ' Hidden on the success path as well as in the Catch below.
            pbar.Visible = False

        Catch ex As Exception
            pbar.Visible = False
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Prefills the new year from the current one. For GCompanyCode "ABC_2023" and FyEndDate
    ''' 31-Mar-2024, the new start is 1-Apr-2024, the new end is 31-Mar-2025, and the new code is
    ''' "ABC_2024" (text before the first underscore plus the start year).
    ''' </summary>
    Private Sub frmEOY_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtCompanyCode.Text = GCompanyCode
        txtCompanyName.Text = GCompanyName
        txtFySDate.Text = FyStartDate.ToString("dd-MMM-yyyy")
        txtFyEDate.Text = FyEndDate.ToString("dd-MMM-yyyy")
        dtpFyStartDate.Value = FyEndDate.Date
        dtpFyStartDate.Value = dtpFyStartDate.Value.AddDays(1)
        dtpFyEndDate.Value = FyEndDate
        ' The end date keeps any time part of FyEndDate because .Date is not taken here;
        ' AddMonths(12) keeps the day of month where it exists.
        dtpFyEndDate.Value = dtpFyEndDate.Value.AddMonths(12)
        Dim StrCode() As String : StrCode = GCompanyCode.Split("_")
        txtNewCompanyCode.Text = StrCode(0) & "_" & dtpFyStartDate.Value.Year.ToString
        ' The split date defaults to the new year's first day, so a split moves exactly the
        ' transactions entered past the old year end.
        dtpSplitDate.Value = FyEndDate.Date
        dtpSplitDate.Value = dtpSplitDate.Value.AddDays(1)
    End Sub
    ''' <summary>
    ''' Source tables here are unqualified, so rows come from whatever database the clsdbConnect("")
    ''' connection opens. Only the target is named. The buttons are disabled while it runs and
    ''' re-enabled on both the success and the error path, and errors are rethrown to Apply.
    ''' </summary>
    Function SplitData(ByVal SourceDB As String, ByVal DestDB As String) As Boolean
        Try
            Dim cn As New clsdbConnect("")
            Dim SplitDate As Date = dtpSplitDate.Value
            DestDB = DestDB.Replace("]", "]]")
            Dim query As String
            btnApply.Enabled = False
            btnClose.Enabled = False

            query = ""
            'SALES--------------------------------------------------
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblSales] SELECT * FROM [tblSales] WHERE [InvDate]>='" & SplitDate & "' ORDER BY [tblSales].[InvId]"
            cn.ExecuteQuery(query)

            query = "SELECT [InvId] FROM [tblSales] WHERE [InvDate]>='" & SplitDate & "' ORDER BY [tblSales].[InvId]"
            Dim dttable As DataTable = cn.GetDataTable(query)
            ' One detail insert is issued per header id, e.g. three invoices after the split date
            ' give three INSERT … SELECT statements.
            For Each dr As DataRow In dttable.Rows
                query = "INSERT INTO [" & DestDB & "].[dbo].[tblSalesDetails] SELECT * FROM  [tblSalesDetails]  WHERE [tblSalesDetails].[InvId]=" & dr.Item("InvID").ToString
                cn.ExecuteQuery(query)
            Next
            'PURCHASE--------------------------------------------------
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblPurchase] SELECT * FROM [tblPurchase] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [tblPurchase].[VchId]"
            cn.ExecuteQuery(query)

            query = "SELECT [VchID] FROM [tblPurchase] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [tblPurchase].[VchId]"
            dttable = cn.GetDataTable(query)
            For Each dr As DataRow In dttable.Rows
                query = "INSERT INTO [" & DestDB & "].[dbo].[tblPurchaseDetails] SELECT * FROM [tblPurchaseDetails] WHERE  [tblPurchaseDetails].[VchID]=" & dr.Item("VchID").ToString
                cn.ExecuteQuery(query)
            Next
            'STOCK JOURNAL--------------------------------------------------
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblStockJournal] SELECT *  FROM [tblStockJournal] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [tblStockJournal].[VchId]"
            cn.ExecuteQuery(query)

            query = "SELECT [VchID]  FROM [tblStockJournal] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [tblStockJournal].[VchId]"
            dttable = cn.GetDataTable(query)
            For Each dr As DataRow In dttable.Rows
                query = "INSERT INTO [" & DestDB & "].[dbo].[tblStockJournalDetails] SELECT *  FROM [tblStockJournalDetails] WHERE [tblStockJournalDetails].[VchId]=" & dr.Item("VchID").ToString
                cn.ExecuteQuery(query)
            Next

            ' Stock history rows keep their original StockHisId values and sit alongside the
            ' opening rows that MigrateData numbered from MAX+1.
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblStockHistory] SELECT *  FROM [tblStockHistory] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [StockHisId]"
            cn.ExecuteQuery(query)

            ' Account vouchers follow the same header-then-details pattern as sales, purchases and
            ' stock journals.
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccountsVoucher] SELECT *  FROM [tblAccountsVoucher] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [VchId]"
            cn.ExecuteQuery(query)

            query = "SELECT [VchID]  FROM [tblAccountsVoucher] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [VchId]"
            dttable = cn.GetDataTable(query)
            For Each dr As DataRow In dttable.Rows
                query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccountsVoucherDetails] SELECT *  FROM [tblAccountsVoucherDetails] WHERE [tblAccountsVoucherDetails].[VchId]=" & dr.Item("VchID").ToString
                cn.ExecuteQuery(query)
            Next

            query = "INSERT INTO [" & DestDB & "].[dbo].[tblJournal] SELECT *  FROM [tblJournal] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [VchId]"
            cn.ExecuteQuery(query)

            query = "SELECT [VchID]  FROM [tblJournal] WHERE [VchDate]>='" & SplitDate & "' ORDER BY [VchId]"
            dttable = cn.GetDataTable(query)
            For Each dr As DataRow In dttable.Rows
                query = "INSERT INTO [" & DestDB & "].[dbo].[tblJournalDetails] SELECT *  FROM [tblJournalDetails] WHERE [tblJournalDetails].[VchId]=" & dr.Item("VchID").ToString
                cn.ExecuteQuery(query)
            Next

            ' Ledger postings are filtered on TrDate rather than VchDate and keep their original
            ' AccountID values.
            query = "INSERT INTO [" & DestDB & "].[dbo].[tblAccounts] SELECT *  FROM [tblAccounts] WHERE [TrDate]>='" & SplitDate & "' ORDER BY [AccountID]"
            cn.ExecuteQuery(query)

        Catch ex As Exception
            btnApply.Enabled = True
            btnClose.Enabled = True
            Throw
        End Try
        btnApply.Enabled = True
        btnClose.Enabled = True
    End Function
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub chkSplitData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplitData.CheckedChanged
        ' The split date can only be edited while the split box is ticked. Apply reads the
        ' checkbox, not the picker's state.
        dtpSplitDate.Enabled = chkSplitData.Checked
    End Sub
End Class
