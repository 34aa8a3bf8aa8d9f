' Saves a purchase-type voucher from this form and handles a few keyboard shortcuts. Save checks
' permission, the party rules and the grid rows, and resolves the supplier ledger. It then writes,
' inside the shared transaction Trans, the header row, the detail rows, the stock history
' (Purchase and ReceiptNote only), the accounting entries (Purchase only) and the batch records.
' It commits only when no checked write affected zero rows and VoucherInsert did not report an
' error, and then resets the form through NewEntry and Bind. The key handlers move focus, open a
' supplier form on F3, and keep the other-expense box numeric.
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An edit is checked against permission level 2 and a new entry against level 1. A False
    ''' result ends the save before any validation or database work.
    ''' </summary>
    Private Sub Save(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        If EditMode = True Then
            If CheckPermission(VchType, 2, True) = False Then Exit Sub
        Else
            If CheckPermission(VchType, 1, True) = False Then Exit Sub
        End If
        ' A purchase order always needs a party. Other voucher types need one only when the mode
        ' of payment is Credit, because an empty party falls back to the general supplier below.
        If VchType = "PurchaseOrder" Then
            If cboParty.Text = "" Then
                MsgBox("You must select a Party for Purchase Order", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            If cboMOP.Text = "Credit" And (cboParty.Text = "") Then
                MsgBox("You must select a Party for Credit Purchase", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        Dim Sql As String
        Dim ErrFlag As Boolean
        Dim LedgerId As Integer
        Dim Party As String
        Dim barflg As Boolean, zeroflg As Boolean, itmflg As Boolean, expflg As Boolean
        With grd
            ' Row 0 and the last grid row are never treated as items, so fewer than 3 rows means
            ' no items. For example, Rows = 5 checks rows 1 to 3.
            If .Rows() < 3 Then
                MsgBox("Please enter items to save", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' Each flag is collected across every row rather than stopping at the first
                ' problem. The checks below report just one kind of problem, in the order batch
                ' code, quantity, item.
                For i As Integer = 1 To .Rows() - 2
                    If BarCode = True Then
                        If .Cell(i, BCode).Text = "" Then barflg = True
                    End If
                    If Val(.Cell(i, QTY).Text) = 0 Then zeroflg = True
                    If Val(.Cell(i, ICode).Text) = 0 Then itmflg = True
                    ' The expiry flag is set for any voucher type but is enforced only for
                    ' Purchase when GExpiry is on.
                    If .Cell(i, Exp).Text = "True" And Trim(.Cell(i, EXD).Text) = "" Then expflg = True
                Next
            End If
        End With
        If barflg = True Then
            MsgBox("You should enter Batch Code")
            Exit Sub
        ElseIf zeroflg = True Then
            MsgBox("Qty should be greater than zero")
            Exit Sub
        ElseIf itmflg = True Then
            MsgBox("Select Items Propertly")
            Exit Sub
        End If
        If VchType = "Purchase" Then
            If GExpiry = True Then
                If expflg = True Then
                    MsgBox("You should enter Expiry Date for Expiry Item")
                    Exit Sub
                End If
            End If
        End If
        Try
            ' An empty party is saved against ledger 101 under the fixed name "<GENERAL
            ' SUPPLIER>".
            If cboParty.Text = "" Then
                LedgerId = 101
                Party = "<GENERAL SUPPLIER>"
            Else
                ' The typed name must match an existing ledger name. The ID still comes from the
                ' combo's selected item, so the cast fails and the Catch shows its message if
                ' nothing is selected.
                If obj.isExist("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & Replace(cboParty.Text, "'", "''") & "'") = True Then
                    LedgerId = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                    Party = cboParty.Text
                Else
                    MsgBox("Supplier does not exist;Create new supplier Press F3")
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            ' The transaction starts only after all validation passes, so the early Exit Sub paths
            ' leave nothing to roll back.
            Trans = cn.BeginTransaction
            Dim VchID As Integer
            Dim ANo As Integer

            If EditMode = True Then
                ' An edit keeps RefID as the voucher ID and rewrites the header in place,
                ' resetting Cancelled to False.
                VchID = RefID
                Sql = "UPDATE [tblPurchase] SET [VchNo] ='" & Replace(txtInvNo.Text, "'", "''") & "',[VchType] ='" & VchType & "',[VchDate] ='" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "',[StockDate]='" & dtpDate.Value.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "',[LedgerID] =" & LedgerId & ",[Qty]=" & lblQty.Text & ",[Free]=" & lblFree.Text & ",[Party] ='" & Replace(Party, "'", "''") & "',[GrossAmt]=" & lblGrossAmt.Text & ",[OtherExp] =" & Val(txtOtherExpense.Text) & ",[Amount] =" & Val(lblAmount.Text) & ",[MOP] ='" & Replace(cboMOP.Text, "'", "''") & "',[TaxAmt] =" & Val(lblTaxAmt.Text) & ",[TaxType] = '" & Replace(cboTaxType.Text, "'", "''") & "',[TaxMode]='<NA>',[Narration] ='" & Replace(txtNarration.Text, "'", "''") & "',[SalesManID] =" & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",[SalesMan] ='" & Replace(cboSalesMan.Text, "'", "''") & "',[DiscountPer]=" & Val(txtDiscountPer.Text) & ",[Discount] =" & Val(txtDiscount.Text) & ",[TaxableAmt] =" & Val(lblTaxableAmt.Text) & _
                    ",[NonTaxableAmt]=" & Val(lblNonTaxAmt.Text) & ",[ItemDiscount]=" & Val(lblItemDiscount.Text) & ",[NetAmt]=" & Val(lblNetAmt.Text) & ",[CustomsDuty]=" & Val(txtCustomsDuty.Text) & ",[FreightCharge]=" & Val(txtFreightCharge.Text) & ",[CostCenterId]=" & CType(cboCostCenter.SelectedItem, ValueDescriptionPair).Value & ",[CostCenter]='" & Replace(cboCostCenter.Text, "'", "''") & "',[RoundOff] =" & Val(txtRoundOff.Text) & ",[BillAmount] =" & Val(lblTotal.Text) & ",[Cancelled] ='False' " & _
                    "WHERE [VchID] =" & RefID
            Else
                ' A new voucher takes its VchID from GetMaxID over the whole table and its AN from
                ' GetVchID for this VchType. VchDate is stored date-only as yyyyMMdd and StockDate
                ' with time in ISO form, both in the invariant culture so the order of day and
                ' month does not depend on the machine locale.
                VchID = obj.GetMaxID("VchID", "tblPurchase")
                ANo = obj.GetVchID("AN", "tblPurchase", VchType)
                Sql = "INSERT INTO [tblPurchase]([VchID],[VchNo],[AN],[VchType],[VchDate],[StockDate],[LedgerID],[Party],[RefId],[RefVch],[Qty],[Free],[GrossAmt],[OtherExp],[Amount],[MOP],[TaxAmt],[TaxType],[TaxMode],[Narration],[SalesManID],[SalesMan],[DiscountPer],[Discount],[TaxableAmt],[NonTaxableAmt],[ItemDiscount],[NetAmt],[CustomsDuty],[FreightCharge],[RoundOff],[BillAmount],[CostCenterId],[CostCenter],[PaymentId],[PaymentAmt],[Cancelled],[UserId],[Date],[Processed]) " & _
                    " VALUES " & _
                    "(" & VchID & ",'" & Replace(txtInvNo.Text, "'", "''") & "'," & ANo & ",'" & VchType & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "','" & dtpDate.Value.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'," & LedgerId & ",'" & Replace(Party, "'", "''") & "',0,'None'," & Val(lblQty.Text) & "," & Val(lblFree.Text) & "," & Val(lblGrossAmt.Text) & "," & Val(txtOtherExpense.Text) & "," & Val(lblAmount.Text) & ",'" & Replace(cboMOP.Text, "'", "''") & "'," & Val(lblTaxAmt.Text) & ",'" & Replace(cboTaxType.Text, "'", "''") & "','<NA>','" & Replace(txtNarration.Text, "'", "''") & "'," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Replace(cboSalesMan.Text, "'", "''") & "'," & Val(txtDiscountPer.Text) & "," & Val(txtDiscount.Text) & "," & Val(lblTaxableAmt.Text) & "," & Val(lblNonTaxAmt.Text) & "," & Val(lblItemDiscount.Text) & "," & Val(lblNetAmt.Text) & "," & Val(txtCustomsDuty.Text) & "," & Val(txtFreightCharge.Text) & "," & Val(txtRoundOff.Text) & "," & Val(lblTotal.Text) & "," & CType(cboCostCenter.SelectedItem, ValueDescriptionPair).Value & ",'" & Replace(cboCostCenter.Text, "'", "''") & "',0,0,'False'," & UserID & ",'" & Date.Now & "','False')"

            End If
            ' An update or insert that affects zero rows marks the whole save as failed, which
            ' leads to a rollback instead of a commit.
            If obj.ExecuteQuery(Sql) = 0 Then ErrFlag = True

            If EditMode = True Then
                ' On edit, every old detail line is deleted and rewritten from the grid. If the
                ' voucher had no detail rows, this delete affects zero rows and the save is rolled
                ' back.
                Sql = "DELETE FROM [tblPurchaseDetails] WHERE [VchID]=" & VchID
                If obj.ExecuteQuery(Sql) = 0 Then ErrFlag = True
            End If

            For i As Integer = 1 To grd.Rows - 2
                Dim DueDate As Date = FyEndDate.Date
                ' SlNo is the grid row index, so lines are renumbered 1 to n on every save.
                Sql = "INSERT INTO [tblPurchaseDetails]  " & _
                    "([VchID],[SlNo],[ItemID],[ItemCode],[ItemName],[BatchId],[BatchType],[BatchCode],[Qty],[PRate],[CRate],[SRate],[MRP],[TaxAmount],[Amount],[Free],[DiscountPer],[DiscountAmt],[ExpDate],[NetAmt],[TaxInclusive],[blnExp],[GrossAmt],[TaxableAmt],[NonTaxableAmt],[TaxPer]) " & _
                    "VALUES" & "(" & VchID & "," & i & "," & Val(grd.Cell(i, ICode).Text) & _
                    ",'" & Replace(grd.Cell(i, INO).Text, "'", "''") & "','" & Replace(grd.Cell(i, INN).Text, "'", "''") & "'," & Val(grd.Cell(i, IBID).Text) & "," & _
                    "'" & Replace(grd.Cell(i, BCT).Text, "'", "''") & "','" & Replace(grd.Cell(i, BCode).Text, "'", "''") & "'," & Val(grd.Cell(i, QTY).Text) & "," & Val(grd.Cell(i, PRate).Text) & "," & Val(grd.Cell(i, CRate).Text) & "," & Val(grd.Cell(i, SRate).Text) & "," & Val(grd.Cell(i, MRP).Text) & "," & Val(grd.Cell(i, TaxAmt).Text) & "," & Val(grd.Cell(i, AMT).Text) & "," & Val(grd.Cell(i, FRE).Text) & "," & Val(grd.Cell(i, DisPer).Text) & "," & Val(grd.Cell(i, DisAmt).Text) & ",'" & Replace(grd.Cell(i, EXD).Text, "'", "''") & "'," & Val(grd.Cell(i, NetAmt).Text) & ",'" & Replace(grd.Cell(i, PInc).Text, "'", "''") & "','" & Replace(grd.Cell(i, Exp).Text, "'", "''") & "'," & Val(grd.Cell(i, GroAmt).Text) & "," & Val(grd.Cell(i, txbl).Text) & "," & Val(grd.Cell(i, Ntxbl).Text) & "," & Val(grd.Cell(i, TPer).Text) & ")"

                If obj.ExecuteQuery(Sql) = 0 Then ErrFlag = True
                ' When GUpdateItemRate is on, the item master takes this row's rates. The result
                ' is not checked, so a missing item does not cause a rollback.
                If GUpdateItemRate = True Then
                    Sql = "UPDATE [tblItemMaster] SET [MRP] =" & Val(grd.Cell(i, MRP).Text) & ",[SRate] =" & Val(grd.Cell(i, SRate).Text) & ",[PRate] =" & Val(grd.Cell(i, PRate).Text) & ",[CRate] =" & Val(grd.Cell(i, CRate).Text) & "  WHERE  [ItemID] = " & Val(grd.Cell(i, ICode).Text)
                    obj.ExecuteQuery(Sql)
                End If
            Next
            ' Only Purchase and ReceiptNote move stock; a purchase order writes no stock history.
            ' An edit first removes the entries for this VchType and RefID.
            If VchType = "Purchase" Or VchType = "ReceiptNote" Then
                If EditMode = True Then
                    Sql = "DELETE FROM [tblStockHistory] WHERE [VchType]='" & VchType & "' AND [RefID]=" & RefID
                    If obj.ExecuteQuery(Sql) = 0 Then ErrFlag = True
                End If
                For i As Integer = 1 To grd.Rows - 2
                    ' The ID is fetched once per row, after the previous row's insert has been
                    ' issued.
                    Dim stockHisId As Integer = obj.GetMaxID("[StockHisId]", "[tblStockHistory]")
                    Sql = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[ExpDate],[QtyIN],[FreeQtyIn],[PRate],[CRate],[SRate],[MRP],[CostCenterId]) " & _
                        " VALUES (" & stockHisId & ",'" & VchType & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'," & VchID & "," & Val(grd.Cell(i, ICode).Text) & "," & Val(grd.Cell(i, IBID).Text) & ",'" & Replace(grd.Cell(i, BCT).Text, "'", "''") & "','" & Replace(grd.Cell(i, BCode).Text, "'", "''") & "','" & Replace(grd.Cell(i, EXD).Text, "'", "''") & "'," & Val(grd.Cell(i, QTY).Text) & "," & Val(grd.Cell(i, FRE).Text) & "," & Val(grd.Cell(i, PRate).Text) & "," & Val(grd.Cell(i, CRate).Text) & "," & Val(grd.Cell(i, SRate).Text) & "," & Val(grd.Cell(i, MRP).Text) & "," & CType(cboCostCenter.SelectedItem, ValueDescriptionPair).Value & ")"
                    If obj.ExecuteQuery(Sql) = 0 Then ErrFlag = True
                Next
            End If
            ' Accounting entries are written only for Purchase. On edit, the old entries for this
            ' voucher are deleted first, and a True result from VoucherInsert counts as an error.
            If VchType = "Purchase" Then
                If EditMode = True Then
                    Sql = "DELETE FROM [tblAccounts] WHERE [TrType]='" & VchType & "' AND [VchID]=" & VchID
                    If obj.ExecuteQuery(Sql) = 0 Then ErrFlag = True
                End If
                If VoucherInsert(VchID) Then ErrFlag = True
            End If

            ' A batch is matched by BatchCode alone. An existing batch gets this row's rates and
            ' expiry; a new one gets the next BatchId and an AN from GetBatchID for "Normal". The
            ' batch query result is not checked, so it never causes a rollback.
            If BarCode = True Then
                For i As Integer = 1 To grd.Rows - 2
                    Dim batchexist As Boolean = obj.isExist("SELECT [ItemID] FROM [tblBatch] WHERE [BatchCode]='" & Replace(grd.Cell(i, BCode).Text, "'", "''") & "'")
                    If batchexist = True Then
                        Sql = "UPDATE [tblBatch] SET [PRate] = " & Val(grd.Cell(i, PRate).Text) & ",[CRate]=" & Val(grd.Cell(i, CRate).Text) & ",[SRate] = " & Val(grd.Cell(i, SRate).Text) & ",[MRP] = " & Val(grd.Cell(i, MRP).Text) & ",[ExpDate]='" & Replace(grd.Cell(i, EXD).Text, "'", "''") & "' WHERE [BatchCode] ='" & Replace(grd.Cell(i, BCode).Text, "'", "''") & "'"
                    Else
                        Dim batMax As Integer = obj.GetMaxID("BatchId", "tblBatch")
                        Dim batchid As Integer = obj.GetBatchID("AN", "tblBatch", "Normal")
                        Sql = "INSERT INTO [tblBatch] ([BatchId],[BatchType],[AN],[BatchCode],[ItemID],[PRate],[CRate],[SRate],[MRP],[ExpDate],[Active]) VALUES (" & batMax & ",'" & Replace(grd.Cell(i, BCT).Text, "'", "''") & "'," & batchid & ",'" & Replace(grd.Cell(i, BCode).Text, "'", "''") & "'," & Val(grd.Cell(i, ICode).Text) & "," & Val(grd.Cell(i, PRate).Text) & "," & Val(grd.Cell(i, CRate).Text) & "," & Val(grd.Cell(i, SRate).Text) & "," & Val(grd.Cell(i, MRP).Text) & ",'" & Replace(grd.Cell(i, EXD).Text, "'", "''") & "','True')"
                    End If
                    obj.ExecuteQuery(Sql)
                Next
            End If

            ' The log entry is written before the commit decision, so it is recorded whether the
            ' save commits or rolls back.
            If EditMode = True Then
                obj.Log("EDIT", VchType & " VchNo : " & txtInvNo.Text)
            Else
                obj.Log("CREATE", VchType & " VchNo : " & txtInvNo.Text)
            End If

            ' On success the transaction is committed, barcodes are printed if auto-print is
            ' checked, and the form is cleared for a new entry. On failure the rollback shows no
            ' message.
            If ErrFlag = False Then
                Trans.Commit()
                If chkAutoPrint.Checked Then
                    BarcodePrint()
                End If
                EditMode = False
                NewEntry()
                Bind()
            Else
                Trans.Rollback()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' These controls pass their key events to SetFocus.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTaxType.KeyDown, cboMOP.KeyDown, dtpDate.KeyDown, txtOtherExpense.KeyDown
        SetFocus(e)
    End Sub
    Private Sub cboParty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboParty.KeyDown
        ' F3 opens the party form modally for a supplier, passing cboParty to LoadWindow.
        If e.KeyCode = Keys.F3 Then
            Dim oFrm As New frmParty
            oFrm.LoadWindow("Supplier", False, 0, True, cboParty)
            oFrm.ShowDialog()
        End If
        ' Enter or Tab jumps to the item-number cell of the grid's last row, which is skipped when
        ' saving.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            grd.Cell(grd.Rows - 1, INO).SetFocus()
        End If
    End Sub

    Private Sub txtOtherExpense_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherExpense.KeyPress
        ' A key is accepted only if the current text with the character appended is numeric, or if
        ' it is backspace (code 8). For example, "12" plus "." gives "12." and is accepted, while
        ' "12" plus "a" is rejected. The check always appends at the end, whatever the caret
        ' position.
        If Not (IsNumeric(txtOtherExpense.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then e.Handled = True

    End Sub

End Class
