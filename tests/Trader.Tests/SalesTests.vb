Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO

Public Class SalesTests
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

    ' A cash sale totals its lines with tax, saves the invoice, takes the stock out and
    ' posts sales and tax; a discounted taxed line is not non-taxable, a zero-rate line is.
    <Fact>
    Public Sub SaleSavesInvoiceStockAndAccounts()
        TestApp.Login()
        Dim Before As Double = Stock(4)
        Dim f = NewSale("Sales", 4, 2)
        f.grd.Cell(1, frmSales.DisPer).Text = "10"
        f.Calculation(1)
        f.grd.Cell(2, frmSales.ICo).SetFocus()
        f.ItemLoad(1)
        f.grd.Cell(2, frmSales.Qty).Text = 1
        f.grd.Cell(2, frmSales.TPer).Text = "0"
        f.Calculation(2)
        Assert.Equal(7.67, Val(f.lblTotal.Text))
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(7.67, CDbl(TestApp.Scalar("SELECT [BillAmt] FROM [tblSales] WHERE [InvId]=" & Id & " AND [VchType]='Sales'")))
        Assert.Equal(2.0, CDbl(TestApp.Scalar("SELECT [NonTaxableAmt] FROM [tblSales] WHERE [InvId]=" & Id)))
        Assert.Equal(0.0, CDbl(TestApp.Scalar("SELECT [NonTaxable] FROM [tblSalesDetails] WHERE [InvId]=" & Id & " AND [ItemId]=4")))
        Assert.Equal(Before - 2, Stock(4))
        Assert.Equal(0.27, Math.Round(CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='Sales' AND [VchId]=" & Id & " AND [DrLID]=" & LI.GSTCollected)), 2))
        ' The debit row of each posted pair, the tax one too, reads Dr.
        Assert.Equal(0, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblAccounts] WHERE [TrType]='Sales' AND [VchId]=" & Id & " AND [AmountD]>0 AND [DrCr]<>'Dr'")))
    End Sub

    ' The cash desk takes the tender and the sale keeps the cash and the balance.
    <Fact>
    Public Sub CashDeskTakesTheTender()
        TestApp.Login()
        mdlMain.GCashDesk = True
        Dim f = NewSale("Sales", 1, 1)
        Dim Keyed As String = ""
        TestApp.Answer = Sub(d)
                             Dim c = DirectCast(d, frmCashDesk)
                             ' The keypad keeps a zero typed after the point: 5 . 0 5 is 5.05.
                             c.txtCash.Text = ""
                             For Each b In {"btn5", "btndot", "btn0", "btn5"} : CType(TestApp.Ctl(c, b), Button).PerformClick() : Next
                             Keyed = c.txtCash.Text
                             c.txtCash.Text = "5"
                             c.btnOK.PerformClick()
                         End Sub
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        f.SaveToolStripButton.PerformClick()
        mdlMain.GCashDesk = False
        f.Close()
        Assert.Equal(5.0, CDbl(TestApp.Scalar("SELECT [Cash] FROM [tblSales] WHERE [InvId]=" & Id)))
        Assert.Equal(-2.9, Math.Round(CDbl(TestApp.Scalar("SELECT [Balance] FROM [tblSales] WHERE [InvId]=" & Id)), 2))
        Assert.Equal(5.05, Val(Keyed))
    End Sub

    ' A quotation moves no stock and posts nothing.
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

    ' An invoice with no lines is refused.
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

    ' A sales return brings stock back; opening stock adds it. A save that fails for want
    ' of a salesman leaves the entry to be saved again.
    <Theory>
    <InlineData("SalesReturn", 2, False)>
    <InlineData("OpeningStock", 7, False)>
    <InlineData("SalesReturn", 3, True)>
    Public Sub StockEntriesAddStock(ByVal VchType As String, ByVal Qty As Double, ByVal FailFirst As Boolean)
        TestApp.Login()
        Dim Before As Double = Stock(2)
        Dim f As New frmStockJournal
        f.LoadWindow(VchType)
        f.Show()
        f.grd.Cell(1, frmStockJournal.ICo).SetFocus()
        f.ItemLoad(2)
        f.grd.Cell(1, frmStockJournal.QtyIn).Text = Qty
        f.Calculation(1)
        If FailFirst Then
            Dim Man As Integer = f.cboSalesMan.SelectedIndex
            f.cboSalesMan.SelectedIndex = -1
            f.SaveToolStripButton.PerformClick()
            Assert.Equal(Before, Stock(2))
            f.cboSalesMan.SelectedIndex = Man
        End If
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(Before + Qty, Stock(2))
    End Sub

    ' A batch of COFFEE made in the barcode manager under a five-digit code, as a scale's
    ' label carries it.
    Private Shared Function ScaleBatch() As String
        Dim Code As String = (10000 + New clsdbConnect("").GetMaxID("[BatchId]", "[tblBatch]")).ToString
        Dim f As New frmBarCodeManager
        f.Show()
        UtilityTests.NewBatch(f, Code)
        f.Close()
        Return Code
    End Function

    ' A scale code read into the batch column is its prefix, the batch code and four digits
    ' of weight: 222 puts two of them after the point, 111 takes them as they stand.
    <Theory>
    <InlineData("222", "0125", 1.25)>
    <InlineData("111", "0250", 250)>
    Public Sub StockEntryReadsTheScaleCode(ByVal Prefix As String, ByVal Digits As String, ByVal Qty As Double)
        TestApp.Login()
        Dim f As New frmStockJournal
        f.LoadWindow("SalesReturn")
        f.Show()
        f.grd.Cell(1, 2).SetFocus()
        f.grd.Cell(1, 2).Text = Prefix & ScaleBatch() & Digits
        Assert.Equal("COFFEE", f.grd.Cell(1, 5).Text)
        Assert.Equal(Qty, Val(f.grd.Cell(1, frmStockJournal.QtyIn).Text))
        f.Close()
        Dim s As New frmSales
        s.LoadWindow("Sales")
        s.Show()
        s.grd.Cell(1, 2).SetFocus()
        s.grd.Cell(1, 2).Text = Prefix & ScaleBatch() & Digits
        Assert.Equal(Qty, Val(s.grd.Cell(1, frmSales.Qty).Text))
        s.Close()
    End Sub

    ' With automatic round-off off, a round-off typed on the bill stays in its total when
    ' the lines are summed again.
    <Fact>
    Public Sub TypedRoundOffStaysInTheTotal()
        TestApp.Login()
        Dim Auto As Boolean = mdlMain.GAutoRoundoff
        mdlMain.GAutoRoundoff = False
        Try
            Dim f = NewSale("Sales", 1, 1)
            Dim Total As Double = Val(f.lblTotal.Text)
            f.txtRoundOff.Text = "0.50"
            f.Calculation(1)
            Assert.Equal(Math.Round(Total + 0.5, 2), Val(f.lblTotal.Text))
            Assert.Equal(0.5, Val(f.txtRoundOff.Text))
            f.Close()
        Finally
            mdlMain.GAutoRoundoff = Auto
        End Try
    End Sub

    ' Petty sales take the stock out and post like a sale; a delivery note takes
    ' the stock out and posts nothing.
    <Theory>
    <InlineData("PettySales", 6.0)>
    <InlineData("DeliveryNote", 0.0)>
    Public Sub SalesModesTakeStockOut(ByVal VchType As String, ByVal SalesCredit As Double)
        TestApp.Login()
        Dim Before As Double = Stock(4)
        Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
        Dim f = NewSale(VchType, 4, 2)
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(VchType, TestApp.Scalar("SELECT [VchType] FROM [tblSales] WHERE [InvId]=" & Id))
        Assert.Equal(Before - 2, Stock(4))
        Assert.Equal(SalesCredit, Val(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='" & VchType & "' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Sales) & ""))
    End Sub

    ' A sales order moves no stock; with order processing on, the sales window lists it
    ' for its party, the sale takes its lines and the order is marked processed.
    <Fact>
    Public Sub SaleTakesUpSalesOrder()
        TestApp.Login()
        Dim Processing As Boolean = mdlMain.GOrderProcessing
        mdlMain.GOrderProcessing = True
        Try
            Dim Before As Double = Stock(3)
            Dim Order As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
            Dim o As New frmSales
            o.LoadWindow("SalesOrder")
            o.Show()
            o.cboParty.SelectedIndex = o.cboParty.FindStringExact("<GENERAL CUSTOMER>")
            o.grd.Cell(1, frmSales.ICo).SetFocus()
            o.ItemLoad(3)
            o.grd.Cell(1, frmSales.Qty).Text = 2
            o.Calculation(1)
            o.SaveToolStripButton.PerformClick()
            o.Close()
            Assert.Equal("SalesOrder", TestApp.Scalar("SELECT [VchType] FROM [tblSales] WHERE [InvId]=" & Order))
            Assert.Equal(Before, Stock(3))

            Dim Id As Integer = New clsdbConnect("").GetMaxID("InvId", "tblSales")
            Dim f As New frmSales
            f.LoadWindow("Sales")
            f.Show()
            f.cboParty.SelectedIndex = f.cboParty.FindStringExact("<GENERAL CUSTOMER>")
            Dim Listed = f.cboSalesOrder.Items.Cast(Of mdlMain.ValueDescriptionPair).FirstOrDefault(Function(v) CStr(v.Value) = CStr(Order))
            Assert.NotNull(Listed)
            f.cboSalesOrder.SelectedItem = Listed
            Assert.Equal("SANDWICH", f.grd.Cell(1, frmSales.INa).Text)
            f.SaveToolStripButton.PerformClick()
            f.Close()
            Assert.Equal(2.0, CDbl(TestApp.Scalar("SELECT [Qty] FROM [tblSalesDetails] WHERE [InvId]=" & Id & " AND [ItemId]=3")))
            Assert.Equal(Before - 2, Stock(3))
            Assert.True(CBool(TestApp.Scalar("SELECT [Processed] FROM [tblSales] WHERE [InvId]=" & Order)))
            Assert.Equal(Order, CInt(TestApp.Scalar("SELECT [RefId] FROM [tblSales] WHERE [InvId]=" & Id)))
            Assert.Equal("SalesOrder", TestApp.Scalar("SELECT [RefVch] FROM [tblSales] WHERE [InvId]=" & Id))
        Finally
            mdlMain.GOrderProcessing = Processing
        End Try
    End Sub

    ' A tax-inclusive rate holds the tax (6.00 at 5% is 5.71 + 0.29); an exclusive rate
    ' has it added (6.00 + 0.30).
    <Theory>
    <InlineData("True", 0.29, 5.71, 6.0)>
    <InlineData("False", 0.3, 6.0, 6.3)>
    Public Sub LineTaxInclusiveOrExclusive(ByVal Inclusive As String, ByVal Tax As Double, ByVal Taxable As Double, ByVal Net As Double)
        TestApp.Login()
        Dim f = NewSale("Sales", 4, 2)
        f.grd.Cell(1, frmSales.taxInc).Text = Inclusive
        f.Calculation(1)
        Assert.Equal(Tax, Val(f.grd.Cell(1, frmSales.TaxAmt).Text))
        Assert.Equal(Taxable, Val(f.grd.Cell(1, frmSales.txbl).Text))
        Assert.Equal(Net, Val(f.grd.Cell(1, frmSales.NetAmt).Text))
        Assert.Equal(Net, Val(f.lblTotal.Text))
        f.Close()
    End Sub

    ' An unregistered copy saves 100 vouchers of a type and refuses the next one.
    <Fact>
    Public Sub TrialCopyRefusesVoucherOverTheLimit()
        TestApp.Login()
        Assert.False(mdlMain.IsRegistered)
        Dim Db As New clsdbConnect("")
        Dim First As Integer = Db.GetMaxID("InvId", "tblSales")
        Dim AN As Integer = Db.GetVchID("AN", "tblSales", "DeliveryNote")
        Dim Earlier As Integer = 99 - CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblSales] WHERE [VchType]='DeliveryNote'"))
        Try
            For i As Integer = 0 To Earlier - 1
                Db.ExecuteQuery("INSERT INTO [tblSales] ([InvId],[InvNo],[AN],[InvDate],[VchType],[LedgerId],[Party],[Cancelled],[Processed]) VALUES (" & First + i & ",'" & AN + i & "'," & AN + i & ",'" & mdlMain.LoginDate.Date & "','DeliveryNote',100,'<GENERAL CUSTOMER>','False','False')")
            Next
            Dim Hundredth = NewSale("DeliveryNote", 1, 1)
            Hundredth.SaveToolStripButton.PerformClick()
            Hundredth.Close()
            Assert.Equal(100, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblSales] WHERE [VchType]='DeliveryNote'")))
            Assert.DoesNotContain("Product expired", TestApp.Messages)
            Dim Next1 = NewSale("DeliveryNote", 1, 1)
            Next1.SaveToolStripButton.PerformClick()
            Next1.Close()
            Assert.Contains("Product expired", TestApp.Messages)
            Assert.Equal(100, CInt(TestApp.Scalar("SELECT COUNT(*) FROM [tblSales] WHERE [VchType]='DeliveryNote'")))
        Finally
            Db.ExecuteQuery("DELETE FROM [tblSalesDetails] WHERE [InvId]>=" & First)
            Db.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='DeliveryNote' AND [RefId]>=" & First)
            Db.ExecuteQuery("DELETE FROM [tblSales] WHERE [InvId]>=" & First)
        End Try
    End Sub

    ' The "Line Print" scheme sends the invoice's lines and the amount in words raw to the
    ' chosen printer (the LINE queue hands them to the raw printer, which writes them to TRADER_LINE_PRN).
    <Fact>
    Public Sub LinePrintSendsInvoiceToPrinter()
        TestApp.Login()
        Dim Prn As String = Environment.GetEnvironmentVariable("TRADER_LINE_PRN")
        Dim OldPrinter As String = GetSetting("TALDEVO", "SalesWindow", "Printer", "")
        Dim f = NewSale("Sales", 4, 2)
        f.cboPrintScheme.Text = "Line Print"
        f.cboPrinter.Text = "LINE"
        Assert.Equal("LINE", f.cboPrinter.Text)
        Dim Before As Long = If(File.Exists(Prn), New FileInfo(Prn).Length, 0)
        f.PrintToolStripButton.PerformClick()
        f.Close()
        SaveSetting("TALDEVO", "SalesWindow", "Printer", OldPrinter)
        Dim Sent As String = ""
        Dim Until As Date = Now.AddSeconds(20)
        While Not Sent.Contains(Chr(27) & "i") And Now < Until
            Threading.Thread.Sleep(200)
            If File.Exists(Prn) AndAlso New FileInfo(Prn).Length > Before Then
                Using s As New FileStream(Prn, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    s.Position = Before
                    Sent = New StreamReader(s, System.Text.Encoding.GetEncoding("iso-8859-1")).ReadToEnd
                End Using
            End If
        End While
        Dim Line As String = Sent.Split(Chr(10)).FirstOrDefault(Function(l) l.Contains("SAMOSA"))
        Assert.NotNull(Line)
        Assert.Matches("^1 +SAMOSA +2 +3 +0\.30 +6\.30", Line)
        Assert.Contains("Six " & mdlMain.GRupees & "  And Thirty " & mdlMain.GPaise, Sent)
    End Sub

    ' Draws each page a PrintDocument prints onto a bitmap of its own.
    Private Class PageRenderer
        Inherits PrintController
        Public Pages As New List(Of Bitmap)
        Private Page As Graphics
        Public Overrides Function OnStartPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs) As Graphics
            Dim b As New Bitmap(e.PageBounds.Width, e.PageBounds.Height)
            Pages.Add(b)
            Page = Graphics.FromImage(b)
            Page.Clear(Color.White)
            Return Page
        End Function
        Public Overrides Sub OnEndPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs)
            Page.Dispose()
        End Sub
    End Class

    ' The dark pixels of a page.
    Private Shared Function Ink(ByVal b As Bitmap) As Integer
        Dim d = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Dim px(d.Stride * d.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(d.Scan0, px, 0, px.Length)
        b.UnlockBits(d)
        Dim n As Integer = 0
        For i As Integer = 0 To px.Length - 4 Step 4
            If px(i + 3) > 0 AndAlso CInt(px(i)) + px(i + 1) + px(i + 2) < 384 Then n += 1
        Next
        Return n
    End Function

    ' Print Preview of the sales window: the pages of the document the preview shows.
    Private Shared Function PreviewPages(ByVal f As frmSales) As List(Of Bitmap)
        Dim r As New PageRenderer
        Dim Failed As Exception = Nothing
        Dim Shown As Boolean = False
        TestApp.Answer = Sub(d)
                             Try
                                 Dim p = DirectCast(d, PrintPreviewDialog)
                                 Shown = True
                                 p.Document.PrintController = r
                                 p.Document.Print()
                             Catch ex As Exception
                                 Failed = ex
                             End Try
                             d.Close()
                         End Sub
        f.PrintPreviewToolStripButton.PerformClick()
        TestApp.Answer = Nothing
        Assert.True(Shown, "no preview")
        If Failed IsNot Nothing Then Throw Failed
        Return r.Pages
    End Function

    ' The "A4 PRINT" and "Thermal Print" schemes print the invoice through a
    ' PrintDocument: its page renders, and the invoice's lines put more on it than a blank one.
    <Theory>
    <InlineData("A4 PRINT")>
    <InlineData("Thermal Print")>
    Public Sub PrintSchemeRendersInvoicePage(ByVal Scheme As String)
        TestApp.Login()
        Dim f As New frmSales
        f.LoadWindow("Sales")
        f.Show()
        f.cboPrintScheme.Text = Scheme
        Dim Blank = PreviewPages(f)
        f.grd.Cell(1, frmSales.ICo).SetFocus()
        f.ItemLoad(4)
        f.grd.Cell(1, frmSales.Qty).Text = 2
        f.Calculation(1)
        Dim Invoice = PreviewPages(f)
        Assert.Empty(TestApp.Messages)
        f.Close()
        Assert.Equal(1, Blank.Count)
        Assert.Equal(1, Invoice.Count)
        Assert.True(Ink(Invoice(0)) > Ink(Blank(0)) + 100)
    End Sub

    ' The A4 page prints with the NonTaxable total and column checked in its layout.
    <Fact>
    Public Sub A4PrintWithNonTaxableTotal()
        TestApp.Login()
        Dim f As New frmSales
        f.LoadWindow("Sales")
        f.Show()
        Dim l As New frmLaserPrint
        l.LoadWindow(f)
        DirectCast(TestApp.Ctl(l, "tv"), TreeView).Nodes("Summation").Nodes("TotalNonTaxableAmt").Checked = True
        DirectCast(TestApp.Ctl(l, "dgv"), DataGridView).Columns("NonTaxable").Visible = True
        Dim r As New PageRenderer
        Dim Failed As Exception = Nothing
        TestApp.Answer = Sub(d)
                             Try
                                 DirectCast(d, PrintPreviewDialog).Document.PrintController = r
                                 DirectCast(d, PrintPreviewDialog).Document.Print()
                             Catch ex As Exception
                                 Failed = ex
                             End Try
                             d.Close()
                         End Sub
        l.PrintPreview()
        l.Dispose()
        f.Close()
        If Failed IsNot Nothing Then Throw Failed
        Assert.Equal(1, r.Pages.Count)
    End Sub

    ' A new service receipt on screen with a TEA line of each amount, not yet saved.
    Friend Shared Function NewServiceReceipt(ByVal ParamArray Amounts() As Double) As frmService
        Dim f As New frmService
        f.LoadWindow(False)
        f.Show()
        For r As Integer = 1 To Amounts.Length
            f.grd.Cell(r, frmService.ico).Text = "TEA"
            f.grd.Cell(r, frmService.iNa).Text = "TEA"
            f.grd.Cell(r, frmService.Amt).Text = CStr(Amounts(r - 1))
            f.grd.Rows += 1
        Next
        f.Sum()
        Return f
    End Function

    ' A service receipt saves its lines with the service tax and posts sales and tax; it
    ' reopens with its lines.
    <Fact>
    Public Sub ServiceReceiptSavesPostsAndReopens()
        TestApp.Login()
        Dim Id As Integer = New clsdbConnect("").GetMaxID("VchId", "tblService")
        Dim f = NewServiceReceipt(100)
        Assert.Equal(105.0, Val(f.lblAmount.Text))
        ' A new tax percent taxes the lines again, not the taxed total.
        f.txtServiceTaxPer.Text = "10"
        Assert.Equal(110.0, Val(f.lblAmount.Text))
        f.txtServiceTaxPer.Text = "5"
        f.SaveToolStripButton.PerformClick()
        f.Close()
        Assert.Equal(5.0, CDbl(TestApp.Scalar("SELECT [ServiceTax] FROM [tblService] WHERE [VchId]=" & Id)))
        Assert.Equal(1, CInt(TestApp.Scalar("SELECT [ItemId] FROM [tblServiceDetails] WHERE [VchId]=" & Id)))
        Assert.Equal(100.0, CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='Service' AND [VchId]=" & Id & " AND [DrLID]=" & LI.Sales)))
        Assert.Equal(5.0, CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='Service' AND [VchId]=" & Id & " AND [DrLID]=" & LI.GSTCollected)))
        Dim g As New frmService
        g.LoadWindow(True, Id)
        g.Show()
        Assert.Equal("TEA", g.grd.Cell(1, frmService.iNa).Text)
        Assert.Equal(100.0, Val(g.grd.Cell(1, frmService.Amt).Text))
        Assert.Equal(105.0, Val(g.lblAmount.Text))
        g.Close()
    End Sub
End Class
