Public Class SalesTests
    Friend Shared Function Stock(ByVal Item As Integer) As Double
        Return Val(TestApp.Scalar("SELECT SUM([QtyIN]-[QtyOut]) FROM [tblStockHistory] WHERE [ItemID]=" & Item) & "")
    End Function

    Private Shared Function NewSale(ByVal VchType As String, ByVal Item As Integer, ByVal Qty As Double) As frmSales
        Dim f As New frmSales
        f.LoadWindow(VchType)
        f.Show()
        f.grd.Cell(1, frmSales.ICo).SetFocus()
        f.ItemLoad(Item)
        f.grd.Cell(1, frmSales.Qty).Text = Qty
        f.Calculation(1)
        Return f
    End Function

    ' Job 25: a cash sale totals its line with tax, saves the invoice, takes the stock out and
    ' posts sales and tax.
    <Fact>
    Public Sub SaleSavesInvoiceStockAndAccounts()
        TestApp.Login()
        Dim Before As Double = Stock(4)
        Dim f = NewSale("Sales", 4, 2)
        Assert.Equal(6.3, Val(f.lblTotal.Text))
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(6.3, CDbl(TestApp.Scalar("SELECT [BillAmt] FROM [tblSales] WHERE [InvId]=" & Id & " AND [VchType]='Sales'")))
        Assert.Equal(Before - 2, Stock(4))
        Assert.Equal(0.3, Math.Round(CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='Sales' AND [VchId]=" & Id & " AND [DrLID]=22")), 2))
    End Sub

    ' Job 25: the cash desk takes the tender and the sale keeps the cash and the balance.
    <Fact>
    Public Sub CashDeskTakesTheTender()
        TestApp.Login()
        mdlMain.GCashDesk = True
        Dim f = NewSale("Sales", 1, 1)
        TestApp.Answer = Sub(d)
                             Dim c = DirectCast(d, frmCashDesk)
                             c.txtCash.Text = "5"
                             c.btnOK.PerformClick()
                         End Sub
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        f.SaveToolStripButton.PerformClick()
        mdlMain.GCashDesk = False
        f.Close()
        Assert.Equal(5.0, CDbl(TestApp.Scalar("SELECT [Cash] FROM [tblSales] WHERE [InvId]=" & Id)))
        Assert.Equal(-2.9, Math.Round(CDbl(TestApp.Scalar("SELECT [Balance] FROM [tblSales] WHERE [InvId]=" & Id)), 2))
    End Sub

    ' Job 27: a quotation moves no stock and posts nothing.
    <Fact>
    Public Sub QuotationMovesNoStock()
        TestApp.Login()
        Dim Before As Double = Stock(3)
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        Dim f = NewSale("Quotation", 3, 5)
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal("Quotation", TestApp.Scalar("SELECT [VchType] FROM [tblSales] WHERE [InvId]=" & Id))
        Assert.Equal(Before, Stock(3))
        Assert.Equal(0, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblAccounts] WHERE [TrType]='Quotation' AND [VchId]=" & Id)))
    End Sub

    ' Job 25: an invoice with no lines is refused.
    <Fact>
    Public Sub EmptySaleIsRefused()
        TestApp.Login()
        Dim f As New frmSales
        f.LoadWindow("Sales")
        f.Show()
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Contains("Please Enter Items to Save", TestApp.Messages)
    End Sub

    ' Jobs 30 and 35: a sales return brings stock back; opening stock adds it.
    <Theory>
    <InlineData("SalesReturn", 2)>
    <InlineData("OpeningStock", 7)>
    Public Sub StockEntriesAddStock(ByVal VchType As String, ByVal Qty As Double)
        TestApp.Login()
        Dim Before As Double = Stock(2)
        Dim f As New frmStockJournal
        f.LoadWindow(VchType)
        f.Show()
        f.grd.Cell(1, frmStockJournal.ICo).SetFocus()
        f.ItemLoad(2)
        f.grd.Cell(1, frmStockJournal.QtyIn).Text = Qty
        f.Calculation(1)
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(Before + Qty, Stock(2))
    End Sub
End Class
