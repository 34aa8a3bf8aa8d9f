Public Class AccountsTests
    Private Shared Sub Line(ByVal g As FlexCell.Grid, ByVal r As Integer, ByVal Ledger As Integer, ByVal Name As String, ByVal c As Integer, ByVal Amount As Double)
        g.Cell(r, 1).Text = Ledger
        g.Cell(r, 2).Text = Name
        g.Cell(r, c).Text = Amount
    End Sub

    ' Job 50: a receipt into cash from a ledger writes the voucher, its lines and a Dr/Cr pair.
    <Fact>
    Public Sub ReceiptPostsBalancedAccounts()
        TestApp.Login()
        Dim f As New frmAccounts
        f.LoadWindow("Receipt", False, 0)
        f.Show()
        f.cboLedger.SelectedIndex = 0
        f.grd.Rows = 3
        Line(f.grd, 1, 24, "OTHER INCOME", frmAccounts.Amt, 125)
        f.Sum()
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchId", "tblAccountsVoucher")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(125.0, CDbl(TestApp.Scalar("SELECT [Amount] FROM [tblAccountsVoucher] WHERE [VchId]=" & Id & " AND [VchType]='Receipt'")))
        Assert.Equal(125.0, CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts] WHERE [TrType]='Receipt' AND [VchId]=" & Id & " AND [DrLID]=3")))
        Assert.Equal(125.0, CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='Receipt' AND [VchId]=" & Id & " AND [DrLID]=24")))
    End Sub

    ' Jobs 52 and 57: a journal must balance; a balanced one keeps the trial balance equal.
    <Fact>
    Public Sub JournalMustBalanceAndTrialBalanceAgrees()
        TestApp.Login()
        Dim f As New frmJournal
        f.LoadWindow("Journal", False, 0)
        f.Show()
        f.grd.Rows = 4
        Line(f.grd, 1, 25, "OTHER EXPENSE", frmJournal.DAmt, 100)
        Line(f.grd, 2, 2, "CAPITAL", frmJournal.CAmt, 90)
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
        Assert.Equal(CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts]")), CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts]")))
    End Sub
End Class
