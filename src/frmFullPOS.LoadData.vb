' Loads a saved order or a saved sale into the point-of-sale form and sets up the form's two grids
' and its option-driven controls. LoadData uses the form-level isKOT flag to choose between the
' order tables, which fill grdKOT, and the sales tables, which fill grd. Header and data columns
' share index fields such as Rat, Amt and TaxAmt, so SetWindow's headers and LoadData's values
' land in the same columns. Both methods use the rounding and format settings in mdlMain, so
' display precision matches input precision. SetWindow ends by calling GetWindow and then
' KOTColor.
Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the header row for ID, then its detail rows, and writes them into the form's controls
    ''' and grid. When no row matches, both loops are skipped and the form keeps the state NewEntry
    ''' left.
    ''' </summary>
    Public Sub LoadData(ByVal ID As Integer)
        ' NewEntry runs before any field is filled, so every value loaded below overwrites what it
        ' set.
        NewEntry()
        Dim SQL As String
        Dim ds As DataSet
        ' An order and a sale use different tables, columns and grids, so the two branches share
        ' nothing but the rounding settings.
        If isKOT = True Then
            ' ID is an Integer, so joining it straight into the SQL text cannot add extra SQL. If
            ' several rows matched, each would overwrite the controls and the last would win.
            SQL = "SELECT [OrderId],[OrderNo],[AN],[OrderDate],[VchType],[LedgerId],[Party],[Table],[Qty],[Amount],[WaiterId],[Waiter],[Total],[Narration],[Address],[MobileNo],[UserId],[Date],[Processed],[FDS] FROM [tblOrder] WHERE [OrderId]=" & ID
            ds = obj.ExcuteSelectQuery(SQL)
            For Each r As DataRow In ds.Tables(0).Rows
                dtpDate.Value = CDate(r.Item("OrderDate").ToString)
                txtInvNo.Text = r.Item("OrderNo").ToString
                cboTable.Text = r.Item("Table").ToString
                ' The placeholder party name is never copied into cboParty, which keeps whatever
                ' party it already had.
                If r.Item("Party").ToString <> "<GENERAL CUSTOMER>" Then cboParty.Text = r.Item("Party").ToString
                ' The value is rounded to GQtyRound places and then formatted with FixQFormat. For
                ' example, Qty 2.456 with GQtyRound 2 rounds to 2.46 before formatting.
                lblQty.Text = Math.Round(Val(r.Item("Qty")), mdlMain.GQtyRound).ToString(mdlMain.FixQFormat)
                lblAmount.Text = Math.Round(Val(r.Item("Amount")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                txtNarration.Text = r.Item("Narration").ToString
                cboSalesMan.Text = r.Item("Waiter").ToString
                lblTotal.Text = Math.Round(Val(r.Item("Total")), mdlMain.GBillAmountRound).ToString(mdlMain.FixBFormat)
                txtAddress.Text = r.Item("Address").ToString
                txtMobileNo.Text = r.Item("MobileNo").ToString
                If r.Item("Party").ToString <> "<GENERAL CUSTOMER>" Then cboParty.Text = r.Item("Party").ToString
            Next

            ' Sorting by SlNo puts the lines back into the grid in their saved order.
            SQL = "SELECT [SlNo],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount] FROM [tblOrderDetails] WHERE [OrderId]=" & ID & " ORDER BY [SlNo]"
            ds = obj.ExcuteSelectQuery(SQL)
            ' Data starts at row 1 because row 0 holds the headers that SetWindow writes.
            Dim i As Integer = 1
            For Each r As DataRow In ds.Tables(0).Rows
                With grdKOT
                    .Cell(i, 1).Text = r.Item("ItemId").ToString
                    .Cell(i, 2).Text = r.Item("ItemCode").ToString
                    .Cell(i, 3).Text = r.Item("ItemName").ToString
                    .Cell(i, 4).Text = Math.Round(Val(r.Item("Qty")), mdlMain.GQtyRound).ToString(mdlMain.FixQFormat)
                    .Cell(i, 5).Text = Math.Round(Val(r.Item("Rate")), mdlMain.GPriceRound).ToString(mdlMain.FixPFormat)
                    .Cell(i, 6).Text = Math.Round(Val(r.Item("Amount")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                    ' The grid grows by one row after each line is written, so row i+1 exists
                    ' before the next pass writes to it.
                    grdKOT.Rows = grdKOT.Rows + 1
                    i = i + 1
                End With
            Next

        Else
            ' The sale header carries totals, payment split, tax figures and delivery details.
            ' They are restored as stored and are not recalculated from the lines.
            SQL = "SELECT [InvId],[InvNo],[AN],[InvDate],[VchType],[MOP],[TaxType],[PriceList],[TaxMode],[LedgerId],[Party],[Qty],[Free],[GrossAmt],[ItemDiscount],[Amount],[TaxAmt],[NetAmt],[DiscountPer],[Discount],[OtherExpense],[RoundOff],[SalesManId],[SalesMan],[Counter],[CostCenter],[TaxableAmt],[NonTaxableAmt],[BillAmt],[Narration],[Cancelled],[Cash],[CardAmount],[Balance],[BankLedgerId],[BankLedger],[PayMethod],[UPIAmount],[ExtraCharge],[DeliveryCharge],[NOP],[TableList],[OrderList],[Address],[MobileNo],[PartyGSTIN],[TokenNo],[TakeAway],[UserId],[Date],[Processed],[FDS] FROM [tblSales] WHERE [InvId]=" & ID
            ds = obj.ExcuteSelectQuery(SQL)
            For Each r As DataRow In ds.Tables(0).Rows
                dtpDate.Value = CDate(r.Item("InvDate").ToString)
                txtInvNo.Text = r.Item("InvNo").ToString
                cboMOP.Text = r.Item("MOP").ToString
                ' TaxType is form-level state rather than a control, so other form code can read
                ' the loaded sale's tax type from it.
                TaxType = r.Item("TaxType").ToString
                cboPriceList.Text = r.Item("PriceList").ToString
                lblQty.Text = Math.Round(Val(r.Item("Qty")), mdlMain.GQtyRound).ToString(mdlMain.FixQFormat)
                lblFree.Text = Math.Round(Val(r.Item("Free")), mdlMain.GQtyRound).ToString(mdlMain.FixQFormat)
                lblGrossAmt.Text = Math.Round(Val(r.Item("GrossAmt")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                ' This uses a fixed two-decimal format instead of the GCurrencyRound setting, so
                ' 12.5 shows as "12.50" whatever the global rounding is.
                lblItemDiscount.Text = (Val(r.Item("ItemDiscount"))).ToString("0.00")
                lblAmount.Text = Math.Round(Val(r.Item("Amount")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                lblTaxAmt.Text = Math.Round(Val(r.Item("TaxAmt")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                lblTaxableAmt.Text = Math.Round(Val(r.Item("TaxableAmt")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                lblNonTaxAmt.Text = Math.Round(Val(r.Item("NonTaxableAmt")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                lblNetAmt.Text = Math.Round(Val(r.Item("NetAmt")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                ' A Double assigned to Text is converted with no fixed decimals. A stored 5
                ' becomes "5" and 2.5 becomes "2.5".
                txtDisPer.Text = Val(r.Item("DiscountPer"))
                txtDiscount.Text = Val(r.Item("Discount"))
                txtOtherExpense.Text = Val(r.Item("OtherExpense"))
                txtRoundOff.Text = Val(r.Item("RoundOff"))
                txtNarration.Text = r.Item("Narration").ToString
                cboSalesMan.Text = r.Item("SalesMan").ToString
                cboCounter.Text = r.Item("Counter").ToString
                lblTotal.Text = Math.Round(Val(r.Item("BillAmt")), mdlMain.GBillAmountRound).ToString(mdlMain.FixBFormat)
                ' The Tag keeps the unrounded bill amount while the label shows the rounded one.
                ' With BillAmt 105.37 and GBillAmountRound 0, the label shows 105 formatted with
                ' FixBFormat, and the Tag holds "105.37".
                lblTotal.Tag = Val(r.Item("BillAmt")).ToString
                ' This single-line If nests its Else. A Credit sale always restores the party,
                ' even the placeholder name. Any other mode skips the placeholder name.
                If r.Item("MOP").ToString = "Credit" Then cboParty.Text = r.Item("Party").ToString Else If r.Item("Party").ToString <> "<GENERAL CUSTOMER>" Then cboParty.Text = r.Item("Party").ToString
                lblCash.Text = (Val(r.Item("Cash"))).ToString("0.00")
                lblCardAmount.Text = (Val(r.Item("CardAmount"))).ToString("0.00")
                lblBalance.Text = (Val(r.Item("Balance"))).ToString("0.00")
                lblBankLedger.Text = r.Item("BankLedger").ToString
                ' The bank ledger's id goes in the label's Tag and its name in the label's Text.
                lblBankLedger.Tag = r.Item("BankLedgerId").ToString

                ' When ExtraCharge is null, txtExtraCharge keeps its earlier value instead of
                ' being cleared.
                If IsDBNull(r.Item("ExtraCharge")) = False Then txtExtraCharge.Text = (Val(r.Item("ExtraCharge"))).ToString("0.00")

                txtNOP.Text = r.Item("NOP").ToString
                txtTableList.Text = r.Item("TableList").ToString
                txtAddress.Text = r.Item("Address").ToString
                txtMobileNo.Text = r.Item("MobileNo").ToString
                lblTokenNo.Text = r.Item("TokenNo").ToString
                cboCostCenter.Text = r.Item("CostCenter").ToString
                ' Any exception from these two lines is swallowed. The labels then keep their
                ' earlier values, and the remaining fields still load.
                Try
                    lblPayMethod.Text = r.Item("PayMethod").ToString
                    lblUPIAmount.Text = (Val(r.Item("UPIAmount"))).ToString("0.00")
                Catch ex As Exception

                End Try
                txtOrderList.Text = r.Item("OrderList").ToString
                ' The null checks here leave each control, or the TakeAway field, unchanged when
                ' the stored value is null.
                If IsDBNull(r.Item("DeliveryCharge")) = False Then txtDeliveryCharge.Text = (Val(r.Item("DeliveryCharge"))).ToString("0.00")
                If IsDBNull(r.Item("PartyGSTIN")) = False Then txtPartyGSTIN.Text = r.Item("PartyGSTIN").ToString
                If IsDBNull(r.Item("TakeAway")) = False Then TakeAway = r.Item("TakeAway").ToString
                If IsDBNull(r.Item("FDS")) = False Then cboFDS.Text = r.Item("FDS").ToString
            Next

            ' The detail query's column order does not matter, because each value is written to
            ' its grid column by index below.
            SQL = "SELECT [SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[Qty],[Free],[PRate],[Rate],[CRate],[MRP],[GrossAmt],[ItemDiscountPer],[ItemDiscount],[Amount],[TaxableAmt],[NonTaxable],[TaxPer],[TaxAmount],[NetAmt],[blnTaxInc],[Description] FROM [tblSalesDetails] WHERE [InvId]=" & ID & " ORDER BY [SlNo]"
            ds = obj.ExcuteSelectQuery(SQL)
            ' Row numbering restarts at 1 because row 0 holds the headers.
            Dim i As Integer = 1
            For Each r As DataRow In ds.Tables(0).Rows
                With grd
                    ' Columns 1 to 4 hold ids and codes that SetWindow hides. They still carry
                    ' data for later use by the form.
                    .Cell(i, 1).Text = r.Item("BatchId").ToString
                    .Cell(i, BCT).Text = r.Item("BatchType").ToString
                    .Cell(i, 2).Text = r.Item("BatchCode").ToString
                    .Cell(i, 3).Text = r.Item("ItemId").ToString
                    .Cell(i, 4).Text = r.Item("ItemCode").ToString
                    .Cell(i, 5).Text = r.Item("ItemName").ToString
                    .Cell(i, 5).Text = r.Item("ItemName").ToString
                    ' Qty and Free use the quantity rounding, rates use GPriceRound, and amounts
                    ' use GCurrencyRound. Discount and tax percentages use a fixed "0.00" format.
                    .Cell(i, 7).Text = Math.Round(Val(r.Item("Qty")), mdlMain.GQtyRound).ToString(mdlMain.FixQFormat)
                    .Cell(i, 8).Text = Math.Round(Val(r.Item("Free")), mdlMain.GQtyRound).ToString(mdlMain.FixQFormat)
                    .Cell(i, 9).Text = Math.Round(Val(r.Item("PRate")), mdlMain.GPriceRound).ToString(mdlMain.FixPFormat)
                    .Cell(i, Rat).Text = Math.Round(Val(r.Item("Rate")), mdlMain.GPriceRound).ToString(mdlMain.FixPFormat)
                    .Cell(i, 6).Text = Math.Round(Val(r.Item("MRP")), mdlMain.GPriceRound).ToString(mdlMain.FixPFormat)
                    .Cell(i, CRat).Text = Math.Round(Val(r.Item("CRate")), mdlMain.GPriceRound).ToString(mdlMain.FixPFormat)
                    .Cell(i, groAmt).Text = Math.Round(Val(r.Item("GrossAmt")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                    .Cell(i, DisPer).Text = (Val(r.Item("ItemDiscountPer"))).ToString("0.00")
                    .Cell(i, DisAmt).Text = (Val(r.Item("ItemDiscount"))).ToString("0.00")
                    .Cell(i, Amt).Text = Math.Round(Val(r.Item("Amount")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                    .Cell(i, 16).Text = Math.Round(Val(r.Item("TaxableAmt")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                    .Cell(i, Ntxbl).Text = Math.Round(Val(r.Item("NonTaxable")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                    .Cell(i, TPer).Text = (Val(r.Item("TaxPer"))).ToString("0.00")
                    .Cell(i, TaxAmt).Text = Math.Round(Val(r.Item("TaxAmount")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                    .Cell(i, NetAmt).Text = Math.Round(Val(r.Item("NetAmt")), mdlMain.GCurrencyRound).ToString(mdlMain.FixCFormat)
                    ' The stored flag is kept as text in the taxInc column, which SetWindow hides.
                    .Cell(i, taxInc).Text = r.Item("blnTaxInc").ToString
                    .Cell(i, Des).Text = r.Item("Description").ToString
                    ' Rows grows after each fill, as in the order grid, so the next row is ready
                    ' before it is written.
                    grd.Rows = grd.Rows + 1


                    i = i + 1
                End With
            Next

        End If
    End Sub

    ''' <summary>
    ''' Writes headers, widths, visibility, locks and input masks for both grids, then shows or
    ''' hides controls from mdlMain options. A failure anywhere outside the inner date block stops
    ''' the rest of the setup, including GetWindow and KOTColor.
    ''' </summary>
    Public Sub SetWindow()
        Try
            With grd
                ' Headers go in row 0, which is why LoadData starts filling at row 1.
                .Cell(0, 0).Text = "SlNo"
                .Cell(0, 2).Text = "Batch Code"
                .Cell(0, 4).Text = "Item Code"
                .Cell(0, 5).Text = "Item Name"
                .Cell(0, 6).Text = "MRP"
                .Cell(0, 7).Text = "Qty"
                .Cell(0, 8).Text = "Free"
                .Cell(0, Rat).Text = "Rate"
                .Cell(0, groAmt).Text = "Gross Amt"
                .Cell(0, DisPer).Text = "Dis(%)"
                .Cell(0, DisAmt).Text = "Discount"
                .Cell(0, Amt).Text = "Amount"
                .Cell(0, 16).Text = "Taxable"
                .Cell(0, Ntxbl).Text = "NonTaxable"
                .Cell(0, TaxAmt).Text = "Tax Amt"
                .Cell(0, NetAmt).Text = "Net Amt"
                .Cell(0, TPer).Text = "TaxPer"
                .Cell(0, Des).Text = "Description"
            End With

            With grd
                .Column(0).Width = 40
                .Column(4).Width = 200
                .Column(5).Width = 200
                .Column(2).Width = 150
                .Column(7).Width = 70
                .Column(Rat).Width = 80
                .Column(DisPer).Width = 60
                .Column(DisAmt).Width = 70
                .Column(TaxAmt).Width = 80
                .Column(NetAmt).Width = 90
                .Column(Amt).Width = 90
                .Column(Des).Width = 200

                ' Hidden columns still hold values, so they are kept out of view but not removed.
                .Column(1).Visible = False
                .Column(2).Visible = False
                .Column(3).Visible = False
                .Column(4).Visible = False
                .Column(taxInc).Visible = False
                .Column(9).Visible = False
                .Column(BCT).Visible = False
                .Column(Amt).Visible = False
                .Column(8).Visible = False
                ' The discount columns are shown or hidden together by the GItemDiscount option.
                .Column(DisPer).Visible = mdlMain.GItemDiscount
                .Column(DisAmt).Visible = mdlMain.GItemDiscount
                .Column(Ntxbl).Visible = False
                .Column(groAmt).Visible = False
                .Column(CRat).Visible = False
                .Column(6).Visible = False
                .Column(16).Visible = False
                .Column(KOT).Visible = False
                .Column(TPer).Visible = False
                .Column(Des).Visible = mdlMain.GItemDescription

                ' This block must come after the visibility lines above. Without GST it shows
                ' Amount, which was hidden a few lines earlier, and hides the two tax columns.
                If mdlMain.GST = False Then
                    .Column(Amt).Visible = True
                    .Column(TaxAmt).Visible = False
                    .Column(NetAmt).Visible = False
                End If

                ' Calculated columns are locked, so their values are not typed in. Whether Rate
                ' can be edited depends on GLockSaleRate.
                .Column(5).Locked = True
                .Column(6).Locked = True
                .Column(Rat).Locked = mdlMain.GLockSaleRate
                .Column(16).Locked = True
                .Column(TaxAmt).Locked = True
                .Column(NetAmt).Locked = True
                .Column(Amt).Locked = True

                .Column(7).MaxLength = CRat
                .Column(7).Mask = FlexCell.MaskEnum.CurrencyFormat
                ' Each mask's decimal count uses the same rounding setting LoadData uses for that
                ' column. Typed values and loaded values therefore show the same number of
                ' decimals.
                .Column(7).DecimalLength = mdlMain.GQtyRound
                .Column(8).MaxLength = CRat
                .Column(8).Mask = FlexCell.MaskEnum.CurrencyFormat
                .Column(8).DecimalLength = mdlMain.GQtyRound
                .Column(Rat).MaxLength = CRat
                .Column(Rat).Mask = FlexCell.MaskEnum.CurrencyFormat
                .Column(Rat).DecimalLength = mdlMain.GPriceRound
                .Column(DisPer).MaxLength = CRat
                .Column(DisPer).Mask = FlexCell.MaskEnum.CurrencyFormat
                .Column(DisPer).DecimalLength = mdlMain.GCurrencyRound
                .Column(DisAmt).MaxLength = CRat
                .Column(DisAmt).Mask = FlexCell.MaskEnum.CurrencyFormat
                .Column(DisAmt).DecimalLength = mdlMain.GCurrencyRound

                .Column(7).Alignment = CRat
                .Column(8).Alignment = CRat
                .Column(Rat).Alignment = CRat
                .Column(6).Alignment = CRat
                .Column(TaxAmt).Alignment = CRat
                .Column(DisPer).Alignment = CRat
                .Column(DisAmt).Alignment = CRat
                .Column(16).Alignment = CRat
                .Column(NetAmt).Alignment = CRat
                .Column(Amt).Alignment = CRat
            End With

            ' The order grid uses the same column numbers as LoadData's order branch: 1 item id, 2
            ' code, 3 name, 4 qty, 5 rate, 6 amount.
            With grdKOT
                .Cell(0, 0).Text = "SlNo"
                .Cell(0, 2).Text = "Item Code"
                .Cell(0, 3).Text = "Item Name"
                .Cell(0, 4).Text = "Qty"
                .Cell(0, 5).Text = "Rate"
                .Cell(0, 6).Text = "Amount"
                .Cell(0, 7).Text = "Printer"
                .Cell(0, 8).Text = "Description"

            End With

            With grdKOT
                .Column(2).Width = 200
                .Column(3).Width = 200
                .Column(6).Width = 100
                .Column(8).Width = 200
                .Column(1).Visible = False
                .Column(2).Visible = False
                .Column(6).Visible = False
                .Column(7).Visible = False
                ' Whether the order rate column is shown depends on GEditKOTRate.
                .Column(5).Visible = mdlMain.GEditKOTRate
                .Column(9).Visible = False

                .Column(3).Locked = True
                .Column(6).Locked = True
                .Column(4).MaxLength = CRat
                .Column(4).Mask = FlexCell.MaskEnum.CurrencyFormat
                .Column(4).DecimalLength = mdlMain.GQtyRound
                .Column(5).MaxLength = CRat
                .Column(5).Mask = FlexCell.MaskEnum.CurrencyFormat
                .Column(5).DecimalLength = mdlMain.GPriceRound

                .Column(4).Alignment = CRat
                .Column(5).Alignment = CRat
                .Column(6).Alignment = CRat
            End With

            ' Each of these controls is shown or hidden by a single mdlMain option.
            cboCounter.Visible = mdlMain.GCounter
            lblCounter.Visible = mdlMain.GCounter
            cboPriceList.Visible = mdlMain.GPriceList
            gbPL.Visible = mdlMain.GPriceList
            flpFloor.Visible = mdlMain.GFloor
            btnKOT.Visible = mdlMain.GPOSKOT
            flpModifier.Visible = mdlMain.GModifiers
            flpFDS.Visible = mdlMain.GFoodDeliveryService
            ' Exactly one code entry box is visible. The batch code box is shown when BarCode is
            ' on, and the item code box otherwise.
            If mdlMain.BarCode = True Then
                txtItemCode.Visible = False
                txtBatchCode.Visible = True
            Else
                txtItemCode.Visible = True
                txtBatchCode.Visible = False
            End If
            ' Setting Value to today throws when today falls outside the MinDate–MaxDate range.
            ' This inner Catch reports the error and lets the setup continue.
            Try
                dtpDate.MinDate = mdlMain.FyStartDate
                dtpDate.MaxDate = mdlMain.FyEndDate
                dtpDate.Value = Date.Now
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' GetWindow and KOTColor run last, after every column and control setting above.
            GetWindow()
            KOTColor()

        Catch ex As Exception
            ' Any other setup failure shows only its message, and the remaining steps are skipped.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub
End Class
