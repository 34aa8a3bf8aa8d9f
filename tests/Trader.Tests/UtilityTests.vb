Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The tests drive the program's own windows the way a user does, by setting control values and
''' clicking buttons, and then check the effect in the database, in files or in the message texts
''' that TestApp collects. Each test starts with TestApp.Login, which also clears those message
''' texts, so an assert on TestApp.Messages sees only what the test itself caused.
''' </summary>
Public Class UtilityTests
    ''' <summary>
    ''' Builds a code unique to the millisecond of the day, so tests can tell their own rows apart
    ''' from the rows already in the demo data; at 14:05:09.123 it gives "X140509123".
    ''' </summary>
    Private Shared Function Stamp() As String
        Return "X" & Now.ToString("HHmmssfff")
    End Function

    ''' <summary>
    ''' Gives a fresh connection object on each call, built the same way TestApp.Scalar builds its
    ''' own.
    ''' </summary>
    Private Shared Function Db() As clsdbConnect
        Return New clsdbConnect("")
    End Function

    ' A cash sale of one line, saved through frmSales; returns its InvId.
    Private Shared Function Sale(ByVal Item As Integer, ByVal Qty As Double) As Integer
        ' LoadWindow("Sales") must run before Show so that the form is set up as a sales voucher.
        Dim f As New frmSales
        f.LoadWindow("Sales")
        f.Show()
        ' Focusing the item-code cell of row 1 makes row 1 the row that ItemLoad fills.
        f.grd.Cell(1, frmSales.ICo).SetFocus()
        f.ItemLoad(Item)
        ' Calculation(1) recomputes row 1 after the quantity is typed in, so the saved line
        ' carries its amounts.
        f.grd.Cell(1, frmSales.Qty).Text = Qty
        f.Calculation(1)
        Dim Id As Integer = Db.GetMaxID("InvId", "tblSales")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Return Id
    End Function

    ' The Analysis window on a tree node, with the grid row of record Id made active.
    Private Shared Function Analysis(ByVal Group As String, ByVal Node As String, Optional ByVal Id As Integer = 0) As frmEditWindow
        ' Selecting a tree node loads that node's list into grd, whose row 0 is the header.
        Dim w As New frmEditWindow
        w.Show()
        w.trvMain.SelectedNode = w.trvMain.Nodes(Group).Nodes(Node)
        If Id > 0 Then
            ' The loop focuses the row whose first column holds Id. The assert then proves a row
            ' was found; if none was, the active row is another one and the assert fails.
            For r As Integer = 1 To w.grd.Rows - 1
                If w.grd.Cell(r, 1).Text = CStr(Id) Then w.grd.Cell(r, 1).SetFocus()
            Next
            Assert.Equal(CStr(Id), w.grd.Cell(w.grd.ActiveCell.Row, 1).Text)
        End If
        Return w
    End Function

    ' Runs Work and puts the files back as they were.
    Private Shared Sub KeepFiles(ByVal Files() As String, ByVal Work As Action)
        ' Old lines up with Files by index and holds Nothing for a file that did not exist, so the
        ' Finally block deletes that file again rather than writing it.
        Dim Old = Files.Select(Function(p) If(File.Exists(p), File.ReadAllBytes(p), Nothing)).ToArray
        Try
            Work()
        Finally
            For i As Integer = 0 To Files.Length - 1
                If Old(i) Is Nothing Then File.Delete(Files(i)) Else File.WriteAllBytes(Files(i), Old(i))
            Next
        End Try
    End Sub

    Private Shared Function CompanyFile(ByVal Name As String) As String
        ' The company code is set by the login, so this path is only right after TestApp.Login.
        Return Path.Combine(Application.StartupPath, "Resources", mdlMain.GCompanyCode, Name)
    End Function

    Private Shared Sub Pick(ByVal c As ComboBox, ByVal Text As String)
        ' A text that is not among the items gives index -1, which leaves the box with nothing
        ' selected.
        c.SelectedIndex = c.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString = Text)
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Walks depth-first, yielding each control before its children, so controls nested in
        ' panels of a dialog are found too.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' A new batch of COFFEE made on the manager's New tab.
    Friend Shared Function NewBatch(ByVal f As frmBarCodeManager, ByVal Code As String) As Integer
        ' The New tab must be active before its fields are filled, since the save reads the fields
        ' of that tab.
        f.tabMain.SelectedTab = f.tabNew
        Pick(f.cboItemCode, "COFFEE")
        f.txtNewBatchCode.Text = Code
        f.txtPRate.Text = "2.5"
        f.txtSRate.Text = "6"
        f.txtMRP.Text = "7"
        f.btnSave.PerformClick()
        ' The batch is found again by its unique code, because the save reports no id.
        Return CInt(TestApp.Scalar("SELECT [BatchId] FROM [tblBatch] WHERE [BatchCode]='" & Code & "'"))
    End Function

    ' A batch is created, renamed, re-rated and deleted on the manager's tabs.
    <Fact>
    Public Sub BatchIsCreatedChangedAndDeleted()
        TestApp.Login()
        Dim Code As String = Stamp()
        Dim f As New frmBarCodeManager
        f.Show()
        Dim Id As Integer = NewBatch(f, Code)
        ' The batch the New tab creates is stored with type MNF and the sale rate typed in above.
        Assert.Equal("MNF", TestApp.Scalar("SELECT [BatchType] FROM [tblBatch] WHERE [BatchId]=" & Id))
        Assert.Equal(6.0, CDbl(TestApp.Scalar("SELECT [SRate] FROM [tblBatch] WHERE [BatchId]=" & Id)))
        f.tabMain.SelectedTab = f.tabUpdate
        Pick(f.cboItemCode1, "COFFEE")
        ' After picking the item, the batch list offers this item's batches, so the new code can
        ' be picked.
        Pick(f.cboBatchCode1, Code)
        f.txtNewBatchCode1.Text = Code & "B"
        f.btnChange.PerformClick()
        ' After the rename the batch is picked again under its new code, so that the rate update
        ' is made on the renamed row.
        Pick(f.cboBatchCode1, Code & "B")
        f.txtSRate1.Text = "9"
        f.btnUpdate.PerformClick()
        Assert.Equal(Code & "B", TestApp.Scalar("SELECT [BatchCode] FROM [tblBatch] WHERE [BatchId]=" & Id))
        Assert.Equal(9.0, CDbl(TestApp.Scalar("SELECT [SRate] FROM [tblBatch] WHERE [BatchId]=" & Id)))
        f.tabMain.SelectedTab = f.tabDelete
        Pick(f.cboItemCode2, "COFFEE")
        ' SubItems(1) holds the batch code; First throws if the renamed batch is not listed, which
        ' fails the test.
        f.lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = Code & "B").Checked = True
        f.btnDelete.PerformClick()
        f.Close()
        Assert.Equal(0, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblBatch] WHERE [BatchId]=" & Id)))
        ' The delete is checked both in tblBatch and by the message the form shows.
        Assert.Contains("Batch Successfully Deleted", TestApp.Messages)
    End Sub

    ' A batch that has stock is not deleted.
    <Fact>
    Public Sub BatchInStockIsNotDeleted()
        TestApp.Login()
        Dim Code As String = Stamp()
        Dim f As New frmBarCodeManager
        f.Show()
        Dim Id As Integer = NewBatch(f, Code)
        ' His becomes the id of the stock history row that is inserted next.
        Dim His As Integer = Db.GetMaxID("StockHisId", "tblStockHistory")
        Db.ExecuteQuery("INSERT INTO [tblStockHistory] ([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchCode],[QtyIN],[QtyOut],[FreeQtyIn],[FreeQtyOut]) VALUES (" & His & ",'Opening','" & Today & "',0,2," & Id & ",'" & Code & "',1,0,0,0)")
        Try
            f.tabMain.SelectedTab = f.tabDelete
            Pick(f.cboItemCode2, "COFFEE")
            f.lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = Code).Checked = True
            f.btnDelete.PerformClick()
            f.Close()
            Assert.Contains("This Batch '" & Code & "' in stock; so it does not delete", TestApp.Messages)
            Assert.Equal(1, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblBatch] WHERE [BatchId]=" & Id)))
        Finally
            Db.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [StockHisId]=" & His)
            Db.ExecuteQuery("DELETE FROM [tblBatch] WHERE [BatchId]=" & Id)
        End Try
    End Sub

    ' The label template is filled with the item, batch code, price and count and sent raw
    ' to the label printer (the LINE queue hands it to the raw printer, which writes it to TRADER_LINE_PRN).
    <Fact>
    Public Sub LabelGoesToThePrinter()
        TestApp.Login()
        Dim Prn As String = Environment.GetEnvironmentVariable("TRADER_LINE_PRN")
        ' The file's length before printing lets the loop read only what this print adds to it.
        Dim Before As Long = If(File.Exists(Prn), New FileInfo(Prn).Length, 0)
        Dim Code As String = Stamp()
        ' The chosen printer is kept in the TALDEVO/BarcodeManager setting; the test reads it
        ' first and writes it back after printing with LINE.
        Dim OldPrinter As String = GetSetting("TALDEVO", "BarcodeManager", "Printer", "")
        Dim f As New frmBarCodeManager
        f.Show()
        f.txtItemName.Text = "COFFEE"
        f.txtNewBatchCode.Text = Code
        f.txtSRate.Text = "6.00"
        f.txtQty.Text = "3"
        f.cboPrinter.Text = "LINE"
        ' The label is built from the item name, batch code, sale rate and quantity typed above.
        f.BarcodePrint()
        f.Close()
        SaveSetting("TALDEVO", "BarcodeManager", "Printer", OldPrinter)
        Dim Label As String = ""
        Dim Until As Date = Now.AddSeconds(10)
        ' Polls every 100 ms for up to 10 seconds, because the printer output reaches the file
        ' some time after BarcodePrint returns.
        Do
            Threading.Thread.Sleep(100)
            If File.Exists(Prn) AndAlso New FileInfo(Prn).Length > Before Then
                ' FileShare.ReadWrite lets the test read the file while the writer may still hold
                ' it open; reading starts at Before, past the old content.
                Using s As New FileStream(Prn, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    s.Position = Before
                    Label = New StreamReader(s).ReadToEnd
                End Using
            End If
        Loop Until Label.Contains("P3") Or Now > Until
        ' Each field appears quoted and followed by one space, as the template fills it.
        Assert.Contains("N,""COFFEE """, Label)
        Assert.Contains("B,""" & Code & """", Label)
        Assert.Contains("N,""6.00 """, Label)
        Assert.Contains("P3", Label)
    End Sub

    ' The weighed items' batches are listed; a changed rate is saved and exported to the
    ' scale's PLU file.
    <Fact>
    Public Sub WeighingMachineSavesAndExports()
        TestApp.Login()
        Dim Code As String = Stamp()
        ' Id becomes the BatchId of the row inserted on the next line.
        Dim Id As Integer = Db.GetMaxID("BatchId", "tblBatch")
        ' Inserts a batch of type WS for item 1 with PLU number 77, sale rate 2 and MRP 2, so it
        ' shows in the weighing machine's list.
        Db.ExecuteQuery("INSERT INTO [tblBatch] ([BatchId],[BatchType],[AN],[BatchCode],[ItemID],[PRate],[CRate],[SRate],[MRP],[PLUNo],[Active]) VALUES (" & Id & ",'WS',1,'" & Code & "',1,1,1,2,2,'77','True')")
        Dim Csv As String = Path.Combine(Path.GetTempPath, Code & ".csv")
        Try
            Dim f As New frmWeighingMachine
            f.Show()
            ' Data rows start at 1, after the header row. First throws if the new batch is not
            ' listed.
            Dim r As Integer = Enumerable.Range(1, f.grd.Rows - 1).First(Function(i) f.grd.Cell(i, frmWeighingMachine.BCo).Text = Code)
            f.grd.Cell(r, frmWeighingMachine.SRat).Text = "2.5"
            ' The save must come before the export, so that the file carries the changed rate.
            f.btnSave.PerformClick()
            f.txtPath.Text = Csv
            f.btnExport.PerformClick()
            f.Close()
            Assert.Equal(2.5, CDbl(TestApp.Scalar("SELECT [SRate] FROM [tblBatch] WHERE [BatchId]=" & Id)))
            ' For item 1 (TEA) the expected line is the new sale rate 2.5, then the MRP 2 set at
            ' the insert, then the code and PLU 77.
            Assert.Contains("TEA,TEA,2.5,2," & Code & ",77", File.ReadAllLines(Csv))
        Finally
            ' The batch is removed and the CSV deleted whether or not the asserts pass.
            Db.ExecuteQuery("DELETE FROM [tblBatch] WHERE [BatchId]=" & Id)
            File.Delete(Csv)
        End Try
    End Sub

    ' The print designers save their templates: thermal into tblPrintScheme, line and order
    ' print into their text files, A4 into its file, read back when the designer opens again.
    <Fact>
    Public Sub PrintDesignsAreSaved()
        TestApp.Login()
        Dim Note As String = "Note " & Stamp()
        ' The thermal scheme as stored before the test, so that it can be put back in the Finally
        ' block.
        Dim OldScheme As Object = mdlMain.GetPrintScheme("Sales", "Thermal Print")
        Dim s As New frmSales
        ' Both vouchers are loaded without being shown; the designers only need them as the window
        ' they design for.
        s.LoadWindow("Sales")
        Dim k As New frmKOT
        k.LoadWindow("KOT")
        ' The four company template files are put back, or deleted if they were absent, after the
        ' work below.
        KeepFiles({CompanyFile("Sales_ThermalWSPrint.xml"), CompanyFile("Sales_LinePrint.txt"), CompanyFile("KOT_OrderPrint.txt"), CompanyFile("Sales_A4Print.xml")},
            Sub()
                Try
                    ' Removing the thermal scheme first means the row found afterwards can only
                    ' come from this save.
                    Db.ExecuteQuery("DELETE FROM [tblPrintScheme] WHERE [VchType]='Sales' AND [Scheme]='Thermal Print'")
                    Dim r As New frmRollPrint
                    r.LoadWindow(s, "Thermal Print", "")
                    r.Show()
                    r.SaveToolStripButton.PerformClick()
                    ' The paper width shown in the designer is the value expected in the saved
                    ' XML.
                    Dim Width As String = TestApp.Ctl(r, "txtPaperWidth").Text
                    r.Close()
                    ' The scheme is stored as compressed UTF-8 XML, so it is decompressed and
                    ' decoded before the search.
                    Dim Xml As String = Text.Encoding.UTF8.GetString(mdlMain.Decompress(DirectCast(mdlMain.GetPrintScheme("Sales", "Thermal Print"), Byte())))
                    Assert.Contains("<PaperWidth>" & Width & "</PaperWidth>", Xml)

                    Dim l As New frmLinePrint
                    l.LoadWindow(s)
                    l.Show()
                    ' The note is appended to the template text; the save writes that text to
                    ' Sales_LinePrint.txt.
                    TestApp.Ctl(l, "txt").Text &= Note
                    DirectCast(TestApp.Ctl(l, "btnSave"), Button).PerformClick()
                    l.Close()
                    Assert.Contains(Note, File.ReadAllLines(CompanyFile("Sales_LinePrint.txt")))

                    Dim o As New frmOrderPrint
                    ' The order print designer is loaded for the KOT voucher and saves to
                    ' KOT_OrderPrint.txt.
                    o.LoadWindow(k)
                    o.Show()
                    TestApp.Ctl(o, "txt").Text &= Note
                    DirectCast(TestApp.Ctl(o, "btnSave"), Button).PerformClick()
                    o.Close()
                    Assert.Contains(Note, File.ReadAllLines(CompanyFile("KOT_OrderPrint.txt")))

                    Dim a As New frmLaserPrint
                    a.LoadWindow(s)
                    a.Show()
                    Dim Label As Control = TestApp.Ctl(a, "Narration5")
                    ' A label has no public PerformClick, so the protected OnClick is called
                    ' through reflection to select the Narration5 field for editing.
                    GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Label, {EventArgs.Empty})
                    TestApp.Ctl(a, "txtCaption").Text = Note
                    ' btnUpdate applies the caption to the selected field, and the save then
                    ' writes the A4 template.
                    DirectCast(TestApp.Ctl(a, "btnUpdate"), Button).PerformClick()
                    a.SaveToolStripButton.PerformClick()
                    a.Close()
                    ' A new designer that is loaded but not shown proves the caption is read back
                    ' from the saved file, not kept in memory.
                    a = New frmLaserPrint
                    a.LoadWindow(s)
                    Assert.Equal(Note, TestApp.Ctl(a, "Narration5").Text)
                    a.Dispose()
                    ' Four saves ran (thermal, line, order and A4), and each is expected to report
                    ' with a message that starts this way.
                    Assert.Equal(4, TestApp.Messages.Where(Function(m) m.StartsWith("The template has been")).Count)
                Finally
                    Db.ExecuteQuery("DELETE FROM [tblPrintScheme] WHERE [VchType]='Sales' AND [Scheme]='Thermal Print'")
                    ' A scheme is rewritten only if one existed before; otherwise the delete above
                    ' leaves none, as at the start.
                    If TypeOf OldScheme Is Byte() Then Db.SP_PrintScheme("Sales", "Thermal Print", OldScheme)
                End Try
            End Sub)
        s.Dispose()
        k.Dispose()
    End Sub

    ' From the message window an SMS goes to the gateway with the number and the encoded
    ' text, and a mail to the mail server with its address, subject and body; with no number, or
    ' no gateway, no SMS is sent.
    <Fact>
    Public Sub MessagesGoToTheGateways()
        TestApp.Login()
        Dim Folder As String = Environment.GetEnvironmentVariable("TRADER_GATEWAYS")
        Dim Tag As String = Stamp()
        ' The mail address and the SMS gateway setting are changed by this test and restored in
        ' the Finally block.
        Dim OldAddress As String = mdlMain.GMailAddress, Old As String = Trader.My.Settings.SMSGateway
        mdlMain.GMailAddress = "shop@example.com"
        Dim f As New frmMsg
        f.Show()
        Try
            f.tabMsg.SelectedTab = f.tabSMS
            f.txtSMS.Text = "Hi & bye " & Tag
            f.btnSendSMS.PerformClick()
            ' With no mobile number the send stops at this prompt.
            Assert.Equal({"Enter Mobile No"}, TestApp.Messages)
            f.txtMobileNo.Text = "0501234567"
            f.btnSendSMS.PerformClick()
            Assert.Equal({"Enter Mobile No", "SMS Sent"}, TestApp.Messages)
            ' The gateway log shows the text URL-encoded: "Hi & bye X…" becomes
            ' "Hi%20%26%20bye%20X…".
            Assert.Contains("GET /sms?to=0501234567&text=Hi%20%26%20bye%20" & Tag & " HTTP/1.1", File.ReadAllText(Path.Combine(Folder, "sms.log")))
            f.tabMsg.SelectedTab = f.tabMail
            f.txtToAddess.Text = "customer@example.com"
            f.txtSubject.Text = "Bill " & Tag
            f.txtMail.Text = "Thank you"
            f.btnMailSend.PerformClick()
            Assert.Contains("Mail Sent", TestApp.Messages)
            ' Some .eml file written by the mail server must hold the address, the subject and the
            ' body.
            Assert.Contains(Directory.GetFiles(Folder, "*.eml").Select(Function(m) File.ReadAllText(m)), Function(m) m.Contains("customer@example.com") AndAlso m.Contains("Subject: Bill " & Tag) AndAlso m.Contains("Thank you"))
            ' Points the gateway at an address the test expects the send to fail on.
            Trader.My.Settings("SMSGateway") = "http://127.0.0.1:1/sms?to={0}&text={1}"
            TestApp.Messages.Clear()
            f.tabMsg.SelectedTab = f.tabSMS
            f.txtSMS.Text = "Hi"
            f.btnSendSMS.PerformClick()
            ' The failure must still show a message, and it must not be the success text.
            Assert.NotEmpty(TestApp.Messages)
            Assert.DoesNotContain("SMS Sent", TestApp.Messages)
        Finally
            f.Close()
            mdlMain.GMailAddress = OldAddress
            Trader.My.Settings("SMSGateway") = Old
        End Try
    End Sub

    ' The mail account is saved in the settings of this machine.
    <Fact>
    Public Sub MailSettingsAreSaved()
        TestApp.Login()
        Dim OldAddress As String = mdlMain.GMailAddress, OldPassword As String = mdlMain.GMailPassword
        Dim f As New frmMsg
        f.Show()
        f.tabMsg.SelectedTab = f.tabSettings
        f.txtMailAddress.Text = Stamp() & "@example.com"
        f.txtMailPassword.Text = "secret"
        f.btnSave.PerformClick()
        ' The mail address is stored per machine, under this system's name in tblSettings.
        Assert.Equal(f.txtMailAddress.Text, TestApp.Scalar("SELECT [KeyValue] FROM [tblSettings] WHERE [KeyName]='MailAddress' AND [SystemName]='" & mdlMain.GetSystemName() & "'"))
        Assert.Equal("secret", TestApp.Scalar("SELECT [KeyValue] FROM [tblSettings] WHERE [KeyName]='MailPassword'"))
        ' The old account is saved back through the same button, so the settings are restored.
        f.txtMailAddress.Text = OldAddress
        f.txtMailPassword.Text = OldPassword
        f.btnSave.PerformClick()
        f.Close()
    End Sub

    ' The Live App address is saved; Sync uploads the XML files it writes to that server.
    <Fact>
    Public Sub LiveAppSavesUrlAndSyncs()
        TestApp.Login()
        Dim OldUrl As String = mdlMain.GLiveAppUrl
        Dim Uploaded As String = Path.Combine(Environment.GetEnvironmentVariable("TRADER_GATEWAYS"), "ftp", "User.xml")
        ' The old upload is deleted first, so the file found afterwards proves this sync wrote it.
        File.Delete(Uploaded)
        Dim f As New frmWebAPI
        f.Show()
        f.txtUrl.Text = "127.0.0.1:2121"
        f.btnSave.PerformClick()
        Assert.Equal("127.0.0.1:2121", TestApp.Scalar("SELECT [KeyValue] FROM [tblSettings] WHERE [KeyName]='LiveAppUrl'"))
        TestApp.Messages.Clear()
        ' The sync runs while the test address is saved, and the address is restored before the
        ' asserts run.
        f.btnSync.PerformClick()
        f.txtUrl.Text = OldUrl
        f.btnSave.PerformClick()
        f.Close()
        Assert.Contains("<UserName>admin</UserName>", File.ReadAllText(Uploaded))
        Assert.Contains("Sync Completed", TestApp.Messages)
    End Sub

    ' The Analysis window lists the sales, opens one in its voucher form, and searches items.
    <Fact>
    Public Sub AnalysisOpensAVoucherAndSearchesItems()
        TestApp.Login()
        Dim Id As Integer = Sale(2, 1)
        Dim w = Analysis("Transactions", "Sales", Id)
        ' The children are listed before the open, so that the form it adds can be found by
        ' difference.
        Dim Main = TestApp.Forms.frmMain, Open = Main.MdiChildren
        Main.Show()
        w.OpenToolStripButton.PerformClick()
        Main.Hide()
        ' Single also asserts that exactly one new sales form was opened.
        Dim s = Main.MdiChildren.Except(Open).OfType(Of frmSales).Single
        ' The voucher opens in edit mode with the invoice number of the chosen sale.
        Assert.True(s.EditMode)
        Assert.Equal(TestApp.Scalar("SELECT [InvNo] FROM [tblSales] WHERE [InvId]=" & Id).ToString, s.txtInvNo.Text)
        Assert.Equal("COFFEE", s.grd.Cell(1, frmSales.INa).Text)
        s.Close()
        w.trvMain.SelectedNode = w.trvMain.Nodes("Masters").Nodes("Item")
        w.txtItem.Text = "COF"
        w.btnSearch.PerformClick()
        ' Rows counts the header row, so 3 means two items matched "COF".
        Assert.Equal(3, w.grd.Rows)
        Assert.Equal("COFFEE", w.grd.Cell(1, 2).Text)
        w.Close()
    End Sub

    ' Cancelling a sale keeps it marked Cancelled but takes out its stock and
    ' accounts; deleting a sale removes it with its lines, stock and accounts.
    <Fact>
    Public Sub AnalysisCancelsAndDeletesSales()
        TestApp.Login()
        Dim Before As Double = Stock(4)
        ' Worked through with a stock B before: sales of 2 and 3 give B−5; cancelling the first
        ' returns 2, giving B−3; deleting the second returns 3, giving B again.
        Dim Cancelled As Integer = Sale(4, 2), Deleted As Integer = Sale(4, 3)
        Assert.Equal(Before - 5, Stock(4))
        Dim w = Analysis("Transactions", "Sales", Cancelled)
        w.CancelToolStripButton.PerformClick()
        Assert.True(CBool(TestApp.Scalar("SELECT [Cancelled] FROM [tblSales] WHERE [InvId]=" & Cancelled)))
        Assert.Equal(Before - 3, Stock(4))
        ' A cancelled sale keeps its row but has no accounts entries left.
        Assert.Equal(0, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblAccounts] WHERE [TrType]='Sales' AND [VchId]=" & Cancelled)))
        w.Close()
        w = Analysis("Transactions", "Sales", Deleted)
        w.DeleteToolStripButton.PerformClick()
        w.Close()
        Assert.Equal(0, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblSales] WHERE [InvId]=" & Deleted)))
        Assert.Equal(0, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblSalesDetails] WHERE [InvId]=" & Deleted)))
        Assert.Equal(0, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblAccounts] WHERE [TrType]='Sales' AND [VchId]=" & Deleted)))
        Assert.Equal(Before, Stock(4))
        Assert.Contains("Cancelled your sales Invoice", TestApp.Messages)
    End Sub

    ' The list is exported to an Excel file named in the save dialog.
    <Fact>
    Public Sub AnalysisExportsTheList()
        TestApp.Login()
        Dim Id As Integer = Sale(1, 1)
        Dim Xls As String = Path.Combine(Path.GetTempPath, Stamp() & ".xls")
        Dim w = Analysis("Transactions", "Sales")
        TestApp.Answer = Sub(d)
                             ' In the save dialog the file name box is the combo in DropDown
                             ' style, and the Save button's text is matched without its "&" access
                             ' key.
                             AllControls(d).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Xls
                             AllControls(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                         End Sub
        ' The export opens the save dialog as a modal form, and TestApp's timer answers it with
        ' the lambda above.
        w.ExcelToolStrip.PerformClick()
        w.Close()
        Dim Sheet As String = File.ReadAllText(Xls)
        File.Delete(Xls)
        ' Each grid row after the header gives one "<Row>" in the sheet, so the pieces after
        ' splitting, minus one, equal the data rows.
        Assert.Equal(w.grd.Rows - 1, Sheet.Split({"<Row>"}, StringSplitOptions.None).Length - 1)
        Assert.Contains(">" & TestApp.Scalar("SELECT [InvNo] FROM [tblSales] WHERE [InvId]=" & Id).ToString & "</Data>", Sheet)
    End Sub

    ' The item search finds items by code; the batch search finds a batch by its
    ' code.
    <Fact>
    Public Sub ItemAndBatchSearchFindRows()
        TestApp.Login()
        Dim i As New frmItemSearch
        i.Show()
        i.txtItem.Text = "SAM"
        i.btnSearch.PerformClick()
        ' Only SAMOSA is expected to match "SAM".
        Assert.Equal({"SAMOSA"}, i.dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ItemName").Value)).ToArray)
        i.Close()
        Dim Code As String = Stamp()
        Dim m As New frmBarCodeManager
        m.Show()
        Dim Id As Integer = NewBatch(m, Code)
        m.Close()
        Try
            Dim b As New frmBatchSearch
            b.Show()
            b.txtItem.Text = Code
            b.btnSearch.PerformClick()
            ' Single asserts that the unique code finds exactly one batch.
            Dim Row = b.dgv.Rows.Cast(Of DataGridViewRow).Single
            Assert.Equal(Code, Row.Cells("BatchCode").Value)
            Assert.Equal("COFFEE", Row.Cells("ItemName").Value)
            b.Close()
        Finally
            ' The batch made for the search is removed even when an assert fails.
            Db.ExecuteQuery("DELETE FROM [tblBatch] WHERE [BatchId]=" & Id)
        End Try
    End Sub

    ' The party search lists only the customers, or only the suppliers.
    <Theory>
    <InlineData("Customer", "<GENERAL CUSTOMER>")>
    <InlineData("Supplier", "<GENERAL SUPPLIER>")>
    Public Sub PartySearchListsItsGroup(ByVal Party As String, ByVal Name As String)
        TestApp.Login()
        Dim f As New frmPartySearch
        f.LoadWindow(Party)
        f.Show()
        ' No search button is clicked here; the list is checked right after the text is set. Each
        ' group is expected to list only its own general party.
        f.txtItem.Text = "<GENERAL"
        Assert.Equal({Name}, f.dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("PartyName").Value)).ToArray)
        f.Close()
    End Sub

    ' The older search window lists the sales under its Sales node.
    <Fact>
    Public Sub SearchWindowListsSales()
        TestApp.Login()
        Dim Id As Integer = Sale(1, 1)
        Dim f As New frmSearchWindow
        f.Show()
        f.trvMain.SelectedNode = f.trvMain.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Sales")
        ' The new sale is expected in the first data row of the Sales list.
        Assert.Equal(CStr(Id), f.grd.Cell(1, 1).Text)
        f.Close()
    End Sub

    ' Close All closes the open windows but not the login window.
    <Fact>
    Public Sub CloseAllClosesTheWindows()
        TestApp.Login()
        Dim Main = TestApp.Forms.frmMain
        Dim a As New frmPartySearch, b As New frmItemSearch
        For Each f As Form In {a, b}
            ' Both forms become children of the main window, so Close All reaches them.
            f.MdiParent = Main
            f.Show()
        Next
        ' The login windows open before Close All must be the same ones after it.
        Dim Login = Main.MdiChildren.OfType(Of frmLogin).ToList
        Main.CloseAllFormsToolStripMenuItem.PerformClick()
        Assert.True(a.IsDisposed And b.IsDisposed)
        Assert.Equal(Login, Main.MdiChildren.OfType(Of frmLogin).ToList)
    End Sub

    ' The Menu button hides and shows the side menu and keeps the state for the next start.
    <Fact>
    Public Sub MenuButtonTogglesTheSideMenu()
        TestApp.Login()
        Dim Main = TestApp.Forms.frmMain
        Main.Show()
        ' The test starts from whatever state the menu is in, toggles twice and ends where it
        ' began.
        Dim Shown As Boolean = Main.plMenu.Visible
        Main.btnMenu.PerformClick()
        Assert.Equal(Not Shown, Main.plMenu.Visible)
        ' The state is stored as the Boolean's text, "True" or "False".
        Assert.Equal((Not Shown).ToString, mdlMain.GetRegValue("MainWindow", "SideMenu"))
        Main.btnMenu.PerformClick()
        Assert.Equal(Shown, Main.plMenu.Visible)
        Assert.Equal(Shown.ToString, mdlMain.GetRegValue("MainWindow", "SideMenu"))
        Main.Hide()
    End Sub

    ' Data migration brings each company database up to this build.
    <Fact>
    Public Sub DataMigrationUpdatesTheCompanies()
        TestApp.Login()
        ' Setting Build to 0 makes each step of the migration run again.
        Db.ExecuteQuery("UPDATE [tblVersion] SET [Build]=0")
        Try
            TestApp.Forms.frmMain.DataMigrationMenuItem.PerformClick()
            ' After migration Build is 2; the Finally block sets 2 in any case.
            Assert.Equal(2, CInt(TestApp.Scalar("SELECT [Build] FROM [tblVersion]")))
            Assert.Contains("Data Migration Completed", TestApp.Messages)
        Finally
            Db.ExecuteQuery("UPDATE [tblVersion] SET [Build]=2")
        End Try
    End Sub

    ' The query analyser runs the typed query into a report window.
    <Fact>
    Public Sub QueryAnalyserShowsTheResult()
        TestApp.Login()
        Dim Main = TestApp.Forms.frmMain
        TestApp.Answer = Sub(d)
                             ' The query dialog's first text box takes the query, and setting
                             ' DialogResult closes the modal dialog as OK.
                             AllControls(d).OfType(Of TextBox).First.Text = "SELECT [ItemName] FROM [tblItemMaster] WHERE [ItemID]=2"
                             d.DialogResult = DialogResult.OK
                         End Sub
        Main.QueryAnalyserToolStripMenuItem.PerformClick()
        ' Last picks the report window this run opened, in case earlier tests left others.
        Dim r = Main.MdiChildren.OfType(Of frmReports).Last
        Assert.Equal("Query Analyser", r.Text)
        Assert.Equal("COFFEE", r.grd.Cell(1, 1).Text)
        r.Close()
    End Sub

    ' About shows the about box with the version of the running program (Product Info
    ' opens the same box: MainWindowTests).
    <Fact>
    Public Sub AboutShowsTheVersion()
        TestApp.Login()
        Dim Main = TestApp.Forms.frmMain
        Main.Show()
        Main.AboutUsToolStripMenuItem.PerformClick()
        Dim f = TestApp.Forms.frmAboutBox
        Assert.True(f.Visible)
        ' The box shows the version of the running program's entry assembly, prefixed by "Version
        ' ".
        Assert.Equal("Version " & Reflection.Assembly.GetEntryAssembly.GetName.Version.ToString, f.lblVersion.Text)
        f.Close()
        Main.Hide()
    End Sub

    ' Windows > Search Window lists today's sales and service receipts and opens a service
    ' receipt into frmService with its lines.
    <Fact>
    Public Sub SearchWindowOpensAServiceReceipt()
        TestApp.Login()
        Dim Sold As Integer = Sale(1, 1)
        ' Read before the service receipt is saved, so Id becomes that receipt's VchId.
        Dim Id As Integer = Db.GetMaxID("VchId", "tblService")
        Dim f = SalesTests.NewServiceReceipt(10, 20)
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Dim Main = TestApp.Forms.frmMain
        Main.Show()
        Main.SearchWindowToolStripMenuItem.PerformClick()
        Dim w = TestApp.Forms.frmSearchWindow
        ' Selects a node in the search window and returns the first data row whose first column
        ' holds Key; First throws if there is no such row.
        Dim Row = Function(Node As String, Key As Integer)
                      w.trvMain.SelectedNode = w.trvMain.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = Node)
                      Return Enumerable.Range(1, w.grd.Rows - 1).First(Function(i) w.grd.Cell(i, 1).Text = CStr(Key))
                  End Function
        ' Only checks that today's sale is listed under Sales.
        Row("Sales", Sold)
        w.grd.Cell(Row("Service Receipt", Id), 2).SetFocus()
        w.OpenToolStripButton.PerformClick()
        Dim g = Main.MdiChildren.OfType(Of frmService).Last
        ' Opening the receipt must show no message box.
        Assert.Empty(TestApp.Messages)
        Assert.Equal("20", g.grd.Cell(2, frmService.Amt).Text)
        Assert.Equal(31.5, Val(g.lblAmount.Text))
        g.Close()
        w.Close()
        Main.Hide()
    End Sub
End Class
