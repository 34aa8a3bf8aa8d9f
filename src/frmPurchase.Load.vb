' Drives a purchase-voucher entry form. On load it lists installed printers, sets up the grid's
' headers, visibility, locking and numeric masks, and fills the lookup combo boxes from the
' database. It then prepares a blank entry and, in edit mode, loads an existing voucher. Bind
' builds the voucher list with one extra row for the new voucher, and LoadData copies a voucher's
' header into the form controls and its detail lines into grid rows from row 1 down. SetSum places
' the total labels by reading the grid columns' visibility, so it must run after that visibility
' is set; the grid combo handler fills the active row from a chosen item or batch.
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    Public WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Public WithEvents lblPrinter As System.Windows.Forms.Label
    Public WithEvents chkAutoPrint As System.Windows.Forms.CheckBox
    Protected Friend WithEvents cboCostCenter As System.Windows.Forms.ComboBox

    Private Sub frmPurchase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form; F2 saves through the same Save routine, passing along this key
        ' event's sender and arguments.
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F2 Then Save(sender, e)
    End Sub

    Private Sub frmPurchase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Printer enumeration errors are swallowed, so the form still loads with an empty or
        ' partial printer list.
        Try
            For Each Printers As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                cboPrinter.Items.Add(Printers)
            Next Printers
        Catch ex As Exception
        End Try
        ' SetWindow runs before the item combo is filled because it is what turns column 2 into a
        ' combo column, under the same AdvancedSearch = False condition used on the next line.
        SetWindow()
        If AdvancedSearch = False Then FillItemData(grd.ComboBox(2), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='SUPPLIER'", False)
        FillItemData(cboCostCenter, "SELECT [CostCenterID],[CostCenter] FROM [tblCostCenter] ORDER BY [CostCenterId]", True)
        ' These select the first payment mode and the second tax type; the combos must already
        ' hold that many items, or setting SelectedIndex throws.
        cboMOP.SelectedIndex = 0
        cboTaxType.SelectedIndex = 1
        Bind()
        NewEntry()
        ' LoadData calls NewEntry itself before filling, so the edit-mode load replaces the blank
        ' entry prepared just above.
        If EditMode = True Then LoadData(RefID)
    End Sub

    Public Sub Bind()
        ' Single quotes in VchType are doubled so the value stays inside the SQL string literal.
        Dim qry As String = "SELECT [VchID],[VchNo] FROM [tblPurchase] WHERE [VchType]='" & Replace(VchType, "'", "''") & "' ORDER BY [VchID]"
        dt = obj.GetDataTable(qry)
        ' An extra row built from GetMaxID and GetVchID is appended after the stored vouchers, so
        ' the list always ends with the entry for the new voucher.
        Dim dr As DataRow = dt.NewRow
        dr("VchID") = obj.GetMaxID("VchID", "tblPurchase")
        dr("VchNo") = obj.GetVchID("AN", "tblPurchase", VchType)
        dt.Rows.Add(dr)
        ' The textbox shows the number and its Tag keeps the ID of that appended row. RowIndex
        ' points at it, e.g. three stored vouchers give four rows and RowIndex 3.
        txt.Text = dt.Rows(dt.Rows.Count - 1).Item(1).ToString
        txt.Tag = dt.Rows(dt.Rows.Count - 1).Item(0).ToString
        RowIndex = dt.Rows.Count - 1
    End Sub

    Public Sub LoadData(ByVal VchID As Integer)
        NewEntry()
        Dim qry As String = "SELECT [VchID],[VchNo],[VchType],[VchDate],[LedgerID],[Party],[Qty],[Free],[OtherExp],[GrossAmt],[Amount],[MOP],[TaxAmt],[Free],[TaxType],[ItemDiscount],[NetAmt],[Narration],[SalesManID],[SalesMan],[CostCenterId],[CostCenter],[DiscountPer],[Discount],[TaxableAmt],[NonTaxableAmt],[CustomsDuty],[FreightCharge],[RoundOff],[BillAmount],[Cancelled] FROM [tblPurchase] WHERE [VchID]=" & VchID
        Dim ds As DataSet = obj.ExcuteSelectQuery(qry)
        ' With no matching header row the controls keep NewEntry's values; if several rows
        ' matched, the last one would win.
        For Each dr As DataRow In ds.Tables(0).Rows
            txtInvNo.Text = dr("VchNo").ToString
            ' The date goes through text and CDate, so it is parsed with the current culture's
            ' date format.
            dtpDate.Value = CDate(dr("VchDate").ToString)
            cboMOP.Text = dr("MOP").ToString
            cboTaxType.Text = dr("TaxType").ToString
            ' Amounts pass through Val and the "0.00" format, e.g. a stored 12.5 shows as 12.50;
            ' DiscountPer and RoundOff below are copied as stored, unformatted.
            lblQty.Text = Val(dr("Qty")).ToString("0.00")
            lblFree.Text = Val(dr("Free")).ToString("0.00")
            lblGrossAmt.Text = Val(dr("GrossAmt")).ToString("0.00")
            lblItemDiscount.Text = Val(dr("ItemDiscount")).ToString("0.00")
            lblAmount.Text = Val(dr("Amount")).ToString("0.00")
            lblTaxableAmt.Text = Val(dr("TaxableAmt")).ToString("0.00")
            lblNonTaxAmt.Text = Val(dr("NonTaxableAmt")).ToString("0.00")
            lblTaxAmt.Text = Val(dr("TaxAmt")).ToString("0.00")
            lblNetAmt.Text = Val(dr("NetAmt")).ToString("0.00")
            cboSalesMan.Text = dr("SalesMan").ToString
            txtOtherExpense.Text = Val(dr("OtherExp")).ToString("0.00")
            txtCustomsDuty.Text = Val(dr("CustomsDuty")).ToString("0.00")
            txtFreightCharge.Text = Val(dr("FreightCharge")).ToString("0.00")
            txtDiscountPer.Text = dr("DiscountPer").ToString
            txtDiscount.Text = Val(dr("Discount")).ToString("0.00")
            txtRoundOff.Text = dr("RoundOff").ToString
            txtNarration.Text = dr("Narration").ToString
            lblTotal.Text = Val(dr("BillAmount")).ToString("0.00")
            ' For Credit vouchers the party is always shown. Otherwise it is shown only when it is
            ' not the "<GENERAL SUPPLIER>" placeholder, so cboParty keeps the value NewEntry left.
            If dr("MOP").ToString = "Credit" Then cboParty.Text = dr("Party").ToString Else If dr("Party").ToString <> "<GENERAL SUPPLIER>" Then cboParty.Text = dr("Party").ToString
            cboCostCenter.Text = dr("CostCenter").ToString
        Next dr

        ' Ordering by SlNo keeps the grid lines in their saved entry order.
        qry = "SELECT [VchID],[ItemID],[ItemCode],[ItemName],[BatchId],[BatchType],[BatchCode],[ExpDate],[Qty],[PRate],[CRate],[SRate],[MRP],[TaxAmount],[Amount],[Free],[TaxPer],[TaxInclusive],[blnExp],[DiscountPer],[DiscountAmt],[TaxableAmt],[NonTaxableAmt],[NetAmt],[GrossAmt] FROM [tblPurchaseDetails] WHERE [VchID]=" & VchID & " ORDER BY [SlNo]"
        ds = obj.ExcuteSelectQuery(qry)
        ' Row 0 holds the headers written in SetWindow, so detail lines start at row 1.
        Dim i As Integer = 1
        For Each dr As DataRow In ds.Tables(0).Rows
            grd.Cell(i, 1).Text = dr("ItemID").ToString
            grd.Cell(i, 2).Text = dr("ItemCode").ToString
            grd.Cell(i, 3).Text = dr("ItemName").ToString
            grd.Cell(i, 4).Text = dr("BatchId").ToString
            grd.Cell(i, BCT).Text = dr("BatchType").ToString
            grd.Cell(i, 5).Text = dr("BatchCode").ToString
            grd.Cell(i, 8).Text = dr("Prate").ToString
            grd.Cell(i, 9).Text = dr("CRate").ToString
            grd.Cell(i, SRate).Text = dr("SRate").ToString
            grd.Cell(i, MRP).Text = dr("MRP").ToString
            grd.Cell(i, 6).Text = dr("Qty").ToString
            grd.Cell(i, 7).Text = dr("Free").ToString
            grd.Cell(i, GroAmt).Text = dr("GrossAmt").ToString
            grd.Cell(i, DisPer).Text = dr("DiscountPer").ToString
            grd.Cell(i, DisAmt).Text = dr("DiscountAmt").ToString
            grd.Cell(i, EXD).Text = dr("ExpDate").ToString
            grd.Cell(i, 16).Text = dr("Amount").ToString
            grd.Cell(i, txbl).Text = dr("TaxableAmt").ToString
            grd.Cell(i, Ntxbl).Text = dr("NonTaxableAmt").ToString
            grd.Cell(i, TPer).Text = dr("TaxPer").ToString
            grd.Cell(i, TaxAmt).Text = dr("TaxAmount").ToString
            ' Only the net amount is reformatted to two decimals; the other cells take the stored
            ' text as is.
            grd.Cell(i, NetAmt).Text = Val(dr("NetAmt")).ToString("0.00")
            grd.Cell(i, PInc).Text = dr("TaxInclusive").ToString
            grd.Cell(i, Exp).Text = dr("blnExp").ToString
            i = i + 1
            ' The grid grows by one row per detail line so the row index used on the next pass
            ' exists.
            grd.Rows = grd.Rows + 1
        Next dr
    End Sub

    Public Sub SetWindow()
        Try
            '---Set the Window 
            If VchType = "PurchaseOrder" Then Me.Text = "Purchase Order"
            If VchType = "ReceiptNote" Then Me.Text = "Receipt Note"
            With grd
                .Cell(0, 0).Text = "SlNo"
                .Cell(0, 5).Text = "BatchCode"
                .Cell(0, 2).Text = "Item Code"
                .Cell(0, 3).Text = "Item Name"
                .Cell(0, MRP).Text = "MRP"
                .Cell(0, 6).Text = "Qty"
                .Cell(0, 7).Text = "Free"
                .Cell(0, 8).Text = "P.Rate"
                .Cell(0, 9).Text = "C.Rate"
                .Cell(0, SRate).Text = "S.Rate"
                .Cell(0, GroAmt).Text = "GrossAmt"
                .Cell(0, DisPer).Text = "Dis(%)"
                .Cell(0, DisAmt).Text = "Discount"
                .Cell(0, EXD).Text = "ExpDate"
                .Cell(0, 16).Text = "Amount"
                .Cell(0, txbl).Text = "Taxable"
                .Cell(0, Ntxbl).Text = "NonTax.Amt"
                .Cell(0, TPer).Text = "TaxPer"
                .Cell(0, TaxAmt).Text = "Tax Amount"
                .Cell(0, NetAmt).Text = "Net Amount"
                .Cell(0, BCT).Text = "BarCode Type"
                .Cell(0, NBc).Text = "New BatchCode"
                .Cell(0, PInc).Text = "PInc"

                '---Set Width of Grid
                .Column(2).Width = 200
                .Column(3).Width = 150
                .Column(5).Width = 125
                .Column(NetAmt).Width = 100

                '---Hide PInc Column
                .Column(PInc).Visible = False
                ' Optional columns are hidden first and then re-shown below from the BarCode,
                ' GFree, GItemDiscount and GExpiry settings, so the re-show lines must stay after
                ' these.
                .Column(1).Visible = False
                .Column(BCT).Visible = False
                .Column(NBc).Visible = False
                .Column(4).Visible = False
                .Column(MRP).Visible = False
                .Column(GroAmt).Visible = False
                .Column(Ntxbl).Visible = False
                .Column(5).Visible = False
                .Column(16).Visible = False
                .Column(7).Visible = False
                .Column(DisPer).Visible = False
                .Column(DisAmt).Visible = False
                .Column(EXD).Visible = False
                .Column(Exp).Visible = False
                .Column(TPer).Visible = False
                If BarCode Then
                    .Column(5).Visible = True
                    ' Making the batch code column a combo is what lets grd_ComboClick react to
                    ' column 5 and call BatchLoad.
                    .Column(5).CellType = FlexCell.CellTypeEnum.ComboBox
                    .ComboBox(5).AutoComplete = True
                End If
                .Column(7).Visible = GFree
                .Column(DisPer).Visible = GItemDiscount
                .Column(DisAmt).Visible = GItemDiscount
                If AdvancedSearch = False Then
                    ' The item code column becomes a combo only without advanced search, matching
                    ' the condition under which frmPurchase_Load fills grd.ComboBox(2).
                    .Column(2).CellType = FlexCell.CellTypeEnum.ComboBox
                    .ComboBox(2).AutoComplete = True
                End If
                If GExpiry Then
                    .Column(EXD).Visible = True
                    .Column(EXD).CellType = FlexCell.CellTypeEnum.Calendar
                End If
                ' Locked columns block typing only; code still writes them, e.g. BatchLoad sets
                ' column 9 and LoadData fills all of them.
                .Column(3).Locked = True
                .Column(GroAmt).Locked = True
                .Column(16).Locked = True
                .Column(TaxAmt).Locked = True
                .Column(NetAmt).Locked = True
                .Column(9).Locked = True
                .Column(6).MaxLength = SRate
                ' Quantity columns use GQtyRound decimals, rate columns GPriceRound and the
                ' discount columns GCurrencyRound.
                .Column(6).Mask = FlexCell.MaskEnum.Numeric
                .Column(6).DecimalLength = GQtyRound
                .Column(7).MaxLength = SRate
                .Column(7).Mask = FlexCell.MaskEnum.Numeric
                .Column(7).DecimalLength = GQtyRound
                .Column(8).MaxLength = SRate
                .Column(8).Mask = FlexCell.MaskEnum.Numeric
                .Column(8).DecimalLength = GPriceRound
                .Column(SRate).MaxLength = SRate
                .Column(SRate).Mask = FlexCell.MaskEnum.Numeric
                .Column(SRate).DecimalLength = GPriceRound
                .Column(DisPer).MaxLength = SRate
                .Column(DisPer).Mask = FlexCell.MaskEnum.Numeric
                .Column(DisPer).DecimalLength = GCurrencyRound
                .Column(DisAmt).MaxLength = SRate
                .Column(DisAmt).Mask = FlexCell.MaskEnum.Numeric
                .Column(DisAmt).DecimalLength = GCurrencyRound
                .Column(6).Alignment = SRate
                .Column(7).Alignment = SRate
                .Column(8).Alignment = SRate
                .Column(9).Alignment = SRate
                .Column(SRate).Alignment = SRate
                .Column(MRP).Alignment = SRate
                .Column(GroAmt).Alignment = SRate
                .Column(TaxAmt).Alignment = SRate
                .Column(16).Alignment = SRate
                .Column(DisPer).Alignment = SRate
                .Column(DisAmt).Alignment = SRate
                .Column(txbl).Alignment = SRate
                .Column(NetAmt).Alignment = SRate
            End With
            ' SetSum reads the grid columns' Visible flags, so it must come after all the
            ' visibility settings above.
            SetSum()
            ' Date-range errors are swallowed separately, so a login date outside the financial
            ' year cannot stop NewEntry and GetWindow from running.
            Try
                dtpDate.MinDate = FyStartDate
                dtpDate.MaxDate = FyEndDate
                dtpDate.Value = LoginDate
            Catch ex As Exception
            End Try
            NewEntry()
            GetWindow()
        Catch ex As Exception
            ' Any other setup error shows its message, and the remaining steps of this routine are
            ' skipped.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Public Sub SetSum()
        ' Each total label and its caption label are shown only when their matching grid column is
        ' visible. The taxable, non-taxable, tax and net labels keep whatever visibility they
        ' already have.
        lblFree.Visible = grd.Column(7).Visible
        lblFree1.Visible = grd.Column(7).Visible
        lblGrossAmt.Visible = grd.Column(GroAmt).Visible
        lblGrossAmt1.Visible = grd.Column(GroAmt).Visible
        lblItemDiscount.Visible = grd.Column(DisAmt).Visible
        lblItemDiscount1.Visible = grd.Column(DisAmt).Visible
        lblAmount.Visible = grd.Column(16).Visible
        lblAmount1.Visible = grd.Column(16).Visible
        ' c1 is the running x position, moved right past each visible label with a one-pixel gap;
        ' c2 and c3 are the y positions for the value and caption labels.
        Dim c1 As Integer = 7
        Dim c2 As Integer = DisPer
        Dim c3 As Integer = 6
        lblQty.Location = New Point(c1, c2)
        c1 += lblQty.Width + 1
        If lblFree.Visible Then
            lblFree.Location = New Point(c1, c2)
            ' The caption is centred over its value, e.g. value at x 100 with width 80 and caption
            ' width 40 gives 100 + 40 - 20 = 120. The division yields a Double that is converted
            ' to Integer for Point.
            lblFree1.Location = New Point(c1 + (lblFree.Width / 2) - (lblFree1.Width / 2), c3)
            c1 += lblFree.Width + 1
        End If
        If lblGrossAmt.Visible Then
            lblGrossAmt.Location = New Point(c1, c2)
            lblGrossAmt1.Location = New Point(c1 + (lblGrossAmt.Width / 2) - (lblGrossAmt1.Width / 2), c3)
            c1 += lblGrossAmt.Width + 1
        End If
        If lblItemDiscount.Visible Then
            lblItemDiscount.Location = New Point(c1, c2)
            lblItemDiscount1.Location = New Point(c1 + (lblItemDiscount.Width / 2) - (lblItemDiscount1.Width / 2), c3)
            c1 += lblItemDiscount.Width + 1
        End If
        If lblAmount.Visible Then
            lblAmount.Location = New Point(c1, c2)
            lblAmount1.Location = New Point(c1 + (lblAmount.Width / 2) - (lblAmount1.Width / 2), c3)
            c1 += lblAmount.Width + 1
        End If
        If lblTaxableAmt.Visible Then
            lblTaxableAmt.Location = New Point(c1, c2)
            lblTaxableAmt1.Location = New Point(c1 + (lblTaxableAmt.Width / 2) - (lblTaxableAmt1.Width / 2), c3)
            c1 += lblTaxableAmt.Width + 1
        End If
        If lblNonTaxAmt.Visible Then
            lblNonTaxAmt.Location = New Point(c1, c2)
            lblNonTaxAmt1.Location = New Point(c1 + (lblNonTaxAmt.Width / 2) - (lblNonTaxAmt1.Width / 2), c3)
            c1 += lblNonTaxAmt.Width + 1
        End If
        If lblTaxAmt.Visible Then
            lblTaxAmt.Location = New Point(c1, c2)
            lblTaxAmt1.Location = New Point(c1 + (lblTaxAmt.Width / 2) - (lblTaxAmt1.Width / 2), c3)
            c1 += lblTaxAmt.Width + 1
        End If
        If lblNetAmt.Visible Then
            lblNetAmt.Location = New Point(c1, c2)
            lblNetAmt1.Location = New Point(c1 + (lblNetAmt.Width / 2) - (lblNetAmt1.Width / 2), c3)
            c1 += lblNetAmt.Width + 1
        End If
        ' The stock-on-hand labels go after the last visible total, wherever that ended up.
        lblSOH.Location = New Point(c1, c2)
        lblSOH1.Location = New Point(c1 + 5, Ntxbl)
        ' These two captions are brought to the front so they draw over any control they overlap.
        lblGrossAmt1.BringToFront()
        lblAmount1.BringToFront()
    End Sub

    Private Sub grd_ComboClick(ByVal Sender As Object, ByVal e As FlexCell.Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            If grd.ActiveCell.Col = 2 Then
                ' The selected combo entry is a ValueDescriptionPair whose Value is the item ID.
                ' With nothing selected the index is -1, the lookup throws and the exception is
                ' swallowed.
                Dim ID As Integer = CType(CType(grd.ComboBox(2).Items(grd.ComboBox(2).SelectedIndex), ValueDescriptionPair).Value, Integer)
                ItemLoad(ID)
            End If
            If grd.ActiveCell.Col = 5 Then
                Dim BatchCode As String = grd.ComboBox(5).GetItemText(grd.ComboBox(5).SelectedIndex)
                BatchLoad(BatchCode)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub BatchLoad(ByVal BatchCode As String)
        Try
            ' The batch code is quote-doubled for the SQL literal. Each matching batch row
            ' overwrites the active grid row's prices, so with duplicates the last row wins.
            Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [BatchId],[BatchCode],[PRate],[CRate],[SRate],[MRP] FROM [tblBatch] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
            For Each dr As DataRow In ds.Tables(0).Rows
                grd.Cell(grd.ActiveCell.Row, MRP).Text = dr("MRP").ToString
                grd.Cell(grd.ActiveCell.Row, 8).Text = dr("PRate").ToString
                grd.Cell(grd.ActiveCell.Row, 9).Text = dr("CRate").ToString
                grd.Cell(grd.ActiveCell.Row, SRate).Text = dr("SRate").ToString
                ' The row is recalculated right after its rates change so its amounts reflect the
                ' batch prices.
                Calculation(grd.ActiveCell.Row)
                ' Stock on hand is the batch's total in minus total out, e.g. 50 received and 20
                ' issued shows 30.
                lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
            Next dr
        Catch ex As Exception
        End Try
    End Sub
End Class
