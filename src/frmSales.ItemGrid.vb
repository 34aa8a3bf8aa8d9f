' Fills and totals the item grid of a sales bill. An item ID goes to ItemLoad, which copies master
' data and any price-list rate into the active row. Calculation then works out that row's gross,
' discount, tax, taxable and net amounts, and Summation adds the item rows into the footer labels
' and sets the bill round-off. Key handlers drive the flow: F3 opens the item or party form, F8
' deletes a row, and releasing a key in the quantity, rate or discount columns recalculates. The
' grid keeps header row 0 and a blank last row for new entry, which ItemLoad extends and which
' totals and deletion skip.
Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

#Region "Constant"
#End Region

    ''' <summary>
    ''' Writes into the active row, not a row passed in, so the active cell must be on the target
    ''' row before the call. Column 26 gets the item's VAT only when the tax type is "VAT" and 0
    ''' otherwise. Any exception ends the method silently, and cells already written stay as they
    ''' are.
    ''' </summary>
    Public Sub ItemLoad(ByVal ItemID As Integer)
        Try
            Dim Sql As String
            Sql = "SELECT [ItemCode],[ItemName],[MRP],[SRate],[PRate],[CRate],[SIncl],[PIncl],[VAT],[Description],[Expiry] FROM [tblItemMaster] WHERE " & _
               " [tblItemMaster].[ItemID]=" & ItemID
            Dim DT As DataTable = obj.GetDataTable(Sql)
            Dim DR As DataRow
            For Each DR In DT.Rows
                grd.Cell(grd.ActiveCell.Row, 3).Text = ItemID.ToString
                If AdvancedSearch = True Then grd.Cell(grd.ActiveCell.Row, 4).Text = DR.Item("ItemCode").ToString
                grd.Cell(grd.ActiveCell.Row, 5).Text = DR.Item("ItemName").ToString
                grd.Cell(grd.ActiveCell.Row, 6).Text = DR.Item("MRP").ToString
                grd.Cell(grd.ActiveCell.Row, 9).Text = DR.Item("PRate").ToString
                grd.Cell(grd.ActiveCell.Row, 11).Text = DR.Item("SRate").ToString
                grd.Cell(grd.ActiveCell.Row, 10).Text = DR.Item("CRate").ToString
                grd.Cell(grd.ActiveCell.Row, 22).Text = DR.Item("SIncl").ToString
                grd.Cell(grd.ActiveCell.Row, 15).Text = DR.Item("Description").ToString
                grd.Cell(grd.ActiveCell.Row, 24).Text = DR.Item("Expiry").ToString
                grd.Cell(grd.ActiveCell.Row, 26).Text = 0
                If cboTaxType.Text = "VAT" Then
                    grd.Cell(grd.ActiveCell.Row, 26).Text = DR.Item("VAT").ToString
                End If
                grd.Cell(grd.ActiveCell.Row, 7).SetFocus()
                ' Filling the last row appends a new blank row, so there is still an empty row
                ' below for the next item.
                If grd.ActiveCell.Row = grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                ' Stock on hand is quantity in minus quantity out, summed over all stock history
                ' rows for the item.
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)

            Next
            ' Price-list pricing runs only when the global switch is on and a list other than
            ' "<NONE>" is selected. It overwrites the rate in the Rat column after the master
            ' rates have been written.
            If GPriceList Then
                If cboPriceList.Text <> "<NONE>" Then
                    Dim FR As Boolean
                    Dim RB As String = ""
                    Dim RP As Double
                    Sql = "SELECT [PriceList],[FixedRate],[RatePercent],[RatePer],[Base]  FROM [tblPriceList] WHERE [PriceListId]=" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value
                    DT = obj.GetDataTable(Sql)
                    ' If several rows come back, the last one's values win. With no row, FR stays
                    ' False, RP stays 0 and RB is empty, so the percentage branch sets the rate to
                    ' the column 9 value unchanged.
                    For Each DR In DT.Rows
                        FR = DR.Item("FixedRate")
                        RB = DR.Item("Base").ToString
                        RP = DR.Item("RatePer").ToString
                    Next
                    If FR = True Then
                        Sql = "SELECT [Rate] FROM [tblPriceListDetail] WHERE [PriceListID]=" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value & " AND [ItemId]=" & ItemID
                        DT = obj.GetDataTable(Sql)
                        For Each DR In DT.Rows()
                            ' A fixed-rate list replaces the rate only when it holds a nonzero
                            ' rate for this item; otherwise the rate from the master stays.
                            If Val(DR.Item("Rate")) <> 0 Then grd.Cell(grd.ActiveCell.Row, Rat).Text = DR.Item("Rate").ToString
                        Next
                    Else
                        ' A percentage list marks up a base. "Based on S.Rate" applies RP to the
                        ' value already in the Rat column, and any other base applies it to column
                        ' 9. A base of 100 with RP 10 gives 110.
                        If RB = "Based on S.Rate" Then
                            grd.Cell(grd.ActiveCell.Row, Rat).Text = Val(grd.Cell(grd.ActiveCell.Row, Rat).Text) + (Val(grd.Cell(grd.ActiveCell.Row, Rat).Text) * (RP / 100))
                        Else
                            grd.Cell(grd.ActiveCell.Row, Rat).Text = Val(grd.Cell(grd.ActiveCell.Row, 9).Text) + (Val(grd.Cell(grd.ActiveCell.Row, 9).Text) * (RP / 100))
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ThirdParty(ByVal DisplayMember As String)
        Try
            ' Single quotes in the code are doubled so the value stays inside the SQL string
            ' literal. The code and ID pair is added to column 4's dropdown and shown in the cell,
            ' and then ItemLoad fills the rest of the active row.
            Dim ItemID As Integer = obj.GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            grd.ComboBox(4).Items.Add(New ValueDescriptionPair(ItemID, DisplayMember))
            grd.Cell(grd.ActiveCell.Row, 4).Text = DisplayMember
            ItemLoad(ItemID)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' e is a grid row number. Each amount is rounded to GCurrencyRound places and stored as text,
    ''' and the next step reads that rounded text. The method ends with Summation, so the footer
    ''' follows every row change.
    ''' </summary>
    Public Sub Calculation(ByVal e As Integer)
        grd.Cell(e, groAmt).Text = Math.Round(Val(grd.Cell(e, 7).Text) * Val(grd.Cell(e, Rat).Text), GCurrencyRound).ToString("0.00")
        ' The discount amount is always derived from DisPer, so a value typed directly into the
        ' DisAmt column is replaced on recalculation.
        grd.Cell(e, DisAmt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) * (Val(grd.Cell(e, DisPer).Text) / 100), GCurrencyRound).ToString("0.00")
        ' When the rate includes tax, the tax is taken out of the amount. An amount of 118 at 18
        ' percent gives tax 118*18/118 = 18 and a taxable amount of 100.
        If grd.Cell(e, taxInc).Text = "True" Then

            Dim TP = Val(grd.Cell(e, TPer).Text)
            grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, TaxAmt).Text = Math.Round((Val(grd.Cell(e, Amt).Text) * TP) / (100 + TP), GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round((Val(grd.Cell(e, Amt).Text) - Val(grd.Cell(e, TaxAmt).Text)), GCurrencyRound).ToString("0.00")
            ' The non-taxable amount equals the taxable figure only when the tax percent is zero;
            ' otherwise it is 0.
            grd.Cell(e, Ntxbl).Text = If(TP = 0, Math.Round(Val(grd.Cell(e, txbl).Text), GCurrencyRound), 0).ToString("0.00")
        End If

        ' When the rate excludes tax, tax is added on top: 100 at 18 percent gives tax 18, taxable
        ' 100 and net 118. If taxInc holds neither "True" nor "False", neither branch runs and net
        ' is built from the amounts already in the row.
        If grd.Cell(e, taxInc).Text = "False" Then

            Dim TP = Val(grd.Cell(e, TPer).Text)
            grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, TaxAmt).Text = Math.Round((Val(grd.Cell(e, Amt).Text) * TP) / 100, GCurrencyRound).ToString("0.00")
            grd.Cell(e, txbl).Text = Math.Round(Val(grd.Cell(e, Amt).Text), GCurrencyRound).ToString("0.00")
            grd.Cell(e, Ntxbl).Text = If(TP = 0, Math.Round(Val(grd.Cell(e, txbl).Text), GCurrencyRound), 0).ToString("0.00")

        End If
        ' Net uses away-from-zero midpoint rounding, unlike the default to-even rounding used in
        ' the steps above, so 0.125 at two places becomes 0.13 here rather than 0.12.
        grd.Cell(e, NetAmt).Text = Math.Round(Val(grd.Cell(e, txbl).Text) + Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString("0.00")
        Summation()
    End Sub
    ''' <summary>
    ''' Rebuilds every footer total from scratch. Only rows 1 through Rows-2 are summed, which skips
    ''' header row 0 and the blank last row.
    ''' </summary>
    Public Sub Summation()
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
            ' The quantity total includes the free quantity from column 8, which is also totalled
            ' on its own.
            lblQty.Text = Val(lblQty.Text) + Val(grd.Cell(i, 7).Text) + Val(grd.Cell(i, 8).Text)
            lblFree.Text = Val(lblFree.Text) + Val(grd.Cell(i, 8).Text)
            lblGrossAmt.Text = Val(lblGrossAmt.Text) + Val(grd.Cell(i, groAmt).Text)
            lblItemDiscount.Text = Val(lblItemDiscount.Text) + Val(grd.Cell(i, DisAmt).Text)
            lblAmount.Text = Val(lblAmount.Text) + Val(grd.Cell(i, Amt).Text)
            lblTaxAmt.Text = Val(lblTaxAmt.Text) + Val(grd.Cell(i, TaxAmt).Text)
            ' The taxable total counts only rows with a nonzero tax percent; zero-tax rows reach
            ' the non-taxable total instead.
            If Val(grd.Cell(i, TPer).Text) <> 0 Then
                lblTaxableAmt.Text = Val(lblTaxableAmt.Text) + Val(grd.Cell(i, txbl).Text)
            End If
            lblNonTaxAmt.Text = Val(lblNonTaxAmt.Text) + Val(grd.Cell(i, Ntxbl).Text)
            lblNetAmt.Text = Val(lblNetAmt.Text) + Val(grd.Cell(i, NetAmt).Text)
        Next
        Dim RoundOff As String
        RoundOff = "F" & GBillAmountRound
        ' The bill total is net plus other expense minus bill discount, taken before any
        ' round-off.
        lblTotal.Text = Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text)
        Dim BillTotal As Double = Val(lblTotal.Text)
        ' A hand-entered round-off is added only when automatic round-off is off. Either way it is
        ' replaced below by the computed difference, which then holds it.
        If Not GAutoRoundoff Then
            lblTotal.Text = Val(lblTotal.Text) + Val(txtRoundOff.Text)
        End If
        lblTotal.Text = Math.Round(Val(lblTotal.Text), GBillAmountRound, MidpointRounding.AwayFromZero).ToString
        ' The round-off is the rounded total minus the total before any round-off. For example,
        ' 1234.56 rounded to 0 places gives 1235 and a round-off of 0.44.
        txtRoundOff.Text = (Val(lblTotal.Text) - BillTotal).ToString("0.00")

        ' These totals are rounded to two places for display only after the bill total has been
        ' computed from the unrounded sums.
        lblQty.Text = Math.Round(Val(lblQty.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblFree.Text = Math.Round(Val(lblFree.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblGrossAmt.Text = Math.Round(Val(lblGrossAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblItemDiscount.Text = Math.Round(Val(lblItemDiscount.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblAmount.Text = Math.Round(Val(lblAmount.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTaxAmt.Text = Math.Round(Val(lblTaxAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTaxableAmt.Text = Math.Round(Val(lblTaxableAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblNonTaxAmt.Text = Math.Round(Val(lblNonTaxAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblNetAmt.Text = Math.Round(Val(lblNetAmt.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
    End Sub
    ''' <summary>
    ''' F3 in column 4 opens the item form as an MDI child and passes this form to it. F8 deletes
    ''' the active row, except the header and the blank last row, and then retotals.
    ''' </summary>
    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If grd.ActiveCell.Col = 4 Then
            If e.KeyCode = Keys.F3 Then
                Dim NewForm As New frmItem
                NewForm.MdiParent = My.Forms.frmMain
                NewForm.LoadWindow(False, 0, True, Me)
                NewForm.Show()
                NewForm.Activate()
            End If
        End If
        If e.KeyCode = Keys.F8 Then
            If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
                grd.Row(grd.ActiveCell.Row).Delete()
                Summation()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in the taxable column jumps to the blank last row: column 2 in barcode mode, column 4
    ''' otherwise.
    ''' </summary>
    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        If e.KeyCode = Keys.Enter Then
            If grd.ActiveCell.Col = txbl Then
                If BarCode Then
                    grd.Cell(grd.Rows - 1, 2).SetFocus()
                Else
                    grd.Cell(grd.Rows - 1, 4).SetFocus()
                End If
            End If
        End If
        ' Releasing a key in quantity (column 7), rate or discount recalculates that row. The free
        ' quantity in column 8 changes only the totals, so it just resums.
        If grd.ActiveCell.Col = 7 Or grd.ActiveCell.Col = Rat Or grd.ActiveCell.Col = DisPer Or grd.ActiveCell.Col = DisAmt Then
            Calculation(grd.ActiveCell.Row)
        End If
        If grd.ActiveCell.Col = 8 Then
            Summation()
        End If
    End Sub

    ''' <summary>
    ''' Setting Rows to 1 and then 2 clears every item row and leaves the header plus one blank row.
    ''' The next invoice number comes from GetVchID for this voucher type.
    ''' </summary>
    Public Sub NewEntry()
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
        txtOtherExpense.Text = "0.00"
        txtDisPer.Text = "0.00"
        txtDiscount.Text = "0.00"
        txtRoundOff.Text = "0.00"
        lblTotal.Text = "0.00"
        txtNarration.Text = ""
        txtInvNo.Text = obj.GetVchID("AN", "tblSales", VchType)
        ' Focus goes to the date first; in barcode mode it then moves straight on to column 2 of
        ' the blank row.
        dtpDate.Focus()
        If BarCode Then grd.Cell(grd.Rows - 1, 2).SetFocus()
        lblCash.Text = "0.00"
        lblBalance.Text = "0.00"
        lblCardAmount.Text = "0.00"
        lblBankLedger.Text = "BANK"
        lblBankLedger.Tag = "4"
        lblPayMethod.Text = "Cash"
        lblUPIAmount.Text = "0.00"
        strSql = ""
        txtOrderList.Text = ""
        txtTableList.Text = ""
        cboPriceList.SelectedIndex = 0
        txtAddress.Text = ""
        txtMobileNo.Text = ""
        txtPartyGSTIN.Text = ""
    End Sub


    ''' <summary>
    ''' Key presses in these three controls are passed to the shared SetFocus routine.
    ''' </summary>
    Private Sub SF_KeyDown1(sender As Object, e As KeyEventArgs) Handles cboMOP.KeyDown, txtInvNo.KeyDown, dtpDate.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' F3 opens the party form modally in customer mode and passes this combo to it. Enter or Tab
    ''' moves into the grid's blank last row: column 2 in barcode mode, column 4 otherwise.
    ''' </summary>
    Private Sub cboParty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboParty.KeyDown
        If e.KeyCode = Keys.F3 Then
            Dim NewForm As New frmParty
            NewForm.LoadWindow("Customer", False, 0, True, cboParty)
            NewForm.ShowDialog()
        End If
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If BarCode Then
                grd.Cell(grd.Rows - 1, 2).SetFocus()
            Else
                grd.Cell(grd.Rows - 1, 4).SetFocus()
            End If
        End If
    End Sub

End Class
