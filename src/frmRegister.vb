Imports Trader.Msg
Imports Key
Imports System.Data.SqlClient
Imports Trader.mdlMain
Imports System.Management

''' <summary>
''' Registers and activates a product licence for this installation. On load it fills the form's
''' fields with disk, processor and memory details from WMI and My.Computer, and the user enters
''' customer details plus a product key, serial key and activation code. Activation checks the three
''' codes with Key.Register.Activate, marks the local TVRSETUP register as activated, sets the
''' global registration flags and writes a License.txt summary. Online registration validates the
''' form and looks the combined key up through SQLReg. It then inserts a customer row with the
''' hardware details, flags the key as registered, and may generate an activation code and run the
''' same activation routine.
''' </summary>
Public Class frmRegister
    Dim ProcessorName As String = ""
    Dim ProcessorId As String = ""
    Dim DriveModel As String = ""
    Dim DriveSerialNumber As String = ""
    ''' <summary>
    ''' Total physical memory in GiB, set by GetMemoryInfo; it stays 0 if that call fails.
    ''' </summary>
    Dim MemorySize As Double = 0
    ''' <summary>
    ''' Copies of the key and customer name taken before the background notification starts, so
    ''' bw_DoWork does not depend on text boxes that Reset clears right after RunWorkerAsync.
    ''' </summary>
    Dim LicenseKey As String
    Dim CustomerName As String
    Private Sub frmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' In client mode both buttons are disabled, so this form can only show details; otherwise
        ' the authentication code is derived from whatever serial key text is present at load.
        If ServerModel.ToUpper = "CLIENT" Then
            btnActivate.Enabled = False
            btnOnlineRegister.Enabled = False
        Else
            txtAuthentication.Text = Register.GetAuthenticationCode(txtSKey.Text)
        End If
        ' Reset runs before the company details are filled in below; in the other order it would
        ' clear them straight away.
        Reset()
        GetHardDiskInfo()
        GetProcessorInfo()
        GetMemoryInfo()

        ' For any company code other than DEMO, the customer name and address are prefilled from
        ' the global company settings.
        If GCompanyCode <> "DEMO" Then
            txtCustomerName.Text = GCompanyName
            txtAddress.Text = GCompanyAddress
        End If

    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. it's becomes
    ''' it''s; every user value in this form's SQL strings goes through it.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click


        ' Checks run in order and only the first failure is reported; the product key must contain
        ' TALDEVO, UVR or DVR somewhere in its text.
        If txtSKey.Text = "" Then
            MsgBox("Please Enter the Serial Code")

        ElseIf txtPKey.Text = "" Then
            MsgBox("Please Enter the Product Key")

        ElseIf (txtPKey.Text.Contains("TALDEVO") = False And txtPKey.Text.Contains("UVR") = False And txtPKey.Text.Contains("DVR") = False) Then
            MsgBox("Please Enter Valid Product Key")

        ElseIf txtActivation.Text = "" Then
            MsgBox("Please Enter the Activation Code")

        Else

            KeyActivate()
        End If

    End Sub

    Sub KeyActivate()
        ' Only a successful Key.Register.Activate check changes stored state; on failure nothing
        ' is written.
        If Key.Register.Activate(txtPKey.Text, txtSKey.Text, txtActivation.Text) Then
            ' The last character of the product key selects the mode: for a key ending in M, SM is
            ' "M", which sets MultiUser and writes "User : Multi"; S writes "User : Single"; any
            ' other letter writes no user line.
            Dim SM As String = txtPKey.Text.Substring(txtPKey.Text.Length - 1, 1)
            'REGISTERED
            Dim _db As New clsdbConnect("TVRSETUP")
            ' The UPDATE has no WHERE clause, so it applies to every row of tblRegister in the
            ' TVRSETUP database.
            _db.Execute1("UPDATE [tblRegister] SET [SKey] = '" & SqlText(txtSKey.Text) & "',[PKey] = '" & SqlText(txtPKey.Text) & "',[AC]='" & SqlText(txtActivation.Text) & "',[SM] = '" & SqlText(SM) & "',[RegDate] = '" & CDate(Date.Now) & "',[IsReg] ='True'", True)
            IsRegistered = True
            If SM = "M" Then MultiUser = True
            frmMain.lblTrial.Visible = False
            MessageBox.Show("Activation Success")

            ' Opening the StreamWriter with only a path overwrites any existing License.txt; the
            ' key is written as product key, dash, serial key.
            Dim oWriter As New System.IO.StreamWriter(Application.StartupPath & "\Resources\License.txt")
            oWriter.WriteLine("REGISTRATION DETAILS")
            oWriter.WriteLine("=========================================================")
            oWriter.WriteLine("")
            oWriter.WriteLine("Serial Key : " & txtPKey.Text & "-" & txtSKey.Text)
            oWriter.WriteLine("Authentication Code : " & txtAuthentication.Text)
            oWriter.WriteLine("Activation Code : " & txtActivation.Text)

            If SM = "S" Then oWriter.WriteLine("User : Single")
            If SM = "M" Then oWriter.WriteLine("User : Multi")
            oWriter.Close()

        Else
            MessageBox.Show("Activation Failed")
        End If
    End Sub

    Private Sub frmRegister_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub frmRegister_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Centres this form over frmMain using both forms' sizes, shifted left and up by fixed
        ' offsets.
        Me.Left = CInt((frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7)
        Me.Top = CInt((frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 42)
    End Sub

    Private Sub btnOnlineRegister_Click(sender As Object, e As EventArgs) Handles btnOnlineRegister.Click


        ' Checks run in order and each failure exits before any server call: network, required
        ' customer fields, both selections, both keys, then the product key substrings.
        If My.Computer.Network.IsAvailable = False Then
            MsgBox("Network is not available")
            Exit Sub
        End If

        If txtCustomerName.Text.Trim = "" Then
            MsgBox("You should enter Cutomer Name")
            txtCustomerName.Focus()
            Exit Sub
        End If
        If txtAddress.Text.Trim = "" Then
            MsgBox("You should enter Address")
            txtAddress.Focus()
            Exit Sub
        End If
        If txtMobileNo.Text.Trim = "" Then
            MsgBox("You should enter Mobile No")
            txtMobileNo.Focus()
            Exit Sub
        End If
        If cboBusiness.Text = "-- Select --" Then
            MsgBox("You should Choose Business")
            cboBusiness.Focus()
            Exit Sub
        End If

        If cboCountry.Text = "-- Select --" Then
            MsgBox("You should Choose Country")
            cboCountry.Focus()
            Exit Sub
        End If


        If txtPKey.Text.Trim = "" Then
            MsgBox("You should enter Product Key")
            Exit Sub
        End If
        If txtSKey.Text.Trim = "" Then
            MsgBox("You should enter Serial Key")
            Exit Sub
        End If

        If (txtPKey.Text.Contains("TALDEVO") = False And txtPKey.Text.Contains("UVR") = False And txtPKey.Text.Contains("DVR") = False) Then
            MsgBox("Please Enter Valid Product Key")
            Exit Sub
        End If

        ' PadRight followed by Substring makes each value exactly the column width, e.g. a
        ' 60-character processor name keeps its first 50 characters; the padding is trimmed off
        ' again when the values go into the INSERT, so the net effect is truncation.
        Dim DriveModel As String = Me.DriveModel
        DriveModel = DriveModel.PadRight(50)
        DriveModel = DriveModel.Substring(0, 50)

        Dim ProcessorName As String = Me.ProcessorName
        ProcessorName = ProcessorName.PadRight(50)
        ProcessorName = ProcessorName.Substring(0, 50)

        Dim DriveSerialNumber As String = Me.DriveSerialNumber
        DriveSerialNumber = DriveSerialNumber.PadRight(30)
        DriveSerialNumber = DriveSerialNumber.Substring(0, 30)

        Dim ProcessorId As String = Me.ProcessorId
        ProcessorId = ProcessorId.PadRight(30)
        ProcessorId = ProcessorId.Substring(0, 30)

        Dim ComputerName As String = My.Computer.Name
        ComputerName = ComputerName.PadRight(50)
        ComputerName = ComputerName.Substring(0, 50)

        Dim OSName As String = My.Computer.Info.OSFullName
        OSName = OSName.PadRight(50)
        OSName = OSName.Substring(0, 50)

        Dim KeyNo As String = txtPKey.Text & "-" & txtSKey.Text

        ' Stored in fields for bw_DoWork, which runs after Reset has cleared the customer text
        ' box.
        LicenseKey = KeyNo
        CustomerName = txtCustomerName.Text
        Dim AutoCode As Boolean
        Try
            Cursor = Cursors.WaitCursor

            If SQLReg.ServerTest = False Then
                MsgBox("Server is not responding at this moment;try again")
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' Only active keys are matched; if several rows match, the loop leaves the last row's
            ' Dealer and Reg values.
            Dim _dtKey As DataTable = SQLReg.GetDataTable("SELECT [KeyID],[Dealer],[Product],[Reg] FROM [tblKey] WHERE [SerialKey]='" & SqlText(KeyNo) & "' AND [Active]='True'")
            Dim KeyExists As Boolean
            Dim ExistsReg As Boolean
            Dim Dealer As String = "ADMIN"
            Dim drw As DataRow
            For Each drw In _dtKey.Rows
                Dealer = drw("Dealer").ToString
                ExistsReg = CBool(drw("Reg").ToString)
                KeyExists = True
            Next

            If KeyExists = True Then
                If ExistsReg = True Then
                    MsgBox("This Key is already registered")
                Else
                    ' The INSERT and the UPDATE that sets Reg on tblKey are sent as one batch, so
                    ' the key is flagged only through this same call.
                    Dim sqlRegister As String = "INSERT INTO [tblRegister]([CustomerName],[ContactName],[Address],[MobileNo],[MailID],[Product],[SerialKey],[Dealer],[AuthCode],[AC],[Active],[Date],[ComputerName],[OS],[RAM],[Business],[Country],[DriveModel],[DriveSerialNumber],[ProcessorName],[ProcessorId],[Online])" & _
                                         " VALUES " & _
                                         " ('" & SqlText(Trim(txtCustomerName.Text)) & "','" & SqlText(Trim(txtContactName.Text)) & "','" & SqlText(Trim(txtAddress.Text)) & "','" & SqlText(Trim(txtMobileNo.Text)) & "','" & SqlText(Trim(txtMailID.Text)) & "','RESTAURANT VAT','" & SqlText(KeyNo) & "','" & SqlText(Dealer) & "','" & SqlText(Trim(txtAuthentication.Text)) & "','" & SqlText(Trim(txtActivation.Text)) & "','" & True & "','" & Now & "','" & SqlText(Trim(ComputerName)) & "','" & SqlText(Trim(OSName)) & "','" & Math.Round(Me.MemorySize, 0).ToString & "','" & SqlText(cboBusiness.Text) & "','" & SqlText(cboCountry.Text) & "','" & SqlText(Trim(DriveModel)) & "','" & SqlText(Trim(DriveSerialNumber)) & "','" & SqlText(Trim(ProcessorName)) & "','" & SqlText(Trim(ProcessorId)) & "','" & True & "') " & _
                                         "UPDATE [tblKey] SET [Reg] = 'True' WHERE [SerialKey] ='" & SqlText(KeyNo) & "'"
                    Dim lintError As Integer = SQLReg.Execute(sqlRegister, True)
                    ' AutoCode becomes True only when Execute returns 0; the activation-code
                    ' branch below runs only for a nonzero return.
                    If lintError = 0 Then
                        AutoCode = True
                    End If
                    If AutoCode = False Then
                        ' Generates an activation code from both keys and the authentication code,
                        ' shows it in the text box, and stores it on the new tblRegister row; a
                        ' failure of that update is ignored.
                        txtActivation.Text = Key.Register.GetActivationCode(txtPKey.Text, txtSKey.Text, txtAuthentication.Text, "ACTIVATION_SECRET_PLACEHOLDER")
                        Try
                            sqlRegister = "UPDATE [tblRegister] SET [AC] = '" & SqlText(txtActivation.Text) & "' WHERE [SerialKey] ='" & SqlText(KeyNo) & "'"
                            SQLReg.Execute(sqlRegister, True)
                        Catch ex As Exception

                        End Try
                        ' The DoWork handler runs on a background thread and uses the LicenseKey
                        ' and CustomerName fields. Reset leaves the key boxes alone, so
                        ' KeyActivate still sees the product, serial and activation codes before
                        ' they are cleared.
                        bw.RunWorkerAsync()
                        Reset()
                        KeyActivate()
                        Application.DoEvents()
                        txtPKey.Text = ""
                        txtSKey.Text = ""
                        txtActivation.Text = ""
                    End If
                End If

            Else
                MsgBox("This Key is not issued!!")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Reached after every path inside the Try, including the exception message, so the wait
        ' cursor is always restored; the server-test exit restores it itself.
        Cursor = Cursors.Default


    End Sub

    Sub Reset()
        txtCustomerName.Text = ""
        txtContactName.Text = ""
        txtMobileNo.Text = ""
        txtAddress.Text = ""
        txtMailID.Text = ""
        ' Both combo boxes go back to their first item, which the online check treats as no choice
        ' when its text is -- Select --.
        cboBusiness.SelectedIndex = 0
        cboCountry.SelectedIndex = 0
    End Sub

    Private Sub toolStripPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripPaste.Click
        Try
            If Clipboard.ContainsText = True Then
                Dim strClipboard As String = Clipboard.GetText
                ' Pasting fills the key boxes only for 10-character text containing a known
                ' product prefix, e.g. UVR-123456 gives UVR and 123456. Text without a dash makes
                ' arrKey(1) throw, which the empty Catch ignores.
                If strClipboard.Length = 10 Then
                    If strClipboard.Contains("TALDEVO") = True OrElse strClipboard.Contains("UVR") = True OrElse strClipboard.Contains("DVR") = True Then
                        Dim arrKey() As String = strClipboard.Split("-"c)
                        txtPKey.Text = arrKey(0)
                        txtSKey.Text = arrKey(1)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub bw_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        ' Spaces in the customer name are replaced with plus signs before it is passed to
        ' SendWhatsApp.
        SendWhatsApp("910000000000", "This+key(" & LicenseKey & ")+has+been+Registered+for+" & Replace(CustomerName, " ", "+"))
    End Sub

    Private Sub GetHardDiskInfo()
        Try
        Dim mc As ManagementClass = New ManagementClass("Win32_DiskDrive")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        Dim mo As ManagementObject
        For Each mo In moc
            Try
                ' Only non-USB drives are used, and each one overwrites the previous values, so
                ' the last fixed drive listed wins. A drive whose property is Nothing throws on
                ' ToString, and that drive is skipped.
                If mo("InterfaceType").ToString <> "USB" Then
                    DriveSerialNumber = mo("SerialNumber").ToString
                    DriveModel = mo("Model").ToString
                End If
            Catch
            End Try
        Next
        Catch
        End Try
    End Sub

    Private Sub GetProcessorInfo()
        Dim cpuInfo As String = String.Empty
        Try
        Dim mc As ManagementClass = New ManagementClass("Win32_Processor")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        ' With more than one processor object, the last one's name and ID are kept.
        For Each mo As ManagementObject In moc
            Try
                ProcessorName = mo("Name").ToString
                ProcessorId = mo("ProcessorId").ToString
            Catch
            End Try
        Next
        Catch
        End Try
    End Sub

    Private Sub GetMemoryInfo()
        Try
            ' Bytes divided by 1024 three times gives GiB, e.g. 8589934592 bytes gives 8.0.
            ' Math.Round in the INSERT then uses banker's rounding, so 7.5 stores 8 and 6.5 stores
            ' 6.
            Dim TotalRAM1 As Double = My.Computer.Info.TotalPhysicalMemory
            TotalRAM1 = TotalRAM1 / 1024
            TotalRAM1 = TotalRAM1 / 1024
            TotalRAM1 = TotalRAM1 / 1024
            MemorySize = TotalRAM1
        Catch
        End Try
    End Sub
End Class
