''' <summary>
''' Signs a user into a chosen company and copies that company's session state into shared globals
''' before handing control to the main form. On load, the company list is filled from the setup
''' database and the last login is restored through GetRegValue. The login button checks the name
''' and password against the company's own database, saves the login, then runs FixSettings and
''' ExtraSettings, which copy company, user and settings rows into globals and enable frmMain. The
''' field connection obj is shared by Load, CompanyLocked, FixSettings and ExtraSettings, while
''' LoginCheck opens its own. Ctrl+U swaps the list for one that also shows locked companies.
''' </summary>
Public Class frmLogin
    ''' <summary>
    ''' Connection to the setup database, created in frmLogin_Load and recreated by CompanyLocked;
    ''' FixSettings and ExtraSettings query through it rather than through the connection LoginCheck
    ''' opens.
    ''' </summary>
    Dim obj As clsdbConnect

    ''' <summary>
    ''' Runs only after LoginCheck succeeds. FixSettings runs before UpdateDB and ExtraSettings, so
    ''' the globals it fills are in place before those later calls. The main form's menu, status
    ''' strip and panel are enabled only at the end, and its timer starts after this form is hidden.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If LoginCheck() Then
            ' The login is saved before any settings load, so it is kept even if a later step
            ' shows an error.
            SaveWindow()
            FixSettings()
            UpdateDB(False, "", True)
            ExtraSettings()
            frmMain.mnuMain.Enabled = True
            frmMain.StatusStrip.Enabled = True
            frmMain.plMenu.Enabled = True
            Me.Hide()
            frmMain.tmMain.Start()
        Else
            ' On failure the form stays open, so the user can correct the name or password and try
            ' again.
            MsgBox("Access is denied your UserName or Password may be incorrect", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Only a close by the user ends the application. The Me.Hide after a successful login does not
    ''' raise FormClosing, so the program keeps running with the main form.
    ''' </summary>
    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Only companies whose Lock column is 'False' are listed. Each item keeps the company code as
    ''' its value and shows "(code) name" as its text. If the query fails, the message is shown and
    ''' SetWindow still runs against an empty or partial list.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As DataSet
        Try
            obj = New clsdbConnect("TVRSETUP")
            ds = obj.ExcuteSelectQuery("SELECT [CompanyCode],[CompanyName] FROM [tblCompany] WHERE [Lock]='False' ORDER BY [CompanyID]")
            For Each row In ds.Tables(0).Rows
                cboCompany.Items.Add(New Trader.ValueDescriptionPair(row.Item("CompanyCode").ToString, "(" & row.Item("CompanyCode").ToString & ") " & row.Item("CompanyName").ToString))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs after the list is filled, because SetWindow selects index 0 and restores the saved
        ' company text, and both need items to be present.
        SetWindow()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Sends three SELECT statements in one batch and reads them as Tables(0), (1) and (2): company
    ''' master, the matching active user with its group, and key/value settings. Any conversion
    ''' error jumps to the Catch, which skips the remaining assignments, including the format
    ''' strings at the end.
    ''' </summary>
    Public Sub FixSettings()
        Try
            Dim sql As String
            sql = "SELECT [CompanyCode],[CompanyName],[Address],[TRN],[PhoneNo],[FyStartDate],[FyEndDate] FROM [tblCompanyMaster] " & _
                     " SELECT [tblUserGroup].[UserGroupId],[tblUserGroup].[UserGroup],[tblUser].[UserId],[tblUser].[DisplayName],[tblUser].[UserName],[tblUser].[Password] FROM [tblUserGroup],[tblUser] WHERE [tblUserGroup].[UserGroupId]=[tblUser].[UserGroupId] AND [tblUser].[UserName]='" & txtUserName.Text.Replace("'", "''") & "' AND [tblUser].[Password]='" & txtPassword.Text.Replace("'", "''") & "' AND [tblUser].[Active]='True' " & _
                     " SELECT [KeyName],[KeyValue] FROM [tblSettings]"
            Dim ds As DataSet = obj.ExcuteSelectQuery(sql)
            ' With several master rows, each later row overwrites the globals, and each row
            ' appends its own name and date range to the main form's caption.
            For Each row As DataRow In ds.Tables(0).Rows
                GCompanyCode = row.Item("CompanyCode").ToString
                GCompanyName = row.Item("CompanyName").ToString
                GCompanyAddress = row.Item("Address").ToString
                GCompanyGSTIN = row.Item("TRN").ToString
                ' A null date gives an empty string here, so CDate throws and the rest of the
                ' method is skipped.
                FyStartDate = CDate(row.Item("FyStartDate").ToString)
                FyEndDate = CDate(row.Item("FyEndDate").ToString)
                DataBaseName = "TVR" & row.Item("CompanyCode").ToString
                frmMain.Text = frmMain.Text & " [" & row("CompanyName").ToString & "] From [" & FyStartDate.ToString("dd-MMM-yyyy") & "] To [" & FyEndDate.Date.ToString("dd-MMM-yyyy") & "]"
            Next

            ' The login date is moved to the last second of the chosen day. For example, a picked
            ' day at 09:15 becomes that same day at 23:59:59, so times on that day compare as not
            ' later than it.
            LoginDate = dtpLoginDate.Value.Date
            LoginDate = LoginDate.AddHours(23)
            LoginDate = LoginDate.AddMinutes(59)
            LoginDate = LoginDate.AddSeconds(59)

            ' If the user query returns no row, the user globals and status label keep whatever
            ' values they already held.
            For Each row As DataRow In ds.Tables(1).Rows
                DisplayName = row.Item("DisplayName").ToString
                UserName = row.Item("UserName").ToString
                UserID = CInt(row.Item("UserID").ToString)
                Password = row.Item("Password").ToString
                UserGroup = row.Item("UserGroup").ToString
                UserGroupId = CInt(row.Item("UserGroupId").ToString)
            Next

            frmMain.ToolStripStatusUserName.Text = DisplayName
            frmMain.ToolStripStatusServerName.Text = DataSource
            frmMain.ToolStripStatusType.Text = ServerModel

            ' Each row is matched against every known key, and keys not listed here are ignored.
            ' Boolean values go through CBool and numeric ones through CInt, so text such as
            ' "True" or "False" is expected. A value that cannot be converted throws and stops the
            ' loop.
            For Each row As DataRow In ds.Tables(2).Rows
                If row.Item("KeyName").ToString = "VATPer" Then GVATPer = CInt(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "UPDATEITEMRATE" Then GUpdateItemRate = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "QtyRound" Then GQtyRound = CInt(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "KeypadSound" Then GKeypadSound = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "SetFocustoQty" Then GSetFocustoQty = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "Modifiers" Then GModifiers = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "PriceRound" Then GPriceRound = CInt(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "CurrencyRound" Then GCurrencyRound = CInt(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "BillAmountRound" Then GBillAmountRound = CInt(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "AutoRoundOff" Then GAutoRoundoff = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "Counter" Then GCounter = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "Free" Then GFree = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "ResetInvNo" Then GResetInvNo = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "Reprint" Then GReprint = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "UpperCasing" Then GUpperCasing = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "CashDesk" Then GCashDesk = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "LOCKSALERATE" Then GLockSaleRate = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "SummarizeInvoice" Then GSummarizeInvoice = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "ItemDescription" Then GItemDescription = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "FoodDeliveryService" Then GFoodDeliveryService = CBool(row.Item("KeyValue").ToString)

                If row.Item("KeyName").ToString = "DebitCreditNote" Then GDebitCreditNote = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "PurchaseSalesOrder" Then GPurchaseSalesOrder = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "JournalContra" Then GJournalContra = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "DeliveryReceiptNote" Then GDeliveryReceiptNote = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "POS" Then GPOS = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "OpeningStock" Then GOpeningStock = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "Sales" Then GSales = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "KOT" Then GKOT = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "PettySales" Then GPettySales = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "PettyPOS" Then GPettyPOS = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "Quotation" Then GQuotation = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "PhysicalStock" Then GPhysicalStock = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "Production" Then GProduction = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "FullPOS" Then GFullPOS = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "POSKOT" Then GPOSKOT = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "StockTransfer" Then GStockTransfer = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "ServiceReceipt" Then GServiceReceipt = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "PRICELIST" Then GPriceList = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "ItemDiscount" Then GItemDiscount = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "ADVANCEDSEARCH" Then AdvancedSearch = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "RecipeManager" Then GRecipeManager = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "CategoryKOTPrint" Then GCategoryKOTPrint = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "BATCHCODE" Then BarCode = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "OrderProcessing" Then GOrderProcessing = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "PoleDisplay" Then GPoleDisplay = CBool(row.Item("KeyValue").ToString)
                ' Port, mail, currency word, path and URL settings are stored as raw text with no
                ' conversion.
                If row.Item("KeyName").ToString = "PoleDisplayPort" Then GPoleDisplayPort = row.Item("KeyValue").ToString
                If row.Item("KeyName").ToString = "MultipleBatchRate" Then MultipleBatchRate = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "PrintMessage" Then GPrintMessage = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "KOTLock" Then GKOTLock = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "MailAddress" Then GMailAddress = row.Item("KeyValue").ToString
                If row.Item("KeyName").ToString = "MailPassword" Then GMailPassword = row.Item("KeyValue").ToString
                If row.Item("KeyName").ToString = "LockMixedMode" Then GLockMixedMode = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "EditKOTRate" Then GEditKOTRate = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "SingleTableKOT" Then GSingleTableKOT = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "Rupee" Then GRupee = row.Item("KeyValue").ToString
                If row.Item("KeyName").ToString = "Rupees" Then GRupees = row.Item("KeyValue").ToString
                If row.Item("KeyName").ToString = "Paise" Then GPaise = row.Item("KeyValue").ToString
                If row.Item("KeyName").ToString = "LockTaxType" Then GLockTaxType = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "GST" Then GST = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "Floor" Then GFloor = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "AUTOBACKUP" Then GAutoBackup = CBool(row.Item("KeyValue").ToString)
                If row.Item("KeyName").ToString = "AUTOBACKUPPATH" Then GAutoBackupPath = row.Item("KeyValue").ToString
                If row.Item("KeyName").ToString = "LiveAppUrl" Then GLiveAppUrl = row.Item("KeyValue").ToString
                If row.Item("KeyName").ToString = "RegExpiry" Then GRegExpiry = CBool(row.Item("KeyValue").ToString)
            Next
            ' The round counts become standard fixed-point format strings. For example, a
            ' CurrencyRound of 2 gives "F2", so 12.5 formats as "12.50". If the settings table
            ' lacks a key, its count keeps its earlier value.
            FixCFormat = "F" & GCurrencyRound
            FixBFormat = "F" & GBillAmountRound
            FixQFormat = "F" & GQtyRound
            FixPFormat = "F" & GPriceRound
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads optional master columns. Each global is assigned only when its column is not DBNull,
    ''' so a null leaves the earlier value in place. With several rows, the last non-null value
    ''' wins.
    ''' </summary>
    Public Sub ExtraSettings()
        Try
            Dim sql As String
            sql = "SELECT [TSStartDate],[TSEndDate],[RegExpiryDate],[Country] FROM [tblCompanyMaster]"
            Dim dt As DataTable = obj.GetDataTable(sql)

            For Each row As DataRow In dt.Rows
                If Not IsDBNull(row.Item("TSStartDate")) Then TSStartDate = CDate(row.Item("TSStartDate").ToString)
                If Not IsDBNull(row.Item("TSEndDate")) Then TSEndDate = CDate(row.Item("TSEndDate").ToString)
                If Not IsDBNull(row.Item("RegExpiryDate")) Then GRegExpiryDate = CDate(row.Item("RegExpiryDate").ToString)
                If Not IsDBNull(row.Item("Country")) Then GCountry = row.Item("Country").ToString
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Expects a selected company. With none selected, the CType gives Nothing and reading Value
    ''' throws. The local obj hides the field and targets the database named from the company code.
    ''' The result is whatever isExist reports for an active user with this exact name and password.
    ''' </summary>
    Public Function LoginCheck() As Boolean
        Dim companyCode As String = CType(cboCompany.SelectedItem, ValueDescriptionPair).Value
        Dim obj As New clsdbConnect("TVR" & companyCode)
        Dim IsCorrect As Boolean = obj.isExist("SELECT [UserID] FROM [tblUser] WHERE [UserName]='" & txtUserName.Text.Replace("'", "''") & "' AND [Password]='" & txtPassword.Text.Replace("'", "''") & "' AND [Active]='True'")
        Return IsCorrect
    End Function


    ''' <summary>
    ''' The password is written only when the checkbox is ticked. Otherwise an empty string
    ''' overwrites any password saved by an earlier login.
    ''' </summary>
    Public Sub SaveWindow()
        SetRegValue("Login", "Company", cboCompany.Text)
        SetRegValue("Login", "UserID", txtUserName.Text)
        If chkSavePasword.Checked Then
            SetRegValue("Login", "Password", txtPassword.Text)
        Else
            SetRegValue("Login", "Password", "")
        End If
        SetRegValue("Login", "Save", chkSavePasword.Checked)
    End Sub

    ''' <summary>
    ''' Sets defaults first (the first company, the current time for the login date), then overrides
    ''' them with saved values that are non-empty. The saved Save flag is compared with the texts
    ''' "True" and "False", and any other text leaves the checkbox as designed.
    ''' </summary>
    Public Sub SetWindow()
        If cboCompany.Items.Count > 0 Then cboCompany.SelectedIndex = 0
        dtpLoginDate.Value = Now
        Dim company As String = CType(GetRegValue("Login", "Company"), String)
        Dim userID As String = CType(GetRegValue("Login", "UserID"), String)
        Dim psw As String = CType(GetRegValue("Login", "Password"), String)
        Dim save As String = CType(GetRegValue("Login", "Save"), String)
        ' The saved text is whatever cboCompany.Text held at the last login, so it restores that
        ' company only when an item with the same text exists in the list.
        If company <> "" And cboCompany.Items.Count > 0 Then cboCompany.Text = company
        If userID <> "" Then txtUserName.Text = userID
        If psw <> "" Then txtPassword.Text = psw
        If save <> "" Then
            If save = "True" Then chkSavePasword.Checked = True
            If save = "False" Then chkSavePasword.Checked = False
        End If
        Try
            ' An optional Brand.txt beside the executable can rename the product. A line such as
            ' "PNAME:Shop" sets the label to "Shop" and PNAME to "SHOP". The key is matched
            ' without regard to case, and only the text between the first and second colon is
            ' used.
            Dim BrandPath As String = Application.StartupPath & "\Brand.txt"
            If IO.File.Exists(BrandPath) Then
                Dim lines As String() = IO.File.ReadAllLines(BrandPath)
                For Each line In lines
                    Dim words() As String
                    ' A line with no colon has no words(1), so it throws. The empty Catch then
                    ' silently ends the scan of the remaining lines.
                    words = line.Split(":")
                    If words(0).ToString.ToUpper = "PNAME" Then
                        lblPName.Text = words(1).ToString
                        PNAME = lblPName.Text.ToUpper
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCompany.KeyDown, txtUserName.KeyDown, txtPassword.KeyDown, chkSavePasword.KeyDown, dtpLoginDate.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Reloads the list with every company, locked or not, and shows each as "name (code)", the
    ''' reverse of the Load format. SelectedIndex = 0 throws when the table is empty, and that error
    ''' is reported by the Catch.
    ''' </summary>
    Public Sub CompanyLocked()
        Dim ds As DataSet
        Try
            obj = New clsdbConnect("TVRSETUP")
            ds = obj.ExcuteSelectQuery("SELECT [CompanyCode],[CompanyName] FROM [tblCompany]")
            cboCompany.Items.Clear()
            For Each row In ds.Tables(0).Rows
                cboCompany.Items.Add(New Trader.ValueDescriptionPair(row.Item("CompanyCode").ToString, row.Item("CompanyName").ToString & " (" & row.Item("CompanyCode").ToString & ")"))
            Next
            cboCompany.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' In VB the = comparison binds tighter than And, so this tests Control held together with
        ' KeyCode equal to U.
        If e.Control And e.KeyCode = Keys.U Then
            CompanyLocked()
        End If
    End Sub
End Class
