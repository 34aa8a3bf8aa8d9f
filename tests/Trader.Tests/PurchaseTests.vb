Public Class PurchaseTests
    Private Shared Function Stock(ByVal Item As Integer, Optional ByVal Center As Integer = 0) As Double
        Return Val(TestApp.Scalar("SELECT SUM([QtyIN]-[QtyOut]) FROM [tblStockHistory] WHERE [ItemID]=" & Item & If(Center > 0, " AND [CostCenterId]=" & Center, "")) & "")
    End Function

    ' Job 32: a purchase of two items saves its lines, stock and accounts, and reopens.
    <Fact>
    Public Sub PurchaseSavesLinesStockAndAccounts()
        TestApp.Login()
        Dim Before As Double = Stock(2)
        Dim f As New frmPurchase
        f.LoadWindow("Purchase", False, 0)
        f.Show()
        For Each l In {New With {.Row = 1, .Item = 1, .Qty = 10}, New With {.Row = 2, .Item = 2, .Qty = 4}}
            f.grd.Cell(l.Row, frmPurchase.ICo).SetFocus()
            f.ItemLoad(l.Item)
            f.grd.Cell(l.Row, frmPurchase.Qty).Text = l.Qty
            f.Calculation(l.Row)
        Next
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchID", "tblPurchase")
        f.SaveToolStripButton.PerformClick()
        Assert.Equal(2, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblPurchaseDetails] WHERE [VchID]=" & Id)))
        Assert.Equal(Before + 4, Stock(2))
        Assert.Equal(20.0, CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts] WHERE [TrType]='Purchase' AND [VchId]=" & Id & " AND [DrLID]=6")))
        f.LoadData(Id)
        Assert.Equal("COFFEE", f.grd.Cell(2, frmPurchase.INa).Text)
        f.Close()
    End Sub

    ' Job 32: a purchase with no lines is refused.
    <Fact>
    Public Sub EmptyPurchaseIsRefused()
        TestApp.Login()
        Dim f As New frmPurchase
        f.LoadWindow("Purchase", False, 0)
        f.Show()
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Contains("Please enter items to save", TestApp.Messages)
    End Sub

    ' Job 38: a stock transfer moves stock out of one cost centre into the other.
    <Fact>
    Public Sub StockTransferMovesStockBetweenCentres()
        TestApp.Login()
        Dim Main As Double = Stock(4, 1), Kitchen As Double = Stock(4, 2)
        Dim f As New frmStockTransfer
        f.LoadWindow(False, 0)
        f.Show()
        f.cboToCostCenter.SelectedIndex = 1
        f.grd.Cell(1, 4).SetFocus()
        f.ItemLoad(4)
        f.grd.Cell(1, frmStockTransfer.Qty).Text = 3
        f.Calculation(1)
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(Main - 3, Stock(4, 1))
        Assert.Equal(Kitchen + 3, Stock(4, 2))
    End Sub

    ' Job 37: production adds the finished item and consumes the raw ones.
    <Fact>
    Public Sub ProductionAddsFinishedAndConsumesRaw()
        TestApp.Login()
        Dim Sandwich As Double = Stock(3), Tea As Double = Stock(1)
        Dim f As New frmProduction
        f.LoadWindow("Production", False, 0)
        f.Show()
        f.grd.Cell(1, 4).SetFocus()
        f.ItemLoad(3)
        f.grd.Cell(1, frmProduction.QtyIn).Text = 5
        f.Calculation(1)
        f.grd.Cell(2, 4).SetFocus()
        f.ItemLoad(1)
        f.grd.Cell(2, frmProduction.QtyOut).Text = 2
        f.Calculation(2)
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(Sandwich + 5, Stock(3))
        Assert.Equal(Tea - 2, Stock(1))
    End Sub
End Class
