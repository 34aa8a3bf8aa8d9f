Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports Key
Imports System.Management
Imports Trader.mdlMain
Imports Trader.clsdbConnect
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Software Update"

    Private Sub SoftwareUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftwareUpdateToolStripMenuItem.Click
        Try
            ' Shell starts Update.exe from the program's own folder and returns at once, without
            ' waiting for the updater to finish. The main window stays open while it runs. A
            ' missing or unstartable file raises an exception, which the catch shows as an
            ' information box instead of ending the program.
            Shell(Application.StartupPath & "\Update.exe", vbNormalFocus)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

#End Region

    Private Sub OpenFile(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim OpenFileDialog As OpenFileDialog = New OpenFileDialog()
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim FileName As String = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim SaveFileDialog As SaveFileDialog = New SaveFileDialog()
        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If SaveFileDialog.ShowDialog(Me) = DialogResult.OK Then
            Dim FileName As String = SaveFileDialog.FileName
        End If
    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Me.Close raises FormClosing with a reason other than ApplicationExitCall. The quit
        ' prompt and the optional backup in frmMain_FormClosing therefore still run, unlike the
        ' Exit item that calls Application.Exit.
        Me.Close()
    End Sub

    Private Sub SalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesToolStripMenuItem.Click, btnSales.Click
        ' Sales-type windows are new instances, so several can be open at once. LoadWindow runs
        ' before Show so the form opens already in its mode.
        Dim frm As New frmSales
        ' Setting MdiParent before Show makes the new window open inside the main frame, where
        ' Close All Forms can reach it through MdiChildren.
        frm.MdiParent = Me
        ' frmSales serves Sales, PettySales, Quotation, SalesOrder and DeliveryNote. The first
        ' LoadWindow argument is the only thing that picks the mode, so a new mode needs a
        ' matching text here and in the form.
        frm.LoadWindow("Sales", False, 0)
        frm.Show()
        ' Activate brings the newly shown child to the front of the other MDI children, so it gets
        ' the keyboard focus even when many windows are open.
        frm.Activate()

    End Sub

    Private Sub CategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryToolStripMenuItem.Click
        ' Master forms such as this one are created fresh on each click, so repeated clicks open
        ' separate windows. The default-instance forms further down reuse a single window instead.
        Dim frm As New frmCategory
        frm.MdiParent = Me
        ' The four-argument LoadWindow form is shared by Category, Item, Manufacturer, Table,
        ' Counter, Modifier, the delivery-service master and Counter Manager. Every one of them
        ' passes False, 0, False and Nothing.
        frm.LoadWindow(False, 0, False, Nothing)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub ItemMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemMasterToolStripMenuItem.Click, btnItem.Click
        Dim frm As New frmItem
        frm.MdiParent = Me
        frm.LoadWindow(False, 0, False, Nothing)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub ManufacturerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManufacturerToolStripMenuItem.Click
        Dim frm As New frmManufacturer
        frm.MdiParent = Me
        frm.LoadWindow(False, 0, False, Nothing)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub AccountGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountGroupToolStripMenuItem.Click
        ' Default-instance forms are reused, so a second click brings the existing window forward
        ' rather than opening another one.
        frmAccountGroup.MdiParent = Me
        frmAccountGroup.LoadWindow(False)
        frmAccountGroup.Show()
        frmAccountGroup.Activate()
    End Sub

    Private Sub LedgerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LedgerToolStripMenuItem.Click, btnLedger.Click
        ' No LoadWindow call is made here. Showing the form again reuses the existing default
        ' instance with whatever it held when last shown, until that window is closed.
        frmLedger.MdiParent = Me
        frmLedger.Show()
        frmLedger.Activate()
    End Sub

    Private Sub EmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Does the same as SalesmanToolStripMenuItem_Click below. This method has no Handles
        ' clause of its own.
        frmEmployee.MdiParent = Me
        frmEmployee.Show()
        frmEmployee.Activate()

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit from the Exit menu skips the prompt and backup here, since that handler
        ' has already run AutoBackup. Closing the window any other way asks first and backs up
        ' here.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then
            ' vbYesNo + vbInformation combine Yes/No buttons with the information icon. Only an
            ' explicit No cancels the close. Yes goes on to the optional backup and the connection
            ' close.
            If MsgBox("Are you want to Quit", vbYesNo + vbInformation) = vbNo Then
                e.Cancel = True
                Exit Sub
            End If
            Try
                ' GAutoBackup is read when the form closes, so a setting changed during the
                ' session takes effect on this exit.
                If GAutoBackup Then
                    AutoBackup()
                End If
                ' Errors from the backup or from closing the connection are swallowed, so the
                ' window still closes.
                Dim db As New clsdbConnect("")
                ' The same empty-name construction appears in DataMigrationMenuItem_Click. Here
                ' the object is built only to call CloseConnection on it.
                db.CloseConnection()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The menu and status strip stay disabled until login. Re-enabling mnuMain raises
        ' EnabledChanged, which applies the feature visibility.
        Me.mnuMain.Enabled = False
        ' The status strip is disabled together with the menu, so its clickable status link cannot
        ' be used before login either.
        Me.StatusStrip.Enabled = False

        Dim BackgroundPicture As String

        Try
            ' The wallpaper is looked up only in the program folder. A file of that name in any
            ' other folder is ignored.
            BackgroundPicture = Application.StartupPath & "\WallPaper.jpg"
            If File.Exists(BackgroundPicture) Then
                ' Image.FromFile keeps WallPaper.jpg locked while it is the background image. A
                ' missing or unreadable file leaves the default background.
                Me.BackgroundImage = System.Drawing.Image.FromFile(BackgroundPicture)
            End If
        Catch

        End Try

        'Load the Login form
        frmLogin.MdiParent = Me
        ' The login form is a non-modal MDI child, so Load keeps going and the registration check
        ' runs while login is on screen.
        frmLogin.Show()

        ' Activate puts the login form in front of any other child, so it takes the keyboard
        ' first.
        frmLogin.Activate()


        '*************************Check Registration*************

        Try
            ' Registration rows come from the TVRSETUP database, the same database
            ' DataMigrationMenuItem_Click reads the company list from.
            Dim db As New clsdbConnect("TVRSETUP")
            Dim SQL As String, dt As New DataTable, dr As DataRow
            Dim SerialNumber As String, PC As String, Pkey As String, IsReg As Boolean
            SQL = "SELECT [PID],[PCO],[SKey],[PKey],[AC],[SM],[RegDate],[IsReg] FROM [tblRegister]"
            dt = db.GetDataTable(SQL)
            SerialNumber = ""
            PC = ""
            Pkey = ""
            ' These start values mean that with no rows, or with no row marked registered, the
            ' blank-key check below ends this step early.
            IsReg = False
            ' Only rows with IsReg = True are read. Each such row overwrites the three keys, so
            ' the last registered row wins. MultiUser is only ever set to True here, never
            ' cleared.
            For Each dr In dt.Rows
                ' A DBNull IsReg makes the row count as not registered, and the whole row is
                ' skipped.
                If Not IsDBNull(dr("IsReg")) Then
                    If dr("IsReg") = True Then
                        IsReg = True
                        If Not IsDBNull(dr("SM")) Then
                            ' Only an SM value of "M" sets MultiUser. Any other value, or a null,
                            ' leaves it as it was.
                            If dr("SM").ToString = "M" Then
                                MultiUser = True
                            End If
                        End If
                        If Not IsDBNull(dr("SKey")) Then
                            ' The SKey column becomes SerialNumber, PKey becomes PC, and AC
                            ' becomes Pkey. These are the argument order for Register.Activate and
                            ' LicenseKey.
                            SerialNumber = dr("SKey").ToString
                        End If
                        If Not IsDBNull(dr("PKey")) Then
                            PC = dr("PKey").ToString
                        End If
                        If Not IsDBNull(dr("AC")) Then
                            Pkey = dr("AC").ToString
                        End If
                    End If
                End If


            Next
            ' If a key part is blank, Exit Try jumps past LicenseKey and the trial-label step.
            ' IsRegistered keeps its earlier value, and bwReg below still starts.
            If SerialNumber = "" Or PC = "" Or Pkey = "" Then
                Exit Try
            End If

            ' flag is used only in the non-client branch below. In client mode the call still
            ' runs, but its result is discarded.
            Dim flag As Boolean = Register.Activate(PC, SerialNumber, Pkey)


            ' In client mode the result of Register.Activate is ignored. Registration then depends
            ' only on a registered row marked "M".
            If ServerModel.ToUpper = "CLIENT" Then
                ' IsReg is True once any registered row was read. MultiUser is True if any
                ' registered row carried SM = "M" at any point. Client registration needs both.
                If IsReg And MultiUser = True Then 'Client
                    IsRegistered = True
                End If
            Else
                If flag = True Then
                    IsRegistered = True
                End If
            End If

            ' This step only ever hides the trial label. bwReg_RunWorkerCompleted is the one place
            ' that shows it again.
            If IsRegistered Then
                lblTrial.Visible = False
            End If

            ' The PKey and SKey values are joined with a dash, e.g. "ABC" and "123" give
            ' "ABC-123".
            LicenseKey = PC & "-" & SerialNumber
        Catch ex As Exception
            ' A database error, such as an unreachable TVRSETUP, is shown to the user. Load then
            ' carries on with the branding, registry and side-menu steps.
            MessageBox.Show(ex.Message)

        End Try
        ' The background status check starts even when the registration step ended early or
        ' failed. Its answer is handled in bwReg_RunWorkerCompleted, on the UI thread, after Load
        ' has finished.
        bwReg.RunWorkerAsync()

        Try
            Dim strBrand As String = Application.StartupPath & "\Brand.txt"
            If File.Exists(strBrand) Then
                ' Each line of Brand.txt is handled on its own. Lines whose first field is neither
                ' PNAME nor STATUS are ignored. When a key appears more than once, the last line
                ' wins.
                Dim Fs As String() = File.ReadAllLines(strBrand)
                For Each Str As String In Fs
                    ' The line is split at every colon, so only the text between the first and
                    ' second colon is used. For example, "PNAME:My Shop:Main" sets the title to
                    ' "My Shop".
                    Dim col As String() = Str.Split(":")
                    ' A PNAME or STATUS line with no colon throws on col(1). That exception ends
                    ' the whole Try, so the icon and product text below are skipped too.
                    If col(0).ToString.ToUpper = "PNAME" Then
                        Me.Text = col(1).ToString
                    ElseIf col(0).ToString.ToUpper = "STATUS" Then
                        Me.ToolStripStatusUrl.Text = col(1).ToString
                    End If
                Next
            End If
            ' The same variable is reused for the icon path. New Icon throws on an unreadable
            ' file, and that also skips the product text below.
            strBrand = Application.StartupPath & "\icon.ico"
            If File.Exists(strBrand) Then
                Me.Icon = New Icon(strBrand)
            End If
            ' This sits in the same Try as the branding file, so a malformed Brand.txt leaves the
            ' product text unset.
            Me.ToolStripStatusProduct.Text = "RESTAURANT VAT " & My.Application.Info.Version.ToString
        Catch ex As Exception

        End Try
        '--------------- Set the Short Date from ddd-dd-mm-yyyy to dd-mmm-yyyy----------------------

        Try
            ' Every registry value written below lives under the current user, so no administrator
            ' rights are needed.
            Dim SubRKey As Microsoft.Win32.RegistryKey

            ' This rewrites the current Windows user's regional formats, so every program run by
            ' that user sees them, not just this one. OpenSubKey returns Nothing if the key is
            ' missing; the SetValue call then throws, the Catch swallows it, and the formats stay
            ' as they were.
            SubRKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\International", True)
            ' The app's date text then reads like "05-Mar-2024". Time values use a 12-hour clock
            ' with an AM/PM marker.
            SubRKey.SetValue("sShortDate", "dd-MMM-yyyy")
            ' The long date is written as weekday name, day, month name and year, separated by
            ' commas.
            SubRKey.SetValue("sLongDate", "dddd,dd,MMMM,yyyy")
            SubRKey.SetValue("sTimeFormat", "hh:mm:ss tt")
            SubRKey.SetValue("sShortTime", "hh:mm:ss tt")
            SubRKey.SetValue("sLongTime", "hh:mm:ss tt")
            ' Close is reached only when every SetValue succeeded.
            SubRKey.Close()
        Catch ex As Exception

        End Try

        ' The variable holds the saved side-menu visibility, not a date format.
        Dim ShortDateformat As String = GetRegValue("MainWindow", "SideMenu")

        ' GetRegValue returns text, which btnMenu_Click stored earlier as a Boolean.
        If ShortDateformat <> "" Then
            ' The stored string is converted to Boolean. "True" or "False" work; any other text
            ' throws, because this line has no Try. An empty value keeps the designer default.
            plMenu.Visible = ShortDateformat
        End If
        ' Under Mono the font scaling moves the panel after the first Resize, so it is laid out again.
        frmMain_Resize(sender, e)

        ' The button text must agree with btnMenu_Click: ">>" while the panel is shown and "<<"
        ' while it is hidden.
        If plMenu.Visible = True Then
            btnMenu.Text = "Menu >>"
        Else
            btnMenu.Text = "Menu <<"
        End If
    End Sub

    Private Sub PurchaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseToolStripMenuItem.Click, btnPurchase.Click
        Dim frm As New frmPurchase
        frm.MdiParent = Me
        ' frmPurchase also serves PurchaseOrder and ReceiptNote, chosen by the same first
        ' LoadWindow argument.
        frm.LoadWindow("Purchase", False, 0)
        frm.Show()
        frm.Activate()

    End Sub

    Private Sub SalesReturnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesReturnToolStripMenuItem.Click
        Dim frm As New frmStockJournal
        frm.MdiParent = Me
        ' frmStockJournal serves SalesReturn, PurchaseReturn, OpeningStock and PhysicalStock. Each
        ' gets a new window.
        frm.LoadWindow("SalesReturn", False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub PurchaseReturnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseReturnToolStripMenuItem.Click
        Dim frm As New frmStockJournal
        frm.MdiParent = Me
        frm.LoadWindow("PurchaseReturn", False, 0)
        frm.Show()
        frm.Activate()

    End Sub

    Private Sub frmMain_QueryAccessibilityHelp(ByVal Sender As Object, ByVal e As System.Windows.Forms.QueryAccessibilityHelpEventArgs) Handles Me.QueryAccessibilityHelp

    End Sub

    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A minimized form skips the layout, so restoring it triggers the full-screen resize
        ' again.
        If Me.WindowState = FormWindowState.Minimized Then
            ' While minimized, the form's reported size is not its real one. Running the layout
            ' then would misplace the side panel.
            Exit Sub
        End If
        ' The form always fills the screen width and is 30 pixels short of its height, whatever
        ' size the user drags. On a 1366x768 screen it becomes 1366x738 at the screen's top-left.
        Me.Size = New Size(My.Computer.Screen.Bounds.Width, My.Computer.Screen.Bounds.Height - (30))
        ' Setting Size raises Resize again. That nested call computes the same size, so no further
        ' change follows and the handler does not loop.
        Me.Location = New Point(My.Computer.Screen.Bounds.Left, My.Computer.Screen.Bounds.Top)
        ' The side panel is pinned 15 pixels in from the right edge and 24 from the top. On a
        ' 1366-wide form with a 200-wide panel, X is 1366 - 200 - 15 = 1151.
        plMenu.Location = New Point(Me.Width - plMenu.Width - 15, 24)
        ' The panel height is the form height minus 46 (24 + 22). For a 738-high form that is 692.
        plMenu.Size = New Size(plMenu.Width, Me.Height - 24 - 22)
        ' The toggle button sits 3 pixels right of the panel's left edge. In the same example it
        ' is at 1366 - 200 - 12 = 1154.
        btnMenu.Left = Me.Width - plMenu.Width - 12
    End Sub

    Private Sub RecieptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecieptToolStripMenuItem.Click, btnReceipt.Click
        ' frmAccounts is a default instance shared by Receipt and Payment. Choosing one reloads
        ' the open window in the other mode instead of opening a second window. Credit and debit
        ' notes create new instances.
        frmAccounts.MdiParent = Me
        ' LoadWindow runs before Show, so an already open Payment window switches to Receipt
        ' before it comes to the front.
        frmAccounts.LoadWindow("Receipt", False, 0)
        frmAccounts.Show()
        frmAccounts.Activate()
    End Sub

    Private Sub PaymentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentToolStripMenuItem.Click, btnPayment.Click
        frmAccounts.MdiParent = Me
        frmAccounts.LoadWindow("Payment", False, 0)
        frmAccounts.Show()
        frmAccounts.Activate()
    End Sub

    Private Sub CustomerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomerToolStripMenuItem.Click, btnCustomer.Click
        ' frmParty is shared the same way between Customer and Supplier.
        frmParty.MdiParent = Me
        ' LoadWindow here takes five arguments, the mode text first. Supplier passes the same
        ' values apart from that text.
        frmParty.LoadWindow("Customer", False, 0, False, Nothing)
        frmParty.Show()
        frmParty.Activate()
    End Sub

    Private Sub SupplierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupplierToolStripMenuItem.Click, btnSupplier.Click
        frmParty.MdiParent = Me
        frmParty.LoadWindow("Supplier", False, 0, False, Nothing)
        frmParty.Show()
        frmParty.Activate()
    End Sub

    Private Sub EditWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditWindowToolStripMenuItem.Click, btnAnalysis.Click
        ' btnAnalysis on the side panel opens this same default instance, so the menu item and the
        ' button show one shared window.
        frmEditWindow.MdiParent = Me
        frmEditWindow.Show()
        frmEditWindow.Activate()
    End Sub

    Private Sub SearchWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchWindowToolStripMenuItem.Click
        frmSearchWindow.MdiParent = Me
        frmSearchWindow.Show()
        frmSearchWindow.Activate()
    End Sub

    Private Sub StockReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockReportsToolStripMenuItem.Click, btnStockReport.Click
        frmStockReports.MdiParent = Me
        frmStockReports.Show()
        frmStockReports.Activate()
    End Sub

    Private Sub SalesRepToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesRepToolStripMenuItem.Click, btnSalesReport.Click
        frmSalesReport.MdiParent = Me
        frmSalesReport.Show()
        frmSalesReport.Activate()
    End Sub

    Private Sub PurchaseReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseReportsToolStripMenuItem.Click
        frmPurchaseReport.MdiParent = Me
        frmPurchaseReport.Show()
        frmPurchaseReport.Activate()
    End Sub

    Private Sub ApplicatonSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicatonSettingsToolStripMenuItem.Click
        frmApplicationSettings.MdiParent = Me
        frmApplicationSettings.Show()
        frmApplicationSettings.Activate()
    End Sub

    Private Sub CreateCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateCompanyToolStripMenuItem.Click
        frmCompany.MdiParent = Me
        frmCompany.Show()
        frmCompany.Activate()
    End Sub

    Private Sub TrialBalanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrialBalanceToolStripMenuItem.Click
        Dim frmFinance As New frmFinanceReport
        frmFinance.MdiParent = Me
        ' Each financial report is a new frmFinanceReport picked by its LoadWindow text. Trial
        ' Balance, Profit and Loss and Balance Sheet can therefore be open side by side.
        frmFinance.LoadWindow("TrialBalance")
        frmFinance.Show()
        frmFinance.Activate()
    End Sub

    Private Sub AccountsReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountsReportsToolStripMenuItem.Click, btnAccountReport.Click
        frmAccountsReports.MdiParent = Me
        frmAccountsReports.Show()
        frmAccountsReports.Activate()
    End Sub

    Private Sub UserGroupsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' User groups are gated by the user-group update permission. The user screens below use
        ' the same permission.
        If CheckPermission(frmPermissionEnum.frmUserGroup, FormPermissionEnum.UpdatePrmsn, True) = False Then
            ' Exiting before MdiParent is set means a refused user never causes the default
            ' instance to be created or shown.
            Exit Sub
        End If
        frmUserGroups.MdiParent = Me
        frmUserGroups.Show()
        frmUserGroups.Activate()
    End Sub

    Private Sub NewUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Has no Handles clause. It does the same as UserToolStripMenuItem_Click below.
        If CheckPermission(frmPermissionEnum.frmUserGroup, FormPermissionEnum.UpdatePrmsn, True) = False Then
            Exit Sub
        End If
        frmUser.MdiParent = Me
        frmUser.Show()
        frmUser.Activate()
    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Has no Handles clause. It does the same as ChangePasswordToolStripMenuItem1_Click below.
        frmChangePassword.MdiParent = Me
        frmChangePassword.Show()
        frmChangePassword.Activate()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' This handler backs up before Application.Exit because FormClosing skips its own backup
        ' for ApplicationExitCall.
        If GAutoBackup Then
            AutoBackup()
        End If
        ' Application.Exit raises FormClosing with ApplicationExitCall, which is why the backup
        ' has to happen before this line rather than in that handler.
        Application.Exit()
    End Sub

    Private Sub BackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        Try
            ' The command line is built by plain concatenation, so a DataSource containing spaces
            ' splits into extra arguments. Shell returns at once without waiting for bkrt.exe to
            ' finish; a missing exe is reported in the message box.
            Shell(Application.StartupPath & "\bkrt.exe " & DataSource & " TVRSETUP " & GCompanyCode & " Backup", vbNormalFocus)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try


    End Sub

    Private Sub RestoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' This uses the same command line as Backup, with "Restore" as the last argument.
            ' Shell returns at once, so the program keeps running while bkrt.exe works.
            Shell(Application.StartupPath & "\bkrt.exe " & DataSource & " TVRSETUP " & GCompanyCode & " Restore", vbNormalFocus)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub LogOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Logging off relaunches the whole process, which brings back the login form shown in
        ' Load.
        Application.Restart()
    End Sub

    Private Sub ToolStripMenuPettySales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PettySalesToolStripMenuItem.Click
        Dim frm1 As New frmSales
        frm1.MdiParent = Me
        ' PettySales uses the frmSales class in its own new window, picked only by the mode text.
        frm1.LoadWindow("PettySales", False, 0)
        frm1.Show()
        frm1.Activate()
    End Sub

    Private Sub QuotationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuotationToolStripMenuItem.Click

        Dim frm8 As New frmSales
        frm8.MdiParent = Me
        ' Quotation is another frmSales mode. Its menu item's visibility follows GQuotation in
        ' mnuMain_EnabledChanged.
        frm8.LoadWindow("Quotation", False, 0)
        frm8.Show()
        frm8.Activate()

    End Sub

    Private Sub CalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculatorToolStripMenuItem.Click, btnCalculator.Click
        Try
            ' The fixed path only works when Windows is installed in C:\WINDOWS. Otherwise Shell
            ' throws and the message is shown.
            Shell("C:\WINDOWS\system32\calc.exe", vbNormalFocus)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub AboutUsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutUsToolStripMenuItem.Click
        ' The About item and the Product Info item show the same frmAboutBox instance.
        frmAboutBox.MdiParent = Me
        frmAboutBox.Show()
        frmAboutBox.Activate()
    End Sub

    Private Sub UserGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserGroupToolStripMenuItem.Click
        ' This check is the same user-group permission used by the user screens.
        If CheckPermission(frmPermissionEnum.frmUserGroup, FormPermissionEnum.UpdatePrmsn, True) = False Then
            Exit Sub
        End If
        frmUserGroups.MdiParent = Me
        frmUserGroups.Show()
        frmUserGroups.Activate()
    End Sub

    Private Sub ChangePasswordToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordToolStripMenuItem1.Click
        frmChangePassword.MdiParent = Me
        frmChangePassword.Show()
        frmChangePassword.Activate()
    End Sub

    Private Sub UserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserToolStripMenuItem.Click
        ' Adding users is gated by the user-group permission, not a separate user permission.
        If CheckPermission(frmPermissionEnum.frmUserGroup, FormPermissionEnum.UpdatePrmsn, True) = False Then
            Exit Sub
        End If
        frmUser.MdiParent = Me
        frmUser.Show()
        frmUser.Activate()
    End Sub

    Private Sub LogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogToolStripMenuItem.Click
        ' This behaves the same as LogOffToolStripMenuItem_Click: the process restarts and login
        ' runs again from Load.
        Application.Restart()
    End Sub

    Private Sub SalesmanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesmanToolStripMenuItem.Click
        ' The Salesman item opens the employee form. The employee handler above has the same three
        ' steps.
        frmEmployee.MdiParent = Me
        frmEmployee.Show()
        frmEmployee.Activate()
    End Sub

    Private Sub DaybookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DaybookToolStripMenuItem.Click
        Dim frmAccountDisplay As New frmAccountsDisplay
        frmAccountDisplay.MdiParent = Me
        ' Each day book opens as a new frmAccountsDisplay, with "Daybook" as its LoadWindow mode.
        frmAccountDisplay.LoadWindow("Daybook")
        frmAccountDisplay.Show()
        frmAccountDisplay.Activate()
    End Sub

    Private Sub ProfitLossToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfitLossToolStripMenuItem.Click
        Dim frmFinance As New frmFinanceReport
        frmFinance.MdiParent = Me
        frmFinance.LoadWindow("ProfitLoss")
        frmFinance.Show()
        frmFinance.Activate()
    End Sub

    Private Sub BalanceSheetToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalanceSheetToolStripMenuItem.Click
        Dim frmFinance As New frmFinanceReport
        frmFinance.MdiParent = Me
        frmFinance.LoadWindow("BalanceSheet")
        frmFinance.Show()
        frmFinance.Activate()
    End Sub

    Private Sub ServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServiceToolStripMenuItem.Click
        frmService.MdiParent = Me
        frmService.Show()
        frmService.Activate()
    End Sub

    Private Sub JournalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JournalToolStripMenuItem.Click
        ' The check runs before the form is created, so a refused user never gets a window.
        If CheckPermission("Journal", FormPermissionEnum.UpdatePrmsn, True) = False Then
            Exit Sub
        End If
        Dim frm As New frmJournal
        frm.MdiParent = Me
        frm.LoadWindow("Journal", False, 0)
        frm.Show()
        frm.Activate()

    End Sub

    Private Sub EndOfYearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndOfYearToolStripMenuItem.Click
        frmEOY.MdiParent = Me
        frmEOY.Show()
        frmEOY.Activate()
    End Sub

    Private Sub OpeningStockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpeningStockToolStripMenuItem.Click
        ' OpeningStock is checked by its permission name text, the same way Journal is, before any
        ' window is created.
        If CheckPermission("OpeningStock", FormPermissionEnum.UpdatePrmsn, True) = False Then
            Exit Sub
        End If
        Dim frm As New frmStockJournal
        frm.MdiParent = Me
        frm.LoadWindow("OpeningStock", False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub BarcodeManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarcodeManagerToolStripMenuItem.Click
        ' The barcode manager is created new on each click but gets no LoadWindow call.
        Dim frm As New frmBarCodeManager
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()

    End Sub

    Private Sub WeighingMachineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeighingMachineToolStripMenuItem.Click
        frmWeighingMachine.MdiParent = Me
        frmWeighingMachine.Show()
        frmWeighingMachine.Activate()
    End Sub

    Private Sub ContraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContraToolStripMenuItem.Click
        Dim frm As New frmJournal
        frm.MdiParent = Me
        ' Contra reuses the frmJournal class, picked by the "Contra" mode text.
        frm.LoadWindow("Contra", False, 0)
        frm.Show()
        frm.Activate()

    End Sub

    Private Sub CreditNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditNoteToolStripMenuItem.Click
        Dim frm As New frmAccounts
        frm.MdiParent = Me
        ' Each credit or debit note is a new frmAccounts. This differs from Receipt and Payment,
        ' which share the default instance.
        frm.LoadWindow("CreditNote", False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub DebitNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebitNoteToolStripMenuItem.Click
        Dim frm As New frmAccounts
        frm.MdiParent = Me
        frm.LoadWindow("DebitNote", False, 0)
        frm.Show()
        frm.Activate()

    End Sub

    ''' <summary>
    ''' This runs on every Enabled change. The mdlMain feature flags must be loaded before the menu
    ''' is enabled, or the items take the old flag values.
    ''' </summary>
    Private Sub mnuMain_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMain.EnabledChanged
        ' Each item's visibility is copied straight from a mdlMain flag. The order of these
        ' assignments does not matter.
        Me.OpeningStockToolStripMenuItem.Visible = mdlMain.GOpeningStock
        Me.POSToolStripMenuItem.Visible = mdlMain.GPOS
        Me.DebitNoteToolStripMenuItem.Visible = mdlMain.GDebitCreditNote
        Me.CreditNoteToolStripMenuItem.Visible = mdlMain.GDebitCreditNote
        ' The separator follows the same flag as its two items, so no lone divider is left when
        ' both notes are hidden.
        Me.CreditDebitToolStripSep.Visible = mdlMain.GDebitCreditNote
        Me.SalesOrderToolStripMenuItem.Visible = mdlMain.GPurchaseSalesOrder
        Me.PurchaseOrderToolStripMenuItem.Visible = mdlMain.GPurchaseSalesOrder

        ' Delivery Note and Receipt Note share one flag and one separator, the same way the debit
        ' and credit notes do.
        Me.DeliveryNoteToolStripMenuItem.Visible = mdlMain.GDeliveryReceiptNote
        Me.ReceiptNoteToolStripMenuItem.Visible = mdlMain.GDeliveryReceiptNote
        Me.DeliveryReceiptToolStripSep.Visible = mdlMain.GDeliveryReceiptNote

        ' Journal and Contra appear and disappear together under one flag.
        Me.JournalToolStripMenuItem.Visible = mdlMain.GJournalContra
        Me.ContraToolStripMenuItem.Visible = mdlMain.GJournalContra

        Me.QuotationToolStripMenuItem.Visible = mdlMain.GQuotation
        Me.PhysicalStockRegisterToolStripMenuItem.Visible = mdlMain.GPhysicalStock
        Me.ProductionToolStripMenuItem.Visible = mdlMain.GProduction
        Me.SalesToolStripMenuItem.Visible = mdlMain.GSales
        Me.PettySalesToolStripMenuItem.Visible = mdlMain.GPettySales
        Me.PriceListToolStripMenuItem.Visible = mdlMain.GPriceList
        Me.ServiceToolStripMenuItem.Visible = mdlMain.GServiceReceipt
        Me.RecipeManagerToolStripMenuItem.Visible = mdlMain.GRecipeManager
        Me.PrinterCategoryToolStripMenuItem.Visible = mdlMain.GCategoryKOTPrint
        Me.KOTToolStripMenuItem.Visible = mdlMain.GKOT
        Me.ModifierToolStripMenuItem.Visible = mdlMain.GModifiers
        Me.StockTransferToolStripMenuItem.Visible = mdlMain.GStockTransfer
        ' The counter manager item is shown by permission rather than by a feature flag.
        Me.CounterManagerToolStripMenuItem.Visible = mdlMain.CheckPermission("CounterManager", 0, False)

        ' The barcode item follows the BarCode setting in mdlMain.
        Me.BarcodeManagerToolStripMenuItem.Visible = mdlMain.BarCode

    End Sub

    Private Sub SalesOrderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesOrderToolStripMenuItem.Click
        Dim frmF As New frmSales
        frmF.MdiParent = Me
        ' SalesOrder is a frmSales mode. Its item shares the GPurchaseSalesOrder flag with
        ' Purchase Order.
        frmF.LoadWindow("SalesOrder", False, 0)
        frmF.Show()
        frmF.Activate()

    End Sub

    Private Sub SubcategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubcategoryToolStripMenuItem.Click
        Dim frm As New frmSubcategory
        frm.MdiParent = Me
        frm.LoadWindow(False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub PriceListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriceListToolStripMenuItem.Click
        frmPriceList.MdiParent = Me
        frmPriceList.Show()
        frmPriceList.Activate()
    End Sub

    Private Sub TableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableToolStripMenuItem.Click, btnTable.Click
        Dim frm As New frmTable
        frm.MdiParent = Me
        frm.LoadWindow(False, 0, False, Nothing)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub CostCenterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CostCenterToolStripMenuItem.Click
        Dim frm As New frmCostCenter
        frm.MdiParent = Me
        frm.LoadWindow(False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub CounterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CounterToolStripMenuItem.Click
        Dim frm As New frmCounter
        frm.MdiParent = Me
        frm.LoadWindow(False, 0, False, Nothing)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub RecipeManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecipeManagerToolStripMenuItem.Click
        Dim frm As New frmPack
        frm.MdiParent = Me
        frm.LoadWindow(False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub ModifierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifierToolStripMenuItem.Click
        Dim frm As New frmModifier
        frm.MdiParent = Me
        frm.LoadWindow(False, 0, False, Nothing)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub FoodDeliveryServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FoodDeliveryServiceToolStripMenuItem.Click
        Dim frm As New frmFDS
        frm.MdiParent = Me
        frm.LoadWindow(False, 0, False, Nothing)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub MastersToolStripMenuItem_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MastersToolStripMenuItem.EnabledChanged
        ' These two items are set when the Masters menu's own Enabled changes, separately from the
        ' rest of the menu in mnuMain_EnabledChanged.
        Me.CounterToolStripMenuItem.Visible = mdlMain.GCounter
        Me.FoodDeliveryServiceToolStripMenuItem.Visible = mdlMain.GFoodDeliveryService
    End Sub

    Private Sub POSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POSToolStripMenuItem.Click, btnPOS.Click
        ' No MdiParent is set, so the POS form opens as a top-level window outside the main frame.
        ' Close All Forms does not reach it, because it is not in MdiChildren.
        Dim frm As New frmFullPOS
        frm.LoadWindow("POS", False, 0, False)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub KOTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KOTToolStripMenuItem.Click
        Dim frm As New frmKOT
        frm.MdiParent = Me
        ' KOT opens a new frmKOT each time. Its item is shown or hidden by GKOT.
        frm.LoadWindow("KOT", False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub PurchaseOrderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseOrderToolStripMenuItem.Click
        Dim frm As New frmPurchase
        frm.MdiParent = Me
        frm.LoadWindow("PurchaseOrder", False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub DeliveryNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeliveryNoteToolStripMenuItem.Click
        Dim frm As New frmSales
        frm.MdiParent = Me
        frm.LoadWindow("DeliveryNote", False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub ReceiptNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceiptNoteToolStripMenuItem.Click
        Dim frm As New frmPurchase
        frm.MdiParent = Me
        frm.LoadWindow("ReceiptNote", False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub PhysicalStockRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PhysicalStockRegisterToolStripMenuItem.Click
        Dim frm As New frmStockJournal
        frm.MdiParent = Me
        ' PhysicalStock is another frmStockJournal mode. Its item follows GPhysicalStock.
        frm.LoadWindow("PhysicalStock", False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub ProductionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductionToolStripMenuItem.Click
        Dim frm As New frmProduction
        frm.MdiParent = Me
        frm.LoadWindow("Production", False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub StockTransferToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockTransferToolStripMenuItem.Click
        Dim frm As New frmStockTransfer
        frm.MdiParent = Me
        frm.LoadWindow(False, 0)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub OrderReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderReportsToolStripMenuItem.Click
        frmOrderReport.MdiParent = Me
        frmOrderReport.Show()
        frmOrderReport.Activate()
    End Sub

    Private Sub ReturnReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnReportsToolStripMenuItem.Click
        frmReturnReport.MdiParent = Me
        frmReturnReport.Show()
        frmReturnReport.Activate()
    End Sub

    Private Sub VoucherReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoucherReportsToolStripMenuItem.Click
        frmVoucherReport.MdiParent = Me
        frmVoucherReport.Show()
        frmVoucherReport.Activate()
    End Sub

    Private Sub VATReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VATReportsToolStripMenuItem.Click
        frmVATReport.MdiParent = Me
        frmVATReport.Show()
        frmVATReport.Activate()
    End Sub

    Private Sub StockHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockHistoryToolStripMenuItem.Click
        frmStockHistory.MdiParent = Me
        frmStockHistory.Show()
        frmStockHistory.Activate()
    End Sub

    Private Sub LogWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogWindowToolStripMenuItem.Click
        frmLogWindow.MdiParent = Me
        frmLogWindow.Show()
        frmLogWindow.Activate()
    End Sub

    Private Sub ItemSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemSearchToolStripMenuItem.Click
        frmItemSearch.MdiParent = Me
        frmItemSearch.Show()
        frmItemSearch.Activate()
    End Sub

    Private Sub CustomerSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomerSearchToolStripMenuItem.Click
        frmPartySearch.MdiParent = Me
        ' LoadWindow runs on the shared default instance, so choosing Supplier search afterwards
        ' switches the same window to suppliers.
        frmPartySearch.LoadWindow("Customer")
        frmPartySearch.Show()
        frmPartySearch.Activate()
    End Sub

    Private Sub SupplierSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupplierSearchToolStripMenuItem.Click
        frmPartySearch.MdiParent = Me
        frmPartySearch.LoadWindow("Supplier")
        frmPartySearch.Show()
        frmPartySearch.Activate()
    End Sub

    Private Sub BatchCodeSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BatchCodeSearchToolStripMenuItem.Click
        frmBatchSearch.MdiParent = Me
        frmBatchSearch.Show()
        frmBatchSearch.Activate()
    End Sub

    Private Sub MigrationReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MigrationReportToolStripMenuItem.Click, btnKOTManager.Click
        ' The side button btnKOTManager and this menu item both open the shared frmOrderList
        ' window.
        frmOrderList.MdiParent = Me
        frmOrderList.Show()
        frmOrderList.Activate()
    End Sub

    Private Sub PrinterCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrinterCategoryToolStripMenuItem.Click
        frmKOTPrint.MdiParent = Me
        frmKOTPrint.Show()
        frmKOTPrint.Activate()
    End Sub

    Private Sub CloseAllFormsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllFormsToolStripMenuItem.Click, btnCloseAll.Click
        ' The hidden login form is an MDI child too; closing it would end the program.
        For Each frm As Form In Me.MdiChildren
            ' MdiChildren returns an array taken when the loop starts, so closing forms inside the
            ' loop does not upset the iteration.
            If frm IsNot frmLogin Then frm.Close()
        Next
    End Sub

    Private Sub DataMigrationMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataMigrationMenuItem.Click
        ' Brings every company database up to this build, as login does for the open one.
        Dim dt As DataTable = New clsdbConnect("TVRSETUP").GetDataTable("SELECT [CompanyCode] FROM [tblCompany]")
        ' ShowProgress gets the company count as its total, and Progress gets a 1-based count.
        ' With three companies, Progress receives 1, 2 and 3.
        frmProgressEvent.ShowProgress(dt.Rows.Count, "Data Migration")
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Each database name is "TVR" followed by the company code. Code 001 gives TVR001.
            UpdateDB(False, "TVR" & dt.Rows(i)("CompanyCode").ToString, False)
            frmProgressEvent.Progress("TVR" & dt.Rows(i)("CompanyCode").ToString, i + 1)
        Next
        ' A new data class points the shared connection back at the open company.
        Dim db As New clsdbConnect("")
        ' The message appears only after every company in the list has been processed.
        MsgBox("Data Migration Completed", MsgBoxStyle.Information)
    End Sub

    Private Sub QueryAnalyserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueryAnalyserToolStripMenuItem.Click
        ' InputBox returns an empty string both on Cancel and on an empty entry, so either case
        ' stops here before a window is made.
        Dim Query As String = InputBox("Query", "Query Analyser")
        If Query = "" Then Exit Sub
        Dim frm As New frmReports
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
        ' The form is shown before it receives the query, the reverse of the voucher windows,
        ' which load before Show.
        frm.LoadWindow(Query, "Query Analyser")
    End Sub

    Private Sub PrintManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintManagerToolStripMenuItem.Click
        Try
            ' The "control printers" command opens the Windows printers folder through the Control
            ' Panel. Errors starting it are shown as information.
            Shell("control printers", vbNormalFocus)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub CounterManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CounterManagerToolStripMenuItem.Click
        Dim frm As New frmCounterManager
        frm.MdiParent = Me
        ' Counter Manager opens a new window each time. The menu item itself is shown by
        ' permission in mnuMain_EnabledChanged.
        frm.LoadWindow(False, 0, False, Nothing)
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub LiveAppToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiveAppToolStripMenuItem.Click
        frmWebAPI.MdiParent = Me
        frmWebAPI.Show()
        frmWebAPI.Activate()
    End Sub

    Private Sub MessageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageToolStripMenuItem.Click
        frmMsg.MdiParent = Me
        frmMsg.Show()
        frmMsg.Activate()
    End Sub

    Private Sub AnyDeskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnyDeskToolStripMenuItem.Click
        Try
            ' The remote-support program is started from the program folder. A missing file is
            ' reported in the message box.
            Shell(Application.StartupPath & "\AnyDesk.exe", vbNormalFocus)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub ProductInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductInfoToolStripMenuItem.Click
        frmAboutBox.MdiParent = Me
        frmAboutBox.Show()
        frmAboutBox.Activate()
    End Sub

    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterToolStripMenuItem.Click
        frmRegister.MdiParent = Me
        frmRegister.Show()
        frmRegister.Activate()
    End Sub

    Private Sub ToolStripStatusUrl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusUrl.Click
        Try
            ' Process.Start opens the status text with its associated program, so the text set
            ' from the STATUS line of Brand.txt decides what opens.
            Process.Start(ToolStripStatusUrl.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnItemMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemMenu.Click
        frmItemMenu.MdiParent = Me
        frmItemMenu.Show()
        frmItemMenu.Activate()
    End Sub

    Private Sub btnKeyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyboard.Click
        Try
            ' A full path is used here, like the calculator item. Process.Start throws if the file
            ' is missing, and the catch shows it.
            System.Diagnostics.Process.Start("C:\Windows\System32\osk.exe")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        ' Each click flips the panel. The text and the saved value below follow the new state.
        plMenu.Visible = Not plMenu.Visible
        If plMenu.Visible = True Then
            btnMenu.Text = "Menu >>"
        Else
            btnMenu.Text = "Menu <<"
        End If
        ' The Boolean is stored under MainWindow, SideMenu. frmMain_Load reads it back as text and
        ' turns it into Boolean, so the panel keeps its state across runs.
        SetRegValue("MainWindow", "SideMenu", plMenu.Visible)
    End Sub

    ''' <summary>
    ''' Login enables the panel after the settings are read; the first side button follows the
    ''' Sales voucher switch as the settings window sets it.
    ''' </summary>
    Private Sub plMenu_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles plMenu.EnabledChanged
        ' Exactly one of the two buttons is shown: Sales when GSales is True, POS otherwise.
        btnSales.Visible = GSales
        btnPOS.Visible = Not GSales
    End Sub

    ''' <summary>
    ''' Started at login: the first tick loads the item and ledger lists the voucher windows read.
    ''' </summary>
    Private Sub tmMain_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmMain.Tick
        ' Tick grows by one on every timer event, whether or not a load starts.
        Tick = Tick + 1
        ' IL becomes True only in bwItem_RunWorkerCompleted. Ticks during the load skip the start
        ' because IsBusy is True, and later ticks skip it because IL is True. That completion also
        ' fires after an exception in DoWork, so the load is not retried then either.
        If IL = False And bwItem.IsBusy = False Then bwItem.RunWorkerAsync()
    End Sub

    Private Sub bwItem_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwItem.DoWork
        ' Only active items are loaded, ordered by name. The filter compares Active with the text
        ' 'True'.
        Dim dt As DataTable = SQL.GetDataTable("SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [Active]='True' ORDER BY [ItemName]")
        Dim acs As New AutoCompleteStringCollection
        For Each dr As DataRow In dt.Rows
            ' The autocomplete list holds item names only. Codes and IDs stay in dtIM.
            acs.Add(dr("ItemName").ToString)
        Next
        ' dtIM and acsItem are replaced only after the list is complete. Code on the UI thread
        ' sees either the old values or the full new ones, never a half-filled collection.
        dtIM = dt
        acsItem = acs
        ' The ledger list is loaded by the same worker after the items, so it is ready by the time
        ' IL is set.
        dtLedger = SQL.GetDataTable("SELECT [LedgerID],[LedgerName],[AliasName],[AccountGroupID],[AccountGroup] FROM [tblLedger]")
    End Sub

    Private Sub bwItem_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwItem.RunWorkerCompleted
        ' RunWorkerCompleted runs on the UI thread, so IL is set there after DoWork has returned.
        IL = True
    End Sub

    Private Sub bwReg_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwReg.DoWork
        ' The status travels through e.Result to bwReg_RunWorkerCompleted, which alone decides
        ' whether the trial label returns.
        e.Result = SQLReg.GetRegStatus()
    End Sub

    ''' <summary>
    ''' 2 is a key the licence server has made inactive; 0 (no answer or no row) changes nothing.
    ''' </summary>
    Private Sub bwReg_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwReg.RunWorkerCompleted
        ' Any result other than 2 leaves IsRegistered and the trial label as Load set them.
        If e.Result = 2 Then
            IsRegistered = False
            lblTrial.Visible = True
        End If
    End Sub

End Class
