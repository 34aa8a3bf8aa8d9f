' Recomputes a point-of-sale form's footer totals from its item grid and handles keys on two grids
' and the party box. Summation has two modes: when isKOT is set it sums only quantity and amount
' from grdKOT; otherwise it sums many columns from grd and applies charges, discount and optional
' whole-number round-off. The labels act as running accumulators: each is zeroed, added to per row
' through Val, then rounded and formatted at the end. NewEntry calls Reset to clear grd and its
' totals, then clears grdKOT and the other fields and fetches fresh voucher numbers.
Imports System.Windows.Forms
Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    Sub Summation()
        If isKOT = True Then
            lblQty.Text = 0
            lblAmount.Text = 0
            lblTotal.Text = 0
            ' Rows run from 1 to Rows - 2, skipping row 0 and the last row. After Reset or
            ' NewEntry the grid has two rows, so this loop does not run and the totals stay 0.
            For i As Integer = 1 To grdKOT.Rows - 2
                lblQty.Text = Val(lblQty.Text) + Val(grdKOT.Cell(i, 4).Text)
                lblAmount.Text = Val(lblAmount.Text) + Val(grdKOT.Cell(i, 6).Text)
                lblTotal.Text = Val(lblTotal.Text) + Val(grdKOT.Cell(i, 6).Text)
            Next
            ' Rounding happens once, after summing, so per-row fractions are not lost along the
            ' way.
            lblQty.Text = Math.Round(Val(lblQty.Text), GQtyRound, MidpointRounding.AwayFromZero).ToString(FixQFormat)
            lblAmount.Text = Math.Round(Val(lblAmount.Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString(FixCFormat)
            lblTotal.Text = Math.Round(Val(lblTotal.Text), GBillAmountRound, MidpointRounding.AwayFromZero).ToString(FixBFormat)
        Else
            lblQty.Text = 0
            lblFree.Text = 0
            lblGrossAmt.Text = 0
            lblTaxAmt.Text = 0
            lblItemDiscount.Text = 0
            lblAmount.Text = 0
            lblNetAmt.Text = 0
            lblTotal.Text = 0
            lblTaxableAmt.Text = 0
            lblNonTaxAmt.Text = 0

            For i As Integer = 1 To grd.Rows - 2
                ' Quantity includes the free quantity in column 8, which lblFree also counts on
                ' its own. For example, 5 sold and 1 free gives lblQty 6 and lblFree 1.
                lblQty.Text = Val(lblQty.Text) + Val(grd.Cell(i, 7).Text) + Val(grd.Cell(i, 8).Text)
                lblFree.Text = Val(lblFree.Text) + Val(grd.Cell(i, 8).Text)
                lblGrossAmt.Text = Val(lblGrossAmt.Text) + Val(grd.Cell(i, groAmt).Text)
                lblItemDiscount.Text = Val(lblItemDiscount.Text) + Val(grd.Cell(i, DisAmt).Text)
                lblAmount.Text = Val(lblAmount.Text) + Val(grd.Cell(i, Amt).Text)
                lblTaxAmt.Text = Val(lblTaxAmt.Text) + Val(grd.Cell(i, TaxAmt).Text)
                ' Column 16 is added to the taxable total only for rows whose tax percent is
                ' non-zero.
                If Val(grd.Cell(i, TPer).Text) <> 0 Then
                    lblTaxableAmt.Text = Val(lblTaxableAmt.Text) + Val(grd.Cell(i, 16).Text)
                End If
                lblNonTaxAmt.Text = Val(lblNonTaxAmt.Text) + Val(grd.Cell(i, Ntxbl).Text)
                lblNetAmt.Text = Val(lblNetAmt.Text) + Val(grd.Cell(i, NetAmt).Text)
            Next

            ' This uses the unrounded lblNetAmt sum, because lblNetAmt is rounded only further
            ' down.
            lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text) + Val(txtExtraCharge.Text) + Val(txtServiceCharge.Text) + Val(txtDeliveryCharge.Text)
            lblTotal.Text = Math.Round(Val(lblTotal.Text), GBillAmountRound, MidpointRounding.AwayFromZero).ToString(FixBFormat)
            ' With auto round-off, the total is rebuilt without the typed round-off, rounded to a
            ' whole number with halves going away from zero, and the difference is written back as
            ' the round-off. For example, 100.40 gives a total of 100.00 and a round-off of -0.40,
            ' while 100.50 gives 101.00 and +0.50. This replaces the total set just above.
            If GAutoRoundoff = True Then
                lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtExtraCharge.Text) + Val(txtServiceCharge.Text) + Val(txtDeliveryCharge.Text)
                Dim Rnd As Double = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtExtraCharge.Text) + Val(txtServiceCharge.Text) + Val(txtDeliveryCharge.Text), 0, MidpointRounding.AwayFromZero)
                txtRoundOff.Text = (Rnd - Val(lblTotal.Text)).ToString("0.00")
                lblTotal.Text = Rnd.ToString("0.00")
            End If

            lblQty.Text = Math.Round(Val(lblQty.Text), GQtyRound, MidpointRounding.AwayFromZero).ToString(FixQFormat)
            lblFree.Text = Math.Round(Val(lblFree.Text), GQtyRound, MidpointRounding.AwayFromZero).ToString(FixQFormat)
            lblGrossAmt.Text = Math.Round(Val(lblGrossAmt.Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString(FixCFormat)
            ' The item discount uses a fixed two-decimal format instead of FixCFormat, matching
            ' Reset.
            lblItemDiscount.Text = Math.Round(Val(lblItemDiscount.Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString("0.00")
            lblAmount.Text = Math.Round(Val(lblAmount.Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString(FixCFormat)
            lblTaxAmt.Text = Math.Round(Val(lblTaxAmt.Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString(FixCFormat)
            lblTaxableAmt.Text = Math.Round(Val(lblTaxableAmt.Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString(FixCFormat)
            lblNonTaxAmt.Text = Math.Round(Val(lblNonTaxAmt.Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString(FixCFormat)
            lblNetAmt.Text = Math.Round(Val(lblNetAmt.Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString(FixCFormat)
        End If
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        ' F3 in column 4 opens the item window as an MDI child of frmMain, passing this form to
        ' LoadWindow.
        If grd.ActiveCell.Col = 4 Then
            If e.KeyCode = Keys.F3 Then
                Dim objforms As New frmItem
                objforms.MdiParent = frmMain
                objforms.LoadWindow(False, 0, True, Me)
                objforms.Show()
                objforms.Activate()
            End If
        End If
        ' Enter in column 7 returns focus to batch-code entry in barcode mode, or to item-code
        ' entry otherwise, clearing that box first.
        If grd.ActiveCell.Col = 7 Then
            If e.KeyCode = Keys.Enter Then
                If BarCode = True Then
                    txtBatchCode.Text = ""
                    txtBatchCode.Focus()
                Else
                    txtItemCode.Text = ""
                    txtItemCode.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub grd_KeyDown1(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdKOT.KeyDown
        If grdKOT.ActiveCell.Col = 4 Then
            If e.KeyCode = Keys.F3 Then
                Dim objforms As New frmItem
                objforms.MdiParent = frmMain
                objforms.LoadWindow(False, 0, True, Me)
                objforms.Show()
                objforms.Activate()
            End If
        End If
        ' Unlike grd, where Enter works in column 7, on grdKOT Enter works in column 4, the same
        ' column that handles F3.
        If grdKOT.ActiveCell.Col = 4 Then
            If e.KeyCode = Keys.Enter Then
                txtItemCode.Text = ""
                txtItemCode.Focus()
            End If
        End If
    End Sub

    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        ' When the active column is DisAmt, Calculation runs first and then CalculateRevDis for
        ' the same row. A change in column 8 only re-runs Summation.
        If grd.ActiveCell.Col = 7 Or grd.ActiveCell.Col = Rat Or grd.ActiveCell.Col = DisAmt Then Calculation(grd.ActiveCell.Row)
        If grd.ActiveCell.Col = DisPer Then CalculateDisPer(grd.ActiveCell.Row)
        If grd.ActiveCell.Col = DisAmt Then CalculateRevDis(grd.ActiveCell.Row)
        If grd.ActiveCell.Col = 8 Then Summation()
    End Sub
    Private Sub grd_KeyUp1(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdKOT.KeyUp
        If grdKOT.ActiveCell.Col = 4 Or grdKOT.ActiveCell.Col = 5 Then Calculation(grdKOT.ActiveCell.Row)
    End Sub

    Sub NewEntry()
        ' Setting Rows to 1 and then 2 drops every item row and leaves a single empty row.
        grdKOT.Rows = 1
        grdKOT.Rows = 2

        cboKOT.SelectedIndex = 0
        ' The party is kept when isKOTPOS is set.
        If isKOTPOS = False Then
            cboParty.Text = ""
        End If
        txtInvNoK.Text = obj.GetVchID("AN", "tblOrder", "KOT")

        Reset()
        txtNarration.Text = ""

        ' The invoice number is a token number when GResetInvNo is on, and a POS voucher ID
        ' otherwise.
        If GResetInvNo = True Then
            txtInvNo.Text = obj.GetTokenNo("TokenNo", "tblSales")
        Else
            txtInvNo.Text = obj.GetVchID("AN", "tblSales", "POS")
        End If
        dtpDate.Focus()
        txtItemCode.Text = ""
        lblCash.Text = "0.00"
        lblBalance.Text = "0.00"
        lblCardAmount.Text = "0.00"
        lblBankLedger.Text = "BANK"
        lblBankLedger.Tag = "4"
        lblPayMethod.Text = "Cash"
        lblUPIAmount.Text = "0.00"
        txtExtraCharge.Text = ""
        txtDeliveryCharge.Text = ""
        txtNOP.Text = ""
        txtTableList.Text = ""
        cboPriceList.SelectedIndex = 0
        txtAddress.Text = ""
        txtMobileNo.Text = ""
        txtPartyGSTIN.Text = ""
        ' Index 2 of the payment-mode list is chosen when GLockMixedMode is on, and index 0
        ' otherwise.
        If GLockMixedMode = True Then
            cboMOP.SelectedIndex = 2
        Else
            cboMOP.SelectedIndex = 0
        End If
        isCashDesk = False
        lblTotal.Tag = "0"
        strSql = ""
        strKSql = ""
        ' Any exception while setting the date is swallowed, so the date keeps its previous value.
        Try
            dtpDate.Value = DateTime.Now()
        Catch ex As Exception
        End Try
        ' TableOccupancy is called after TakeAway and the table list have been cleared, apart from
        ' TakeAway, which is reset just after.
        TableOccupancy()
        TakeAway = False
    End Sub

    Sub Reset()
        ' Only grd is cleared here, so NewEntry clears grdKOT separately. The labels are reset to
        ' formatted zeros matching the formats Summation uses.
        grd.Rows = 1
        grd.Rows = 2
        lblQty.Text = Val("0").ToString(FixQFormat)
        lblFree.Text = Val("0").ToString(FixQFormat)
        lblGrossAmt.Text = Val("0").ToString(FixCFormat)
        lblItemDiscount.Text = "0.00"
        lblAmount.Text = Val("0").ToString(FixCFormat)
        lblTaxAmt.Text = Val("0").ToString(FixCFormat)
        lblTaxableAmt.Text = Val("0").ToString(FixCFormat)
        lblNonTaxAmt.Text = Val("0").ToString(FixCFormat)
        lblNetAmt.Text = Val("0").ToString(FixCFormat)
        lblSOH.Text = Val("0").ToString(FixCFormat)
        txtOtherExpense.Text = ""
        txtServiceChargePer.Text = ""
        txtServiceCharge.Text = ""
        txtDisPer.Text = ""
        txtDiscount.Text = ""
        txtRoundOff.Text = ""
        lblTotal.Text = Val("0").ToString(FixBFormat)
    End Sub

    Private Sub SF_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMOP.KeyDown, txtInvNo.KeyDown
        ' Both controls pass the key event to the shared SetFocus routine.
        SetFocus(e)
    End Sub

    Private Sub cboParty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboParty.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 opens the party window modally with False and 0, with cboParty passed in. The
            ' local obj hides the form-level obj used for voucher numbers.
            Dim obj As New frmParty
            obj.LoadWindow("Customer", False, 0, True, cboParty)
            obj.ShowDialog()
        End If
        If e.KeyCode = Keys.F4 Then
            ' The drop-down is closed first so that F4 does not also toggle the list.
            cboParty.DroppedDown = False
            Dim Slno As Integer = 0
            ' If the selected item is not a ValueDescriptionPair, the cast fails and is ignored.
            ' Slno then stays 0 and no window opens.
            Try
                If cboParty.Text <> "" Then
                    Slno = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                End If
            Catch ex As Exception
            End Try
            If Slno <> 0 Then
                Dim obj As New frmParty
                obj.LoadWindow("Customer", True, Slno, True, cboParty)
                obj.ShowDialog()
            End If
        End If
    End Sub

End Class
