Imports System.IO
Imports System.Text.RegularExpressions

Public Class ReportTests
    ' A day of the financial year in the given month. The tests use days up to the 12th other
    ' than the month's number, so a date written with day and month swapped reads as another day.
    Friend Shared Function FyDay(ByVal Month As Integer, ByVal Day As Integer) As Date
        Dim Start As Date = mdlMain.FyStartDate
        Return New Date(If(Month >= Start.Month, Start.Year, Start.Year + 1), Month, Day)
    End Function

    ' Saves a sale (a credit one to the general customer when Credit) of one item on a date
    ' through frmSales and returns its InvId.
    Friend Shared Function Sale(ByVal VchType As String, ByVal Item As Integer, ByVal Qty As Double, ByVal Dated As Date, Optional ByVal Credit As Boolean = False) As Integer
        Dim f As New frmSales
        f.LoadWindow(VchType)
        f.Show()
        f.dtpDate.Value = Dated
        If Credit Then
            f.cboMOP.SelectedItem = "Credit"
            f.cboParty.SelectedIndex = f.cboParty.Items.Cast(Of ValueDescriptionPair).ToList.FindIndex(Function(p) Val(p.Value) = 100)
        End If
        f.grd.Cell(1, frmSales.ICo).SetFocus()
        f.ItemLoad(Item)
        f.grd.Cell(1, frmSales.Qty).Text = Qty
        f.Calculation(1)
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Return Id
    End Function

    ' Saves a purchase of one item on a date through frmPurchase and returns its VchID.
    Friend Shared Function Purchase(ByVal Item As Integer, ByVal Qty As Double, ByVal Dated As Date) As Integer
        Dim f As New frmPurchase
        f.LoadWindow("Purchase", False, 0)
        f.Show()
        f.dtpDate.Value = Dated
        f.txtInvNo.Text = "P" & Now.ToString("HHmmssfff")
        f.grd.Cell(1, frmPurchase.ICo).SetFocus()
        f.ItemLoad(Item)
        f.grd.Cell(1, frmPurchase.Qty).Text = Qty
        f.Calculation(1)
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchID", "tblPurchase")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Return Id
    End Function

    ' The window of type T that Show opens (inside the main window or on its own).
    Friend Shared Function Opened(Of T As Form)(ByVal Show As Action) As T
        Dim Open = Function() Application.OpenForms.OfType(Of T).Concat(TestApp.Forms.frmMain.MdiChildren.OfType(Of T)).ToList
        Dim Before = Open()
        Show()
        Return Open().Last(Function(f) Not Before.Contains(f))
    End Function

    ' The row whose cell in column c reads Text, -1 when there is none.
    Friend Shared Function RowOf(ByVal g As FlexCell.Grid, ByVal c As Integer, ByVal Text As Object) As Integer
        For r As Integer = 1 To g.Rows - 1
            If g.Cell(r, c).Text = CStr(Text) Then Return r
        Next
        Return -1
    End Function

    Friend Shared Function ColOf(ByVal g As FlexCell.Grid, ByVal Header As String) As Integer
        For c As Integer = 1 To g.Cols - 1
            If g.Cell(0, c).Text = Header Then Return c
        Next
        Return -1
    End Function

    ' A report grid's value at the row whose column c reads Key (0 when the row is missing).
    Private Shared Function Value(ByVal g As FlexCell.Grid, ByVal c As Integer, ByVal Key As Object, ByVal Header As String) As Double
        Dim r As Integer = RowOf(g, c, Key)
        Return If(r < 0, 0, Val(g.Cell(r, ColOf(g, Header)).Text))
    End Function

    ' The sales day book lists the invoices dated within From..To only, and totals them
    ' two rows under the last.
    <Fact>
    Public Sub SalesReportKeepsToItsDates()
        TestApp.Login()
        Dim D As Date = FyDay(5, 7)
        Dim Ids = {Sale("Sales", 4, 1, D.AddDays(-1)), Sale("Sales", 4, 2, D), Sale("Sales", 4, 3, D.AddDays(1))}
        Dim f As New frmSalesReport
        f.Show()
        f.trvMain.SelectedNode = f.trvMain.Nodes(0).Nodes(0)
        f.cboVchType.SelectedItem = "Sales"
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        f.btnShow.PerformClick()
        f.Close()
        Dim g = TestApp.Forms.frmReports.grd
        Assert.Equal({False, True, False}, Ids.Select(Function(i) RowOf(g, 1, i) > 0).ToArray)
        Dim Bill As Integer = ColOf(g, "Bill Amount")
        Assert.Equal("6.30", g.Cell(RowOf(g, 1, Ids(1)), Bill).Text)
        Dim Sum As Double = Enumerable.Range(1, g.Rows - 4).Sum(Function(r) Val(g.Cell(r, Bill).Text))
        Assert.Equal(Math.Round(Sum, 2), Val(g.Cell(g.Rows - 2, Bill).Text))
        TestApp.Forms.frmReports.Close()
    End Sub

    ' Opens the stock report window on Item Wise once its worker has filled the item list.
    Private Shared Function ItemWiseStockReport() As frmStockReports
        Dim f As New frmStockReports
        f.Show()
        Dim Until As Date = Now.AddSeconds(10)
        While (f.bw.IsBusy Or f.cboItem.Items.Count = 0) And Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Application.DoEvents()
        f.trvMain.SelectedNode = f.trvMain.Nodes(0).Nodes(1)
        Return f
    End Function

    ' The item-wise stock report counts a day's purchase and sale of the item and leaves
    ' out the next day's sale; the day before's purchase goes into the opening.
    <Fact>
    Public Sub StockReportCountsTheDaysMovements()
        TestApp.Login()
        Dim D As Date = FyDay(6, 4)
        Dim f = ItemWiseStockReport()
        f.cboItem.SelectedIndex = f.cboItem.Items.Cast(Of KeyValuePair(Of String, String)).ToList.FindIndex(Function(p) p.Key = "2")
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        Dim Run = Function() Opened(Of frmReports)(Sub() f.btnShow.PerformClick()).grd
        Dim Before = Run()
        Purchase(2, 6, D)
        Sale("Sales", 2, 2, D)
        Sale("Sales", 2, 5, D.AddDays(1))
        Purchase(2, 3, D.AddDays(-1))
        Dim After = Run()
        f.Close()
        For Each c In {New With {.Name = "Balance", .Change = 4.0}, New With {.Name = "Purchase", .Change = 6.0}, New With {.Name = "Sales", .Change = 2.0}}
            Assert.Equal(c.Change, Val(After.Cell(1, ColOf(After, c.Name)).Text) - Val(Before.Cell(1, ColOf(Before, c.Name)).Text))
        Next
        Dim Earlier As Double = Val(TestApp.Scalar("SELECT SUM([QtyIN]) FROM [tblStockHistory] WHERE [ItemID]=2 AND [CostCenterId]=1 AND ([VchType] IN ('Opening','OpeningStock') OR [VchDate]<'" & D.ToString("s") & "')") & "")
        Assert.Equal(Earlier, Val(After.Cell(1, ColOf(After, "Opening")).Text))
    End Sub

    ' The printed item-wise stock report carries its titles, captions, rows and
    ' totals, each whole. It is printed through the printer's Graphics into a PostScript file, whose
    ' page's strings are the text the page shows. Cairo, which writes the page, clips a text to the
    ' rectangle it may fill (re W n) only where the text passes that rectangle: the only texts cut
    ' are captions that are wider than their column on the screen too.
    <Fact>
    Public Sub PrintedStockReportCarriesItsText()
        TestApp.Login()
        Dim f = ItemWiseStockReport()
        Dim r = Opened(Of frmReports)(Sub() f.btnShow.PerformClick())
        f.Close()
        Dim Ps As String = Path.GetTempFileName
        TestApp.Answer = Sub(d)
                             Dim Doc = DirectCast(d, PrintPreviewDialog).Document
                             Doc.PrinterSettings.PrintToFile = True
                             Doc.PrinterSettings.PrintFileName = Ps
                             Doc.PrintController = New Drawing.Printing.StandardPrintController
                             Doc.Print()
                             d.Close()
                         End Sub
        r.PrintPreviewToolStripButton.PerformClick()
        Dim Total As String = r.grd.Cell(r.grd.Rows - 2, ColOf(r.grd, "Balance")).Text
        Dim Page As String = File.ReadAllText(Ps).Split({"%%Page:"}, 2, StringSplitOptions.None).Last
        File.Delete(Ps)
        Dim Shown = Function(s As String) String.Concat(Regex.Matches(s.Replace("\" & vbLf, ""), "\(([^)]*)\)").Cast(Of Match).Select(Function(m) m.Groups(1).Value))
        For Each s In {mdlMain.GCompanyName, r.Text, "Item Name", "SAMOSA", Total}
            Assert.Contains(s, Shown(Page))
        Next
        Using g = r.grd.CreateGraphics
            For Each Cut In Page.Split({"Q q"}, StringSplitOptions.None).Where(Function(p) p.Contains(" re W n")).Select(Shown)
                Dim c As Integer = ColOf(r.grd, Cut)
                Assert.True(c > 0 AndAlso g.MeasureString(Cut, r.grd.DefaultFont).Width > r.grd.Column(c).Width - 5, Cut & " is cut")
            Next
        End Using
        r.Close()
    End Sub

    ' The purchase day book lists the purchases of the day with their amounts.
    <Fact>
    Public Sub PurchaseReportListsTheDaysPurchases()
        TestApp.Login()
        Dim D As Date = FyDay(6, 9)
        Dim Id As Integer = Purchase(1, 10, D)
        Dim Other As Integer = Purchase(1, 3, D.AddDays(1))
        Dim f As New frmPurchaseReport
        f.Show()
        f.trvMain.SelectedNode = f.trvMain.Nodes(0).Nodes(0)
        f.cboVchType.SelectedItem = "Purchase"
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        f.btnShow.PerformClick()
        f.Close()
        Dim g = TestApp.Forms.frmReports.grd
        Dim No As String = TestApp.Scalar("SELECT [VchNo] FROM [tblPurchase] WHERE [VchID]=" & Id)
        Assert.Equal(10.0, Value(g, 1, No, "Qty"))
        Assert.Equal(CDbl(TestApp.Scalar("SELECT [BillAmount] FROM [tblPurchase] WHERE [VchID]=" & Id)), Value(g, 1, No, "Bill Amount"))
        Assert.Equal(-1, RowOf(g, 1, TestApp.Scalar("SELECT [VchNo] FROM [tblPurchase] WHERE [VchID]=" & Other)))
        TestApp.Forms.frmReports.Close()
    End Sub

    ' The ledger report lists the ledger's entries of the period and carries the earlier
    ' ones into its opening balance.
    <Fact>
    Public Sub LedgerReportCarriesEarlierEntriesIntoOpening()
        TestApp.Login()
        Dim D As Date = FyDay(7, 3)
        Dim f As New frmAccountsReports
        f.Show()
        f.trvMain.SelectedNode = f.trvMain.Nodes(0).Nodes(0)
        f.cboLedger.SelectedIndex = f.cboLedger.Items.Cast(Of ValueDescriptionPair).ToList.FindIndex(Function(p) Val(p.Value) = LI.OtherExpense)
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        Dim Run = Function() Opened(Of frmAccountsDisplay)(Sub() f.btnShow.PerformClick()).grd
        Dim Before = Run()
        Dim Early As Integer = AccountsTests.Voucher("Payment", LI.OtherExpense, 15, D.AddDays(-1))
        Dim Id As Integer = AccountsTests.Voucher("Payment", LI.OtherExpense, 35, D)
        Dim After = Run()
        f.Close()
        Assert.Equal(15.0, Value(After, 3, "Opening", "Debit") - Value(Before, 3, "Opening", "Debit"))
        Assert.Equal(35.0, Value(After, 8, Id, "Debit"))
        Assert.Equal(-1, RowOf(After, 8, Early))
    End Sub

    ' The order report lists the sales orders of the day, not its sales.
    <Fact>
    Public Sub OrderReportListsOrdersOnly()
        TestApp.Login()
        Dim D As Date = FyDay(7, 9)
        Dim Order As Integer = Sale("SalesOrder", 3, 2, D, True)
        Dim Invoice As Integer = Sale("Sales", 3, 1, D)
        Dim f As New frmOrderReport
        f.Show()
        f.trvMain.SelectedNode = f.trvMain.Nodes(0)
        f.cboOrderType.SelectedItem = "SalesOrder"
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        f.btnShow.PerformClick()
        f.Close()
        Dim g = TestApp.Forms.frmReports.grd
        Assert.Equal(21.0, Value(g, 1, Order, "Bill Amount"))
        Assert.Equal(-1, RowOf(g, 1, Invoice))
        TestApp.Forms.frmReports.Close()
        ' Another tax type than the order's leaves it out.
        Dim Tax As String = TestApp.Scalar("SELECT [TaxType] FROM [tblSales] WHERE [InvId]=" & Order)
        f = New frmOrderReport
        f.Show()
        f.trvMain.SelectedNode = f.trvMain.Nodes(0)
        f.cboOrderType.SelectedItem = "SalesOrder"
        f.cboTaxType.SelectedItem = If(Tax = "GST", "<NONE>", "GST")
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        f.btnShow.PerformClick()
        f.Close()
        Assert.Equal(-1, RowOf(TestApp.Forms.frmReports.grd, 1, Order))
        TestApp.Forms.frmReports.Close()
        ' A cancelled order leaves the item report.
        Dim No As String = TestApp.Scalar("SELECT [InvNo] FROM [tblSales] WHERE [InvId]=" & Order)
        Call New clsdbConnect("").ExecuteQuery("UPDATE [tblSales] SET [Cancelled]='True' WHERE [InvId]=" & Order)
        f = New frmOrderReport
        f.Show()
        f.trvMain.SelectedNode = f.trvMain.Nodes(2)
        f.cboItem.SelectedIndex = f.cboItem.FindStringExact(TestApp.Scalar("SELECT [ItemCode] FROM [tblItemMaster] WHERE [ItemID]=3"))
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        f.btnShow.PerformClick()
        f.Close()
        Assert.Equal(-1, RowOf(TestApp.Forms.frmReports.grd, 1, No))
        TestApp.Forms.frmReports.Close()
    End Sub

    ' The return report lists the day's sales returns with their quantity.
    <Fact>
    Public Sub ReturnReportListsTheDaysReturns()
        TestApp.Login()
        Dim D As Date = FyDay(8, 4)
        Dim s As New frmStockJournal
        s.LoadWindow("SalesReturn")
        s.Show()
        s.dtpDate.Value = D
        s.grd.Cell(1, frmStockJournal.ICo).SetFocus()
        s.ItemLoad(2)
        s.grd.Cell(1, frmStockJournal.QtyIn).Text = 3
        s.Calculation(1)
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchID", "tblStockJournal")
        s.SaveToolStripButton.PerformClick()
        s.Close()
        Dim f As New frmReturnReport
        f.Show()
        f.trvMain.SelectedNode = f.trvMain.Nodes(0).Nodes(0)
        f.cboVchType.SelectedItem = "SalesReturn"
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        f.btnShow.PerformClick()
        f.Close()
        Dim g = TestApp.Forms.frmReports.grd
        Assert.Equal(3.0, Value(g, 1, Id, "QtyIN"))
        Assert.Equal(CDbl(TestApp.Scalar("SELECT [BillAmount] FROM [tblStockJournal] WHERE [VchID]=" & Id)), Value(g, 1, Id, "Bill Amount"))
        TestApp.Forms.frmReports.Close()
    End Sub

    ' The voucher report reads payments from the accounts vouchers and contras from the
    ' journals.
    <Fact>
    Public Sub VoucherReportListsPaymentsAndContras()
        TestApp.Login()
        Dim D As Date = FyDay(8, 10)
        Dim Pay As Integer = AccountsTests.Voucher("Payment", LI.OtherExpense, 42, D)
        Dim Contra As Integer = AccountsTests.Contra(LI.Bank, LI.Cash, 55, D)
        Dim f As New frmVoucherReport
        f.Show()
        f.trvMain.SelectedNode = f.trvMain.Nodes(0).Nodes(0)
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        For Each v In {New With {.Type = "Payment", .Id = Pay, .Amount = 42.0}, New With {.Type = "Contra", .Id = Contra, .Amount = 55.0}}
            f.cboVchType.SelectedItem = v.Type
            Dim g = Opened(Of frmReports)(Sub() f.btnShow.PerformClick()).grd
            Assert.Equal(v.Amount, Value(g, 1, v.Id, "Amount"))
        Next
        f.Close()
    End Sub

    ' The VAT report shows the taxable amount and the VAT of the day's sales.
    <Fact>
    Public Sub VatReportShowsTheSalesTax()
        TestApp.Login()
        Dim D As Date = FyDay(9, 5)
        Dim Id As Integer = Sale("Sales", 4, 4, D)
        Dim f As New frmVATReport
        f.Show()
        f.trvMain.SelectedNode = f.trvMain.Nodes(0)
        f.cboVchType.SelectedItem = "Sales"
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        Dim g = Opened(Of frmReports)(Sub() f.btnShow.PerformClick()).grd
        f.Close()
        Dim No As String = TestApp.Scalar("SELECT [InvNo] FROM [tblSales] WHERE [InvId]=" & Id)
        Assert.Equal(12.0, Value(g, 1, No, "Taxable Amt"))
        Assert.Equal(0.6, Value(g, 1, No, "VAT"))
    End Sub

    ' Stock history shows an item's quantities in and out over the period.
    <Fact>
    Public Sub StockHistoryShowsTheItemsMovements()
        TestApp.Login()
        Dim D As Date = FyDay(9, 11)
        Dim f As New frmStockHistory
        f.Show()
        f.cboItemCode.SelectedIndex = f.cboItemCode.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString = "SANDWICH")
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        Dim Run = Function(c As String)
                      f.btnShow.PerformClick()
                      Return Value(f.grd, 1, "SANDWICH", c)
                  End Function
        Dim QtyIn As Double = Run("QtyIN"), QtyOut As Double = Run("QtyOut")
        Purchase(3, 8, D)
        Sale("Sales", 3, 3, D)
        Assert.Equal(QtyIn + 8, Run("QtyIN"))
        Assert.Equal(QtyOut + 3, Run("QtyOut"))
        Assert.Equal(QtyIn - QtyOut + 5, Run("SOH"))
        f.Close()
    End Sub

    ' The log window lists the CREATE line of a voucher saved within its dates, and not
    ' outside them.
    <Fact>
    Public Sub LogWindowListsTheVouchersCreateLine()
        TestApp.Login()
        AccountsTests.Voucher("Payment", LI.OtherExpense, 12, FyDay(10, 3))
        Dim No As String = TestApp.Scalar("SELECT [Description] FROM [tblLog] WHERE [LogId]=(SELECT MAX([LogId]) FROM [tblLog])")
        Assert.StartsWith("Payment VchNo : ", No)
        Dim f As New frmLogWindow
        f.Show()
        f.dtpFrom.Value = Today
        f.dtpTo.Value = Now.AddMinutes(1)
        f.btnShow.PerformClick()
        Dim r As Integer = RowOf(f.grd, 5, No)
        Assert.True(r > 0)
        Assert.Equal("CREATE", f.grd.Cell(r, 4).Text)
        f.dtpFrom.Value = Today.AddDays(-1)
        f.dtpTo.Value = Today.AddSeconds(-1)
        f.btnShow.PerformClick()
        Assert.Equal(-1, RowOf(f.grd, 5, No))
        f.Close()
    End Sub

    ' A double-click on a line of a sales report opens that invoice; Excel export writes
    ' the grid to the file chosen.
    <Fact>
    Public Sub ReportLineOpensItsVoucherAndExports()
        TestApp.Login()
        Dim Id As Integer = Sale("Sales", 3, 1, FyDay(10, 8))
        Dim No As String = TestApp.Scalar("SELECT [InvNo] FROM [tblSales] WHERE [InvId]=" & Id)
        TestApp.Forms.frmMain.Show()
        Dim r As New frmReports
        r.MdiParent = TestApp.Forms.frmMain
        r.SetWindow("Sales", "Sales")
        r.LoadWindow("SELECT [InvId],[InvNo],[BillAmt] AS [Bill Amount] FROM [tblSales] WHERE [InvId]=" & Id, "Sales")
        r.Show()
        r.grd.Cell(1, 2).SetFocus()
        Dim s = Opened(Of frmSales)(Sub() r.grd.GetType.GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(r.grd, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)}))
        Assert.Equal(No, s.txtInvNo.Text)
        Assert.Equal("SANDWICH", s.grd.Cell(1, frmSales.INa).Text)
        s.Close()
        Dim Xls As String = Path.Combine(Path.GetTempPath, "Report" & Now.ToString("HHmmssfff") & ".xls")
        TestApp.Answer = Sub(d)
                             Dim Name = AllControls(d).OfType(Of ComboBox).First(Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                             Name.Text = Xls
                             AllControls(d).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                         End Sub
        r.ExcelToolStripButton.PerformClick()
        r.Close()
        Dim Sheet As String = File.ReadAllText(Xls)
        File.Delete(Xls)
        Assert.Contains(">Bill Amount<", Sheet)
        Assert.Contains(">10.50<", Sheet)
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function
End Class
