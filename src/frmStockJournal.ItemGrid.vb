Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form

    Const authAdd As Short = PermissionAction.Create, authEdit As Short = PermissionAction.Edit

    Public Sub NewEntry()
        ' Going down to 1 row and back up to 2 leaves the header and one empty row.
        grd.Rows = 1
        grd.Rows = 2
        lblQtyIn.Text = "0.00"
        lblQtyOut.Text = "0.00"
        lblFreeIn.Text = "0.00"
        lblFreeOut.Text = "0.00"
        lblGrossAmt.Text = "0.00"
        lblItemDiscount.Text = "0.00"
        lblAmount.Text = "0.00"
        lblTaxableAmt.Text = "0.00"
        lblNonTaxAmt.Text = "0.00"
        lblTaxAmt.Text = "0.00"
        lblNetAmt.Text = "0.00"
        lblSOH.Text = "0.00"
        txtOtherExpense.Text = "0.00"
        txtDiscountPer.Text = "0.00"
        txtDiscount.Text = "0.00"
        txtRoundOff.Text = "0.00"
        lblTotal.Text = "0.00"
        txtNarration.Text = ""
        ' txtVchNo takes the value that obj.GetVchID returns for this table and the current
        ' VchType.
        txtVchNo.Text = obj.GetVchID("AN", "tblStockJournal", VchType)
        dtpDate.Focus()
        ' In barcode mode focus ends on the barcode cell of the trailing empty row, ready for
        ' scanning; otherwise the date keeps focus.
        If BarCode Then grd.Cell(grd.Rows - 1, BCo).SetFocus()
    End Sub

    ''' <summary>
    ''' Packs the visible total labels left to right, each caption centred above its value.
    ''' </summary>
    Public Sub SetSum()
        ' Gross, discount and amount labels follow their grid columns, while the quantity and tax
        ' labels keep their own visibility.
        lblGrossAmt.Visible = grd.Column(GroAmt).Visible
        lblGrossAmt1.Visible = grd.Column(GroAmt).Visible
        lblItemDiscount.Visible = grd.Column(DisAmt).Visible
        lblItemDiscount1.Visible = grd.Column(DisAmt).Visible
        lblAmount.Visible = grd.Column(Amt).Visible
        lblAmount1.Visible = grd.Column(Amt).Visible
        ' The type may already have hidden a free label; a hidden free column hides it too.
        lblFreeIn.Visible = lblFreeIn.Visible And grd.Column(FreeIn).Visible
        lblFreeIn1.Visible = lblFreeIn.Visible
        lblFreeOut.Visible = lblFreeOut.Visible And grd.Column(FreeOut).Visible
        lblFreeOut1.Visible = lblFreeOut.Visible
        ' Each visible value label sits at y 12 with its caption centred above at y 6; a 80-wide
        ' value at x 2 with a 40-wide caption puts the caption at x 22 and moves x to 83.
        Dim x As Integer = 2
        For Each l As Label() In New Label()() {New Label() {lblQtyIn, lblQtyIn1}, New Label() {lblQtyOut, lblQtyOut1}, New Label() {lblFreeIn, lblFreeIn1}, New Label() {lblFreeOut, lblFreeOut1}, New Label() {lblGrossAmt, lblGrossAmt1}, New Label() {lblItemDiscount, lblItemDiscount1}, New Label() {lblAmount, lblAmount1}, New Label() {lblTaxableAmt, lblTaxableAmt1}, New Label() {lblNonTaxAmt, lblNonTaxAmt1}, New Label() {lblTaxAmt, lblTaxAmt1}, New Label() {lblNetAmt, lblNetAmt1}}
            If l(0).Visible Then
                l(0).Location = New Point(x, 12)
                l(1).Location = New Point(CInt(x + l(0).Width / 2 - l(1).Width / 2), 6)
                l(1).BringToFront()
                x = x + l(0).Width + 1
            End If
        Next
        ' Stock on hand is always placed right after the last visible total.
        lblSOH.Location = New Point(x, 12)
        lblSOH1.Location = New Point(x + 5, 17)
    End Sub

    Public Sub Calculation(ByVal e As Integer)
        ' Each step reads back the rounded text of the step before it; with GCurrencyRound 2, qty
        ' 2 at rate 50 and 10% gives gross 100.00, discount 10.00 and amount 90.00.
        grd.Cell(e, GroAmt).Text = Math.Round(Val(grd.Cell(e, Qty).Text) * Val(grd.Cell(e, Rate).Text), GCurrencyRound).ToString("0.00")
        grd.Cell(e, DisAmt).Text = Math.Round(Val(grd.Cell(e, GroAmt).Text) * (Val(grd.Cell(e, DisPer).Text) / 100), GCurrencyRound).ToString("0.00")
        grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, GroAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
        Dim TP As Double = Val(grd.Cell(e, TPer).Text)
        ' Inclusive tax is taken out of the amount, exclusive tax is added on top of it.
        If grd.Cell(e, TaxInc).Text = "True" Then
            ' At 5% inclusive, 90.00 gives tax 4.29 and taxable 85.71; exclusive gives tax 4.50
            ' and taxable 90.00.
            grd.Cell(e, TaxAmt).Text = Math.Round(Val(grd.Cell(e, Amt).Text) * TP / (100 + TP), GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round(Val(grd.Cell(e, Amt).Text) - Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound).ToString("0.00")
        Else
            grd.Cell(e, TaxAmt).Text = Math.Round(Val(grd.Cell(e, Amt).Text) * TP / 100, GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = grd.Cell(e, Amt).Text
        End If
        ' As in frmFullPOS, the non-taxable column holds the amount of zero-rate lines only.
        grd.Cell(e, Ntxbl).Text = If(TP = 0, grd.Cell(e, txbl).Text, "0.00")
        ' Only the net uses AwayFromZero; the other rounds here use Math.Round's default to-even
        ' mode. Net is 90.00 inclusive or 94.50 exclusive in the example above.
        grd.Cell(e, NetAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) + Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString("0.00")
        Summation()
    End Sub

    Public Sub Summation()
        Dim QIn, QOut, FIn, FOut, Gross, Dis, Amount, Taxable, NonTax, Tax, Net As Double
        ' Row 0 and the trailing empty row are left out.
        For i As Integer = 1 To grd.Rows - 2
            QIn += Val(grd.Cell(i, QtyIn).Text)
            QOut += Val(grd.Cell(i, QtyOut).Text)
            FIn += Val(grd.Cell(i, FreeIn).Text)
            FOut += Val(grd.Cell(i, FreeOut).Text)
            Gross += Val(grd.Cell(i, GroAmt).Text)
            Dis += Val(grd.Cell(i, DisAmt).Text)
            Amount += Val(grd.Cell(i, Amt).Text)
            ' Zero-rate lines are left out of Taxable because their amount is counted in NonTax.
            If Val(grd.Cell(i, TPer).Text) <> 0 Then Taxable += Val(grd.Cell(i, txbl).Text)
            NonTax += Val(grd.Cell(i, Ntxbl).Text)
            Tax += Val(grd.Cell(i, TaxAmt).Text)
            Net += Val(grd.Cell(i, NetAmt).Text)
        Next
        lblQtyIn.Text = QIn.ToString("0.00")
        lblQtyOut.Text = QOut.ToString("0.00")
        lblFreeIn.Text = FIn.ToString("0.00")
        lblFreeOut.Text = FOut.ToString("0.00")
        lblGrossAmt.Text = Gross.ToString("0.00")
        lblItemDiscount.Text = Dis.ToString("0.00")
        lblAmount.Text = Amount.ToString("0.00")
        lblTaxableAmt.Text = Taxable.ToString("0.00")
        lblNonTaxAmt.Text = NonTax.ToString("0.00")
        lblTaxAmt.Text = Tax.ToString("0.00")
        lblNetAmt.Text = Net.ToString("0.00")
        ' The bill total always rounds to 2 places whatever GCurrencyRound is; net 94.50, expense
        ' 5, discount 2 and round-off 0.50 give 98.00. txtDiscountPer is not read here.
        lblTotal.Text = Math.Round(Net + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub

    Public Sub ItemLoad(ByVal ItemID As Integer)
        ' Any exception ends the load with no message, which can leave the row partly filled.
        Try
            Dim DT As DataTable = obj.GetDataTable("SELECT [ItemCode],[ItemName],[MRP],[SRate],[PRate],[CRate],[SIncl],[PIncl],[VAT],[Expiry] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID)
            For Each DR As DataRow In DT.Rows
                ' Values go into the active row, so the caller must have that row active.
                Dim r As Integer = grd.ActiveCell.Row
                grd.Cell(r, IId).Text = ItemID.ToString
                If AdvancedSearch Then grd.Cell(r, ICo).Text = DR("ItemCode").ToString
                grd.Cell(r, INa).Text = DR("ItemName").ToString
                grd.Cell(r, MRP).Text = DR("MRP").ToString
                grd.Cell(r, PRate).Text = DR("PRate").ToString
                grd.Cell(r, CRat).Text = DR("CRate").ToString
                grd.Cell(r, SRate).Text = DR("SRate").ToString
                grd.Cell(r, PInc).Text = DR("PIncl").ToString
                grd.Cell(r, SInc).Text = DR("SIncl").ToString
                grd.Cell(r, Exp).Text = DR("Expiry").ToString
                ' Only the VAT tax type carries the item's rate, as in BachLoad.
                grd.Cell(r, TPer).Text = "0"
                If cboTaxType.Text = "VAT" Then grd.Cell(r, TPer).Text = DR("VAT").ToString
                grd.Cell(r, Qty).SetFocus()
                ' Filling the trailing empty row adds a new empty row, which keeps the last row
                ' empty as Summation and F8 expect.
                If r = grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Called back by frmItem after an item opened from this grid is saved.
    ''' </summary>
    Public Sub ThirdParty(ByVal DisplayMember As String)
        Try
            ' Quotes are doubled before the code goes into the query; the new item is then added
            ' to the item-code combo so later rows can pick it.
            Dim ItemID As Integer = obj.GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            grd.ComboBox(ICo).Items.Add(New ValueDescriptionPair(ItemID, DisplayMember))
            grd.Cell(grd.ActiveCell.Row, ICo).Text = DisplayMember
            ItemLoad(ItemID)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grd_ComboClick(ByVal Sender As Object, ByVal e As FlexCell.Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            ' Loads the item whose ValueDescriptionPair is selected in the item-code combo.
            ItemLoad(CType(grd.ComboBox(ICo).Items(grd.ComboBox(ICo).SelectedIndex), ValueDescriptionPair).Value)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If grd.ActiveCell.Col = ICo And e.KeyCode = Keys.F3 Then
            Dim NewForm As New frmItem
            NewForm.MdiParent = frmMain
            ' This form is passed to frmItem so that it can call ThirdParty back when the item is
            ' saved.
            NewForm.LoadWindow(False, 0, True, Me)
            NewForm.Show()
            NewForm.Activate()
        End If
        ' F8 deletes the active line; the header and the trailing empty row stay.
        If e.KeyCode = Keys.F8 Then
            If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
                grd.Row(grd.ActiveCell.Row).Delete()
                ' Totals are recomputed after the row is removed.
                Summation()
            End If
        End If
    End Sub

    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        ' Enter in the taxable column moves to the trailing empty row to start the next line.
        If e.KeyCode = Keys.Enter And grd.ActiveCell.Col = txbl Then
            If BarCode Then
                grd.Cell(grd.Rows - 1, BCo).SetFocus()
            Else
                grd.Cell(grd.Rows - 1, ICo).SetFocus()
            End If
        End If
        Dim c As Integer = grd.ActiveCell.Col
        ' Calculation derives DisAmt from DisPer, so a value typed into DisAmt is replaced on key
        ' up.
        If c = Qty Or c = Rate Or c = DisPer Or c = DisAmt Then
            Calculation(grd.ActiveCell.Row)
        ElseIf c >= QtyIn And c <= FreeOut Then
            Summation()
        End If
    End Sub
End Class
