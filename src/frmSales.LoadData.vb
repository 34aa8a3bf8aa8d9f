' Loads one stored sales voucher into the form and sets up the item grid and the totals strip
' beneath it. LoadData calls NewEntry, copies the tblSales header row into the form's controls,
' then hands the same ID to LoadDataDetail, which writes the tblSalesDetails lines into grd
' starting at row 1. SetWindow sets the grid's captions, column visibility, locking and numeric
' masks from the global option flags and VchType. It then calls SetSum, which must run after
' visibility is settled because it lays out the footer labels from the grid columns' Visible
' state. grd_ComboClick loads the item picked in the item-code combo.
Imports FlexCell
Imports System.Drawing
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from the tblSales row whose InvId equals ID, then loads that voucher's lines.
    ''' ID is an Integer, so only digits are appended to the query text. If no row matches, the
    ''' header controls keep what NewEntry left, but LoadDataDetail still runs. If several rows
    ''' matched, the last one would win.
    ''' </summary>
    Public Sub LoadData(ID As Integer)
        NewEntry()
        Dim strQuery As String = "SELECT [InvId],[InvNo],[AN],[InvDate],[VchType],[MOP],[TaxType],[TaxMode],[LedgerId],[Party],[PriceList]," _
                                & "[Qty],[Free],[GrossAmt],[ItemDiscount],[Amount],[TaxAmt],[NetAmt],[DiscountPer],[Discount],[OtherExpense]," _
                                & "[RoundOff],[SalesManId],[SalesMan],[Counter],[CostCenter],[TaxableAmt],[NonTaxableAmt],[BillAmt],[Narration]," _
                                & "[Cancelled],[Cash],[CardAmount],[Balance],[PayMethod],[UPIAmount],[BankLedgerId],[BankLedger],[Address],[MobileNo],[PartyGSTIN]," _
                                & "[TableList],[OrderList],[TokenNo],[TakeAway],[UserId],[Date],[Processed] FROM [tblSales] WHERE [InvId]=" & ID

        Dim ds As DataSet = obj.ExcuteSelectQuery(strQuery)
        For Each dr As DataRow In ds.Tables(0).Rows
            ' The date and invoice number are copied only when both DNP and SOP are False;
            ' otherwise they are left unchanged and only the remaining fields come from the stored
            ' voucher.
            If DNP = False And SOP = False Then
                ' The text is converted implicitly to a Date; a value outside the MinDate/MaxDate
                ' range set in SetWindow makes the DateTimePicker raise an exception.
                dtpDate.Value = dr("InvDate").ToString ' CDate(Invoice Date)
                txtInvNo.Text = dr("InvNo").ToString
            End If
            cboMOP.Text = dr("MOP").ToString
            cboTaxType.Text = dr("TaxType").ToString
            cboPriceList.Text = dr("PriceList").ToString
            ' Amounts are shown with exactly two decimals through the "0.00" format, e.g. 12.5
            ' becomes "12.50".
            lblQty.Text = Val(dr("Qty")).ToString("0.00")
            lblFree.Text = Val(dr("Free")).ToString("0.00")
            lblGrossAmt.Text = Val(dr("GrossAmt")).ToString("0.00")
            lblItemDiscount.Text = Val(dr("ItemDiscount")).ToString("0.00")
            lblAmount.Text = Val(dr("Amount")).ToString("0.00")
            lblTaxAmt.Text = Val(dr("TaxAmt")).ToString("0.00")
            lblTaxableAmt.Text = Val(dr("TaxableAmt")).ToString("0.00")
            lblNonTaxAmt.Text = Val(dr("NonTaxableAmt")).ToString("0.00")
            lblNetAmt.Text = Val(dr("NetAmt")).ToString("0.00")
            txtDisPer.Text = Val(dr("DiscountPer"))
            txtDiscount.Text = Val(dr("Discount")).ToString("0.00")
            txtOtherExpense.Text = Val(dr("OtherExpense")).ToString("0.00")
            txtRoundOff.Text = Val(dr("RoundOff"))
            ' For columns read without a DBNull check, ToString on DBNull gives an empty string,
            ' so a null narration clears the box.
            txtNarration.Text = dr("Narration").ToString

            cboSalesMan.Text = dr("SalesMan").ToString
            cboCounter.Text = dr("Counter").ToString
            cboCostCenter.Text = dr("CostCenter").ToString

            lblTotal.Text = Val(dr("BillAmt")).ToString("0.00")
            ' A credit sale always shows its party; for other modes the "<GENERAL CUSTOMER>"
            ' placeholder is skipped, so cboParty keeps its current text.
            If dr("MOP").ToString = "Credit" Then
                cboParty.Text = dr("Party").ToString
            Else
                If dr("Party").ToString <> "<GENERAL CUSTOMER>" Then
                    cboParty.Text = dr("Party").ToString
                End If
            End If

            lblCash.Text = Val(dr("Cash")).ToString("0.00")
            lblCardAmount.Text = Val(dr("CardAmount")).ToString("0.00")
            lblBalance.Text = Val(dr("Balance")).ToString("0.00")
            lblBankLedger.Text = dr("BankLedger").ToString
            ' The bank ledger's id rides along in Tag as a string, next to the ledger name in
            ' Text.
            lblBankLedger.Tag = dr("BankLedgerId").ToString
            ' The columns from here down are written only when not null, so a null leaves the
            ' control's current value in place.
            If Not IsDBNull(dr("PayMethod")) Then lblPayMethod.Text = dr("PayMethod").ToString
            ' UPIAmount is rounded to GCurrencyRound places, e.g. 10.456 with GCurrencyRound = 2
            ' shows "10.46".
            If Not IsDBNull(dr("UPIAmount")) Then lblUPIAmount.Text = Math.Round(Val(dr("UPIAmount")), GCurrencyRound).ToString
            If Not IsDBNull(dr("Address")) Then txtAddress.Text = dr("Address").ToString
            If Not IsDBNull(dr("MobileNo")) Then txtMobileNo.Text = dr("MobileNo").ToString
            If Not IsDBNull(dr("PartyGSTIN")) Then txtPartyGSTIN.Text = dr("PartyGSTIN").ToString
            If Not IsDBNull(dr("TableList")) Then txtTableList.Text = dr("TableList").ToString
            If Not IsDBNull(dr("OrderList")) Then txtOrderList.Text = dr("OrderList").ToString
            If Not IsDBNull(dr("TokenNo")) Then lblTokenNo.Text = dr("TokenNo").ToString
            ' The stored text is converted implicitly to Boolean, so it must read like "True" or
            ' "False".
            If Not IsDBNull(dr("TakeAway")) Then chkTakeAway.Checked = dr("TakeAway").ToString

        Next
        LoadDataDetail(ID)
    End Sub
    ''' <summary>
    ''' Writes each detail line of voucher ID into grd, in SlNo order, from grid row 1 downward; row
    ''' 0 holds the captions. After each line, grd.Rows grows by one, so three lines fill rows 1 to
    ''' 3 and add three rows. flgLoad is True only while this loop writes cells and is reset to
    ''' False when it ends.
    ''' </summary>
    Public Sub LoadDataDetail(ID As Integer)
        Dim strQuery As String = "SELECT [SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[Description],[Qty],[Free],[PRate],[Rate],[CRate]," _
                               & "[MRP],[GrossAmt],[ItemDiscountPer],[ItemDiscount],[ExpDate],[Amount],[TaxableAmt],[NonTaxable]," _
                               & "[TaxPer],[TaxAmount],[NetAmt],[blnTaxInc],[blnExp] FROM [tblSalesDetails] WHERE [InvId]=" & ID & " ORDER BY [SlNo]"
        Dim dsDetail As DataSet = obj.ExcuteSelectQuery(strQuery)
        Dim DRow As Integer = 1
        For Each dr As DataRow In dsDetail.Tables(0).Rows
            flgLoad = True
            With grd
                .Cell(DRow, 1).Text = dr("BatchId").ToString
                .Cell(DRow, BCT).Text = dr("BatchType").ToString
                .Cell(DRow, 2).Text = dr("BatchCode").ToString
                .Cell(DRow, 3).Text = dr("ItemId").ToString
                .Cell(DRow, 4).Text = dr("ItemCode").ToString
                .Cell(DRow, 5).Text = dr("ItemName").ToString
                .Cell(DRow, Des).Text = dr("Description").ToString
                .Cell(DRow, 7).Text = dr("Qty").ToString
                .Cell(DRow, 8).Text = dr("Free").ToString
                .Cell(DRow, 9).Text = dr("PRate").ToString
                .Cell(DRow, Rat).Text = dr("Rate").ToString
                .Cell(DRow, 6).Text = dr("MRP").ToString
                .Cell(DRow, CRat).Text = dr("CRate").ToString
                ' Money columns are rounded to GCurrencyRound places, while the discount percent
                ' on the next line always uses a fixed two-decimal format.
                .Cell(DRow, groAmt).Text = Math.Round(dr("GrossAmt"), GCurrencyRound)
                .Cell(DRow, DisPer).Text = Val(dr("ItemDiscountPer")).ToString("0.00")
                .Cell(DRow, DisAmt).Text = Math.Round(dr("ItemDiscount"), GCurrencyRound)
                .Cell(DRow, 16).Text = dr("ExpDate").ToString
                .Cell(DRow, Amt).Text = Math.Round(dr("Amount"), GCurrencyRound)
                .Cell(DRow, txbl).Text = Math.Round(dr("TaxableAmt"), GCurrencyRound)
                .Cell(DRow, Ntxbl).Text = Math.Round(dr("NonTaxable"), GCurrencyRound)
                .Cell(DRow, TaxAmt).Text = Math.Round(dr("TaxAmount"), GCurrencyRound)
                .Cell(DRow, NetAmt).Text = Math.Round(dr("NetAmt"), GCurrencyRound)
                .Cell(DRow, taxInc).Text = dr("blnTaxInc").ToString
                .Cell(DRow, Exp).Text = dr("blnExp").ToString
                ' TaxPer is written only when not null; otherwise the TPer cell keeps whatever it
                ' already held.
                If Not IsDBNull(dr("TaxPer")) Then .Cell(DRow, TPer).Text = dr("TaxPer").ToString
                grd.Rows += 1
                DRow += 1
            End With
        Next
        flgLoad = False
    End Sub
    ''' <summary>
    ''' Sets up the grid and form for the current VchType and option flags. Any exception in the
    ''' outer block is reported in a message box and ends the setup.
    ''' </summary>
    Sub SetWindow()
        Try
            With grd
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
                .Cell(0, 16).Text = "ExpDate"
                .Cell(0, Amt).Text = "Amount"
                .Cell(0, txbl).Text = "Taxable"
                .Cell(0, Ntxbl).Text = "NonTaxable"
                .Cell(0, TaxAmt).Text = "Tax Amount"
                .Cell(0, NetAmt).Text = "Net Amount"
                .Cell(0, Des).Text = "Description"
            End With
            ' Only these five voucher types change the caption; any other VchType keeps the form's
            ' existing Text.
            If VchType = "PettySales" Then Text = "Petty Sales"
            If VchType = "Quotation" Then Text = "Quotation"
            If VchType = "SalesReturn" Then Text = "Sales Return"
            If VchType = "SalesOrder" Then Text = "Sales Order"
            If VchType = "DeliveryNote" Then Text = "Delivery Note"
            With grd
                .Column(4).Width = 200
                .Column(5).Width = 150
                .Column(2).Width = 150
                .Column(NetAmt).Width = 100
                .Column(Des).Width = 150
                ' A fixed set of columns is hidden first. The option checks below then turn
                ' columns back on, so this order lets settings such as GFree, GItemDiscount and
                ' GItemDescription win.
                .Column(1).Visible = False
                .Column(2).Visible = False
                .Column(3).Visible = False
                .Column(taxInc).Visible = False
                .Column(9).Visible = False
                .Column(BCT).Visible = False
                .Column(Amt).Visible = False
                .Column(8).Visible = False
                .Column(DisPer).Visible = False
                .Column(DisAmt).Visible = False
                .Column(Ntxbl).Visible = False
                .Column(groAmt).Visible = False
                .Column(CRat).Visible = False
                .Column(Des).Visible = False
                .Column(16).Visible = False
                .Column(Exp).Visible = False
                .Column(KOT).Visible = False
                .Column(6).Visible = False
                .Column(TPer).Visible = False
                ' In barcode mode the batch-code column is shown and item code is locked.
                ' Otherwise, unless AdvancedSearch is set, item code becomes an auto-completing
                ' combo; grd_ComboClick reads that combo's selection.
                If BarCode Then
                    .Column(2).Visible = True
                    .Column(4).Locked = True
                Else
                    If AdvancedSearch = False Then .Column(4).CellType = CellTypeEnum.ComboBox
                    If AdvancedSearch = False Then .ComboBox(4).AutoComplete = True
                End If
                If GFree Then .Column(8).Visible = True
                If GItemDiscount Then
                    .Column(DisPer).Visible = True
                    .Column(DisAmt).Visible = True
                End If
                ' The expiry column is offered only for Sales, PettySales and DeliveryNote, and
                ' only with GExpiry; it then uses a calendar cell.
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "DeliveryNote" Then
                    If GExpiry Then
                        .Column(16).Visible = True
                        .Column(16).CellType = CellTypeEnum.Calendar
                    End If
                End If
                ' This assignment overrides the earlier hiding of Des, so the description column
                ' follows GItemDescription alone.
                .Column(Des).Visible = GItemDescription
                .Column(5).Locked = True
                .Column(6).Locked = True
                .Column(Rat).Locked = GLockSaleRate
                .Column(groAmt).Locked = True
                .Column(txbl).Locked = True
                .Column(Ntxbl).Locked = True
                .Column(TaxAmt).Locked = True
                .Column(NetAmt).Locked = True
                ' The integer value of CRat is used here as the maximum input length; the same
                ' value is later used as the alignment for numeric columns.
                .Column(7).MaxLength = CRat
                .Column(7).Mask = MaskEnum.Numeric
                ' Decimal places follow the global rounding settings: GQtyRound for quantity and
                ' free, GPriceRound for rate, GCurrencyRound for the discount columns.
                .Column(7).DecimalLength = GQtyRound
                .Column(8).MaxLength = CRat
                .Column(8).Mask = MaskEnum.Numeric
                .Column(8).DecimalLength = GQtyRound
                .Column(Rat).MaxLength = CRat
                .Column(Rat).Mask = MaskEnum.Numeric
                .Column(Rat).DecimalLength = GPriceRound
                .Column(DisPer).MaxLength = CRat
                .Column(DisPer).Mask = MaskEnum.Numeric
                .Column(DisPer).DecimalLength = GCurrencyRound
                .Column(DisAmt).MaxLength = CRat
                .Column(DisAmt).Mask = MaskEnum.Numeric
                .Column(DisAmt).DecimalLength = GCurrencyRound

                .Column(7).Alignment = CRat
                .Column(8).Alignment = CRat
                .Column(Rat).Alignment = CRat
                .Column(6).Alignment = CRat
                .Column(groAmt).Alignment = CRat
                .Column(TaxAmt).Alignment = CRat
                .Column(Amt).Alignment = CRat
                .Column(DisPer).Alignment = CRat
                .Column(DisAmt).Alignment = CRat
                .Column(txbl).Alignment = CRat
                .Column(Ntxbl).Alignment = CRat
                .Column(NetAmt).Alignment = CRat

            End With
            lblPriceList.Visible = GPriceList
            cboPriceList.Visible = GPriceList
            ' When the price list is shown, the party combo and its label shift right by the
            ' price-list combo's width plus 5 px, e.g. a width of 120 moves them 125 px.
            If GPriceList Then cboParty.Location = New Point(cboParty.Location.X + cboPriceList.Width + 5, cboParty.Location.Y)
            If GPriceList Then lblParty.Location = New Point(lblParty.Location.X + cboPriceList.Width + 5, lblParty.Location.Y)
            cboCounter.Visible = GCounter
            cboSalesOrder.Visible = GOrderProcessing
            ' SetSum reads grd column visibility, so it must come after all the column settings
            ' above.
            SetSum()
            ' With GKOT the grid moves down by clbKOT's height plus 5 and shrinks by the same
            ' amount, so its bottom edge stays where it was.
            If GKOT Then
                grd.Location = New Point(grd.Location.X, grd.Location.Y + clbKOT.Height + 5)
                grd.Height -= clbKOT.Height + 5
            End If
            ' The date bounds have their own Try, so a bad range or a LoginDate outside it only
            ' shows a message, and GetWindow still runs.
            Try
                dtpDate.MinDate = FyStartDate
                dtpDate.MaxDate = FyEndDate
                dtpDate.Value = LoginDate
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            GetWindow()
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation)
        End Try
    End Sub

    ''' <summary>
    ''' Arranges the totals labels under the grid in one row from left to right. Each of Free,
    ''' GrossAmt, ItemDiscount and Amount is shown only if its grid column is visible. Starting at x
    ''' = 9, each visible value label is placed at x, and x moves on by its width plus 1. Its
    ''' caption label (name ending in 1) is centred over it at y1 = 6. Example: lblQty width 80 puts
    ''' x at 90; lblFree width 70 with a lblFree1 width of 30 sits at 90, with the caption at 90 +
    ''' (35 - 15) = 110, and x becomes 161.
    ''' </summary>
    Sub SetSum()
        lblFree.Visible = grd.Column(8).Visible
        lblFree1.Visible = grd.Column(8).Visible
        lblGrossAmt.Visible = grd.Column(groAmt).Visible
        lblGrossAmt1.Visible = grd.Column(groAmt).Visible
        lblItemDiscount.Visible = grd.Column(DisAmt).Visible
        lblItemDiscount1.Visible = grd.Column(DisAmt).Visible

        lblAmount.Visible = grd.Column(Amt).Visible
        lblAmount1.Visible = grd.Column(Amt).Visible
        Dim x As Integer = 9
        ' The row's vertical position is the integer value of DisPer, not a fixed pixel number.
        Dim y As Integer = DisPer
        Dim y1 As Integer = 6
        lblQty.Location = New Point(x, y)
        x = x + lblQty.Width + 1
        If lblFree.Visible Then
            lblFree.Location = New Point(x, y)
            ' The halving uses "/", which gives a Double; it is turned back into an Integer when
            ' the Point is built.
            lblFree1.Location = New Point(x + (lblFree.Width / 2 - lblFree1.Width / 2), y1)
            x = x + lblFree.Width + 1
        End If
        If lblGrossAmt.Visible Then
            lblGrossAmt.Location = New Point(x, y)
            lblGrossAmt1.Location = New Point(x + (lblGrossAmt.Width / 2 - lblGrossAmt1.Width / 2), y1)
            x = x + lblGrossAmt.Width + 1
        End If

        If lblItemDiscount.Visible Then
            lblItemDiscount.Location = New Point(x, y)
            lblItemDiscount1.Location = New Point(x + (lblItemDiscount.Width / 2 - lblItemDiscount1.Width / 2), y1)
            x = x + lblItemDiscount.Width + 1
        End If

        If lblAmount.Visible Then
            lblAmount.Location = New Point(x, y)
            lblAmount1.Location = New Point(x + (lblAmount.Width / 2 - lblAmount1.Width / 2), y1)
            x = x + lblAmount.Width + 1
        End If

        ' The visibility of the taxable, non-taxable, tax and net labels is not set in this
        ' method, so they are placed only if they are already visible.
        If lblTaxableAmt.Visible Then
            lblTaxableAmt.Location = New Point(x, y)
            lblTaxableAmt1.Location = New Point(x + (lblTaxableAmt.Width / 2 - lblTaxableAmt1.Width / 2), y1)
            x = x + lblTaxableAmt.Width + 1
        End If

        If lblNonTaxAmt.Visible Then
            lblNonTaxAmt.Location = New Point(x, y)
            lblNonTaxAmt1.Location = New Point(x + (lblNonTaxAmt.Width / 2 - lblNonTaxAmt1.Width / 2), y1)
            x = x + lblNonTaxAmt.Width + 1
        End If

        If lblTaxAmt.Visible Then
            lblTaxAmt.Location = New Point(x, y)
            lblTaxAmt1.Location = New Point(x + (lblTaxAmt.Width / 2 - lblTaxAmt1.Width / 2), y1)
            x = x + lblTaxAmt.Width + 1
        End If

        If lblNetAmt.Visible Then
            lblNetAmt.Location = New Point(x, y)
            lblNetAmt1.Location = New Point(x + (lblNetAmt.Width / 2 - lblNetAmt1.Width / 2), y1)
            x = x + lblNetAmt.Width + 1
        End If
        ' lblSOH takes the x left after the last visible label. Its caption's y comes from the
        ' integer value of txbl.
        lblSOH.Location = New Point(x, y)
        lblSOH1.Location = New Point(x + 5, txbl)
        ' These two captions are raised to the top of the z-order so that overlapping controls do
        ' not cover them.
        lblGrossAmt1.BringToFront()
        lblAmount1.BringToFront()
    End Sub

    ''' <summary>
    ''' Takes the item selected in the item-code combo, casts it to mdlMain.ValueDescriptionPair,
    ''' and passes its Value to ItemLoad. Any exception is swallowed, including the one raised when
    ''' SelectedIndex is -1, so a failed pick simply does nothing.
    ''' </summary>
    Sub grd_ComboClick(ByVal Sender As Object, ByVal e As FlexCell.Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            Dim itemid As Integer
            itemid = CType(grd.ComboBox(4).Items(grd.ComboBox(4).SelectedIndex), mdlMain.ValueDescriptionPair).Value
            ItemLoad(itemid)
        Catch ex As Exception
        End Try
    End Sub
End Class
