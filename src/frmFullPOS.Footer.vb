' Handles the point-of-sale form's footer totals, duplicate-line merging and full-screen layout.
' LoadWindow stores the edit, reference and KOT flags in form fields for the rest of the form to
' read. Summarize folds grid rows that share an item key and Rat value into the earlier row, then
' calls Calculation for that row. The discount, other-expense and round-off boxes accept only
' numeric keystrokes, and their TextChanged handlers rebuild lblTotal from lblNetAmt and the
' charge boxes. The Resize handler pins the form to the screen and lays out its panels relative to
' the grid's right edge.
Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set on the first Resize that grows the widths, so later Resize events do not add CRat again.
    ''' </summary>
    Private mWidthsGrown As Boolean
    ''' <summary>
    ''' Set on the first Resize that applies the GFloor offsets, so later Resize events do not move
    ''' those panels again.
    ''' </summary>
    Private mFloorShifted As Boolean


    ''' <summary>
    ''' Only records the mode flags in form fields; nothing is loaded or drawn here.
    ''' </summary>
    Public Sub LoadWindow(ByVal _VchType As String, Optional ByVal _EditMode As Boolean = False, Optional ByVal _RefId As Integer = 0, Optional ByVal _KOT As Boolean = False)

        isKOT = _KOT
        EditMode = _EditMode
        RefId = _RefId

    End Sub


    Public Sub Summarize()

        ' BarCode mode matches rows on column 2, otherwise on column 4; both branches also need
        ' equal Rat column values before merging.
        If mdlMain.BarCode Then


            Dim ij As Integer
            ' ij is the last row index, and rows are scanned from 1. A For bound is evaluated only
            ' once, so the shrinking ij has to be checked by hand inside the inner loop.
            ij = grd.Rows - 1

            For i As Integer = 1 To ij - 1
                For j As Integer = i + 1 To ij


                    ' Stops before row ij, so the last row is never compared or merged. For
                    ' example, 5 rows give ij=4 and rows 1 to 3 are compared; after one deletion
                    ' ij=3 and only rows 1 and 2 stay in range.
                    If j >= ij Then
                        Exit For
                    End If


                    If grd.Cell(i, 2).Text = grd.Cell(j, 2).Text Then
                        If Val(grd.Cell(i, Rat).Text) = Val(grd.Cell(j, Rat).Text) Then
                            ' Val reads non-numeric text as 0, so a blank column 7 cell adds
                            ' nothing. Row j's column 7 value moves into row i before row j is
                            ' deleted.
                            grd.Cell(i, 7).Text = Val(grd.Cell(i, 7).Text) + Val(grd.Cell(j, 7).Text)
                            grd.Row(j).Delete()
                            ij = ij - 1
                            ' After the delete, the next row shifts into index j. Stepping j back
                            ' re-checks that row instead of skipping it.
                            j = j - 1
                            ' Recomputes row i because its column 7 value just changed.
                            Call Calculation(i)

                        End If
                    End If

                Next
            Next

        Else


            Dim ij As Integer
            ij = grd.Rows - 1

            For i As Integer = 1 To ij - 1
                For j As Integer = i + 1 To ij


                    If j >= ij Then
                        Exit For
                    End If


                    ' Same merge as the BarCode branch, but keyed on column 4.
                    If grd.Cell(i, 4).Text = grd.Cell(j, 4).Text Then
                        If Val(grd.Cell(i, Rat).Text) = Val(grd.Cell(j, Rat).Text) Then
                            grd.Cell(i, 7).Text = Val(grd.Cell(i, 7).Text) + Val(grd.Cell(j, 7).Text)
                            grd.Row(j).Delete()
                            ij = ij - 1
                            j = j - 1
                            Call Calculation(i)

                        End If
                    End If

                Next
            Next

        End If

    End Sub

    Private Sub txtDisPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisPer.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDisPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisPer.KeyPress
        ' Accepts a key only if the current text with the key appended still parses as numeric, or
        ' if the key is Backspace (8). The check assumes typing at the end of the text, not at the
        ' caret.
        If Not (IsNumeric(txtDisPer.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDisPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisPer.TextChanged
        ' Discount amount is net × percent / 100 to 2 places, so net 250 at 10 gives 25.00.
        ' Writing txtDiscount raises its TextChanged, which refreshes lblTotal.
        txtDiscount.Text = Math.Round(CDbl((Val(lblNetAmt.Text) * Val(txtDisPer.Text)) / 100), 2).ToString("0.00")
    End Sub

    Private Sub txtDiscount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscount.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDiscount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscount.KeyPress
        If Not (IsNumeric(txtDiscount.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        ' Total is net + extra + delivery + service + other expense − discount + round-off,
        ' rounded to GBillAmountRound places. For example, net 100 with discount 10 and round-off
        ' 0.5 gives 90.5 before formatting.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), GBillAmountRound).ToString(FixBFormat)
    End Sub

    Private Sub txtOtherExpense_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherExpense.KeyPress
        If Not (IsNumeric(txtOtherExpense.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtOtherExpense_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherExpense.TextChanged
        ' Uses the same total formula as the discount handler, so a change in either box yields
        ' the same figure.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), GBillAmountRound).ToString(FixBFormat)
    End Sub

    Private Sub txtOtherExpense_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseClick
        ' A single click selects the whole value, so typing replaces it; a double-click clears
        ' that selection for in-place edits.
        txtOtherExpense.SelectAll()
    End Sub

    Private Sub txtOtherExpense_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseDoubleClick
        txtOtherExpense.DeselectAll()
    End Sub

    ''' <summary>
    ''' One handler shares SetFocus across the round-off, narration, salesman and other-expense
    ''' controls.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRoundOff.KeyDown, txtNarration.KeyDown, cboSalesMan.KeyDown, txtOtherExpense.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtRoundOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        ' Also allows 45, the minus sign, because a round-off can be negative.
        If Not (IsNumeric(txtRoundOff.Text & e.KeyChar) Or Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 45) Then
            e.Handled = True
        End If
    End Sub


    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged

        ' When GAutoRoundoff is set, editing the round-off box leaves lblTotal unchanged.
        If Not GAutoRoundoff Then lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), GBillAmountRound).ToString(FixBFormat)

    End Sub

    Private Sub frmSales_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Minimized windows skip layout. Setting Size below may raise Resize again, which the
        ' one-time flags tolerate.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        Me.Size = New Size(My.Computer.Screen.Bounds.Width, My.Computer.Screen.Bounds.Height)
        Me.Location = New Point(My.Computer.Screen.Bounds.Left, My.Computer.Screen.Bounds.Top)

        ' Grows these widths by CRat once per form instance, and only on screens wider than 1024.
        If My.Computer.Screen.Bounds.Width > 1024 AndAlso Not mWidthsGrown Then
            mWidthsGrown = True
            grd.Width = grd.Width + CRat
            grdKOT.Width = grdKOT.Width + CRat
            txtBatchCode.Width = txtBatchCode.Width + CRat
            txtItemCode.Width = txtItemCode.Width + CRat
            txtNarration.Width = txtNarration.Width + CRat
            clbKOT.Width = clbKOT.Width + CRat
            plKOT.Width = plKOT.Width + CRat
            flpFloor.Width = flpFloor.Width + CRat
        End If

        If GFoodDeliveryService Then
            ' Uses btnKOT's position from before it is moved further down this method.
            clbKOT.Width = btnKOT.Left + btnKOT.Width - 100
            plKOT.Width = btnKOT.Left + btnKOT.Width - 100
            flpFloor.Width = btnKOT.Left + btnKOT.Width - 100

            flpFDS.Left = btnKOT.Left + btnKOT.Width - 93
        End If

        ' TempRight is the right edge of the grid column: buttons on the left side align to it,
        ' and the right-hand column starts at it.
        Dim TempRight As Short = grd.Width + CRat
        btnSave1.Left = TempRight - btnSave1.Width - CRat
        btnPrint.Left = TempRight - btnPrint.Width - CRat

        ' Centred on half of TempRight, then nudged 27 to the left.
        lblTotal.Left = TempRight / 2 - lblTotal.Width / 2
        gbMOP.Left = TempRight / 2 - gbMOP.Width / 2
        lblTotal.Left = lblTotal.Left - 27
        gbMOP.Left = gbMOP.Left - 27

        btnKOT.Left = TempRight - btnKOT.Width - CRat
        btnPendingBill.Left = TempRight - btnKOT.Width - btnPendingBill.Width - Amt

        flpTable.Left = TempRight
        flpTable.Width = Me.Width - CRat - TempRight

        flpCategory.Width = Me.Width - Amt
        flpItem.Width = Me.Width - TempRight - taxInc + 3
        flpModifier.Width = Me.Width - TempRight - taxInc + 3

        tabDetails.Width = Me.Width - 5 - TempRight
        tabDetails.Left = TempRight
        cboParty.Left = TempRight
        lblCustomer.Left = TempRight

        btnClose.Left = Me.Width - btnClose.Width - CRat
        btnCustAdd.Left = btnClose.Left - btnCustAdd.Width - 1

        cboParty.Width = Me.Width - DisAmt - TempRight - btnClose.Width * 1 - txtMobileNo.Width * 1 - btnCustAdd.Width
        txtMobileNo.Left = Me.Width - txtMobileNo.Width - btnClose.Width - DisPer - btnCustAdd.Width
        lblMobleNo.Left = Me.Width - txtMobileNo.Width - btnClose.Width - DisPer - btnCustAdd.Width

        btnRemove.Left = TempRight - btnRemove.Width - 5
        btnMinus.Left = btnRemove.Left - btnMinus.Width
        btnPLUS.Left = btnMinus.Left - btnPLUS.Width

        ' These overwrite the CRat growth above, sizing both code boxes to end at btnPLUS.
        txtItemCode.Width = btnPLUS.Left - CRat
        txtBatchCode.Width = btnPLUS.Left - CRat

        flp.Left = cboSalesMan.Left
        flp.Width = btnClose.Left - cboSalesMan.Left - 5

        ' tabDetails reaches the screen bottom less CRat. flpItem leaves 40 inside it and, with
        ' GModifiers, also leaves room for flpModifier.
        tabDetails.Height = My.Computer.Screen.Bounds.Height - tabDetails.Location.Y - CRat
        If GModifiers Then
            flpItem.Height = tabDetails.Height - 40 - flpModifier.Height
        Else
            flpItem.Height = tabDetails.Height - 40
        End If

        ' The grids stop 160 above the form bottom, leaving a footer band for the buttons placed
        ' at fixed offsets below.
        grd.Height = Me.Height - grd.Location.Y - 160
        grdKOT.Height = Me.Height - grdKOT.Location.Y - 160

        btnNew.Location = New Point(btnNew.Location.X, Me.Height - 153)
        btnHold.Location = New Point(btnHold.Location.X, Me.Height - 99)
        ' btnSave1 ends 3 to the right of the Left set above. btnPrint and btnDrawer take their X
        ' from it, so this line must run first.
        btnSave1.Location = New Point(btnSave1.Location.X + 3, Me.Height - 99)
        btnPrint.Location = New Point(btnSave1.Location.X, Me.Height - 153)
        btnDrawer.Location = New Point(btnSave1.Location.X + btnDrawer.Width + 2, Me.Height - 153)
        lblTotal.Location = New Point(lblTotal.Location.X, Me.Height - 148)
        gbMOP.Location = New Point(gbMOP.Location.X, Me.Height - 105)
        txtNarration.Location = New Point(txtNarration.Location.X, Me.Height - 34)
        txtNOP.Location = New Point(txtNOP.Location.X, Me.Height - 34)
        lblNOP.Location = New Point(lblNOP.Location.X, Me.Height - 50)
        ' GFloor shifts the category, table and KOT panels by about 5 pixels once; the flag stops
        ' repeated Resize events from moving them further.
        If GFloor AndAlso Not mFloorShifted Then
            mFloorShifted = True
            flpCategory.Location = New Point(flpCategory.Location.X, flpCategory.Location.Y + 5)
            flpCategory.Size = New Size(flpCategory.Size.Width, flpCategory.Size.Height - 5)
            flpTable.Size = New Size(flpTable.Size.Width, flpTable.Size.Height + 5)
            plKOT.Location = New Point(plKOT.Location.X, plKOT.Location.Y + 6)
            plKOT.Size = New Size(plKOT.Size.Width, plKOT.Size.Height - 1)
            clbKOT.Location = New Point(clbKOT.Location.X, clbKOT.Location.Y + 5)
        End If

    End Sub

End Class
