Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Second names of the grid columns, used by Save: the INSERT column lists put ItemID,
    ''' ItemCode, ItemName, BatchId, BatchCode, Free and CRate on these positions.
    ''' </summary>
    Public Const ICode As Integer = IId, INO As Integer = ICo, INN As Integer = INa, IBID As Integer = BId, _
                    BCode As Integer = BCo, FRE As Integer = Free, CRate As Integer = CRat

    Public Sub NewEntry()
        ' Dropping to one row removes every item row, and growing back to two leaves row 0 plus
        ' one empty entry row. The loops in Summation and the allocation handlers run from 1 to
        ' Rows-2, so they see no items after this.
        grd.Rows = 1
        grd.Rows = 2
        lblQty.Text = "0.00"
        lblFree.Text = "0.00"
        lblGrossAmt.Text = "0.00"
        lblItemDiscount.Text = "0.00"
        lblAmount.Text = "0.00"
        lblTaxAmt.Text = "0.00"
        lblTaxableAmt.Text = "0.00"
        lblNonTaxAmt.Text = "0.00"
        lblNetAmt.Text = "0.00"
        lblSOH.Text = "0.00"
        ' Each of these assignments raises its TextChanged handler, and those handlers rewrite
        ' lblTotal. Setting txtDiscountPer also pushes 0 into txtDiscount before the next line
        ' sets it. lblTotal is reset after all of them, so the form ends at 0.00.
        txtOtherExpense.Text = "0.00"
        txtFreightCharge.Text = "0.00"
        txtCustomsDuty.Text = "0.00"
        txtDiscountPer.Text = "0.00"
        txtDiscount.Text = "0.00"
        txtRoundOff.Text = "0.00"
        lblTotal.Text = "0.00"
        txtNarration.Text = ""
        ' Clearing the party raises cboParty_SelectedIndexChanged with no item selected.
        Try
            cboParty.Text = ""
        Catch ex As Exception
        End Try
        ' The number is fetched for the current VchType, so LoadWindow must have set VchType
        ' before NewEntry is called.
        txtInvNo.Text = obj.GetVchID("AN", "tblPurchase", VchType)
        dtpDate.Focus()
    End Sub

    ''' <summary>
    ''' Fills the active grid row from tblItemMaster. The loop body runs once per matching row, so
    ''' an unknown ItemID leaves the row unchanged. Any exception is swallowed, which can leave a
    ''' row half filled.
    ''' </summary>
    Public Sub ItemLoad(ByVal ItemID As Integer)
        Try
            Dim DT As DataTable = obj.GetDataTable("SELECT [ItemCode],[ItemName],[MRP],[SRate],[PRate],[CRate],[PIncl],[PVAT],[Expiry] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID)
            For Each DR As DataRow In DT.Rows
                Dim r As Integer = grd.ActiveCell.Row
                grd.Cell(r, IId).Text = ItemID.ToString
                ' ItemCode is written only when AdvancedSearch is True; otherwise the ICo cell
                ' keeps whatever it already holds.
                If AdvancedSearch = True Then grd.Cell(r, ICo).Text = DR.Item("ItemCode").ToString
                grd.Cell(r, INa).Text = DR.Item("ItemName").ToString
                grd.Cell(r, MRP).Text = DR.Item("MRP").ToString
                grd.Cell(r, PRate).Text = DR.Item("PRate").ToString
                grd.Cell(r, CRat).Text = DR.Item("CRate").ToString
                grd.Cell(r, SRate).Text = DR.Item("SRate").ToString
                grd.Cell(r, PInc).Text = DR.Item("PIncl").ToString
                grd.Cell(r, Exp).Text = DR.Item("Expiry").ToString
                ' TPer starts at 0, so a bill whose tax type is not exactly "VAT" gets a zero rate
                ' and Calculation yields zero tax.
                grd.Cell(r, TPer).Text = 0
                If cboTaxType.Text = "VAT" Then grd.Cell(r, TPer).Text = DR.Item("PVAT").ToString
                grd.Cell(r, Qty).SetFocus()
                ' Keeps one empty row at the bottom. This is the row that Summation skips and that
                ' F8 refuses to delete.
                If r = grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                ' Shows stock on hand as the sum of QtyIN minus QtyOut over the item's stock
                ' history.
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Called by frmBatchSearch: fills the active row with the batch's item, then its rates.
    ''' </summary>
    Public Sub BatchSearchLoad(ByVal BatchCode As String)
        Dim tb As DataTable = obj.GetDataTable("SELECT [BatchId],[BatchType],[ItemID] FROM [tblBatch] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
        For Each dr As DataRow In tb.Rows
            ' r is read before ItemLoad, so the batch cells land on the row ItemLoad just filled.
            ' BatchLoad runs last, so anything it writes comes after ItemLoad's values.
            Dim r As Integer = grd.ActiveCell.Row
            ItemLoad(Val(dr("ItemID").ToString))
            grd.Cell(r, BId).Text = dr("BatchId").ToString
            grd.Cell(r, BCT).Text = dr("BatchType").ToString
            grd.Cell(r, BCo).Text = BatchCode
            BatchLoad(BatchCode)
        Next
    End Sub

    ''' <summary>
    ''' Called late-bound by frmItem after it saved an item opened from this grid.
    ''' </summary>
    Public Sub ThirdParty(ByVal DisplayMember As String)
        Try
            ' Looks up the item by its code. When AdvancedSearch is False, the item is also added
            ' to the ICo drop-down list, so it can be picked again later.
            Dim ItemID As Integer = obj.GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            If AdvancedSearch = False Then grd.ComboBox(ICo).Items.Add(New ValueDescriptionPair(ItemID, DisplayMember))
            grd.Cell(grd.ActiveCell.Row, ICo).Text = DisplayMember
            ItemLoad(ItemID)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes row e from Qty, PRate, DisPer and TPer. Example with GCurrencyRound 2: qty 10 ×
    ''' rate 50 = gross 500, and 10% discount gives 50, so the amount is 450. At TPer 5 inclusive,
    ''' tax is 450×5/105 = 21.43, taxable is 428.57 and net is 450.00. Exclusive, tax is 22.50,
    ''' taxable is 450 and net is 472.50.
    ''' </summary>
    Public Sub Calculation(ByVal e As Integer)
        grd.Cell(e, GroAmt).Text = Math.Round(Val(grd.Cell(e, Qty).Text) * Val(grd.Cell(e, PRate).Text), GCurrencyRound).ToString("0.00")
        grd.Cell(e, DisAmt).Text = Math.Round(Val(grd.Cell(e, GroAmt).Text) * (Val(grd.Cell(e, DisPer).Text) / 100), GCurrencyRound).ToString("0.00")
        Dim TP As Double = Val(grd.Cell(e, TPer).Text)
        ' Only the texts "True" and "False" are handled. Any other PInc text leaves Amt, TaxAmt,
        ' txbl and Ntxbl at their earlier values.
        If grd.Cell(e, PInc).Text = "True" Then
            grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, GroAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, TaxAmt).Text = Math.Round((Val(grd.Cell(e, Amt).Text) * TP) / (100 + TP), GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round(Val(grd.Cell(e, Amt).Text) - Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, Ntxbl).Text = Math.Round(Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
        End If
        If grd.Cell(e, PInc).Text = "False" Then
            grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, GroAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, TaxAmt).Text = Math.Round((Val(grd.Cell(e, Amt).Text) * TP) / 100, GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round(Val(grd.Cell(e, Amt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, Ntxbl).Text = Math.Round(Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
        End If
        ' Net rounds midpoints away from zero, while the other cells use Math.Round's default
        ' to-even rounding.
        grd.Cell(e, NetAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) + Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString("0.00")
        Summation()
    End Sub

    ''' <summary>
    ''' Totals the item rows (the trailing empty row left out), then spreads the charges over the
    ''' C.Rate column and sets the bill total through txtOtherExpense_TextChanged.
    ''' </summary>
    Public Sub Summation()
        ' Q counts free quantity along with billed quantity. TB adds the taxable value only for
        ' rows with a non-zero tax rate, so zero-rated rows are left out of the taxable total.
        Dim Q, F, G, D, A, T, TB, NT, N As Double
        For i As Integer = 1 To grd.Rows - 2
            Q += Val(grd.Cell(i, Qty).Text) + Val(grd.Cell(i, Free).Text)
            F += Val(grd.Cell(i, Free).Text)
            G += Val(grd.Cell(i, GroAmt).Text)
            D += Val(grd.Cell(i, DisAmt).Text)
            A += Val(grd.Cell(i, Amt).Text)
            T += Val(grd.Cell(i, TaxAmt).Text)
            If Val(grd.Cell(i, TPer).Text) <> 0 Then TB += Val(grd.Cell(i, txbl).Text)
            NT += Val(grd.Cell(i, Ntxbl).Text)
            N += Val(grd.Cell(i, NetAmt).Text)
        Next
        lblQty.Text = Math.Round(Q, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblFree.Text = Math.Round(F, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblGrossAmt.Text = Math.Round(G, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblItemDiscount.Text = Math.Round(D, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblAmount.Text = Math.Round(A, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTaxAmt.Text = Math.Round(T, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTaxableAmt.Text = Math.Round(TB, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblNonTaxAmt.Text = Math.Round(NT, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblNetAmt.Text = Math.Round(N, 2, MidpointRounding.AwayFromZero).ToString("0.00")
        ' Called directly, not by changing the text, so column 9 and lblTotal follow the new
        ' lblGrossAmt and lblNetAmt.
        txtOtherExpense_TextChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        ' F3 on the item-code column opens frmItem and passes Me, so frmItem can call ThirdParty
        ' on this form after saving.
        If grd.ActiveCell.Col = ICo And e.KeyCode = Keys.F3 Then
            Dim NewForm As New frmItem
            NewForm.MdiParent = My.Forms.frmMain
            NewForm.LoadWindow(False, 0, True, Me)
            NewForm.Show()
            NewForm.Activate()
        End If
        If e.KeyCode = Keys.F8 Then
            ' Only rows 1 to Rows-2 can be deleted, which keeps row 0 and the trailing empty row.
            If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
                grd.Row(grd.ActiveCell.Row).Delete()
                Summation()
            End If
        End If
    End Sub

    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        ' Enter on the taxable column jumps to the code cell of the empty last row, ready for the
        ' next item.
        If e.KeyCode = Keys.Enter And grd.ActiveCell.Col = txbl Then grd.Cell(grd.Rows - 1, ICo).SetFocus()
        ' Calculation recomputes DisAmt from DisPer, so a value typed into DisAmt is replaced by
        ' the percentage result.
        If grd.ActiveCell.Col = Qty Or grd.ActiveCell.Col = PRate Or grd.ActiveCell.Col = DisPer Or grd.ActiveCell.Col = DisAmt Then
            Calculation(grd.ActiveCell.Row)
        End If
        ' Free quantity changes no row amounts, so only the totals are refreshed.
        If grd.ActiveCell.Col = Free Then Summation()
    End Sub
End Class
