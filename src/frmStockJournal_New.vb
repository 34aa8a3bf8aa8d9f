Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form
#Region " Save "
    ''' <summary>
    ''' Stops before any validation or database work if the user lacks edit rights (editing) or add
    ''' rights (new entry) for the current voucher type. After validation, one transaction writes
    ''' the header row, replaces the detail and stock-history rows and, for returns, the account
    ''' rows. It commits only if no step set Err.
    ''' </summary>
    Private Sub Save(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        If EditMode Then
            If Not CheckPermission(VchType, authEdit, True) Then Exit Sub
        Else
            If Not CheckPermission(VchType, authAdd, True) Then Exit Sub
        End If
        If Me.txtVchNo.Text = "" Then
            MsgBox("Please enter Voucher No", MsgBoxStyle.Information)
        ElseIf Me.grd.Rows < 3 Then
            MsgBox("Please enter items to save", MsgBoxStyle.Information)
        Else
            ' In barcode mode, any item row with an empty column 2 (written below as BatchCode)
            ' sets BCode. Once set, it stays True for the rest of the loop.
            Dim BCode As Boolean
            For i As Integer = 1 To grd.Rows - 2
                If BarCode = True Then
                    If grd.Cell(i, 2).Text = "" Then BCode = True
                End If
            Next
            Dim _Query As String, Count As Integer
            Dim FStrt As Date
            Dim SID As Integer, Err As Boolean
            Dim QtyZero As Boolean, Price As Boolean
            Dim ExpMissing As Boolean
            ' Second pass over the item rows. Opening and physical stock sum columns 6 to 9
            ' (QtyIN, QtyOut, FreeIn, FreeOut in the detail insert), while other types sum the Qty
            ' and Free columns. A row with 0, 0, 0, 0 sets QtyZero. Column 3 is the ItemID written
            ' to the details, so a zero there sets Price.
            For i As Integer = 1 To grd.Rows - 2
                If VchType = "OpeningStock" Or VchType = "PhysicalStock" Then
                    If Val(grd.Cell(i, 6).Text) + Val(grd.Cell(i, 7).Text) + Val(grd.Cell(i, 8).Text) + Val(grd.Cell(i, 9).Text) = 0 Then QtyZero = True
                Else
                    If Val(grd.Cell(i, Qty).Text) + Val(grd.Cell(i, Free).Text) = 0 Then QtyZero = True
                End If
                If Val(grd.Cell(i, 3).Text) = 0 Then Price = True
                ' Flags a row marked as an expiry item ("True" in the Exp column) whose expiry
                ' date cell is blank. This is enforced below only for sales and purchase returns
                ' when GExpiry is on.
                If grd.Cell(i, Exp).Text = "True" And Trim(grd.Cell(i, EXD).Text) = "" Then ExpMissing = True
            Next
            ' The flags are reported in a fixed order: batch code, then quantity, then item, then
            ' expiry. Only the first one that is set is shown.
            If BCode Then
                MsgBox("You should enter Batch Code", MsgBoxStyle.OkOnly)
                Exit Sub
            ElseIf QtyZero Then
                MsgBox("Qty should be greater than zero", MsgBoxStyle.OkOnly)
                Exit Sub
            ElseIf Price Then
                MsgBox("Select Items Propertly", MsgBoxStyle.OkOnly)
                Exit Sub
            Else
                If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                    If GExpiry Then
                        If ExpMissing Then
                            MsgBox("You should enter Expiry Date for Expiry Item", MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If
                    End If
                End If
                Try
                    Me.Cursor = Cursors.WaitCursor
                    Dim IntL As Integer, Party As String
                    ' With no party chosen, the header gets ledger 101 and "<GENERAL SUPPLIER>".
                    ' Sales returns get ledger 100 and "<GENERAL CUSTOMER>" instead.
                    If cboParty.Text = "" Then
                        IntL = 101
                        Party = "<GENERAL SUPPLIER>"
                        If VchType = "SalesReturn" Then
                            IntL = 100
                            Party = "<GENERAL CUSTOMER>"
                        End If
                    Else
                        ' The selected item must be a ValueDescriptionPair. If nothing is
                        ' selected, the cast throws into the Catch, which rolls back the
                        ' transaction. The same holds for cboSalesMan in both header queries.
                        IntL = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                        Party = cboParty.Text
                    End If
                    ' Failures from here on only set Err rather than leaving the method. Every
                    ' statement still runs, and commit or rollback is decided once at the end.
                    Trans = cn.BeginTransaction
                    ' Editing reuses RefID as VchID and updates the existing header. A new entry
                    ' takes SID from obj.GetMaxID and Count from obj.GetVchID for this voucher
                    ' type; these are stored as VchID and AN.
                    If EditMode Then
                        SID = RefID
                        ' Dates are formatted as yyyyMMdd with the invariant culture, so the text
                        ' does not vary with regional settings. VchDate and StockDate both come
                        ' from dtpDate. Cost centre 1 "MAIN" and TaxMode "<NA>" are fixed values,
                        ' and free-text fields go through SqlText.
                        _Query = "UPDATE [tblStockJournal] SET [VchNo] ='" & SqlText(txtVchNo.Text) & "',[VchDate] ='" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "',[StockDate]='" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "',[LedgerID] =" & IntL & ",[Party] ='" & SqlText(Party) & "',[QtyIN]=" & Val(lblQtyIn.Text) & ",[QtyOut]=" & Val(lblQtyOut.Text) & ",[FreeIN]=" & Val(lblFreeIn.Text) & ",[FreeOut]=" & Val(lblFreeOut.Text) & ",[GrossAmt]=" & Val(lblGrossAmt.Text) & ",[OtherExp] =" & Val(txtOtherExpense.Text) & ",[Amount] =" & Val(lblAmount.Text) & ",[MOP] ='" & SqlText(cboMOP.Text) & "',[TaxAmt] =" & Val(lblTaxAmt.Text) & ",[TaxType] = '" & SqlText(cboTaxType.Text) & "',[TaxMode]='" & "<NA>" & "',[Narration] ='" & SqlText(txtNarration.Text) & "',[CostCenterID]=" & 1 & ",[CostCenter]='" & "MAIN" & "',[SalesManID] =" & (CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value) & ",[SalesMan] ='" & SqlText(cboSalesMan.Text) & "',[DiscountPer]=" & Val(txtDiscountPer.Text) & ",[Discount] =" & Val(txtDiscount.Text) & ",[TaxableAmt] =" & Val(lblTaxableAmt.Text) & "" & ",[NonTaxableAmt]=" & Val(lblNonTaxAmt.Text) & ",[ItemDiscount]=" & Val(lblItemDiscount.Text) & ",[NetAmt]=" & Val(lblNetAmt.Text) & ",[RoundOff] =" & Val(txtRoundOff.Text) & ",[BillAmount] =" & Val(lblTotal.Text) & " WHERE [VchID] =" & SID
                    Else
                        SID = obj.GetMaxID("VchID", "tblStockJournal")
                        Count = obj.GetVchID("AN", "tblStockJournal", VchType)
                        _Query = "INSERT INTO [tblStockJournal]([VchID],[VchNo],[AN],[VchType],[VchDate],[StockDate],[LedgerID],[Party],[QtyIN],[QtyOut],[FreeIN],[FreeOut],[GrossAmt],[OtherExp],[Amount],[MOP],[TaxAmt],[TaxType],[TaxMode],[Narration],[SalesManID],[SalesMan],[DiscountPer],[Discount],[TaxableAmt],[NonTaxableAmt],[ItemDiscount],[NetAmt],[RoundOff],[BillAmount],[Cancelled],[UserId],[Date],[Processed],[CostCenterID],[CostCenter]) " & " VALUES (" & SID & ",'" & SqlText(txtVchNo.Text) & "'," & Count & ",'" & VchType & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'," & IntL & ",'" & SqlText(Party) & "'," & Val(lblQtyIn.Text) & "," & Val(lblQtyOut.Text) & "," & Val(lblFreeIn.Text) & "," & Val(lblFreeOut.Text) & "," & Val(lblGrossAmt.Text) & "," & Val(txtOtherExpense.Text) & "," & Val(lblAmount.Text) & ",'" & SqlText(cboMOP.Text) & "'," & Val(lblTaxAmt.Text) & ",'" & SqlText(cboTaxType.Text) & "','" & "<NA>" & "','" & SqlText(txtNarration.Text) & "'," & (CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value) & ",'" & SqlText(cboSalesMan.Text) & "'," & Val(txtDiscountPer.Text) & "," & Val(txtDiscount.Text) & "," & Val(lblTaxableAmt.Text) & "," & Val(lblNonTaxAmt.Text) & "," & Val(lblItemDiscount.Text) & "," & Val(lblNetAmt.Text) & "," & Val(txtRoundOff.Text) & "," & Val(lblTotal.Text) & ",'False'," & UserID & ",'" & Date.Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "','False',1,'" & "MAIN" & "')"
                    End If
                    ' A result of 0 from ExecuteQuery counts as a failure for every statement
                    ' checked this way.
                    If obj.ExecuteQuery(_Query) = 0 Then
                        Err = True
                    End If
                    FStrt = FyEndDate.Date
                    ' Editing deletes all existing detail rows for the voucher and reinserts them
                    ' from the grid. If the delete affects no rows, Err is set and the whole save
                    ' rolls back.
                    If EditMode Then
                        _Query = "DELETE FROM [tblStockJournalDetails] WHERE [VchID]=" & RefID
                        If obj.ExecuteQuery(_Query) = 0 Then
                            Err = True
                        End If
                    End If
                    For i As Integer = 1 To grd.Rows - 2
                        ' SlNo is the grid row index, so stored line numbers follow grid order
                        ' starting at 1. Column 16 supplies GrossAmt.
                        _Query = "INSERT INTO [tblStockJournalDetails]([VchID],[SlNo],[BatchId],[BatchType],[BatchCode],[ItemID],[ItemCode],[ItemName],[QtyIN],[QtyOut],[FreeIn],[FreeOut],[PRate],[CRate],[SRate],[MRP],[TaxPer],[TaxAmount],[Amount],[DiscountPer],[DiscountAmt],[ExpDate],[TaxInclusive],[GrossAmt],[TaxableAmt],[NonTaxableAmt],[NetAmt],[PIncl],[SIncl],[blnExp]) VALUES (" & SID & "," & i & "," & Val(grd.Cell(i, 1).Text) & ",'" & SqlText(grd.Cell(i, BCT).Text) & "','" & SqlText(grd.Cell(i, 2).Text) & "'," & Val(grd.Cell(i, 3).Text) & ",'" & SqlText(grd.Cell(i, 4).Text) & "','" & SqlText(grd.Cell(i, 5).Text) & "'," & Val(grd.Cell(i, 6).Text) & "," & Val(grd.Cell(i, 7).Text) & "," & Val(grd.Cell(i, 8).Text) & "," & Val(grd.Cell(i, 9).Text) & "," & Val(grd.Cell(i, PRate).Text) & "," & Val(grd.Cell(i, CRat).Text) & "," & Val(grd.Cell(i, SRate).Text) & "," & Val(grd.Cell(i, MRP).Text) & "," & Val(grd.Cell(i, TPer).Text) & "," & Val(grd.Cell(i, TaxAmt).Text) & "," & Val(grd.Cell(i, Amt).Text) & "," & Val(grd.Cell(i, DisPer).Text) & "," & Val(grd.Cell(i, DisAmt).Text) & ",'" & SqlText(grd.Cell(i, EXD).Text) & "','" & SqlText(grd.Cell(i, TaxInc).Text) & "'," & Val(grd.Cell(i, 16).Text) & "," & Val(grd.Cell(i, txbl).Text) & "," & Val(grd.Cell(i, Ntxbl).Text) & "," & Val(grd.Cell(i, NetAmt).Text) & ",'" & SqlText(grd.Cell(i, PInc).Text) & "','" & SqlText(grd.Cell(i, SInc).Text) & "','" & SqlText(grd.Cell(i, Exp).Text) & "')"
                        If obj.ExecuteQuery(_Query) = 0 Then Err = True
                        ' Only for opening stock with GUpdateItemRate on: the item master rates
                        ' are overwritten from the row, and CRate takes the PRate column. The
                        ' result is not checked, so a failure here does not set Err.
                        If GUpdateItemRate Then
                            If VchType = "OpeningStock" Then
                                _Query = "UPDATE [tblItemMaster] SET [MRP] =" & Val(grd.Cell(i, MRP).Text) & ",[SRate] =" & Val(grd.Cell(i, SRate).Text) & ",[PRate] =" & Val(grd.Cell(i, PRate).Text) & ",[CRate] =" & Val(grd.Cell(i, PRate).Text) & "  WHERE  [ItemID] = " & Val(grd.Cell(i, 3).Text)
                                obj.ExecuteQuery(_Query)
                            End If
                        End If
                    Next i
                    ' Stock history is replaced the same way as the details, matched on voucher
                    ' type plus RefID. One history row is written per grid row.
                    If EditMode Then
                        _Query = "DELETE FROM [tblStockHistory] WHERE [VchType]='" & VchType & "' AND [RefID]=" & RefID
                        If obj.ExecuteQuery(_Query) = 0 Then Err = True
                    End If
                    For i As Integer = 1 To grd.Rows - 2
                        ' The id is fetched again for every row, after the previous row's insert
                        ' has run. Cost centre id 1 is fixed, matching the header.
                        Dim maxid As Integer = obj.GetMaxID("[StockHisId]", "[tblStockHistory]")
                        _Query = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[ExpDate],[QtyIN],[QtyOut],[FreeQtyIn],[FreeQtyOut],[PRate],[SRate],[CRate],[MRP],[CostCenterId]) " & " VALUES (" & maxid & ",'" & VchType & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'," & SID & "," & Val(grd.Cell(i, 3).Text) & "," & Val(grd.Cell(i, 1).Text) & ",'" & SqlText(grd.Cell(i, BCT).Text) & "','" & SqlText(grd.Cell(i, 2).Text) & "','" & SqlText(grd.Cell(i, EXD).Text) & "'," & Val(grd.Cell(i, 6).Text) & "," & Val(grd.Cell(i, 7).Text) & "," & Val(grd.Cell(i, 8).Text) & "," & Val(grd.Cell(i, 9).Text) & "," & Val(grd.Cell(i, PRate).Text) & "," & Val(grd.Cell(i, SRate).Text) & "," & Val(grd.Cell(i, CRat).Text) & "," & Val(grd.Cell(i, MRP).Text) & ",1)"
                        If obj.ExecuteQuery(_Query) = 0 Then Err = True
                    Next
                    ' Only returns post accounting entries. Old tblAccounts rows for this type and
                    ' voucher are removed, then VoucherInsert(SID) writes new ones. A True result
                    ' from VoucherInsert is treated as failure.
                    If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                        If EditMode Then
                            _Query = "DELETE FROM [tblAccounts] WHERE [TrType]='" & VchType & "' AND [VchID]=" & RefID
                            If obj.ExecuteQuery(_Query) = 0 Then Err = True
                        End If
                        If VoucherInsert(SID) Then Err = True
                    End If
                    ' The log entry is written before the commit decision, so it is recorded even
                    ' when the transaction is later rolled back.
                    If EditMode Then
                        obj.Log("EDIT", VchType & " VchNo : " & txtVchNo.Text)
                    Else
                        obj.Log("CREATE", VchType & " VchNo : " & txtVchNo.Text)
                    End If
                    ' On success, EditMode is cleared and NewEntry and Bind are called, so the
                    ' next save inserts a new voucher. On failure, the rollback shows no message
                    ' and the form keeps its entries.
                    If Not Err Then
                        Trans.Commit()
                        EditMode = False
                        NewEntry()
                        Bind()
                    Else
                        Trans.Rollback()
                    End If
                    Me.Cursor = Cursors.Default
                Catch Ex As Exception
                    ' A failure after BeginTransaction must not leave it open on the shared connection.
                    If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
                    Me.Cursor = Cursors.Default
                    ' Any exception, including a failed cast or a database error, ends up here
                    ' after the rollback. Its message is shown to the user.
                    MsgBox(Ex.Message, MsgBoxStyle.Information)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal. For example,
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function
#End Region

#Region " Toolbar Events  & Procedure "

    ''' <summary>
    ''' Shared KeyDown handler for the date, tax type and mode-of-payment controls; all three hand
    ''' the key to SetFocus.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDate.KeyDown, cboTaxType.KeyDown, cboMOP.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboParty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboParty.KeyDown
        ' F3 opens frmParty modally, in customer mode for sales returns and supplier mode
        ' otherwise, passing cboParty to it.
        If e.KeyCode = Keys.F3 Then
            If VchType = "SalesReturn" Then
                Dim frm As New frmParty
                frm.LoadWindow("Customer", False, 0, True, cboParty)
                frm.ShowDialog()
            Else
                Dim frm As New frmParty
                frm.LoadWindow("Supplier", False, 0, True, cboParty)
                frm.ShowDialog()
            End If
        End If
        ' Enter or Tab moves to the last grid row, the row after the item rows that Save skips.
        ' Focus goes to column 2 (batch code) in barcode mode, otherwise column 4 (item code).
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If BarCode Then
                grd.Cell(grd.Rows - 1, 2).SetFocus()
            Else
                grd.Cell(grd.Rows - 1, 4).SetFocus()
            End If
        End If
    End Sub

    Private Sub txtOtherExpense_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOtherExpense.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtOtherExpense_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherExpense.KeyPress
        ' Accepts a key only if the current text with the key appended is numeric, or if the key
        ' is backspace (code 8). For example, "12" + "." is accepted and "12" + "a" is rejected.
        ' The check always appends at the end, whatever the caret position.
        If IsNumeric(txtOtherExpense.Text & e.KeyChar) = True Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtOtherExpense_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherExpense.TextChanged
        ' Total = NetAmt + other expense - discount + round-off, rounded to 2 places. For example,
        ' 1000 + 50 - 20 + 0.25 gives 1030.25. The same formula is repeated in the discount and
        ' round-off handlers, so all three must change together.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub

    Private Sub txtDiscount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscount.KeyDown
        SetFocus(e)
    End Sub


    Private Sub txtDiscount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscount.KeyPress
        ' Same numeric-or-backspace filter as the other-expense box.
        If IsNumeric(txtDiscount.Text & e.KeyChar) = True Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        ' Recomputes the bill total with the same formula, so the discount is subtracted as soon
        ' as it is typed.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub


    Private Sub txtRoundOff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRoundOff.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtRoundOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        ' Same numeric-or-backspace filter, so a round-off can start with a minus sign or include
        ' a decimal point.
        If IsNumeric(txtRoundOff.Text & e.KeyChar) = True Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If

    End Sub


    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        ' Recomputes the total with the same formula. For example, net 999.75 with round-off 0.25
        ' gives 1000.00.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub
    ''' <summary>
    ''' Must run before the form is used. Save relies on VchType for validation, party fallback and
    ''' return accounting, and on EditMode with RefID to choose between update and insert. Omitting
    ''' the optional arguments gives a new entry.
    ''' </summary>
    Public Sub LoadWindow(ByVal _VchType As String, Optional ByVal _EditMode As Boolean = False, Optional ByVal _RefId As Integer = 0)
        VchType = _VchType
        EditMode = _EditMode
        RefID = _RefId
    End Sub


    ''' <summary>
    ''' The salesman box has only key navigation here. Save reads both its selected value and its
    ''' text into the header.
    ''' </summary>
    Private Sub cboSalesMan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Only key navigation is handled for the discount percentage. Save writes its value to
    ''' DiscountPer, while the total uses the separate discount amount.
    ''' </summary>
    Private Sub txtDiscountPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscountPer.KeyDown
        SetFocus(e)
    End Sub

#End Region
End Class
