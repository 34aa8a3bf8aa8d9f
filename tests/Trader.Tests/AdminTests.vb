''' <summary>
''' Drives the administration windows end to end against the real database: creating a company,
''' saving a setting, restricting a user group and changing a password, activation, the system
''' update, and the control panel's maintenance buttons. Each test fills a form's controls and
''' clicks its buttons as a user would, then checks the result with SQL counts and values and with
''' the messages TestApp records. The logged-in company and user in mdlMain are state shared by
''' every test, so most tests begin with TestApp.Login. The maintenance tests run inside
''' InNewCompany, which makes a fresh company, logs in to it, clears the recorded messages, runs the
''' work and always logs back in. NewItem, Sale and PosBill create data through the ordinary
''' windows, and Guarded answers the password prompt a maintenance button opens.
''' </summary>
Public Class AdminTests
    ' A new company gets its database from the template and is listed at login.
    <Fact>
    Public Sub NewCompanyGetsItsDatabase()
        TestApp.Login()
        Dim f As New frmCompany
        f.Show()
        f.btnNew.PerformClick()
        ' The code is the letter T and the time of day to the second, for example T143025 at
        ' 14:30:25, so each run creates a company that earlier runs did not.
        f.txtCompanyCode.Text = "T" & Now.ToString("HHmmss")
        f.txtCompanyName.Text = "Test Company"
        f.btnSave.PerformClick()
        ' The code is copied from the box while the window is still open, because the checks below
        ' need it after Close.
        Dim Code As String = f.txtCompanyCode.Text
        f.Close()
        Dim Setup As New clsdbConnect("TVRSETUP")
        ' The new company must have a row in tblCompany of the TVRSETUP database; the value is
        ' pasted straight into the query text.
        Assert.True(Setup.isExist("SELECT [CompanyCode] FROM [tblCompany] WHERE [CompanyCode]='" & Code & "'"))
        ' The company's own database is named TVR plus the code, for example TVRT143025, and
        ' exactly one database of that name must be listed in sys.databases on the server.
        Assert.True(New clsServerConnect().GetDataTable("SELECT DB_NAME(database_id) AS [Database] FROM sys.databases").Select("[Database]='TVR" & Code & "'").Length = 1)
        Dim Company As New clsdbConnect("TVR" & Code)
        ' The name typed in the window must be found in tblCompanyMaster of the new database,
        ' which shows that the template copy received the company's details.
        Assert.Equal("Test Company", Company.GetValue("SELECT [CompanyName] FROM [tblCompanyMaster]"))
        Company = New clsdbConnect("")
    End Sub

    ' A setting saved on its tab is read back at the next login.
    <Fact>
    Public Sub SettingIsReadBackAtLogin()
        TestApp.Login()
        Dim f As New frmApplicationSettings
        f.Show()
        ' The third tab, index 2, is selected before the box is changed, in the same way a user
        ' would reach it.
        f.tabMain.SelectedIndex = 2
        f.chkQuotation.Checked = False
        f.btnSave.PerformClick()
        ' The global is forced to the opposite value first, so the False checked after the next
        ' login can only come from the saved setting and not from a value left over in memory.
        mdlMain.GQuotation = True
        TestApp.Login()
        Assert.False(mdlMain.GQuotation)
        ' The box is ticked and saved again, so later tests see the setting the way it was before
        ' this test.
        f.chkQuotation.Checked = True
        f.btnSave.PerformClick()
        f.Close()
    End Sub

    ' A group without a right, a user in it refused that right, and a changed
    ' password that the login then wants.
    <Fact>
    Public Sub RestrictedUserIsRefusedAndChangesPassword()
        TestApp.Login()
        ' The stamp includes milliseconds (HHmmssfff) so that tests started within the same second
        ' still get different names; the same text is later used as the user's display name and
        ' login name.
        Dim Group As String = "G" & Now.ToString("HHmmssfff")
        Dim g As New frmUserGroups
        g.Show()
        ' The new group is named by typing into the combo box, not by picking an existing entry.
        g.cboUserGroup.Text = Group
        ' The grid shows a right's box: taking the tick off changes what is drawn.
        Dim Shot = Function()
                       ' The bitmap is the grid's own size, and DrawToBitmap paints the whole
                       ' control into it; saving it as BMP and encoding it as Base64 lets two
                       ' pictures be compared as strings.
                       Dim b As New Drawing.Bitmap(g.grd.Width, g.grd.Height)
                       g.grd.DrawToBitmap(b, New Drawing.Rectangle(0, 0, b.Width, b.Height))
                       Dim m As New IO.MemoryStream
                       b.Save(m, Drawing.Imaging.ImageFormat.Bmp)
                       Return Convert.ToBase64String(m.ToArray)
                   End Function
        ' This first picture, taken while every right is still ticked, is the baseline.
        Dim Ticked As String = Shot()
        ' Row 0 is skipped. In each later row whose ID cell reads Sales, the cell in column
        ' frmUserGroups.N is set to "0".
        For r As Integer = 1 To g.grd.Rows - 1
            If g.grd.Cell(r, frmUserGroups.ID).Text = "Sales" Then g.grd.Cell(r, frmUserGroups.N).Text = "0"
        Next
        ' The picture must differ from the baseline, which shows that the grid redrew after the
        ' cell changed.
        Assert.NotEqual(Ticked, Shot())
        g.btnSave.PerformClick()
        g.Close()
        Dim u As New frmUser
        u.Show()
        u.txtDisplayName.Text = Group
        u.txtUserName.Text = Group
        u.txtPassword.Text = "p1"
        u.txtConPassword.Text = "p1"
        ' The group is found by its text in the list. If no entry matches, SelectedIndex is left
        ' as it was and the user is saved with whatever group was already selected.
        For i As Integer = 0 To u.cboGroup.Items.Count - 1
            If u.cboGroup.Items(i).ToString = Group Then u.cboGroup.SelectedIndex = i
        Next
        u.btnSave.PerformClick()
        u.Close()
        ' Logging in as the new user must put the new group in mdlMain.UserGroup.
        TestApp.Login(Group, "p1")
        Assert.Equal(Group, mdlMain.UserGroup)
        ' View stays allowed and Create is refused; the "not permitted" message checked next is
        ' expected to come from the refused check.
        Assert.True(mdlMain.CheckPermission("Sales", PermissionAction.View))
        Assert.False(mdlMain.CheckPermission("Sales", PermissionAction.Create))
        Assert.Contains("You are not permitted to perform this action", TestApp.Messages)
        ' The password is changed while the restricted user is logged in, so the old and new
        ' passwords below belong to that user.
        Dim c As New frmChangePassword
        c.Show()
        c.txtOldPassword.Text = "p1"
        c.txtPassword.Text = "p2"
        c.txtConPassword.Text = "p2"
        c.btnSave.PerformClick()
        c.Close()
        Dim l As New frmLogin
        l.Show()
        l.txtUserName.Text = Group
        l.txtPassword.Text = "p1"
        ' LoginCheck returns whether the typed name and password are accepted: the old password
        ' must now fail and the new one must pass.
        Assert.False(l.LoginCheck())
        l.txtPassword.Text = "p2"
        Assert.True(l.LoginCheck())
        l.Dispose()
        ' The test logs back in as the default user so that later tests do not run under the
        ' restricted group.
        TestApp.Login()
    End Sub

    ' The licence stays in force: activation fails and the copy stays unregistered.
    <Fact>
    Public Sub ActivationFails()
        TestApp.Login()
        Dim f As New frmRegister
        f.Show()
        ' The key boxes are found by control name through TestApp.Ctl; the test expects this
        ' combination of product, serial and activation keys to be rejected.
        TestApp.Ctl(f, "txtPKey").Text = "TALDEVO-S"
        TestApp.Ctl(f, "txtSKey").Text = "123456"
        TestApp.Ctl(f, "txtActivation").Text = "ABCDEF"
        ' KeyActivate is called directly rather than through a button, so its result comes only
        ' from the three boxes filled above.
        f.KeyActivate()
        f.Close()
        Assert.Contains("Activation Failed", TestApp.Messages)
        ' After the failure, the global registration flag must still be false.
        Assert.False(mdlMain.IsRegistered)
    End Sub

    ' The system update runs again on an updated database without harm.
    <Fact>
    Public Sub SystemUpdateIsRepeatable()
        TestApp.Login()
        ' The update runs twice with the same arguments; the second run meets a database the first
        ' run has already updated, which is the case this test covers.
        mdlMain.UpdateDB(False, "", False)
        mdlMain.UpdateDB(False, "", False)
        ' Neither run may record any message, so no error was shown.
        Assert.Empty(TestApp.Messages)
        ' The MAIN cost center must still exist exactly once, so the repeated run did not insert
        ' it a second time.
        Assert.Equal(1, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblCostCenter] WHERE [CostCenter]='MAIN'")))
    End Sub

    ' Logs in to the company Code through the login window, as the user picks it there.
    Private Shared Sub LoginTo(ByVal Code As String, Optional ByVal User As String = "admin", Optional ByVal Pwd As String = "admin")
        Dim f As New frmLogin
        f.Show()
        ' The entries are ValueDescriptionPair objects, and the one whose Value equals Code is
        ' selected. If none matches, the window's own selection stays and the assertion at the end
        ' fails.
        For i As Integer = 0 To f.cboCompany.Items.Count - 1
            If DirectCast(f.cboCompany.Items(i), ValueDescriptionPair).Value = Code Then f.cboCompany.SelectedIndex = i
        Next
        f.txtUserName.Text = User
        f.txtPassword.Text = Pwd
        f.btnLogin.PerformClick()
        f.Dispose()
        ' The global company code after the click is the proof that the login went to the chosen
        ' company.
        Assert.Equal(Code, mdlMain.GCompanyCode)
    End Sub

    ' The maintenance buttons wipe or rewrite the data other tests share, so each test runs them
    ' in a company of its own, made in the company window (its year from 1-Apr-2023, which the
    ' POS tax dates need), and logs back in to DEMO whatever happens.
    Private Shared Sub InNewCompany(ByVal Work As Action)
        ' The company window is opened under the usual default session.
        TestApp.Login()
        Dim c As New frmCompany
        c.Show()
        c.btnNew.PerformClick()
        ' The letter M plus the time to the millisecond, for example M143025123, gives each
        ' maintenance test its own company.
        Dim Code As String = "M" & Now.ToString("HHmmssfff")
        c.txtCompanyCode.Text = Code
        c.txtCompanyName.Text = "Maintenance"
        c.dtpFyStartDate.Value = New Date(2023, 4, 1)
        c.btnSave.PerformClick()
        ' Because of Finally, the session returns to the default company whether the work passes
        ' or an assertion throws, so a failure never leaves later tests in the maintenance
        ' company.
        Try
            LoginTo(Code)
            ' Messages from creating the company and logging in are cleared. The tests that
            ' compare the whole list with an exact sequence then see only the messages from their
            ' own work.
            TestApp.Messages.Clear()
            Work()
        Finally
            TestApp.Login()
        End Try
    End Sub

    ''' <summary>
    ''' Saves an item with Code as both its name and its code, a category named Code plus C, and no
    ''' manufacturer. The item gets sale rate Rate and opening stock 100, and Incl ticks chkSales,
    ''' which the wrong-password test later finds stored as SIncl='True'. The item's id is looked up
    ''' by code after the save.
    ''' </summary>
    Private Shared Function NewItem(ByVal Code As String, ByVal Rate As Double, Optional ByVal Incl As Boolean = False) As Integer
        Dim f As New frmItem
        ' LoadWindow(False, 0) prepares the window for a new item before it is shown.
        f.LoadWindow(False, 0)
        f.Show()
        f.txtItemName.Text = Code
        f.txtItemCode.Text = Code
        f.cboCategory.Text = Code & "C"
        f.cboMnf.Text = "<NONE>"
        f.txtSRate.Text = Rate
        f.txtOpStock.Text = 100
        f.chkSales.Checked = Incl
        f.btnSave.PerformClick()
        f.Close()
        Return New clsdbConnect("").getItemID(Code)
    End Function

    ''' <summary>
    ''' Records one sales invoice for a single item with quantity 1 and returns its InvId.
    ''' </summary>
    Private Shared Function Sale(ByVal Item As Integer) As Integer
        Dim f As New frmSales
        f.LoadWindow("Sales")
        f.Show()
        ' The item cell of row 1 gets focus first, so that ItemLoad fills that row.
        f.grd.Cell(1, frmSales.ICo).SetFocus()
        f.ItemLoad(Item)
        f.grd.Cell(1, frmSales.Qty).Text = 1
        ' Calculation(1) recomputes row 1 after the quantity is typed, so the saved totals include
        ' it.
        f.Calculation(1)
        ' GetMaxID is read before the save and taken to be the id the save will use; this holds
        ' only while nothing else inserts into tblSales between the read and the save.
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Return Id
    End Function

    ' A POS bill of one item on the given day (the company's first bill keeps number 1).
    Private Shared Function PosBill(ByVal Item As Integer, ByVal Day As Date) As Integer
        Dim f As New frmFullPOS
        f.LoadWindow("POS", False, 0, False)
        f.Show()
        ' The POS window loads through its background worker. The loop pumps the message queue
        ' every 20 ms until the worker is done or 15 seconds have passed, which is roughly 750
        ' rounds at most.
        Dim Until As Date = Now.AddSeconds(15)
        While f.bw.IsBusy And Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        ' One more DoEvents lets the worker's completion run before the controls are changed.
        Application.DoEvents()
        ' Both auto-print boxes are turned off so the save prints nothing.
        f.chkAutoPrint.Checked = False
        f.chkKOTAutoPrint.Checked = False
        f.chkClosedBill.Checked = True
        f.dtpDate.Value = Day
        f.ItemLoad(Item)
        ' Only when the company has no POS bill yet does the test expect the save to open a
        ' dialog, and the answer simply closes it. For later bills Answer stays Nothing.
        If CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblSales] WHERE [VchType]='POS'")) = 0 Then TestApp.Answer = Sub(d) d.Close()
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        f.btnSave1.PerformClick()
        ' Answer is cleared straight after the save, so it cannot act on a dialog opened by a
        ' later step.
        TestApp.Answer = Nothing
        f.Close()
        Return Id
    End Function

    ' The settings window on its control panel tab, as Settings opens it.
    Private Shared Function ControlPanel() As frmApplicationSettings
        Dim f As New frmApplicationSettings
        f.Show()
        ' The tab is selected by the control itself rather than by its index.
        f.tabMain.SelectedTab = f.tabCtrlPanel
        Return f
    End Function

    ' Clicks a maintenance button and types Pwd into the password dialog it opens first.
    Private Shared Sub Guarded(ByVal b As Button, Optional ByVal Pwd As String = "admin")
        ' OK is clicked after the answer returns, so that the watcher can close the message box
        ' a refusal shows.
        TestApp.Answer = Sub(d)
                             ' The dialog passed in is cast to frmPassword; the cast throws if the
                             ' button opens some other window first.
                             Dim p = DirectCast(d, frmPassword)
                             p.txtPassword.Text = Pwd
                             p.BeginInvoke(Sub() p.btnOK.PerformClick())
                         End Sub
        ' The click is what opens the dialog. Answer is cleared afterwards so that no later dialog
        ' receives this password.
        b.PerformClick()
        TestApp.Answer = Nothing
    End Sub

    ''' <summary>
    ''' Counts the rows of Table that match Where; the default 1=1 counts every row. Both values are
    ''' pasted into the SQL as text, for example Count("tblSales", "[InvId]=5").
    ''' </summary>
    Private Shared Function Count(ByVal Table As String, Optional ByVal Where As String = "1=1") As Integer
        Return CInt(TestApp.Scalar("SELECT COUNT(*) FROM [" & Table & "] WHERE " & Where))
    End Function

    ' Clear transactions empties the vouchers, stock and accounts and keeps the
    ' masters.
    <Fact>
    Public Sub ClearTransactionsKeepsMasters()
        InNewCompany(Sub()
                         Dim Item As Integer = NewItem("A", 10)
                         ' A single sale writes an invoice, its lines, stock history and accounts,
                         ' so the clear has rows to remove from each of those tables.
                         Sale(Item)
                         Assert.Equal(1, Count("tblSales"))
                         Dim f = ControlPanel()
                         Guarded(f.btnClearTransactions)
                         f.Close()
                         ' The list is compared whole and in order: the backup warning, then the
                         ' success message, and nothing else. This works because InNewCompany
                         ' cleared the messages beforehand.
                         Assert.Equal({"This Operation will delete All the Transactions,Please Backup your Data before perform this Operation", "Transactions deleted Successfully"}, TestApp.Messages.ToArray)
                         For Each t In {"tblSales", "tblSalesDetails", "tblStockHistory", "tblAccounts"}
                             Assert.Equal(0, Count(t))
                         Next
                         ' The item's master row is still there after the clear.
                         Assert.Equal(1, Count("tblItemMaster", "[ItemID]=" & Item))
                     End Sub)
    End Sub

    ' Clear all data also removes the items and the category made with them, and keeps
    ' the seed rows.
    <Fact>
    Public Sub ClearAllDataKeepsSeedRows()
        InNewCompany(Sub()
                         ' Ledgers and account groups are counted before any data is added, so the
                         ' counts after the clear show that the seed rows remain.
                         Dim Ledgers As Integer = Count("tblLedger"), Groups As Integer = Count("tblAccountGroup")
                         Sale(NewItem("A", 10))
                         Dim f = ControlPanel()
                         Guarded(f.btnClearMasters)
                         f.Close()
                         Assert.Contains("Data Cleard Successfully", TestApp.Messages)
                         For Each t In {"tblItemMaster", "tblSales", "tblSalesDetails", "tblStockHistory", "tblAccounts"}
                             Assert.Equal(0, Count(t))
                         Next
                         ' The only category left is <NONE>, which means the category created with
                         ' the item was deleted.
                         Assert.Equal("<NONE>", TestApp.Scalar("SELECT [Category] FROM [tblCategories]"))
                         Assert.Equal(1, Count("tblCategories"))
                         Assert.Equal(Ledgers, Count("tblLedger"))
                         Assert.Equal(Groups, Count("tblAccountGroup"))
                     End Sub)
    End Sub

    ' Clearing the sales of one type removes its invoices, lines, stock and accounts
    ' and leaves the other types' bills.
    <Fact>
    Public Sub ClearSalesOfOneType()
        InNewCompany(Sub()
                         Dim Item As Integer = NewItem("A", 10)
                         ' The new company gets one sales invoice and one POS bill dated today, so
                         ' the test can show that only one type is cleared.
                         Dim Invoice As Integer = Sale(Item), Bill As Integer = PosBill(Item, Today)
                         Dim f = ControlPanel()
                         ' The type written in cboVchSales decides which bills the button removes.
                         f.cboVchSales.Text = "Sales"
                         Guarded(f.btnClearAllSales)
                         f.Close()
                         Assert.Contains("Transactions deleted Successfully", TestApp.Messages)
                         Assert.Equal(0, Count("tblSales", "[InvId]=" & Invoice))
                         Assert.Equal(0, Count("tblSalesDetails", "[InvId]=" & Invoice))
                         ' Stock and accounts rows are checked by type, because the company has no
                         ' other sales.
                         Assert.Equal(0, Count("tblStockHistory", "[VchType]='Sales'"))
                         Assert.Equal(0, Count("tblAccounts", "[TrType]='Sales'"))
                         ' The POS bill must keep its invoice row, its single line, its stock row
                         ' found by RefId and at least one accounts row found by VchId.
                         Assert.Equal(1, Count("tblSales", "[InvId]=" & Bill))
                         Assert.Equal(1, Count("tblSalesDetails", "[InvId]=" & Bill))
                         Assert.Equal(1, Count("tblStockHistory", "[VchType]='POS' AND [RefId]=" & Bill))
                         Assert.NotEqual(0, Count("tblAccounts", "[TrType]='POS' AND [VchId]=" & Bill))
                     End Sub)
    End Sub

    ' After an invoice is deleted, reindexing numbers the sales invoices from 1 again.
    <Fact>
    Public Sub ReindexNumbersFromOne()
        InNewCompany(Sub()
                         Dim Item As Integer = NewItem("A", 10)
                         ' In a new company the three invoices are numbered 1, 2 and 3.
                         Dim Ids = {Sale(Item), Sale(Item), Sale(Item)}
                         Dim w As New frmEditWindow
                         w.Show()
                         ' Selecting the Sales node under Transactions fills the grid with the
                         ' invoices, and column 1 is compared with the InvId.
                         w.trvMain.SelectedNode = w.trvMain.Nodes("Transactions").Nodes("Sales")
                         For r As Integer = 1 To w.grd.Rows - 1
                             ' Focus goes to the row of the first invoice, so Delete removes that
                             ' invoice.
                             If w.grd.Cell(r, 1).Text = CStr(Ids(0)) Then w.grd.Cell(r, 1).SetFocus()
                         Next
                         w.DeleteToolStripButton.PerformClick()
                         w.Close()
                         ' Before reindexing, the second invoice still has number 2, so there is a
                         ' real gap to close.
                         Assert.Equal("2", TestApp.Scalar("SELECT [InvNo] FROM [tblSales] WHERE [InvId]=" & Ids(1)))
                         Dim f = ControlPanel()
                         f.cboVchType.Text = "Sales"
                         Guarded(f.btnReindex)
                         f.Close()
                         Assert.Contains("Reindexing Completed", TestApp.Messages)
                         ' After reindexing, Ids(1) and Ids(2) must read 1 and 2 in both number
                         ' columns checked.
                         For i As Integer = 1 To 2
                             Assert.Equal(CStr(i), TestApp.Scalar("SELECT [InvNo] FROM [tblSales] WHERE [InvId]=" & Ids(i)))
                             Assert.Equal(i, CInt(TestApp.Scalar("SELECT [AN] FROM [tblSales] WHERE [InvId]=" & Ids(i))))
                         Next
                     End Sub)
    End Sub

    ' Every item's sale rate is set tax-inclusive, then tax-exclusive.
    <Fact>
    Public Sub SaleRatesSetInclusiveThenExclusive()
        InNewCompany(Sub()
                         ' One item starts tax-inclusive and the other does not, so each button
                         ' has to change one of them.
                         NewItem("A", 10, True)
                         NewItem("B", 10, False)
                         Dim f = ControlPanel()
                         Guarded(f.btnSalesIncl)
                         ' After the first button both items are inclusive, checked before the
                         ' second button runs.
                         Assert.Equal(2, Count("tblItemMaster", "[SIncl]='True'"))
                         Guarded(f.btnSalesExcl)
                         f.Close()
                         Assert.Equal(2, Count("tblItemMaster", "[SIncl]='False'"))
                         ' Exactly these two messages, in this order and spelled as the
                         ' application shows them.
                         Assert.Equal({"Inclusive Upadted", "Exclusive Upadted"}, TestApp.Messages.ToArray)
                     End Sub)
    End Sub

    ' Setup Tax, offered to the "trader" user, recomputes the tax of the POS bills of
    ' 1-Apr-2023 to 10-May-2023 from their amounts and the items' rates; later bills are left.
    <Fact>
    Public Sub SetupTaxRecomputesPosBillsInItsDates()
        InNewCompany(Sub()
                         Dim a = ControlPanel()
                         ' For the default user the button is hidden.
                         Assert.False(a.btnSetupTax.Visible)
                         a.Close()
                         Dim u As New frmUser
                         u.Show()
                         u.txtDisplayName.Text = "Trader"
                         u.txtUserName.Text = "trader"
                         u.txtPassword.Text = "t"
                         u.txtConPassword.Text = "t"
                         u.btnSave.PerformClick()
                         u.Close()
                         ' Logs in as the new trader user in the same company, taken from the
                         ' global code.
                         LoginTo(mdlMain.GCompanyCode, "trader", "t")
                         Dim Item As Integer = NewItem("A", 112)
                         ' The first bill is dated 10-May-2023, the last day in the range; the
                         ' second is dated 11-May-2023, the first day after it.
                         Dim Inside As Integer = PosBill(Item, New Date(2023, 5, 10)), Outside As Integer = PosBill(Item, New Date(2023, 5, 11))
                         ' No window sets an item's GST rates; the item gets 6% + 6% after its bills.
                         Call New clsdbConnect("").ExecuteQuery("UPDATE [tblItemMaster] SET [CGST]=6,[SGST]=6 WHERE [ItemID]=" & Item)
                         ' The later bill's tax is read before the setup runs, so the test can
                         ' check afterwards that it did not change.
                         Dim OutsideTax As Double = CDbl(TestApp.Scalar("SELECT [TaxAmount] FROM [tblSalesDetails] WHERE [InvId]=" & Outside))
                         Dim f = ControlPanel()
                         Assert.True(f.btnSetupTax.Visible)
                         f.btnSetupTax.PerformClick()
                         f.Close()
                         Assert.Contains("updated", TestApp.Messages)
                         ' A rate of 112 with 6% + 6% included gives 112 / 1.12 = 100 taxable and
                         ' 12 tax, of which 6 is CGST.
                         Assert.Equal(12.0, CDbl(TestApp.Scalar("SELECT [TaxAmount] FROM [tblSalesDetails] WHERE [InvId]=" & Inside)))
                         Assert.Equal(100.0, CDbl(TestApp.Scalar("SELECT [TaxableAmt] FROM [tblSalesDetails] WHERE [InvId]=" & Inside)))
                         Assert.Equal(6.0, CDbl(TestApp.Scalar("SELECT [CGSTAmt] FROM [tblSales] WHERE [InvId]=" & Inside)))
                         Assert.Equal(12.0, CDbl(TestApp.Scalar("SELECT [TaxAmt] FROM [tblSales] WHERE [InvId]=" & Inside)))
                         Assert.Equal("GSTR1 B2CS", TestApp.Scalar("SELECT [BillType] FROM [tblSales] WHERE [InvId]=" & Inside))
                         Assert.Equal(OutsideTax, CDbl(TestApp.Scalar("SELECT [TaxAmount] FROM [tblSalesDetails] WHERE [InvId]=" & Outside)))
                         ' ToString lets the column's value be compared as text even when it is
                         ' not a string.
                         Assert.NotEqual("GSTR1 B2CS", TestApp.Scalar("SELECT [BillType] FROM [tblSales] WHERE [InvId]=" & Outside).ToString)
                     End Sub)
    End Sub

    ' Each maintenance button refuses a wrong password and changes nothing.
    <Fact>
    Public Sub MaintenanceRefusesWrongPassword()
        InNewCompany(Sub()
                         Dim Item As Integer = NewItem("A", 10, True)
                         Dim Id As Integer = Sale(Item)
                         Dim f = ControlPanel()
                         f.cboVchSales.Text = "Sales"
                         ' All six buttons are clicked, each answered with the wrong password.
                         For Each b In {f.btnClearTransactions, f.btnClearMasters, f.btnClearAllSales, f.btnReindex, f.btnSalesIncl, f.btnSalesExcl}
                             Guarded(b, "wrong")
                         Next
                         f.Close()
                         ' The list must hold exactly six "Invalid Password" messages and nothing
                         ' else.
                         Assert.Equal(Enumerable.Repeat("Invalid Password", 6), TestApp.Messages)
                         ' The inclusive item is still the only one marked inclusive, so neither
                         ' rate button changed anything.
                         Assert.Equal(1, Count("tblItemMaster", "[SIncl]='True'"))
                         Assert.Equal(1, Count("tblSalesDetails", "[InvId]=" & Id))
                         ' The two stock rows are taken to be the item's opening stock and the
                         ' sale, and both survive all the clears.
                         Assert.Equal(2, Count("tblStockHistory"))
                     End Sub)
    End Sub
End Class
