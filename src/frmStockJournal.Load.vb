' Sets up and fills a stock voucher entry form whose grid layout, party list and totals panel
' depend on the voucher type in VchType. On load, SetWindow runs first to lay out the grid and
' footer and to pick which grid columns the shared Qty, Free, Rate and TaxInc indexes refer to.
' The item, salesman and party combos are filled next. Bind then queues a new voucher number, and
' NewEntry resets the entry. In edit mode LoadData finally fills the header fields and grid rows
' of voucher RefID, relying on the column layout SetWindow has already chosen.
Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form


    Private Sub frmStockJournal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The two key checks are independent, so Escape closes the form and F2 hands the same
        ' sender and event args on to Save.
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F2 Then Save(sender, e)
    End Sub
    Private Sub frmStockJournal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These default selections are set before SetWindow, which sets the tax type back to index
        ' 0 for OpeningStock and PhysicalStock.
        cboMOP.SelectedIndex = 0
        cboTaxType.SelectedIndex = 1
        ' SetWindow must run before the item combo is filled, because only SetWindow turns column
        ' 4 into a ComboBox.
        SetWindow()
        ' The item list is filled only under the same condition SetWindow uses to make column 4 a
        ' combo: BarCode and AdvancedSearch both false.
        If BarCode = False Then
            If AdvancedSearch = False Then
                FillItemData(grd.ComboBox(4), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)
            End If
        End If

        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        ' Only SalesReturn lists customers; every other voucher type, including OpeningStock and
        ' PhysicalStock where SetWindow hides the party combo, lists suppliers.
        If VchType = "SalesReturn" Then
            FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER'", False)
        Else
            FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='SUPPLIER'", False)
        End If

        ' Bind sets txt and RowIndex to the new voucher number, and NewEntry then clears the
        ' entry. LoadData calls NewEntry again itself before showing a saved voucher.
        Bind()
        NewEntry()
        If EditMode = True Then
            LoadData(RefID)
        End If
    End Sub


    Public Sub Bind()
        ' Reads the vouchers already saved for the current VchType in VchID order, so the last
        ' real row is the newest saved voucher.
        Dim Qry As String = "SELECT [VchID],[VchNo] FROM [tblStockJournal] WHERE [VchType]='" & VchType & "' ORDER BY [VchID]"
        dt = obj.GetDataTable(Qry)
        ' A placeholder row for the next unsaved voucher is added to the end of dt, so it always
        ' sits after the saved ones.
        Dim dr As DataRow = dt.NewRow
        dr("VchID") = obj.GetMaxID("VchID", "tblStockJournal")
        dr("VchNo") = obj.GetVchID("AN", "tblStockJournal", VchType)
        dt.Rows.Add(dr)
        ' txt shows the voucher number and its Tag holds the VchID, both taken from the
        ' placeholder row just added.
        txt.Text = dt.Rows(dt.Rows.Count - 1).Item(1).ToString()
        txt.Tag = dt.Rows(dt.Rows.Count - 1).Item(0).ToString()
        ' RowIndex points at the placeholder. For example, with three saved vouchers at rows 0 to
        ' 2, the new one is row 3 and RowIndex is 3.
        RowIndex = dt.Rows.Count - 1
    End Sub

    Public Sub LoadData(ByVal VchID As Integer)
        ' The form is cleared first so fields missing from the saved voucher do not keep values
        ' from an earlier entry.
        NewEntry()
        Dim Qry As String = "SELECT [VchNo],[VchType],[VchDate],[StockDate],[TaxType],[MOP],[TaxMode],[LedgerId],[Party],[QtyIN],[QtyOut],[FreeIN],[FreeOut],[GrossAmt],[ItemDiscount],[Amount],[TaxableAmt],[NonTaxableAmt],[TaxAmt],[NetAmt],[SalesManId],[SalesMan],[DiscountPer],[Discount],[OtherExp],[RoundOff],[BillAmount],[Narration],[Cancelled],[UserId],[Date],[Processed] FROM [tblStockJournal] WHERE [VchID]=" & VchID
        Dim dset As DataSet = obj.ExcuteSelectQuery(Qry)
        ' The header is written once for each returned row, so if several rows came back, the last
        ' one would win.
        For Each dr As DataRow In dset.Tables(0).Rows
            txtVchNo.Text = dr("VchNo").ToString()
            ' The date arrives as text and is converted implicitly when assigned to the picker's
            ' Value.
            dtpDate.Value = dr("VchDate").ToString()
            cboTaxType.Text = dr("TaxType").ToString
            cboMOP.Text = dr("MOP").ToString()
            ' Totals go through Val and are shown with two decimals; DiscountPer and RoundOff are
            ' shown as stored, with no formatting.
            lblQtyIn.Text = Val(dr("QtyIN")).ToString("0.00")
            lblQtyOut.Text = Val(dr("QtyOut")).ToString("0.00")
            lblFreeIn.Text = Val(dr("FreeIN")).ToString("0.00")
            lblFreeOut.Text = Val(dr("FreeOut")).ToString("0.00")
            lblGrossAmt.Text = Val(dr("GrossAmt")).ToString("0.00")
            lblItemDiscount.Text = Val(dr("ItemDiscount")).ToString("0.00")
            lblAmount.Text = Val(dr("Amount")).ToString("0.00")
            lblTaxableAmt.Text = Val(dr("TaxableAmt")).ToString("0.00")
            lblNonTaxAmt.Text = Val(dr("NonTaxableAmt")).ToString("0.00")
            lblTaxAmt.Text = Val(dr("TaxAmt")).ToString("0.00")
            lblNetAmt.Text = Val(dr("NetAmt")).ToString("0.00")
            cboSalesMan.Text = dr("SalesMan").ToString()
            txtDiscountPer.Text = dr("DiscountPer").ToString
            txtDiscount.Text = Val(dr("Discount")).ToString("0.00")
            txtOtherExpense.Text = Val(dr("OtherExp")).ToString("0.00")
            txtRoundOff.Text = dr("RoundOff").ToString()
            txtNarration.Text = dr("Narration").ToString()
            lblTotal.Text = Val(dr("BillAmount")).ToString("0.00")
            ' The party name is restored for credit vouchers. For other payment modes, the
            ' placeholder "<GENERAL CUSTOMER>" or "<GENERAL SUPPLIER>" is skipped, so the combo
            ' keeps whatever NewEntry left in it.
            If VchType = "SalesReturn" Then
                If dr("MOP").ToString() = "Credit" Then
                    cboParty.Text = dr("Party").ToString()
                Else
                    If dr("Party").ToString() <> "<GENERAL CUSTOMER>" Then
                        cboParty.Text = dr("Party").ToString()
                    End If
                End If
            Else
                If dr("MOP").ToString() = "Credit" Then
                    cboParty.Text = dr("Party").ToString()
                Else
                    If dr("Party").ToString <> "<GENERAL SUPPLIER>" Then cboParty.Text = dr("Party").ToString()
                End If
            End If
        Next
        ' Grid row 0 holds the headers written by SetWindow, so detail rows start at 1.
        Dim n As Integer = 1
        Qry = "SELECT [SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[QtyIN],[QtyOut],[FreeOut],[FreeIn],[PRate],[CRate],[SRate],[MRP],[GrossAmt],[DiscountPer],[DiscountAmt],[ExpDate],[Amount],[TaxableAmt],[NonTaxableAmt],[TaxPer],[TaxAmount],[NetAmt],[TaxInclusive],[PIncl],[SIncl],[blnExp] FROM [tblStockJournalDetails] WHERE [VchID]=" & VchID & " ORDER BY [SlNo]"
        dset = obj.ExcuteSelectQuery(Qry)
        For Each dr As DataRow In dset.Tables(0).Rows
            ' flgLoad stays set while cells are written from the database and is cleared only
            ' after the last row.
            flgLoad = True
            grd.Cell(n, 1).Text = dr("BatchId").ToString
            ' BCT, QtyOut and the other named indexes are column numbers kept outside this method,
            ' so each value goes to the column those indexes name, not to a fixed position.
            grd.Cell(n, BCT).Text = dr("BatchType").ToString
            grd.Cell(n, 2).Text = dr("BatchCode").ToString
            grd.Cell(n, 3).Text = dr("ItemId").ToString
            grd.Cell(n, 4).Text = dr("ItemCode").ToString
            grd.Cell(n, 5).Text = dr("ItemName").ToString
            grd.Cell(n, 6).Text = dr("QtyIN").ToString
            grd.Cell(n, QtyOut).Text = dr("QtyOut").ToString
            grd.Cell(n, FreeIn).Text = dr("FreeIn").ToString
            grd.Cell(n, FreeOut).Text = dr("FreeOut").ToString
            grd.Cell(n, PRate).Text = dr("PRate").ToString
            grd.Cell(n, CRat).Text = dr("CRate").ToString
            grd.Cell(n, SRate).Text = dr("SRate").ToString
            grd.Cell(n, MRP).Text = dr("MRP").ToString
            grd.Cell(n, 16).Text = dr("GrossAmt").ToString
            grd.Cell(n, DisPer).Text = dr("DiscountPer").ToString  ' Column(17)
            grd.Cell(n, DisAmt).Text = dr("DiscountAmt").ToString ' Column(18)

            grd.Cell(n, EXD).Text = dr("ExpDate").ToString
            grd.Cell(n, Amt).Text = dr("Amount").ToString
            grd.Cell(n, txbl).Text = dr("TaxableAmt").ToString
            grd.Cell(n, Ntxbl).Text = dr("NonTaxableAmt").ToString
            grd.Cell(n, TPer).Text = dr("TaxPer").ToString
            ' Only the tax and net amounts are reformatted to two decimals; the other cells take
            ' the stored text unchanged.
            grd.Cell(n, TaxAmt).Text = Val(dr("TaxAmount")).ToString("0.00")
            grd.Cell(n, NetAmt).Text = Val(dr("NetAmt")).ToString("0.00")
            ' TaxInc was pointed at SInc or PInc by SetWindow, so the stored TaxInclusive flag
            ' lands in the sales or purchase inclusive column, depending on the voucher type.
            grd.Cell(n, TaxInc).Text = dr("TaxInclusive").ToString
            grd.Cell(n, PInc).Text = dr("PIncl").ToString
            grd.Cell(n, SInc).Text = dr("SIncl").ToString
            grd.Cell(n, Exp).Text = dr("blnExp").ToString
            n = n + 1
            ' The grid grows by one row after each detail, which leaves an empty row below the
            ' last item. With three details, rows 1 to 3 are filled and row 4 is blank.
            grd.Rows = grd.Rows + 1
        Next
        flgLoad = False
    End Sub
    Public Sub SetWindow()
        Try
            With grd
                .Cell(0, 0).Text = "SlNo"
                .Cell(0, 2).Text = "BatchCode"
                .Cell(0, 4).Text = "Item Code"
                .Cell(0, 5).Text = "Item Name"
                .Cell(0, MRP).Text = "MRP"
                .Cell(0, 6).Text = "Qty IN"
                .Cell(0, QtyOut).Text = "Qty Out"
                .Cell(0, FreeIn).Text = "Free In"
                .Cell(0, FreeOut).Text = "Free Out"
                .Cell(0, PRate).Text = "P.Rate"
                .Cell(0, SRP).Text = "%"
                .Cell(0, SRate).Text = "S.Rate"
                .Cell(0, MEP).Text = "%"
                .Cell(0, 16).Text = "Gross Amount"
                .Cell(0, DisPer).Text = "Dis(%)"
                .Cell(0, DisAmt).Text = "Discount"
                .Cell(0, EXD).Text = "Exp.Date"
                .Cell(0, Amt).Text = "Amount"
                .Cell(0, txbl).Text = "Taxable"
                .Cell(0, Ntxbl).Text = "Non Taxable"
                .Cell(0, TaxAmt).Text = "Tax Amount"
                .Cell(0, NetAmt).Text = "Net Amount"
                .Cell(0, TPer).Text = "TaxPer"
                'Set Column Visibility
                .Column(6).Visible = False
                .Column(QtyOut).Visible = False
                .Column(FreeIn).Visible = False
                .Column(FreeOut).Visible = False
                .Column(PInc).Visible = False
                .Column(SInc).Visible = False
                .Column(3).Visible = False
                .Column(1).Visible = False
                .Column(BCT).Visible = False
                .Column(2).Visible = False
                .Column(Amt).Visible = False
                .Column(16).Visible = False
                .Column(Ntxbl).Visible = False
                .Column(CRat).Visible = False
                .Column(SRP).Visible = False
                .Column(MEP).Visible = False
                .Column(EXD).Visible = False
                .Column(Exp).Visible = False
                .Column(MRP).Visible = False
                .Column(TPer).Visible = False
                ' PurchaseReturn works on outgoing quantities at purchase rate, and SalesReturn on
                ' incoming quantities at sales rate. Each hides the other direction's rate column.
                If VchType = "PurchaseReturn" Then
                    Me.Text = "Purchase Return"
                    .Column(QtyOut).Visible = True
                    .Column(FreeOut).Visible = True
                    .Column(SRate).Visible = False
                ElseIf VchType = "SalesReturn" Then
                    Me.Text = "Sales Return"
                    .Column(6).Visible = True
                    .Column(FreeIn).Visible = True
                    .Column(PRate).Visible = False
                ElseIf VchType = "OpeningStock" Then
                    Me.Text = "Opening Stock"
                    .Column(6).Visible = True
                    .Column(QtyOut).Visible = True
                    .Column(FreeIn).Visible = True
                    .Column(FreeOut).Visible = True
                    .Column(16).Visible = True
                    .Column(DisPer).Visible = False
                    .Column(DisAmt).Visible = False
                    .Column(Amt).Visible = False
                    .Column(txbl).Visible = False
                    .Column(Ntxbl).Visible = False
                    .Column(NetAmt).Visible = False
                    .Column(16).Width = 100
                    lblMOP.Visible = False
                    cboMOP.Visible = False
                    lblTaxType.Visible = False
                    cboTaxType.Visible = False
                    lblParty.Visible = False
                    cboParty.Visible = False
                    cboTaxType.SelectedIndex = 0
                    btnRateAutoCal.Visible = True
                ElseIf VchType = "PhysicalStock" Then
                    Me.Text = "Physical Stock Register"
                    .Column(6).Visible = True
                    .Column(QtyOut).Visible = True
                    .Column(FreeIn).Visible = True
                    .Column(FreeOut).Visible = True
                    .Column(16).Visible = False
                    .Column(DisPer).Visible = False
                    .Column(DisAmt).Visible = False
                    .Column(Amt).Visible = True
                    .Column(txbl).Visible = False
                    .Column(Ntxbl).Visible = False
                    .Column(NetAmt).Visible = False
                    .Column(Amt).Width = 100
                    lblMOP.Visible = False
                    cboMOP.Visible = False
                    lblTaxType.Visible = False
                    cboTaxType.Visible = False
                    lblParty.Visible = False
                    cboParty.Visible = False
                    cboTaxType.SelectedIndex = 0
                Else
                    ' Any other voucher type only gets its name as the title and keeps the default
                    ' hidden columns.
                    Me.Text = VchType
                End If
                .Column(4).Width = 200
                .Column(5).Width = 150
                .Column(2).Width = 150
                .Column(NetAmt).Width = 100
                .Column(SRP).Width = 40
                .Column(MEP).Width = 40
                ' In barcode mode the batch code column is shown and the item code column is
                ' read-only. Otherwise the item code becomes an autocomplete combo, unless
                ' advanced search is on.
                If BarCode = True Then
                    .Column(2).Visible = True
                    .Column(4).Locked = True
                Else
                    If AdvancedSearch = False Then
                        .Column(4).CellType = FlexCell.CellTypeEnum.ComboBox
                        .ComboBox(4).AutoComplete = True
                    End If
                End If

                ' These global switches run after the type branch, so they hide free and discount
                ' columns even for types that just made them visible.
                If GFree = False Then
                    .Column(FreeIn).Visible = False
                    .Column(FreeOut).Visible = False
                End If
                If GItemDiscount = False Then
                    .Column(DisPer).Visible = False
                    .Column(DisAmt).Visible = False
                End If

                ' The expiry date column is shown, as a calendar cell, only for returns and only
                ' when GExpiry is on. For other types it stays hidden.
                If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                    If GExpiry = True Then
                        .Column(EXD).Visible = True
                        .Column(EXD).CellType = FlexCell.CellTypeEnum.Calendar
                    End If
                End If
                ' Name, gross, amount, taxable, non-taxable, tax and net columns are locked
                ' because they are not meant to be typed in.
                .Column(5).Locked = True
                .Column(16).Locked = True
                .Column(Amt).Locked = True
                .Column(txbl).Locked = True
                .Column(Ntxbl).Locked = True
                .Column(TaxAmt).Locked = True
                .Column(TaxAmt).Locked = True
                .Column(NetAmt).Locked = True
                ' Quantity and free columns use the quantity precision GQtyRound, discounts use
                ' GCurrencyRound and rates use GPriceRound, all with at most 10 characters.
                .Column(6).MaxLength = 10
                .Column(6).Mask = FlexCell.MaskEnum.Numeric
                .Column(6).DecimalLength = GQtyRound
                .Column(QtyOut).MaxLength = 10
                .Column(QtyOut).Mask = FlexCell.MaskEnum.Numeric
                .Column(QtyOut).DecimalLength = GQtyRound
                .Column(DisPer).MaxLength = 10
                .Column(DisPer).Mask = FlexCell.MaskEnum.Numeric
                .Column(DisPer).DecimalLength = GCurrencyRound
                .Column(DisAmt).MaxLength = 10
                .Column(DisAmt).Mask = FlexCell.MaskEnum.Numeric
                .Column(DisAmt).DecimalLength = GCurrencyRound
                .Column(FreeIn).MaxLength = 10
                .Column(FreeIn).Mask = FlexCell.MaskEnum.Numeric
                .Column(FreeIn).DecimalLength = GQtyRound
                .Column(FreeOut).MaxLength = 10
                .Column(FreeOut).Mask = FlexCell.MaskEnum.Numeric
                .Column(FreeOut).DecimalLength = GQtyRound
                .Column(PRate).MaxLength = 10
                .Column(PRate).Mask = FlexCell.MaskEnum.Numeric
                .Column(PRate).DecimalLength = GPriceRound
                .Column(SRate).MaxLength = 10
                .Column(SRate).Mask = FlexCell.MaskEnum.Numeric
                .Column(SRate).DecimalLength = GPriceRound
                .Column(SRP).MaxLength = 10
                .Column(SRP).Mask = FlexCell.MaskEnum.Numeric
                .Column(SRP).DecimalLength = GPriceRound
                .Column(MEP).MaxLength = 10
                .Column(MEP).Mask = FlexCell.MaskEnum.Numeric
                .Column(MEP).DecimalLength = GPriceRound
                .Column(6).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(QtyOut).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(FreeIn).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(FreeOut).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(PRate).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(SRate).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(MRP).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(16).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(txbl).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(Ntxbl).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(Amt).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(DisPer).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(DisAmt).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(TaxAmt).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(SRP).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(MEP).Alignment = FlexCell.AlignmentEnum.BottomRight
                .Column(NetAmt).Alignment = FlexCell.AlignmentEnum.BottomRight
                ' From here on, Qty, Free, Rate and TaxInc hold grid column numbers for the chosen
                ' type. For a type not handled below, they keep whatever values they already had.
                If VchType = "SalesReturn" Then
                    Free = FreeIn
                    Qty = 6
                    Rate = SRate
                    lblParty.Text = "Customer :"
                    TaxInc = SInc
                    lblQtyOut.Visible = False
                    lblQtyOut1.Visible = False
                    lblFreeOut.Visible = False
                    lblFreeOut1.Visible = False
                End If

                ' PurchaseReturn is the only type here that reads quantity and free goods from the
                ' Out columns and hides the In totals.
                If VchType = "PurchaseReturn" Then
                    Qty = QtyOut
                    Free = FreeOut
                    Rate = PRate
                    lblParty.Text = "Supplier :"
                    TaxInc = PInc
                    lblQtyIn.Visible = False
                    lblQtyIn1.Visible = False
                    lblFreeIn.Visible = False
                    lblFreeIn1.Visible = False
                End If
                ' OpeningStock hides the outgoing totals and every discount, expense, round-off,
                ' amount and tax field in the footer, so only quantity totals stay visible.
                If VchType = "OpeningStock" Then
                    Qty = 6
                    Free = FreeIn
                    Rate = PRate
                    TaxInc = PInc
                    lblQtyOut.Visible = False
                    lblQtyOut1.Visible = False
                    lblFreeOut.Visible = False
                    lblFreeOut1.Visible = False
                    lblOtherExpense.Visible = False
                    txtOtherExpense.Visible = False
                    lblDiscount.Visible = False
                    txtDiscountPer.Visible = False
                    txtDiscount.Visible = False
                    lblRoundOff.Visible = False
                    txtRoundOff.Visible = False
                    lblNetAmt.Visible = False
                    lblNetAmt1.Visible = False
                    lblItemDiscount.Visible = False
                    lblItemDiscount1.Visible = False
                    lblTaxAmt1.Visible = False
                    lblTaxAmt.Visible = False
                    lblTaxableAmt1.Visible = False
                    lblTaxableAmt.Visible = False
                    lblNonTaxAmt1.Visible = False
                    lblNonTaxAmt.Visible = False
                    lblAmount1.Visible = False
                    lblAmount.Visible = False
                End If
                ' PhysicalStock hides the same money fields as OpeningStock but keeps both In and
                ' Out quantity totals visible.
                If VchType = "PhysicalStock" Then
                    Qty = 6
                    Free = FreeIn
                    Rate = PRate
                    TaxInc = PInc
                    lblOtherExpense.Visible = False
                    txtOtherExpense.Visible = False
                    lblDiscount.Visible = False
                    txtDiscountPer.Visible = False
                    txtDiscount.Visible = False
                    lblRoundOff.Visible = False
                    txtRoundOff.Visible = False
                    lblNetAmt.Visible = False
                    lblNetAmt1.Visible = False
                    lblItemDiscount.Visible = False
                    lblItemDiscount1.Visible = False
                    lblTaxAmt1.Visible = False
                    lblTaxAmt.Visible = False
                    lblTaxableAmt1.Visible = False
                    lblTaxableAmt.Visible = False
                    lblNonTaxAmt1.Visible = False
                    lblNonTaxAmt.Visible = False
                    lblAmount1.Visible = False
                    lblAmount.Visible = False
                End If
                ' Totals are worked out only after all column indexes above have been set.
                SetSum()
                ' Any error while limiting the date to the financial year or setting it to the
                ' login date is ignored. In that case the picker keeps its previous range or
                ' value, and the rest of the setup still runs.
                Try
                    dtpDate.MinDate = FyStartDate
                    dtpDate.MaxDate = FyEndDate
                    dtpDate.Value = LoginDate
                Catch ex As Exception
                End Try
                ' NewEntry runs here after the layout is complete, and the load handler calls it
                ' again after Bind.
                NewEntry()
            End With
        Catch ex As Exception
            ' An error anywhere else in setup is shown as a message, and the remaining layout
            ' steps after the failing line are skipped.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

End Class
