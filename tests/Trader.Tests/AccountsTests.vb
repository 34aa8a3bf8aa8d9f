Public Class AccountsTests
    Private Shared Sub Line(ByVal g As FlexCell.Grid, ByVal r As Integer, ByVal Ledger As Integer, ByVal Name As String, ByVal c As Integer, ByVal Amount As Double)
        g.Cell(r, frmAccounts.LId).Text = Ledger
        g.Cell(r, frmAccounts.LNa).Text = Name
        g.Cell(r, c).Text = Amount
    End Sub

    ' A receipt into cash from a ledger writes the voucher, its lines and a Dr/Cr pair.
    <Fact>
    Public Sub ReceiptPostsBalancedAccounts()
        TestApp.Login()
        Dim f As New frmAccounts
        f.LoadWindow("Receipt", False, 0)
        f.Show()
        f.cboLedger.SelectedIndex = 0
        f.grd.Rows = 3
        Line(f.grd, 1, LI.OtherIncome, "OTHER INCOME", frmAccounts.Amt, 125)
        f.Sum()
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchId", "tblAccountsVoucher")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(125.0, CDbl(TestApp.Scalar("SELECT [Amount] FROM [tblAccountsVoucher] WHERE [VchId]=" & Id & " AND [VchType]='Receipt'")))
        Assert.Equal(125.0, CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts] WHERE [TrType]='Receipt' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Cash)))
        Assert.Equal(125.0, CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='Receipt' AND [VchId]=" & Id & " AND [DrLID]=" & LI.OtherIncome)))
    End Sub

    ' A journal must balance; a balanced one keeps the trial balance equal.
    <Fact>
    Public Sub JournalMustBalanceAndTrialBalanceAgrees()
        TestApp.Login()
        Dim f As New frmJournal
        f.LoadWindow("Journal", False, 0)
        f.Show()
        f.grd.Rows = 4
        Line(f.grd, 1, LI.OtherExpense, "OTHER EXPENSE", frmJournal.DAmt, 100)
        Line(f.grd, 2, LI.Capital, "CAPITAL", frmJournal.CAmt, 90)
        f.Sum()
        Dim Before As Integer = TestApp.Scalar("SELECT COUNT(*) FROM [tblJournal]")
        f.SaveToolStripButton.PerformClick()
        Assert.Contains("Debit and Credit totals are not equal", TestApp.Messages)
        Assert.Equal(Before, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblJournal]")))
        f.grd.Cell(2, frmJournal.CAmt).Text = 100
        f.Sum()
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(Before + 1, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblJournal]")))
        Dim tb = Statement("TrialBalance", mdlMain.FyStartDate, mdlMain.FyEndDate)
        Assert.Equal(tb.grd.Cell(tb.grd.Rows - 2, 2).Text, tb.grd.Cell(tb.grd.Rows - 2, 3).Text)
        tb.Close()
    End Sub

    Private Shared Function LedgerName(ByVal Ledger As Integer) As String
        Return TestApp.Scalar("SELECT [LedgerName] FROM [tblLedger] WHERE [LedgerID]=" & Ledger)
    End Function

    ' Saves a Receipt, Payment, CreditNote or DebitNote of one line on a date through frmAccounts
    ' (cash, or the note's own account, on top) and returns its VchId.
    Friend Shared Function Voucher(ByVal VchType As String, ByVal Ledger As Integer, ByVal Amount As Double, ByVal Dated As Date) As Integer
        Dim f As New frmAccounts
        f.LoadWindow(VchType, False, 0)
        f.Show()
        f.dtpDate.Value = Dated
        f.grd.Rows = 3
        Line(f.grd, 1, Ledger, LedgerName(Ledger), frmAccounts.Amt, Amount)
        f.Sum()
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchId", "tblAccountsVoucher")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Return Id
    End Function

    ' Saves a contra from one ledger into another through frmJournal and returns its VchId.
    Friend Shared Function Contra(ByVal DrLedger As Integer, ByVal CrLedger As Integer, ByVal Amount As Double, ByVal Dated As Date) As Integer
        Dim f As New frmJournal
        f.LoadWindow("Contra", False, 0)
        f.Show()
        f.dtpDate.Value = Dated
        f.grd.Rows = 4
        Line(f.grd, 1, DrLedger, LedgerName(DrLedger), frmJournal.DAmt, Amount)
        Line(f.grd, 2, CrLedger, LedgerName(CrLedger), frmJournal.CAmt, Amount)
        f.Sum()
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchId", "tblJournal")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Return Id
    End Function

    ' Opens the trial balance, profit and loss or balance sheet for a period as frmFinanceReport does.
    Private Shared Function Statement(ByVal Display As String, ByVal DFrom As Date, ByVal DTo As Date) As frmAccountsDisplay
        Dim f As New frmAccountsDisplay
        f.LoadAccWindow(Display, DFrom, DTo, "Summary")
        f.Show()
        Return f
    End Function

    ' The amount beside a caption of a two-sided statement: captions in column 1 or 3, amounts to
    ' their right; 0 when the caption is missing.
    Private Shared Function Amount(ByVal g As FlexCell.Grid, ByVal c As Integer, ByVal Caption As String) As Double
        For r As Integer = 1 To g.Rows - 1
            If g.Cell(r, c).Text = Caption Then Return Val(g.Cell(r, c + 1).Text)
        Next
        Return 0
    End Function

    ' A payment debits its line and credits cash; a credit note debits sales
    ' return and credits the customer; a debit note debits the supplier and credits purchase
    ' return.
    <Theory>
    <InlineData("Payment", LI.OtherExpense, LI.OtherExpense, LI.Cash)>
    <InlineData("CreditNote", 100, LI.SalesReturn, 100)>
    <InlineData("DebitNote", 101, 101, LI.PurchaseReturn)>
    Public Sub VoucherPostsItsSides(ByVal VchType As String, ByVal Ledger As Integer, ByVal DrL As Integer, ByVal CrL As Integer)
        TestApp.Login()
        Dim Id As Integer = Voucher(VchType, Ledger, 64, mdlMain.LoginDate)
        Dim Where As String = " WHERE [TrType]='" & VchType & "' AND [VchId]=" & Id
        Assert.Equal(64.0, CDbl(TestApp.Scalar("SELECT [Amount] FROM [tblAccountsVoucher] WHERE [VchType]='" & VchType & "' AND [VchId]=" & Id)))
        Assert.Equal(64.0, CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts]" & Where & " AND [DrLID]=" & DrL & " AND [CrLID]=" & CrL)))
        Assert.Equal(64.0, CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts]" & Where & " AND [DrLID]=" & CrL & " AND [CrLID]=" & DrL)))
    End Sub

    ' A receipt against a credit sale's bill offers the bill with its balance, adds what it
    ' receives to the sale's ReceiptAmt, and the bill comes back with the rest still due.
    <Fact>
    Public Sub ReceiptAgainstBillPaysTheSale()
        TestApp.Login()
        Dim Inv As Integer = ReportTests.Sale("Sales", 3, 2, mdlMain.LoginDate, True)
        Dim f As New frmAccounts
        f.LoadWindow("Receipt", False, 0)
        f.Show()
        Dim PickBill = Sub()
                           f.grd.Cell(1, frmAccounts.LNa).SetFocus()
                           Dim c = f.grd.ComboBox(frmAccounts.LNa)
                           c.SelectedIndex = c.Items.Cast(Of ValueDescriptionPair).ToList.FindIndex(Function(p) Val(p.Value) = 100)
                           f.grd_ComboClick(f.grd, Nothing)
                           f.grd.Cell(1, frmAccounts.BNo).SetFocus()
                           c = f.grd.ComboBox(frmAccounts.BNo)
                           c.SelectedIndex = c.Items.Cast(Of ValueDescriptionPair).ToList.FindIndex(Function(p) Val(p.Value) = Inv)
                           f.grd_ComboClick(f.grd, Nothing)
                       End Sub
        PickBill()
        Assert.Equal("21.00", f.grd.Cell(1, frmAccounts.Bal).Text)
        f.grd.Cell(1, frmAccounts.Amt).Text = "8"
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchId", "tblAccountsVoucher")
        f.SaveToolStripButton.PerformClick()
        Assert.Equal(8.0, CDbl(TestApp.Scalar("SELECT [ReceiptAmt] FROM [tblSales] WHERE [InvId]=" & Inv)))
        Assert.Equal(Id, CInt(TestApp.Scalar("SELECT [ReceiptId] FROM [tblSales] WHERE [InvId]=" & Inv)))
        PickBill()
        Assert.Equal("13.00", f.grd.Cell(1, frmAccounts.Bal).Text)
        f.Close()
    End Sub

    ' A contra offers only cash and bank ledgers and posts the bank debit against the cash
    ' credit (the cash side kept out of the daybook).
    <Fact>
    Public Sub ContraMovesCashToBank()
        TestApp.Login()
        Dim f As New frmJournal
        f.LoadWindow("Contra", False, 0)
        f.Show()
        Dim Names = f.grd.ComboBox(frmJournal.LNa).Items.Cast(Of Object).Select(Function(o) o.ToString).ToList
        f.Close()
        Assert.Contains("BANK", Names)
        Assert.DoesNotContain("OTHER EXPENSE", Names)
        Dim Id As Integer = Contra(LI.Bank, LI.Cash, 70, mdlMain.LoginDate)
        Assert.Equal("Contra", TestApp.Scalar("SELECT [VchType] FROM [tblJournal] WHERE [VchId]=" & Id))
        Dim Where As String = " FROM [tblAccounts] WHERE [TrType]='Contra' AND [VchId]=" & Id
        Assert.Equal(70.0, CDbl(TestApp.Scalar("SELECT SUM([AmountD])" & Where & " AND [DrLID]=" & LI.Bank & " AND [Set]=1")))
        Assert.Equal(70.0, CDbl(TestApp.Scalar("SELECT SUM([AmountC])" & Where & " AND [DrLID]=" & LI.Cash & " AND [Set]=0")))
    End Sub

    ' The daybook lists the other side of each cash entry of the chosen days, once, and
    ' nothing of the next day.
    <Fact>
    Public Sub DaybookListsTheDaysEntries()
        TestApp.Login()
        Dim D As Date = ReportTests.FyDay(11, 5)
        Dim No As String = TestApp.Scalar("SELECT [VchNo] FROM [tblAccountsVoucher] WHERE [VchId]=" & Voucher("Payment", LI.OtherExpense, 27, D))
        Dim NextNo As String = TestApp.Scalar("SELECT [VchNo] FROM [tblAccountsVoucher] WHERE [VchId]=" & Voucher("Payment", LI.OtherExpense, 31, D.AddDays(1)))
        Dim f As New frmAccountsDisplay
        f.LoadWindow("Daybook")
        f.Show()
        f.dtpFrom.Value = D
        f.dtpTo.Value = D
        f.btnShow.PerformClick()
        Dim Lines = Enumerable.Range(1, f.grd.Rows - 1).Where(Function(r) f.grd.Cell(r, 3).Text = "Payment").ToList
        Dim Mine = Lines.Where(Function(r) f.grd.Cell(r, 4).Text = No).ToList
        Assert.Single(Mine)
        Assert.Equal("OTHER EXPENSE", f.grd.Cell(Mine(0), 2).Text)
        Assert.Equal("27.00", f.grd.Cell(Mine(0), 6).Text)
        Assert.DoesNotContain(Lines, Function(r) f.grd.Cell(r, 4).Text = NextNo)
        ' A day with no entries closes on the opening position the Debit and Credit cells show.
        f.dtpFrom.Value = D.AddDays(2)
        f.dtpTo.Value = D.AddDays(2)
        f.btnShow.PerformClick()
        Dim Net As Double = Val(f.grd.Cell(f.grd.Rows - 1, 5).Text) - Val(f.grd.Cell(f.grd.Rows - 1, 6).Text)
        Assert.Equal(Math.Abs(Net).ToString("0.00") & If(Net > 0, " Dr", " Cr"), f.grd.Cell(f.grd.Rows - 1, 7).Text)
        f.Close()
    End Sub

    ' Profit and loss puts an expense under indirect expenses and an income under
    ' indirect incomes, and its net result is the gross result plus incomes less expenses.
    <Fact>
    Public Sub ProfitLossShowsIndirectExpenseAndIncome()
        TestApp.Login()
        Dim D As Date = ReportTests.FyDay(11, 9)
        Dim Before = Statement("ProfitLoss", D, D)
        Voucher("Payment", LI.OtherExpense, 40, D)
        Voucher("Receipt", LI.OtherIncome, 90, D)
        Dim After = Statement("ProfitLoss", D, D)
        Dim g = After.grd
        Assert.Equal(40.0, Amount(g, 1, "INDIRECT EXPENSES") - Amount(Before.grd, 1, "INDIRECT EXPENSES"))
        Assert.Equal(90.0, Amount(g, 3, "INDIRECT INCOMES") - Amount(Before.grd, 3, "INDIRECT INCOMES"))
        Dim Gross As Double = Amount(g, 1, "To Gross Profit") - Amount(g, 3, "By Gross Loss")
        Dim Net As Double = Amount(g, 1, "Net Profit") - Amount(g, 3, "Net Loss")
        Assert.Equal(Math.Round(Gross + Amount(g, 3, "INDIRECT INCOMES") - Amount(g, 1, "INDIRECT EXPENSES"), 2), Net)
        Before.Close()
        After.Close()
    End Sub

    ' Cash paid out shows in the balance sheet as less cash in hand and less profit, so
    ' the difference in opening balance stays and both sides total the same.
    <Fact>
    Public Sub BalanceSheetMovesCashAndProfitTogether()
        TestApp.Login()
        Dim D As Date = ReportTests.FyDay(12, 3)
        Dim Before = Statement("BalanceSheet", D, D)
        Voucher("Payment", LI.OtherExpense, 60, D)
        Dim After = Statement("BalanceSheet", D, D)
        Dim g = After.grd
        Assert.Equal(-60.0, Amount(g, 3, "CASH-IN-HAND") - Amount(Before.grd, 3, "CASH-IN-HAND"))
        Assert.Equal(-60.0, Amount(g, 1, "PROFIT") - Amount(Before.grd, 1, "PROFIT"))
        Assert.Equal(Amount(Before.grd, 1, "Difference In Opening Balance"), Amount(g, 1, "Difference In Opening Balance"))
        Assert.Equal(g.Cell(g.Rows - 2, 2).Text, g.Cell(g.Rows - 2, 4).Text)
        Before.Close()
        After.Close()
    End Sub

    ' Year end makes next year's company TVR<code> from the template, carries each
    ' ledger's balance and each item's stock into it as opening entries and lists it at login.
    <Fact>
    Public Sub YearEndCarriesBalancesIntoNextYear()
        TestApp.Login()
        Voucher("Receipt", LI.OtherIncome, 75, mdlMain.LoginDate)
        Dim Code As String = "Y" & Now.ToString("HHmmssfff")
        Dim Carried = Function(Db As String, Query As String) New clsdbConnect(Db).GetDataTable(Query).Rows.Cast(Of DataRow).
                          Where(Function(r) Math.Round(Val(r(1).ToString), 2) <> 0).
                          ToDictionary(Function(r) CInt(r(0)), Function(r) Math.Round(Val(r(1).ToString), 2))
        Dim Ledgers As String = "SELECT [DrLID],SUM([AmountD])-SUM([AmountC]) FROM [tblAccounts] WHERE [DrLID]<>" & LI.OpeningBalance & " GROUP BY [DrLID]"
        Dim Stock As String = "SELECT [ItemID],SUM([QtyIN])-SUM([QtyOut]) FROM [tblStockHistory] GROUP BY [ItemID]"
        Dim f As New frmEOY
        f.Show()
        f.txtNewCompanyCode.Text = Code
        f.btnApply.PerformClick()
        f.Close()
        Try
            Assert.Contains("End of year completed", TestApp.Messages)
            Dim OldLedgers = Carried("", Ledgers), OldStock = Carried("", Stock)
            Assert.NotEmpty(OldLedgers)
            Assert.Equal(OldLedgers, Carried("TVR" & Code, Ledgers))
            Assert.Equal(OldStock, Carried("TVR" & Code, Stock))
            Dim NewYear As Date = mdlMain.FyEndDate.Date.AddDays(1)
            Dim Db As New clsdbConnect("TVR" & Code)
            Assert.Equal(0, CInt(Db.GetDataTable("SELECT COUNT(*) FROM [tblAccounts] WHERE [TrType]<>'OpeningBalance' OR [TrDate]<>'" & NewYear & "'").Rows(0)(0)))
            Assert.Equal(NewYear, CDate(Db.GetDataTable("SELECT [FyStartDate] FROM [tblCompanyMaster]").Rows(0)(0)))
            Dim l As New frmLogin
            l.Show()
            Assert.Contains(Code, l.cboCompany.Items.Cast(Of ValueDescriptionPair).Select(Function(p) CStr(p.Value)))
            l.Dispose()
        Finally
            ' The shared connection goes back to this company; the template's files and the
            ' copied resource folder go.
            Dim Back As New clsdbConnect("")
            For Each p In {"C:\TSDATA\SQLData\TVR" & Code & ".mdf", "C:\TSDATA\SQLData\TVR" & Code & "_log.ldf"}
                If IO.File.Exists(p) Then IO.File.Delete(p)
            Next
            If IO.Directory.Exists(TestApp.ResourcePath(Code)) Then IO.Directory.Delete(TestApp.ResourcePath(Code), True)
        End Try
    End Sub
End Class
