Imports System.IO

Public Class PosTests
    ' Opens the touch POS as its callers do (on bill Id to edit it) and waits for its
    ' background load (tables, KOTs, printers); the bill is closed, on table T1, and nothing
    ' prints on save.
    Private Shared Function OpenPos(Optional ByVal Kot As Boolean = False, Optional ByVal Id As Integer = 0) As frmFullPOS
        Dim f As New frmFullPOS
        f.LoadWindow("POS", Id <> 0, Id, Kot)
        f.Show()
        Dim Until As Date = Now.AddSeconds(15)
        While f.bw.IsBusy And Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Application.DoEvents()
        f.chkAutoPrint.Checked = False
        f.chkKOTAutoPrint.Checked = False
        f.chkClosedBill.Checked = True
        PickTable(f, "T1")
        Return f
    End Function

    Private Shared Sub Pick(ByVal c As ListControl, ByVal Match As Func(Of Object, Boolean))
        Dim Items = If(TypeOf c Is ComboBox, DirectCast(c, ComboBox).Items, DirectCast(c, ListBox).Items)
        For i As Integer = 0 To Items.Count - 1
            If Match(Items(i)) Then c.SelectedIndex = i : Exit Sub
        Next
        Throw New Exception("No such item in " & c.Name)
    End Sub

    Private Shared Sub PickTable(ByVal f As frmFullPOS, ByVal Table As String)
        Pick(f.cboTable, Function(o) o.ToString = Table)
    End Sub

    ' Saves the bill on screen; the first POS bill asks for a starting number, which keeps 1.
    Private Shared Function SaveBill(ByVal f As frmFullPOS) As Integer
        If CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblSales] WHERE [VchType]='POS'")) = 0 Then TestApp.Answer = Sub(d) d.Close()
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        f.btnSave1.PerformClick()
        TestApp.Answer = Nothing
        Return Id
    End Function

    ' Takes a KOT for a table in a POS opened in KOT mode.
    Private Shared Function SaveKot(ByVal f As frmFullPOS, ByVal Table As String, ByVal ParamArray Items() As Integer) As Integer
        PickTable(f, Table)
        For Each i In Items
            f.ItemLoad(i)
        Next
        Dim Id As Integer = New clsdbConnect("").GetMaxID("OrderId", "tblOrder")
        f.BillSave()
        Return Id
    End Function

    ' A cash bill of two touched items (5% GST on top) saves the bill with its tax, its
    ' lines, the stock and the cash/sales and tax pairs.
    <Fact>
    Public Sub PosBillSavesSaleStockAndAccounts()
        TestApp.Login()
        Dim Tea As Double = Stock(1)
        Dim f = OpenPos()
        f.ItemLoad(1)
        f.ItemLoad(2)
        f.ItemLoad(2)
        Assert.Equal(12.6, Val(f.lblTotal.Text))
        Dim Id = SaveBill(f)
        f.Close()
        Assert.Equal(12.6, CDbl(TestApp.Scalar("SELECT [BillAmt] FROM [tblSales] WHERE [InvId]=" & Id & " AND [VchType]='POS' AND [TaxType]='GST'")))
        Assert.Equal(0.6, CDbl(TestApp.Scalar("SELECT [TaxAmt] FROM [tblSales] WHERE [InvId]=" & Id)))
        Assert.Equal(12.6, CDbl(TestApp.Scalar("SELECT [Cash] FROM [tblSales] WHERE [InvId]=" & Id)))
        Assert.True(CBool(TestApp.Scalar("SELECT [Processed] FROM [tblSales] WHERE [InvId]=" & Id)))
        Assert.Equal(0.6, CDbl(TestApp.Scalar("SELECT SUM([TaxAmount]) FROM [tblSalesDetails] WHERE [InvId]=" & Id)))
        Assert.Equal(2, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblSalesDetails] WHERE [InvId]=" & Id)))
        Assert.Equal(Tea - 1, Stock(1))
        Assert.Equal(12.0, CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Cash & " AND [CrLID]=" & LI.Sales)))
        Assert.Equal(12.0, CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Sales & " AND [CrLID]=" & LI.Cash)))
        Assert.Equal(0.6, CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & Id & " AND [DrLID]=" & LI.GSTCollected & " AND [CrLID]=" & LI.Cash)))
        Assert.Equal("Dr", TestApp.Scalar("SELECT [DrCr] FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Cash & " AND [CrLID]=" & LI.GSTCollected))
    End Sub

    ' A Mixed bill paid 7.60 cash and 5.00 card posts 7.00 of the sales to cash and 5.00
    ' to the bank, so the sales credits still make the 12.00 net.
    <Fact>
    Public Sub MixedPosBillPostsCashAndCardParts()
        TestApp.Login()
        Dim f = OpenPos()
        f.ItemLoad(1)
        f.ItemLoad(2)
        f.ItemLoad(2)
        f.cboMOP.Text = "Mixed"
        ' The cash desk opens first; a first POS bill's number prompt may follow.
        TestApp.Answer = Sub(d)
                             DirectCast(d, frmCashDesk).txtCash.Text = "7.6"
                             TestApp.Answer = Sub(n) n.Close()
                             DirectCast(d, frmCashDesk).btnOK.PerformClick()
                         End Sub
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        f.btnSave1.PerformClick()
        TestApp.Answer = Nothing
        f.Close()
        Assert.Equal(7.0, CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Cash & " AND [CrLID]=" & LI.Sales)))
        Assert.Equal(12.0, CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Sales)))
    End Sub

    ' A bill with no items, or on no table, is refused.
    <Fact>
    Public Sub EmptyPosBillIsRefused()
        TestApp.Login()
        Dim f = OpenPos()
        Dim Id = SaveBill(f)
        Assert.Contains("Please Enter Items to Save", TestApp.Messages)
        f.ItemLoad(1)
        PickTable(f, "<NONE>")
        SaveBill(f)
        f.Close()
        Assert.Contains("You should select a Table", TestApp.Messages)
        Assert.Equal(0, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblSales] WHERE [InvId]=" & Id)))
    End Sub

    ' Service charge and discount follow their percentages of the net, the total adds
    ' the charges and takes off the discount, and auto round-off rounds it to a whole amount.
    <Fact>
    Public Sub BillTotalTakesChargesDiscountAndRoundOff()
        TestApp.Login()
        Dim f = OpenPos()
        f.ItemLoad(1)
        f.ItemLoad(2)
        f.txtServiceChargePer.Text = "10"
        f.txtDisPer.Text = "5"
        Assert.Equal(0.74, Val(f.txtServiceCharge.Text))
        Assert.Equal(0.37, Val(f.txtDiscount.Text))
        Assert.Equal(7.72, Val(f.lblTotal.Text))
        mdlMain.GAutoRoundoff = True
        Try
            f.Summation()
        Finally
            mdlMain.GAutoRoundoff = False
        End Try
        Assert.Equal(0.28, Val(f.txtRoundOff.Text))
        Assert.Equal(8.0, Val(f.lblTotal.Text))
        f.Close()
    End Sub

    ' The thermal receipt carries the bill number and total on paper as wide as its
    ' layout.
    <Fact>
    Public Sub ThermalReceiptCarriesBillNumberAndTotal()
        TestApp.Login()
        Dim f = OpenPos()
        f.ItemLoad(3)
        Dim r As New frmRollPrint
        r.LoadWindow(f, "Thermal Print", "")
        Dim pd = r.PreparePrintDocument()
        Assert.Equal(CInt(TestApp.Ctl(r, "txtPaperWidth").Text), pd.DefaultPageSettings.PaperSize.Width)
        Assert.EndsWith(": " & f.txtInvNo.Text, TestApp.Ctl(r, "InvoiceNo").Text)
        Assert.EndsWith(": " & f.lblTotal.Text, TestApp.Ctl(r, "BillAmount").Text)
        pd.Dispose()
        r.Dispose()
        f.Close()
    End Sub

    ' A KOT taken for a table is stored unprocessed; billed from
    ' the table's KOT list in POS mode, its lines come onto the bill and the KOT is processed.
    <Fact>
    Public Sub KotIsTakenThenBilled()
        TestApp.Login()
        Dim f = OpenPos(True)
        Dim Order = SaveKot(f, "T1", 3, 3, 4)
        Assert.False(CBool(TestApp.Scalar("SELECT [Processed] FROM [tblOrder] WHERE [OrderId]=" & Order)))
        Assert.Equal(2, CInt(TestApp.Scalar("SELECT [TableId] FROM [tblOrder] WHERE [OrderId]=" & Order)))
        Assert.Equal(2.0, CDbl(TestApp.Scalar("SELECT [Qty] FROM [tblOrderDetails] WHERE [OrderId]=" & Order & " AND [ItemId]=3")))
        Assert.Equal(2, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblOrderDetails] WHERE [OrderId]=" & Order)))
        f.btnKOT.PerformClick()
        f.KOTLoad()
        Dim i As Integer = -1
        For k As Integer = 0 To f.clbKOT.Items.Count - 1
            If Val(DirectCast(f.clbKOT.Items(k), ValueDescriptionPair).Value) = Order Then i = k
        Next
        f.clbKOT.SetItemChecked(i, True)
        Assert.Equal(CStr(Order), f.grd.Cell(1, frmFullPOS.KOT).Text)
        Assert.Equal(24.15, Val(f.lblTotal.Text))
        Dim Id = SaveBill(f)
        f.Close()
        Assert.Equal(24.15, CDbl(TestApp.Scalar("SELECT [BillAmt] FROM [tblSales] WHERE [InvId]=" & Id)))
        Assert.True(CBool(TestApp.Scalar("SELECT [Processed] FROM [tblOrder] WHERE [OrderId]=" & Order)))
    End Sub

    ' A KOT is moved to another table, then cancelled.
    <Fact>
    Public Sub KotMovesTableAndCancels()
        TestApp.Login()
        Dim f = OpenPos(True)
        Dim Order = SaveKot(f, "T1", 1)
        Pick(DirectCast(TestApp.Ctl(f, "cboKOT"), ComboBox), Function(o) Val(DirectCast(o, ValueDescriptionPair).Value) = Order)
        PickTable(f, "T2")
        f.btnChange.PerformClick()
        Assert.Equal(3, CInt(TestApp.Scalar("SELECT [TableId] FROM [tblOrder] WHERE [OrderId]=" & Order)))
        Assert.Equal("T2", TestApp.Scalar("SELECT [Table] FROM [tblOrder] WHERE [OrderId]=" & Order))
        f.btnCancel.PerformClick()
        f.Close()
        Assert.True(CBool(TestApp.Scalar("SELECT [Cancelled] FROM [tblOrder] WHERE [OrderId]=" & Order)))
    End Sub

    ' A bill saved open waits unsettled with no accounts; Close Bill settles it and
    ' posts it.
    <Theory>
    <InlineData("", 5.0)>
    <InlineData("1", 4.0)>
    Public Sub PendingBillIsSettled(Discount As String, Posted As Double)
        TestApp.Login()
        Dim f = OpenPos()
        f.chkClosedBill.Checked = False
        f.ItemLoad(2)
        Dim Id = SaveBill(f)
        f.chkClosedBill.Checked = True
        f.Close()
        Assert.False(CBool(TestApp.Scalar("SELECT [Processed] FROM [tblSales] WHERE [InvId]=" & Id)))
        Assert.Equal(0, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & Id)))
        Dim c As New frmCloseBill
        c.Show()
        For r As Integer = 1 To c.grd.Rows - 2
            If Val(c.grd.Cell(r, 1).Text) = Id Then c.grd.Cell(r, 2).SetFocus()
        Next
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c.grd, {EventArgs.Empty})
        c.txtDiscount.Text = Discount
        c.txtCash.Text = "5.25"
        c.btnOK.PerformClick()
        c.Close()
        Assert.True(CBool(TestApp.Scalar("SELECT [Processed] FROM [tblSales] WHERE [InvId]=" & Id)))
        Assert.Equal(Posted, CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Cash & " AND [CrLID]=" & LI.Sales)))
    End Sub

    ' An open bill edited twice keeps one set of postings.
    <Fact>
    Public Sub EditedOpenBillPostsOnce()
        TestApp.Login()
        Dim f = OpenPos()
        f.chkClosedBill.Checked = False
        f.ItemLoad(2)
        Dim Id = SaveBill(f)
        f.Close()
        For Edit As Integer = 1 To 2
            f = OpenPos(False, Id)
            f.chkClosedBill.Checked = False
            f.btnSave1.PerformClick()
            f.Close()
        Next
        Assert.Equal(5.0, CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Cash & " AND [CrLID]=" & LI.Sales)))
    End Sub

    ' A bill saves on a machine whose culture writes other AM/PM markers.
    <Fact>
    Public Sub PosBillSavesUnderOtherTimeMarkers()
        TestApp.Login()
        Dim Culture = Threading.Thread.CurrentThread.CurrentCulture
        Dim Other = CType(Culture.Clone(), Globalization.CultureInfo)
        Other.DateTimeFormat.AMDesignator = "vorm."
        Other.DateTimeFormat.PMDesignator = "nachm."
        Dim f = OpenPos()
        f.ItemLoad(1)
        Threading.Thread.CurrentThread.CurrentCulture = Other
        Try
            Dim Id = SaveBill(f)
            Assert.Equal(2.1, CDbl(TestApp.Scalar("SELECT [BillAmt] FROM [tblSales] WHERE [InvId]=" & Id & " AND [VchType]='POS'")))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Culture
            f.Close()
        End Try
    End Sub

    ' The drawer button sends the drawer kick to the receipt printer.
    <Fact>
    Public Sub DrawerKickGoesToThePrinter()
        TestApp.Login()
        Dim f = OpenPos()
        Pick(f.cboPrinter, Function(o) o.ToString = "LINE")
        Dim Prn As String = Environment.GetEnvironmentVariable("TRADER_LINE_PRN")
        Dim Kick As String = Chr(27) & "@" & Chr(27) & "p" & Chr(0) & ".}"
        Dim Before As Long = If(File.Exists(Prn), New FileInfo(Prn).Length, 0)
        f.btnDrawer.PerformClick()
        f.Close()
        Dim Sent As String = ""
        Dim Until As Date = Now.AddSeconds(20)
        While Not Sent.Contains(Kick) And Now < Until
            Threading.Thread.Sleep(200)
            If File.Exists(Prn) Then
                Dim b = File.ReadAllBytes(Prn)
                Sent = Text.Encoding.GetEncoding("iso-8859-1").GetString(b, CInt(Before), CInt(b.Length - Before))
            End If
        End While
        Assert.Contains(Kick, Sent)
    End Sub

    ' The KOT entry form saves an order with its lines; with KOTs printed by category, the
    ' order goes to the printer of its items' category.
    <Theory>
    <InlineData(False, "")>
    <InlineData(True, "LINE")>
    Public Sub KotEntrySavesOrder(ByVal ByCategory As Boolean, ByVal Printer As String)
        TestApp.Login()
        Dim Db As New clsdbConnect("")
        mdlMain.GCategoryKOTPrint = ByCategory
        Db.ExecuteQuery("UPDATE [tblCategories] SET [Printer]='LINE' WHERE [CategoryID]=2")
        Try
            Dim f As New frmKOT
            f.LoadWindow("KOT", False, 0)
            f.Show()
            f.chkAutoPrint.Checked = False
            f.grdKOT.Cell(1, frmKOT.KICo).SetFocus()
            f.ItemLoad(2)
            f.grdKOT.Cell(1, frmKOT.KQty).Text = "3"
            f.Calculation(1)
            Dim Id As Integer = Db.GetMaxID("OrderId", "tblOrder")
            f.SaveToolStripButton.PerformClick()
            f.Close()
            Assert.Equal("KOT", TestApp.Scalar("SELECT [VchType] FROM [tblOrder] WHERE [OrderId]=" & Id))
            Assert.Equal(15.0, CDbl(TestApp.Scalar("SELECT [Total] FROM [tblOrder] WHERE [OrderId]=" & Id)))
            Assert.Equal(3.0, CDbl(TestApp.Scalar("SELECT [Qty] FROM [tblOrderDetails] WHERE [OrderId]=" & Id & " AND [ItemId]=2")))
            Assert.Equal(Printer, f.Printer & "")
        Finally
            mdlMain.GCategoryKOTPrint = False
            Db.ExecuteQuery("UPDATE [tblCategories] SET [Printer]='NONE' WHERE [CategoryID]=2")
        End Try
    End Sub

    ' The order list shows a pending KOT with its lines, and Ready marks it.
    <Fact>
    Public Sub OrderListShowsPendingKotAndMarksReady()
        TestApp.Login()
        Dim p = OpenPos(True)
        Dim Order = SaveKot(p, "T2", 4)
        p.Close()
        Dim f As New frmOrderList
        f.Show()
        Dim Row As Integer = 0
        For r As Integer = 1 To f.grd.Rows - 1
            If Val(f.grd.Cell(r, 1).Text) = Order Then Row = r
        Next
        Assert.NotEqual(0, Row)
        f.grd.Cell(Row, 2).SetFocus()
        f.OpenToolStripButton.PerformClick()
        Assert.Equal("SAMOSA", f.grdDetail.Cell(1, 1).Text)
        f.btnReady.PerformClick()
        f.Close()
        Assert.True(CBool(TestApp.Scalar("SELECT [Ready] FROM [tblOrder] WHERE [OrderId]=" & Order)))
    End Sub

    ' A category ticked for a printer is mapped to it and shows ticked again.
    <Fact>
    Public Sub PrinterCategoryMappingIsSaved()
        TestApp.Login()
        Dim f As New frmKOTPrint
        f.Show()
        Pick(f.cboPrinter, Function(o) o.ToString = "LINE")
        Dim i As Integer = -1
        For k As Integer = 0 To f.clbCategory.Items.Count - 1
            If f.clbCategory.Items(k).ToString = "SNACKS" Then i = k
        Next
        f.clbCategory.SetItemChecked(i, True)
        f.btnSave.PerformClick()
        Assert.True(New clsdbConnect("").isExist("SELECT [CategoryID] FROM [tblPrinterCategory] WHERE [Printer]='LINE' AND [CategoryID]=3"))
        Pick(f.cboPrinter, Function(o) o.ToString = "NONE")
        Assert.False(f.clbCategory.GetItemChecked(i))
        Pick(f.cboPrinter, Function(o) o.ToString = "LINE")
        Assert.True(f.clbCategory.GetItemChecked(i))
        f.Close()
    End Sub

    ' Day end keeps the opening cash of the counter.
    <Fact>
    Public Sub DayEndIsRecorded()
        TestApp.Login()
        Dim Cash As Integer = CInt(Now.ToString("HHmmss"))
        Dim f As New frmCounterManager
        f.LoadWindow(False)
        f.Show()
        f.dtpClosingTime.Value = f.dtpClosingTime.Value.Date.AddHours(23)
        f.txtOpCashAmt.Text = Cash
        f.btnSave.PerformClick()
        f.btnSave.PerformClick()
        f.Close()
        Assert.Contains("Updated", TestApp.Messages)
        Assert.True(New clsdbConnect("").isExist("SELECT [EID] FROM [tblEOD] WHERE [EOD]='True' AND [OpCashAmt]=" & Cash))
        ' Saving again the same day updates that day-end instead of adding a second one.
        Assert.Equal(1, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblEOD] WHERE [OpCashAmt]=" & Cash)))
        ' Opened to edit, the window shows that day-end's opening cash.
        f = New frmCounterManager
        f.LoadWindow(True)
        f.Show()
        Assert.Equal(Cash, Val(f.txtOpCashAmt.Text))
        f.Close()
    End Sub

    ' The item menu lists the sales items under their category with their price.
    <Fact>
    Public Sub ItemMenuListsPricedItems()
        TestApp.Login()
        Dim f As New frmItemMenu
        f.Show()
        Dim Rows As New List(Of String)
        For r As Integer = 1 To f.grd.Rows - 1
            Rows.Add(f.grd.Cell(r, 1).Text & "|" & f.grd.Cell(r, 2).Text & "|" & Val(f.grd.Cell(r, 3).Text))
        Next
        f.Close()
        Dim Rate As Double = CDbl(TestApp.Scalar("SELECT [SRate] FROM [tblItemMaster] WHERE [ItemID]=2"))
        Dim Cat As Integer = Rows.IndexOf("BEVERAGES||0")
        Assert.True(Cat >= 0)
        Assert.Contains("|COFFEE|" & Rate, Rows)
        Assert.True(Rows.IndexOf("|COFFEE|" & Rate) > Cat)
    End Sub
End Class
