' Keeps the purchase form's footer totals in step with its inputs, spreads the footer charges over
' the grid rows, lays the form out on resize and writes the voucher's ledger rows. Editing other
' expense or discount shares other expense, freight, customs duty and discount across the rows in
' proportion to column 8 against the gross amount, writes column 9, then recomputes lblTotal. The
' discount-percent box sets txtDiscount, so its change runs that same recomputation. LoadWindow
' stores the voucher type that VoucherInsert later branches on. VoucherInsert writes paired Dr/Cr
' rows into tblAccounts for the net purchase, then VAT, freight and customs duty where they apply.
Imports FlexCell

Partial Public Class frmPurchase
    Inherits Form

    ''' <summary>
    ''' Each row's share of a charge is charge / gross * row amount in column 8, so the shares add
    ''' up to the charge when column 8 sums to the gross. Example: gross 1000, row amount 200, other
    ''' expense 50, discount 20, no freight or duty gives 200 + 10 - 4 = 206 in column 9. Any
    ''' exception in the loop is swallowed, and lblTotal is still recalculated after it.
    ''' </summary>
    Private Sub txtOtherExpense_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtOtherExpense.TextChanged
        Try
            Dim GTotal As Double
            GTotal = Val(lblGrossAmt.Text)
            ' Rows 1 to Rows - 2 are walked, so row 0 and the last grid row are left out of the
            ' allocation.
            For j As Integer = 1 To grd.Rows - 2
                ' With a gross of zero or less, no division happens and every walked row's column
                ' 9 is set to 0.
                If GTotal > 0 Then
                    Dim OtherEx As Double
                    Dim Disc As Double
                    Dim Frieght As Double
                    Dim CusDuty As Double
                    OtherEx = Val(txtOtherExpense.Text) / GTotal * Val(grd.Cell(j, 8).Text)
                    Disc = Val(txtDiscount.Text) / GTotal * Val(grd.Cell(j, 8).Text)
                    Frieght = Val(txtFreightCharge.Text) / GTotal * Val(grd.Cell(j, 8).Text)
                    CusDuty = Val(txtCustomsDuty.Text) / GTotal * Val(grd.Cell(j, 8).Text)
                    ' The sum is rounded to GPriceRound places and then formatted with "0.00", so
                    ' the text always shows two decimals whatever GPriceRound is.
                    grd.Cell(j, 9).Text = (Math.Round(Val(grd.Cell(j, 8).Text) + OtherEx + Frieght + CusDuty - Disc, GPriceRound)).ToString("0.00")
                Else
                    grd.Cell(j, 9).Text = 0
                End If
            Next
        Catch EX As Exception
        End Try
        ' Footer total is net amount plus other expense, freight and customs duty, less discount,
        ' plus round-off; Val reads empty or non-numeric text as 0. Example: net 1000, other 50,
        ' freight 30, duty 0, discount 20, round-off -0.5 gives 1059.5.
        lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) + Val(txtFreightCharge.Text) + Val(txtCustomsDuty.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text)
    End Sub

    Private Sub txtRoundOff_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRoundOff.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtRoundOff_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        ' A key is accepted only if the current text with that character appended still parses as
        ' a number, or the key is Backspace or the minus sign (45), which lets a negative
        ' round-off be started. The check always appends at the end, not at the caret.
        If Not (IsNumeric(txtRoundOff.Text & e.KeyChar) Or (Asc(e.KeyChar) = Keys.Back) Or (Asc(e.KeyChar) = 45)) Then e.Handled = True
    End Sub

    Private Sub txtRoundOff_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRoundOff.TextChanged
        ' Same total formula as the other-expense handler; a round-off edit changes only lblTotal
        ' and leaves column 9 of the grid as it was.
        lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) + Val(txtFreightCharge.Text) + Val(txtCustomsDuty.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text)
    End Sub

    ''' <summary>
    ''' Only stores the arguments; nothing on the form is refreshed here, so code reading VchType,
    ''' EditMode or RefID sees the new values only after this call.
    ''' </summary>
    Public Sub LoadWindow(_VchType As String, Optional _EditMode As Boolean = False, Optional _RefId As Integer = 0)
        VchType = _VchType
        EditMode = _EditMode
        RefID = _RefId
    End Sub

    Private Sub cboSalesMan_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDiscountPer_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDiscountPer.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDisPer_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscountPer.KeyPress
        ' Unlike the round-off box, the minus sign is not let through here, so only a non-negative
        ' percentage can be typed.
        If Not (IsNumeric(txtDiscountPer.Text & e.KeyChar) Or (Asc(e.KeyChar) = Keys.Back)) Then e.Handled = True
    End Sub

    Private Sub txtDisPer_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDiscountPer.TextChanged
        ' Discount is derived from the net amount, not the gross, and rounded to four places; e.g.
        ' net 1000 at 2.5 gives 25. Setting txtDiscount.Text raises its TextChanged, which
        ' reallocates the grid and refreshes lblTotal.
        txtDiscount.Text = Math.Round(Val(lblNetAmt.Text) * Val(txtDiscountPer.Text) / 100, 4)
    End Sub

    Private Sub txtDiscount_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDiscount.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDiscount_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscount.KeyPress
        If Not (IsNumeric(txtDiscount.Text & e.KeyChar) Or (Asc(e.KeyChar) = Keys.Back)) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Repeats the allocation and total of the other-expense handler, so a discount typed directly
    ''' or set from the percentage box updates column 9 and lblTotal; the two copies must change
    ''' together.
    ''' </summary>
    Private Sub txtDiscount_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDiscount.TextChanged
        Try
            Dim GTotal As Double
            GTotal = Val(lblGrossAmt.Text)
            For j As Integer = 1 To grd.Rows - 2
                If GTotal > 0 Then
                    Dim OtherEx As Double
                    Dim Disc As Double
                    Dim Frieght As Double
                    Dim CusDuty As Double
                    OtherEx = Val(txtOtherExpense.Text) / GTotal * Val(grd.Cell(j, 8).Text)
                    Disc = Val(txtDiscount.Text) / GTotal * Val(grd.Cell(j, 8).Text)
                    Frieght = Val(txtFreightCharge.Text) / GTotal * Val(grd.Cell(j, 8).Text)
                    CusDuty = Val(txtCustomsDuty.Text) / GTotal * Val(grd.Cell(j, 8).Text)
                    grd.Cell(j, 9).Text = (Math.Round(Val(grd.Cell(j, 8).Text) + OtherEx + Frieght + CusDuty - Disc, GPriceRound)).ToString("0.00")
                Else
                    grd.Cell(j, 9).Text = 0
                End If
            Next
        Catch EX As Exception
        End Try
        lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) + Val(txtFreightCharge.Text) + Val(txtCustomsDuty.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text)
    End Sub

    Private Sub txtNarration_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNarration.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Width comes from the screen: wider than 1024 pixels leaves 130 pixels spare, otherwise EXD
    ''' is subtracted, and height is kept. The controls below are placed from the new Me.Width, so
    ''' the size has to be set first. Nothing is laid out while minimized.
    ''' </summary>
    Private Sub frmStockJournal_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        If Not WindowState = FormWindowState.Minimized Then
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
            Else
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - EXD, Me.Height)
            End If

            grd.Size = New Size(Me.Width - NetAmt, grd.Size.Height)
            cboParty.Width = Me.Width - cboParty.Location.X - EXD
            tabFooter.Size = New Size(Me.Width - Ntxbl, tabFooter.Height)
            txtNarration.Width = Me.Width - txtNarration.Location.X - EXD
            ' The amount boxes are right-aligned 30 pixels in from the form's right edge.
            txtOtherExpense.Left = Me.Width - txtOtherExpense.Width - 30
            txtRoundOff.Left = Me.Width - txtRoundOff.Width - 30
            txtDiscount.Left = Me.Width - txtDiscount.Width - 30
            ' The discount-percent box sits to the left of the discount box with a 3-pixel gap.
            txtDiscountPer.Left = Me.Width - txtDiscount.Width - txtDiscountPer.Width - 30 - 3
            ' All three labels are offset by txtOtherExpense's width, so they line up only while
            ' the amount boxes share that width.
            lblOtherExpense.Left = Me.Width - lblOtherExpense.Width - txtOtherExpense.Width - 30
            lblDiscount.Left = Me.Width - lblDiscount.Width - txtOtherExpense.Width - 30
            lblRoundOff.Left = Me.Width - lblRoundOff.Width - txtOtherExpense.Width - 30
            ' The narration label and both total labels are centred horizontally on the form.
            lblNarration.Left = (Me.Width / 2) - (lblNarration.Width / 2)
            lblTotal.Left = Me.Width / 2 - lblTotal.Width / 2
            lblTotal1.Left = Me.Width / 2 - lblTotal1.Width / 2
            ' The form is centred on frmMain, moved left by 60 or 10 pixels on the same 1024-pixel
            ' test, and moved up 45 pixels.
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 60
            Else
                Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 10
            End If
            Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 45
        End If
    End Sub

    ''' <summary>
    ''' Writes the ledger rows for voucher ID. Each posting is a Dr row with AmountD and a Cr row
    ''' with AmountC for the same amount, with DrLID and CrLID swapped between them. Returns True if
    ''' any ExecuteQuery call returned 0, or if an exception was caught after its message was shown;
    ''' otherwise False.
    ''' </summary>
    Function VoucherInsert(ID As Integer) As Boolean
        Dim Temp As Boolean
        Dim strNarration As String = ""
        Dim strPart As String = ""
        Dim strPart1 As String = ""
        Dim VchType1, CrLID As Integer
        Dim strSQL As String
        Dim Set1 As Short

        Try
            ' Single quotes are doubled because these values are concatenated into SQL text
            ' literals; the date uses the invariant yyyyMMdd form so it does not depend on the
            ' machine culture.
            Dim strInvNo As String = Replace(txtInvNo.Text, "'", "''")
            Dim strNarr As String = Replace(txtNarration.Text, "'", "''")
            Dim strDate As String = dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)

            ' Set1 fills the Set column of the Cr rows: 0 for Cash, 1 otherwise; the Dr rows
            ' always get Set 1.
            If cboMOP.Text = "Cash" Then
                Set1 = 0
            Else
                Set1 = 1
            End If
            strNarration = "By Purchase,VAT Paid"

            ' CrLID and VchType1 are assigned only when VchType is Purchase; for any other type
            ' they keep their initial 0 in every row written.
            If VchType = "Purchase" Then
                If cboMOP.Text = "Cash" Then
                    CrLID = 3
                Else
                    ' On credit the counter ledger is the selected party's Value; with no party
                    ' selected, reading Value throws and the catch returns True. The same holds
                    ' for cboSalesMan in every insert.
                    CrLID = DirectCast(cboParty.SelectedItem, ValueDescriptionPair).Value
                End If

                VchType1 = 6
            End If

            ' Particulars always gets strNarration; Particulars1 gets strPart on the Dr row and
            ' strPart1 on the Cr row, which is the party name on credit and the same label as the
            ' Dr row on cash.
            strPart = "PURCHASE"
            If cboMOP.Text = "Cash" Then
                strPart1 = strPart
            Else
                strPart1 = Replace(cboParty.Text, "'", "''")
            End If
            ' GetMaxID is called again before every insert, so each row takes the value current at
            ' that moment as its AccountID.
            Dim ACID As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' The posted amount is lblTotal less tax, other expense, freight and customs duty, so
            ' discount and round-off stay in it. Example: net 1100, other 50, freight 30, no duty,
            ' discount or round-off gives a total of 1180; less tax 100, other 50 and freight 30
            ' leaves 1000.
            strSQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[Set]) VALUES(" & ACID & "," & ID & ",'" & strInvNo & "','" & VchType & "','" & strDate & "'," & VchType1 & ",'Dr'," & CrLID & ",'" & strNarration & "','" & strPart & "'," & Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) - Val(txtFreightCharge.Text) - Val(txtCustomsDuty.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & strNarr & "',1)"
            If obj.ExecuteQuery(strSQL) = 0 Then Temp = True

            ACID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' Mirrors the Dr row with the two ledger ids swapped, the amount in AmountC and Set1
            ' in Set.
            strSQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[Set]) VALUES(" & ACID & "," & ID & ",'" & strInvNo & "','" & VchType & "','" & strDate & "'," & CrLID & ",'Cr'," & VchType1 & ",'" & strNarration & "','" & strPart1 & "'," & Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) - Val(txtFreightCharge.Text) - Val(txtCustomsDuty.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & strNarr & "'," & Set1 & ")"
            If obj.ExecuteQuery(strSQL) = 0 Then Temp = True


            ' The tax pair is written only when the tax type text is exactly "VAT", posts
            ' lblTaxAmt, and uses NBc as VchType1.
            If cboTaxType.Text = "VAT" Then

                If VchType = "Purchase" Then
                    If cboMOP.Text = "Cash" Then
                        CrLID = 3
                    Else
                        CrLID = DirectCast(cboParty.SelectedItem, ValueDescriptionPair).Value
                    End If
                    VchType1 = NBc
                End If
                strPart = "VAT PAID"
                If cboMOP.Text = "Cash" Then
                    strPart1 = strPart
                Else
                    strPart1 = Replace(cboParty.Text, "'", "''")
                End If
                ACID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                strSQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[Set]) VALUES(" & ACID & "," & ID & ",'" & strInvNo & "','" & VchType & "','" & strDate & "'," & VchType1 & ",'Dr'," & CrLID & ",'" & strNarration & "','" & strPart & "'," & Val(lblTaxAmt.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & strNarr & "',1)"
                If obj.ExecuteQuery(strSQL) = 0 Then Temp = True


                ACID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                strSQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[Set]) VALUES(" & ACID & "," & ID & ",'" & strInvNo & "','" & VchType & "','" & strDate & "'," & CrLID & ",'Cr'," & VchType1 & ",'" & strNarration & "','" & strPart1 & "'," & Val(lblTaxAmt.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & strNarr & "'," & Set1 & ")"
                If obj.ExecuteQuery(strSQL) = 0 Then Temp = True
            End If

            ' Freight and customs duty pairs are written only for amounts above zero; a zero or
            ' negative charge posts nothing.
            If Val(txtFreightCharge.Text) > 0 Then
                If VchType = "Purchase" Then
                    If cboMOP.Text = "Cash" Then
                        CrLID = 3
                    Else
                        CrLID = DirectCast(cboParty.SelectedItem, ValueDescriptionPair).Value
                    End If
                    VchType1 = 31
                End If
                strPart = "FREIGHT CHARGES"
                If cboMOP.Text = "Cash" Then
                    strPart1 = strPart
                Else
                    strPart1 = Replace(cboParty.Text, "'", "''")
                End If
                ACID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                strSQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[Set]) VALUES (" & ACID & "," & ID & ",'" & strInvNo & "','" & VchType & "','" & strDate & "'," & VchType1 & ",'Dr'," & CrLID & ",'" & strNarration & "','" & strPart & "'," & Val(txtFreightCharge.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & strNarr & "',1)"
                If obj.ExecuteQuery(strSQL) = 0 Then Temp = True

                ACID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                strSQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[Set]) VALUES (" & ACID & "," & ID & ",'" & strInvNo & "','" & VchType & "','" & strDate & "'," & CrLID & ",'Cr'," & VchType1 & ",'" & strNarration & "','" & strPart1 & "'," & Val(txtFreightCharge.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & strNarr & "'," & Set1 & ")"
                If obj.ExecuteQuery(strSQL) = 0 Then Temp = True
            End If

            If Val(txtCustomsDuty.Text) > 0 Then
                If VchType = "Purchase" Then
                    If cboMOP.Text = "Cash" Then
                        CrLID = 3
                    Else
                        CrLID = DirectCast(cboParty.SelectedItem, ValueDescriptionPair).Value
                    End If
                    VchType1 = 33
                End If
                strPart = "CUSTOMS DUTY"
                If cboMOP.Text = "Cash" Then
                    strPart1 = strPart
                Else
                    strPart1 = Replace(cboParty.Text, "'", "''")
                End If
                ACID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                strSQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[Set]) VALUES (" & ACID & "," & ID & ",'" & strInvNo & "','" & VchType & "','" & strDate & "'," & VchType1 & ",'Dr'," & CrLID & ",'" & strNarration & "','" & strPart & "'," & Val(txtCustomsDuty.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & strNarr & "',1)"
                If obj.ExecuteQuery(strSQL) = 0 Then Temp = True

                ACID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                strSQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[Set]) VALUES (" & ACID & "," & ID & ",'" & strInvNo & "','" & VchType & "','" & strDate & "'," & CrLID & ",'Cr'," & VchType1 & ",'" & strNarration & "','" & strPart1 & "'," & Val(txtCustomsDuty.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & strNarr & "'," & Set1 & ")"
                If obj.ExecuteQuery(strSQL) = 0 Then Temp = True

            End If

            Return Temp
        Catch Ex As Exception
            MsgBox(Ex.Message)
            Return True
        End Try
    End Function

    Private Sub txtInvNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtInvNo.KeyDown
        SetFocus(e)
    End Sub

    Private Sub NewToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles NewToolStripButton.Click
        NewEntry()
    End Sub
End Class
