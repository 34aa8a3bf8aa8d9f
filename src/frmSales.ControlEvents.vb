' Handles the sales form's control events. Printing and previewing go to one of three print forms,
' picked by the exact text of cboPrintScheme. Print options are saved and restored through the VB
' registry settings under "TALDEVO"/"SalesWindow". A code typed into grid column 2 is looked up by
' BachLoad, which fills the active row, keeps one blank row at the bottom and calls Calculation;
' flgLoad must be True while code rewrites column 2 so CellChange does not look it up again.
' Invoices are browsed through the shared dt, RowIndex, RefId and EditMode, and kitchen orders are
' added or removed as grid rows marked by order id in the KOT column.
Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each scheme builds its print form, loads it from this form and previews it. A scheme text
    ''' that matches none of the three strings does nothing.
    ''' </summary>
    Private Sub PrintPreview(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        If cboPrintScheme.Text = "A4 PRINT" Then
            Dim frm As New frmLaserPrint()
            frm.LoadWindow(Me)
            frm.PrintPreview()
            ' DoEvents lets pending window messages run before the print form is disposed.
            System.Windows.Forms.Application.DoEvents()
            frm.Dispose()
        End If
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim frm As New frmRollPrint
            frm.LoadWindow(Me, "Thermal Print", "")
            frm.PrintPreview()
            System.Windows.Forms.Application.DoEvents()
            frm.Dispose()
        End If
        If cboPrintScheme.Text = "Line Print" Then
            MsgBox("Line Print has no Preview available")
        End If
    End Sub
    ''' <summary>
    ''' Uses the same dispatch as PrintPreview, but "Line Print" can print here, and the thermal
    ''' form is called with Print(False).
    ''' </summary>
    Private Sub Print(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        If cboPrintScheme.Text = "A4 PRINT" Then
            Dim frm As New frmLaserPrint()
            frm.LoadWindow(Me)
            frm.Print()
            System.Windows.Forms.Application.DoEvents()
            frm.Dispose()
        End If
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim frm As New frmRollPrint
            frm.LoadWindow(Me, "Thermal Print", "")
            frm.Print(False)
            System.Windows.Forms.Application.DoEvents()
            frm.Dispose()
        End If
        If cboPrintScheme.Text = "Line Print" Then
            Dim frm As New frmLinePrint()
            frm.LoadWindow(Me)
            frm.Print()
            System.Windows.Forms.Application.DoEvents()
            frm.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Checked values are stored as the strings "True"/"False". Any exception is swallowed, so a
    ''' failed write keeps the earlier stored value without telling the user.
    ''' </summary>
    Public Sub SaveWindow()
        Try
            SaveSetting("TALDEVO", "SalesWindow", "AutoPrint", chkAutoPrint.Checked)
            SaveSetting("TALDEVO", "SalesWindow", "PrintPreview", chkPrintPreview.Checked)
            SaveSetting("TALDEVO", "SalesWindow", "Printer", cboPrinter.Text)
        Catch ex As System.Exception
        End Try
    End Sub
    ''' <summary>
    ''' An empty string means the key was never saved, so the control keeps its designer value.
    ''' "True"/"False" convert back to Boolean when assigned. A bad value throws, and the Catch then
    ''' skips every setting after it.
    ''' </summary>
    Public Sub GetWindow()
        Dim strSetting As String = ""
        Try
            strSetting = GetSetting("TALDEVO", "SalesWindow", "AutoPrint", "")
            If strSetting <> "" Then chkAutoPrint.Checked = strSetting
            strSetting = GetSetting("TALDEVO", "SalesWindow", "PrintPreview", "")
            If strSetting <> "" Then chkPrintPreview.Checked = strSetting
            strSetting = GetSetting("TALDEVO", "SalesWindow", "Printer", "")
            If strSetting <> "" Then cboPrinter.Text = strSetting
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub ResetMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetMenuItem.Click
        Try

        Catch ex As System.Exception
        End Try
    End Sub


    Private Sub grd_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseClick

    End Sub

    Private Sub HideMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hides the whole grid column under the active cell, not just the cell.
        grd.Column(grd.ActiveCell.Col).Visible = False
    End Sub

    ''' <summary>
    ''' Only column 5 reacts. The item id comes from column 3 of the same row, and Val turns a blank
    ''' or non-numeric cell into 0, which exits before the item form opens.
    ''' </summary>
    Private Sub grd_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        If grd.ActiveCell.Col = 5 Then
            Dim ItemId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 3).Text)
            If ItemId = 0 Then Exit Sub
            frmItem.LoadWindow(True, ItemId, True, Me)
            frmItem.MdiParent = frmMain
            frmItem.Show()
            frmItem.Activate()
        End If
    End Sub

    Private Sub cboTaxMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Rows 1 to Rows-2 are data rows: row 0 is the header and the last row is the blank entry
        ' row. For example, Rows = 5 recalculates rows 1, 2 and 3.
        For i As Integer = 1 To grd.Rows - 2
            Calculation(i)
        Next
    End Sub

    Private Sub gbxPrintDesign_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbxPrintDesign.Enter

    End Sub

    Private Sub grd_CellChange(ByVal Sender As Object, ByVal e As FlexCell.Grid.CellChangeEventArgs) Handles grd.CellChange
        ' Skips the header row, changes made while flgLoad is set, and blank codes. Only an edit
        ' in column 2 starts a lookup.
        If e.Row = 0 Then Exit Sub
        If flgLoad = True Then Exit Sub
        If Trim(grd.Cell(e.Row, 2).Text) = "" Then Exit Sub
        If e.Col = 2 Then
            Dim str As String = grd.Cell(e.Row, 2).Text
            Dim Wt As String = "1"
            Dim strCode As String = grd.Cell(e.Row, 2).Text
            Dim WMFlag As Boolean
            ' Scale barcode: the length must equal groAmt and the prefix must be "111" or "222".
            ' Characters 3 to 7 are the batch code and the weight follows. The Substring calls
            ' reach index 11, so the text needs at least 12 characters.
            If str.Length = groAmt Then
                If str.Substring(0, 3) = "222" Then
                    WMFlag = True
                    strCode = str.Substring(3, 5)
                    ' A "222" code holds the weight as four digits with two implied decimals. For
                    ' example, digits "0125" at positions 8 to 11 become "01.25", and Val reads
                    ' that as a quantity of 1.25.
                    Wt = str.Substring(8, 2) & "." & str.Substring(10, 2)
                End If
                ' A "111" code keeps its four digits with no decimal point, so "0125" becomes a
                ' quantity of 125.
                If str.Substring(0, 3) = "111" Then
                    WMFlag = True
                    strCode = str.Substring(3, 5)
                    Wt = str.Substring(8, 4)
                End If
            End If
            ' For a scale barcode only the five-character batch code is looked up. Any other text
            ' is looked up whole, with quantity "1".
            If WMFlag = True Then str = strCode
            BachLoad(str, WMFlag, Wt)
        End If
    End Sub
    Sub BatchSearchLoad(ByVal BatchCode As String)
        ' Writing column 2 of the active row raises CellChange, which runs the normal BachLoad
        ' lookup for the chosen code.
        grd.Cell(grd.ActiveCell.Row, 2).Text = BatchCode
    End Sub
    ''' <summary>
    ''' Applies the values picked for one batch to row _index. Rates are overwritten only when
    ''' MultipleBatchRate is set, and the expiry goes to column 16 only when GExpiry is set. The row
    ''' is then recalculated.
    ''' </summary>
    Sub BatchRateLoad(ByVal _SRate As Double, ByVal _MRP As Double, ByVal _SOH As Double, ByVal _index As Integer, ByVal _ExpDate As String)
        If MultipleBatchRate = True Then
            grd.Cell(_index, Rat).Text = _SRate
        End If
        If MultipleBatchRate = True Then
            grd.Cell(_index, MRP).Text = _MRP
        End If
        If GExpiry = True Then grd.Cell(_index, 16).Text = _ExpDate
        lblSOH.Text = _SOH
        Calculation(_index)
    End Sub

    ''' <summary>
    ''' Joins tblBatch to tblItemMaster on ItemID for the given code, with single quotes doubled.
    ''' Every returned row is written into the same active row, so with several matches the last one
    ''' wins. With no match the grid is untouched, but the stock query below may still run.
    ''' </summary>
    Sub BachLoad(ByVal BatchCode As String, Optional ByVal WMFlag As Boolean = False, Optional ByVal Wt As String = "1")
        Dim ds As New DataSet
        Dim Index As Integer
        Dim strExp As String = ""
        Dim str As String = "SELECT [tblBatch].[BatchId],[tblBatch].[BatchType],[tblBatch].[BatchCode],[tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblBatch].[PRate],[tblBatch].[SRate],[tblBatch].[MRP],[tblBatch].[CRate],[tblBatch].[ExpDate],[tblItemMaster].[SIncl] " & _
  " ,[tblItemMaster].[VAT],[tblItemMaster].[PVAT],[tblItemMaster].[Description],[tblItemMaster].[Expiry] FROM [tblBatch],[tblItemMaster] WHERE [tblBatch].[ItemID]=[tblItemMaster].[ItemID] AND [tblBatch].[BatchCode]='" & Replace(BatchCode, "'", "''") & "'"
        ds = obj.ExcuteSelectQuery(str)
        For Each dr As System.Data.DataRow In ds.Tables(0).Rows
            grd.Cell(grd.ActiveCell.Row, 1).Text = dr("BatchId").ToString
            grd.Cell(grd.ActiveCell.Row, 3).Text = dr("ItemID").ToString
            grd.Cell(grd.ActiveCell.Row, 4).Text = dr("ItemCode").ToString
            grd.Cell(grd.ActiveCell.Row, 5).Text = dr("ItemName").ToString
            grd.Cell(grd.ActiveCell.Row, MRP).Text = dr("MRP").ToString
            grd.Cell(grd.ActiveCell.Row, 9).Text = dr("PRate").ToString
            grd.Cell(grd.ActiveCell.Row, Rat).Text = dr("SRate").ToString
            grd.Cell(grd.ActiveCell.Row, CRat).Text = dr("CRate").ToString
            grd.Cell(grd.ActiveCell.Row, taxInc).Text = dr("SIncl").ToString
            grd.Cell(grd.ActiveCell.Row, BCT).Text = dr("BatchType").ToString
            grd.Cell(grd.ActiveCell.Row, Des).Text = dr("Description").ToString
            grd.Cell(grd.ActiveCell.Row, Exp).Text = dr("Expiry").ToString
            ' The tax percentage starts at 0 and takes the item's VAT only when the tax type is
            ' "VAT".
            grd.Cell(grd.ActiveCell.Row, TPer).Text = 0
            If cboTaxType.Text = "VAT" Then
                grd.Cell(grd.ActiveCell.Row, TPer).Text = dr("VAT").ToString
            End If
            If GExpiry = True Then
                strExp = dr("ExpDate").ToString
            End If
            ' Quantity defaults to 1. A scale barcode replaces it with its weight just below.
            grd.Cell(grd.ActiveCell.Row, Qty).Text = 1
            Index = grd.ActiveCell.Row
            If WMFlag = True Then
                grd.Cell(grd.ActiveCell.Row, Qty).Text = Val(Wt)
                ' The cell is overwritten with the extracted batch code, replacing the full
                ' 12-character scale barcode.
                ' flgLoad keeps CellChange from looking the new text up again, which would reset the weight.
                flgLoad = True
                grd.Cell(grd.ActiveCell.Row, 2).Text = BatchCode
                flgLoad = False
            End If
            ' Filling the last row appends a new one, so a blank entry row always stays at the
            ' bottom. Focus then moves to column 0 of that blank row.
            If grd.ActiveCell.Row = grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            Calculation(grd.ActiveCell.Row)
            grd.Cell(grd.Rows - 1, 0).SetFocus()
            ' Stock on hand is the sum of QtyIN minus QtyOut over this code's history.
            lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
        Next
        ' Groups stock history for the code by batch id and code, plus SRate/MRP and/or ExpDate
        ' when those options are on. For example, the same code sold at SRate 10 and 12 gives two
        ' groups, and frmBatchRate opens for row Index. With one group or none, the expiry read
        ' above goes into column 16. If no batch row matched, Index is still 0.
        If MultipleBatchRate = True Or GExpiry = True Then
            Dim strRate As String = ""
            Dim strExpiryDate As String = ""
            If MultipleBatchRate = True Then strRate = ",[SRate],[MRP]"
            If GExpiry = True Then strExpiryDate = ",[ExpDate]"
            str = "SELECT [BatchId],[BatchCode]" & strRate & strExpiryDate & ",(SUM([QtyIN])-SUM([QtyOut])) AS [SOH]  FROM [tblStockHistory] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "' GROUP BY [BatchId],[BatchCode]" & strRate & strExpiryDate
            Dim dt As DataTable = obj.GetDataTable(str)
            If dt.Rows.Count > 1 Then
                frmBatchRate.Search(Me, Index)
                frmBatchRate.LoadWindow(BatchCode)
                frmBatchRate.MdiParent = MdiParent
                frmBatchRate.Show()
            Else
                If GExpiry = True Then grd.Cell(Index, 16).Text = strExp
            End If
        End If
    End Sub

    Private Sub txtEVchID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEVchID.TextChanged
        ' Every text change reloads the voucher, so typing partial text calls LoadData with each
        ' intermediate value.
        LoadData(Me.txtEVchID.Text)
    End Sub

    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        SaveSetting("TALDEVO", "SalesWindow", "Printer", cboPrinter.Text)
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' RowIndex points into dt. Column 1 of each row is shown in txt, and column 0 is kept in
        ' txt.Tag and RefId.
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
        ' Stops at row 0, so pressing Prev at the first row keeps the current voucher.
        If RowIndex > 0 Then
            RowIndex = RowIndex - 1
            Me.txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefId = Val(txt.Tag)
            LoadData(txt.Tag)
        End If
        ' EditMode is False only when RowIndex is the last row of dt, and True for every other
        ' row.
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
        ' DNP and SOP are cleared after every navigation.
        DNP = False
        SOP = False
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Stops at the last row of dt. At that row EditMode becomes False.
        If RowIndex < dt.Rows.Count - 1 Then
            RowIndex = RowIndex + 1
            Me.txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefId = Val(txt.Tag)
            LoadData(txt.Tag)
        End If
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
        DNP = False
        SOP = False
    End Sub

    Private Sub cboState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboState.SelectedIndexChanged

    End Sub

    Private Sub txtMobileNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMobileNo.KeyUp
        ' No lookup runs until at least 9 characters are typed. Each ledger with this mobile
        ' number sets cboParty, so the last match wins.
        If txtMobileNo.Text.Trim = "" Then Exit Sub
        If txtMobileNo.Text.Length < 9 Then Exit Sub
        Dim str As String = "SELECT [LedgerID],[LedgerName],[AliasName] FROM [tblLedger] WHERE [MobileNo]='" & Replace(txtMobileNo.Text, "'", "''") & "'"
        Dim dt As DataTable = obj.GetDataTable(str)
        For Each dr As DataRow In dt.Rows
            cboParty.Text = dr("LedgerName").ToString
        Next
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt.KeyDown
        ' Enter searches dt for InvNo, ignoring case. The counter index equals the matching row's
        ' position, which then becomes RowIndex.
        If e.KeyCode = Keys.Enter Then
            Dim intVchId As Integer = 0
            Dim index As Integer = 0
            For Each dr As DataRow In dt.Rows
                If dr("InvNo").ToString.ToUpper = txt.Text.ToUpper Then
                    intVchId = dr("InvId")
                    Exit For
                End If
                index = index + 1
            Next
            ' InvId 0, or no match, leaves the form unchanged.
            If intVchId <> 0 Then
                RowIndex = index
                EditMode = True
                RefId = intVchId
                LoadData(RefId)
            End If
        End If
    End Sub

    Private Sub cboTaxType_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxType.SelectedIndexChanged

    End Sub

    Private Sub cboParty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboParty.SelectedIndexChanged
        Dim str As String
        ' Reads the selected party's ledger by LedgerID. TRN, discount and price list are copied
        ' to the form.
        str = "SELECT [LedgerName],[AliasName],[AccountGroupID],[AccountGroup],[Type],[OpBalance],[CreditLimit],[CreditDays],[DiscountPer],[Address],[TRN],[State],[PriceList] " & _
" FROM [tblLedger] WHERE [LedgerID]=" & DirectCast(cboParty.SelectedItem, ValueDescriptionPair).Value
        Dim ds As DataSet = obj.ExcuteSelectQuery(str)
        For Each dr As System.Data.DataRow In ds.Tables(0).Rows
            PartyGSTIN = dr("TRN").ToString
            txtDisPer.Text = dr("DiscountPer").ToString
            cboPriceList.Text = dr("PriceList").ToString
        Next
        ' With order processing on and SOP False, cboSalesOrder is rebuilt from this party's
        ' unprocessed "SalesOrder" vouchers, each labelled with its number and date. While SOP is
        ' True the list is left as it is.
        If GOrderProcessing = True Then
            If SOP = False Then
                str = "SELECT [InvId],[InvNo],[InvDate],[VchType] FROM [tblSales] WHERE [Processed]='False' AND [VchType]='SalesOrder' AND [LedgerId]=" & DirectCast(cboParty.SelectedItem, ValueDescriptionPair).Value
                Dim dtOrder As DataTable = obj.GetDataTable(str)
                cboSalesOrder.Items.Clear()
                ' The "<NONE>" entry with value "0" comes first, so selecting index 0 fires
                ' cboSalesOrder_SelectedIndexChanged, which exits on "<NONE>" without loading
                ' anything.
                cboSalesOrder.Items.Add(New ValueDescriptionPair("0", "<NONE>"))
                For Each dr As System.Data.DataRow In dtOrder.Rows
                    cboSalesOrder.Items.Add(New ValueDescriptionPair(dr("InvId").ToString, "Vch No :" & dr("InvNo").ToString & " Date :" & Convert.ToDateTime(dr("InvDate")).ToString("dd-MMM-yyyy")))
                    RefVch = dr("VchType").ToString
                Next
                cboSalesOrder.SelectedIndex = 0

            End If
        End If
    End Sub

    Private Sub grd_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        Try
            ' With AdvancedSearch on, a letter or digit typed in column 4 opens item search seeded
            ' with that key. With BarCode on, a space in column 2 opens batch search. Any error is
            ' swallowed.
            If AdvancedSearch = True Then
                If grd.ActiveCell.Col = 4 Then
                    If Char.IsLetterOrDigit(e.KeyChar) Then
                        frmItemSearch.MdiParent = MdiParent
                        frmItemSearch.Search(e.KeyChar, Me, "Sales")
                        frmItemSearch.Show()
                        frmItemSearch.Activate()
                    End If
                End If
            End If
            If BarCode = True Then
                If grd.ActiveCell.Col = 2 Then
                    If e.KeyChar = " " Then
                        frmBatchSearch.MdiParent = MdiParent
                        frmBatchSearch.Search(e.KeyChar, Me, "Sales")
                        frmBatchSearch.Show()
                        frmBatchSearch.Activate()
                    End If
                End If

            End If
        Catch ex As System.Exception
        End Try
    End Sub
    Private Sub cboPriceList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPriceList.SelectedIndexChanged
        If GPriceList = True Then
        End If
    End Sub

    Private Sub cboDeliveryNote_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeliveryNote.SelectedIndexChanged

    End Sub

    Private Sub cboSalesOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSalesOrder.SelectedIndexChanged
        ' Sets SOP before LoadData, so the party change during the load does not rebuild the sales
        ' order list.
        If cboSalesOrder.Text = "<NONE>" Then Exit Sub
        SOP = True
        LoadData(DirectCast(cboSalesOrder.SelectedItem, ValueDescriptionPair).Value)
    End Sub
    Private Sub cboTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTable.SelectedIndexChanged
        ' Lists the unprocessed, uncancelled orders for the selected salesman and table. Both
        ' combos need a selected item for the Value lookup.
        FillItemData(clbKOT, "SELECT [OrderId],[OrderNo] FROM [tblOrder] WHERE [Processed]='False' AND [Cancelled]='False' AND [WaiterId]=" & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & " AND [TableId]=" & DirectCast(cboTable.SelectedItem, ValueDescriptionPair).Value, True)
    End Sub

    Private Sub clbKOT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbKOT.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Each detail line of an unprocessed order is written into the last grid row. The order id
    ''' goes into the KOT column so the line can be removed later, and the quantity comes from the
    ''' order. A new blank row is then appended.
    ''' </summary>
    Public Sub OrderLoad(ByVal OrderId As Integer)
        Dim str As String = "SELECT [tblOrderDetails].[ItemId],[tblOrderDetails].[ItemCode],[tblOrderDetails].[ItemName],[tblOrderDetails].[Qty],[tblOrderDetails].[Rate],[tblOrderDetails].[Amount] " & _
" FROM [tblOrder],[tblOrderDetails] WHERE [tblOrder].[OrderId]=[tblOrderDetails].[OrderId] AND [tblOrder].[Processed]='False' AND [tblOrder].[OrderId]=" & OrderId
        Dim dt As DataTable = obj.GetDataTable(str)
        For Each dr As System.Data.DataRow In dt.Rows
            grd.Cell(grd.Rows - 1, KOT).Text = OrderId
            grd.Cell(grd.Rows - 1, Qty).Text = dr("Qty").ToString
            ' The grid takes its rate from the item master SRate. The order's Rate and Amount
            ' columns are selected but not used.
            OrderLoadDetail(dr("ItemId").ToString)
            grd.Rows = grd.Rows + 1
        Next
    End Sub
    ''' <summary>
    ''' Writes into row Rows-1, the row OrderLoad is filling, and recalculates it. The tax
    ''' percentage is written only for "VAT". An unknown item id leaves the row without item
    ''' details.
    ''' </summary>
    Public Sub OrderLoadDetail(ByVal ItemId As Integer)
        Dim str As String = "SELECT [ItemCode],[ItemName],[MRP],[SRate],[SIncl],[PRate],[CRate],[VAT] FROM [tblItemMaster] WHERE [ItemID]=" & ItemId
        Dim dt As DataTable = obj.GetDataTable(str)
        For Each dr As DataRow In dt.Rows
            grd.Cell(grd.Rows - 1, 3).Text = ItemId.ToString
            grd.Cell(grd.Rows - 1, 4).Text = dr("ItemCode").ToString
            grd.Cell(grd.Rows - 1, 5).Text = dr("ItemName").ToString
            grd.Cell(grd.Rows - 1, MRP).Text = dr("MRP").ToString
            grd.Cell(grd.Rows - 1, 9).Text = dr("PRate").ToString
            grd.Cell(grd.Rows - 1, Rat).Text = dr("SRate").ToString
            grd.Cell(grd.Rows - 1, CRat).Text = dr("CRate").ToString
            grd.Cell(grd.Rows - 1, taxInc).Text = dr("SIncl").ToString
            If cboTaxType.Text = "VAT" Then grd.Cell(grd.Rows - 1, TPer).Text = dr("VAT").ToString
            Calculation(grd.Rows - 1)
        Next
    End Sub

    Private Sub clbKOT_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbKOT.ItemCheck
        ' ItemCheck fires before the check changes, so e.NewValue gives the state being set.
        Dim OrderId As Integer = Val(DirectCast(clbKOT.Items(e.Index), ValueDescriptionPair).Value)
        If e.NewValue = CheckState.Checked Then
            OrderLoad(OrderId)
        Else
            ' The For bound is fixed when the loop starts, so rCount tracks the shrinking row
            ' count. After a delete, J is stepped back to recheck the row that moved up. For
            ' example, with rows 1 to 3 and rows 1 and 2 tagged, both are deleted and the loop
            ' stops with J = 2 > rCount = 1.
            Dim rCount As Integer = grd.Rows - 2
            For J As Integer = 1 To grd.Rows - 2
                If J > rCount Then Exit For
                If Val(grd.Cell(J, KOT).Text) = OrderId Then
                    grd.Row(J).Delete()
                    rCount = rCount - 1
                    J = J - 1
                End If
            Next
        End If
        ' Totals are recomputed after any add or remove.
        Summation()
    End Sub
End Class
