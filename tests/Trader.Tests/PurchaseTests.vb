''' <summary>
''' Tests that drive the purchase, stock transfer, production and stock journal windows as a user
''' would, then check the database and stock levels after Save. Each line is entered the same way:
''' focus the row's item-code cell, load the item, type a quantity into the row's quantity column,
''' then recalculate that row. Each test reads the stock before it saves and asserts the change
''' afterwards. The voucher id is read with GetMaxID before the save, and the queries afterwards
''' expect the saved voucher to carry that id.
''' </summary>
Public Class PurchaseTests
    Private Shared Function Posted(ByVal TrType As String, ByVal Id As Integer) As Integer
        ' Counts the account rows posted under a transaction type and voucher id; a result of 0
        ' means the voucher posted nothing to the accounts.
        Return CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblAccounts] WHERE [TrType]='" & TrType & "' AND [VchId]=" & Id))
    End Function

    ' A purchase of two items saves its lines, stock and accounts, and reopens.
    <Fact>
    Public Sub PurchaseSavesLinesStockAndAccounts()
        TestApp.Login()
        Dim Before As Double = Stock(2)
        Dim f As New frmPurchase
        f.LoadWindow("Purchase", False, 0)
        f.Show()
        ' Two lines are entered: item 1 with quantity 10 on row 1, and item 2 with quantity 4 on
        ' row 2.
        For Each l In {New With {.Row = 1, .Item = 1, .Qty = 10}, New With {.Row = 2, .Item = 2, .Qty = 4}}
            f.grd.Cell(l.Row, frmPurchase.ICo).SetFocus()
            f.ItemLoad(l.Item)
            f.grd.Cell(l.Row, frmPurchase.Qty).Text = l.Qty
            f.Calculation(l.Row)
        Next
        ' This is read before the save so the detail and account queries can find the voucher by
        ' this id.
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchID", "tblPurchase")
        f.SaveToolStripButton.PerformClick()
        Assert.Equal(2, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblPurchaseDetails] WHERE [VchID]=" & Id)))
        ' Only item 2 is checked here; its quantity of 4 must be added to the stock read before
        ' the save.
        Assert.Equal(Before + 4, Stock(2))
        ' The two lines together must debit 20.0 to the purchase ledger under this voucher.
        Assert.Equal(20.0, CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts] WHERE [TrType]='Purchase' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Purchase)))
        ' Reopens the saved voucher in the same window, so row 2 must show item 2's name again.
        f.LoadData(Id)
        Assert.Equal("COFFEE", f.grd.Cell(2, frmPurchase.INa).Text)
        f.Close()
    End Sub

    ' A purchase with no lines is refused.
    <Fact>
    Public Sub EmptyPurchaseIsRefused()
        TestApp.Login()
        Dim f As New frmPurchase
        f.LoadWindow("Purchase", False, 0)
        f.Show()
        ' Saving with no item lines must raise the refusal message that the assertion below looks
        ' for.
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Contains("Please enter items to save", TestApp.Messages)
    End Sub

    ' A stock transfer moves stock out of one cost centre into the other.
    <Fact>
    Public Sub StockTransferMovesStockBetweenCentres()
        TestApp.Login()
        ' The transfer's item 4 is read in both cost centres, 1 and 2, before the move.
        Dim Main As Double = Stock(4, 1), Kitchen As Double = Stock(4, 2)
        Dim f As New frmStockTransfer
        f.LoadWindow(False, 0)
        f.Show()
        ' Index 1 of the destination list is the centre the assertions read as 2; the 3 units
        ' leave centre 1 and arrive there.
        f.cboToCostCenter.SelectedIndex = 1
        f.grd.Cell(1, frmStockTransfer.ICo).SetFocus()
        f.ItemLoad(4)
        f.grd.Cell(1, frmStockTransfer.Qty).Text = 3
        f.Calculation(1)
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(Main - 3, Stock(4, 1))
        Assert.Equal(Kitchen + 3, Stock(4, 2))
    End Sub

    ' Production adds the finished item and consumes the raw ones.
    <Fact>
    Public Sub ProductionAddsFinishedAndConsumesRaw()
        TestApp.Login()
        Dim Sandwich As Double = Stock(3), Tea As Double = Stock(1)
        Dim f As New frmProduction
        f.LoadWindow("Production", False, 0)
        f.Show()
        f.grd.Cell(1, frmProduction.ICo).SetFocus()
        f.ItemLoad(3)
        ' The finished item goes in the QtyIn column, so its stock rises by 5.
        f.grd.Cell(1, frmProduction.QtyIn).Text = 5
        f.Calculation(1)
        f.grd.Cell(2, frmProduction.ICo).SetFocus()
        f.ItemLoad(1)
        ' The raw item goes in the QtyOut column, so its stock falls by 2.
        f.grd.Cell(2, frmProduction.QtyOut).Text = 2
        f.Calculation(2)
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(Sandwich + 5, Stock(3))
        Assert.Equal(Tea - 2, Stock(1))
    End Sub

    ' A purchase order saves its lines with no stock; a receipt note takes the
    ' stock in. Neither posts to the accounts.
    <Theory>
    <InlineData("PurchaseOrder", 0.0)>
    <InlineData("ReceiptNote", 4.0)>
    Public Sub OrderAndReceiptNotePostNothing(ByVal VchType As String, ByVal StockIn As Double)
        TestApp.Login()
        Dim Before As Double = Stock(2)
        Dim f As New frmPurchase
        f.LoadWindow(VchType, False, 0)
        f.Show()
        ' The supplier is chosen before any lines are entered.
        f.cboParty.SelectedIndex = f.cboParty.FindStringExact("<GENERAL SUPPLIER>")
        f.grd.Cell(1, frmPurchase.ICo).SetFocus()
        f.ItemLoad(2)
        f.grd.Cell(1, frmPurchase.Qty).Text = 4
        f.Calculation(1)
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchID", "tblPurchase")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(VchType, TestApp.Scalar("SELECT [VchType] FROM [tblPurchase] WHERE [VchID]=" & Id))
        Assert.Equal(4.0, CDbl(TestApp.Scalar("SELECT [Qty] FROM [tblPurchaseDetails] WHERE [VchID]=" & Id & " AND [ItemID]=2")))
        ' StockIn is 0 for an order and 4 for a receipt note, so the same check covers both cases.
        Assert.Equal(Before + StockIn, Stock(2))
        ' The voucher type serves as the transaction type, so no account rows may exist under
        ' either type.
        Assert.Equal(0, Posted(VchType, Id))
    End Sub

    ' A purchase return takes the stock out and credits purchases with the return.
    <Fact>
    Public Sub PurchaseReturnTakesStockOut()
        TestApp.Login()
        Dim Before As Double = Stock(2)
        Dim f As New frmStockJournal
        f.LoadWindow("PurchaseReturn")
        f.Show()
        f.grd.Cell(1, frmStockJournal.ICo).SetFocus()
        f.ItemLoad(2)
        f.grd.Cell(1, frmStockJournal.QtyOut).Text = 3
        f.Calculation(1)
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchID", "tblStockJournal")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(Before - 3, Stock(2))
        ' The credit to the purchase-return ledger is rounded to 2 places before it is compared
        ' with 7.5 for the 3 units returned.
        Assert.Equal(7.5, Math.Round(CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='PurchaseReturn' AND [VchId]=" & Id & " AND [DrLID]=" & LI.PurchaseReturn)), 2))
    End Sub

    ' The physical stock register adds the excess counted and takes out the shortage,
    ' with no postings.
    <Fact>
    Public Sub PhysicalStockAdjustsBothWays()
        TestApp.Login()
        Dim Tea As Double = Stock(1), Sandwich As Double = Stock(3)
        Dim f As New frmStockJournal
        f.LoadWindow("PhysicalStock")
        f.Show()
        f.grd.Cell(1, frmStockJournal.ICo).SetFocus()
        f.ItemLoad(1)
        f.grd.Cell(1, frmStockJournal.QtyIn).Text = 2
        f.Calculation(1)
        f.grd.Cell(2, frmStockJournal.ICo).SetFocus()
        f.ItemLoad(3)
        f.grd.Cell(2, frmStockJournal.QtyOut).Text = 1
        f.Calculation(2)
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchID", "tblStockJournal")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        ' The saved voucher must keep the PhysicalStock type in the stock journal.
        Assert.Equal("PhysicalStock", TestApp.Scalar("SELECT [VchType] FROM [tblStockJournal] WHERE [VchID]=" & Id))
        Assert.Equal(Tea + 2, Stock(1))
        Assert.Equal(Sandwich - 1, Stock(3))
        ' The adjustment, an excess of 2 and a shortage of 1, must leave no account postings.
        Assert.Equal(0, Posted("PhysicalStock", Id))
    End Sub
End Class
