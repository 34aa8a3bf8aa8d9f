Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.ComponentModel

Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saving builds every SQL statement as text in strSql and sends them together through one
    ''' SQLBulkQuery call; the order, sales order and log updates after that batch run as separate
    ''' calls. Checks run first, in this order: permission, invoice number, party, item lines, then
    ''' registration limits for a new entry.
    ''' </summary>
    Private Sub Save(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' Editing is checked with permission level 2 and a new entry with level 1; a refusal ends
        ' the save before any statement is queued.
        If EditMode Then
            If Not CheckPermission(VchType, 2, True) Then Exit Sub
        Else
            If Not CheckPermission(VchType, 1, True) Then Exit Sub
        End If
        ' Val gives 0 for blank or non-numeric text, so those are refused here too. For a new
        ' entry this number is later replaced by a freshly fetched one.
        If Val(txtInvNo.Text) = 0 Then
            MsgBox("Please enter a valid Invoice No", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A sales order always needs a party; other voucher types need one only when the mode of
        ' payment is Credit.
        If VchType = "SalesOrder" Then
            If cboParty.Text = "" Then
                MsgBox("You must select a Party for Sales Order", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            If (cboMOP.Text = "Credit" And cboParty.Text = "") Then
                MsgBox("You must select a Party for Credit Sales", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        ' The grid always holds the header row and one trailing empty row, so fewer than 3 rows
        ' means there are no item lines.
        If grd.Rows < 3 Then
            MsgBox("Please Enter Items to Save", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The flags are gathered over all lines first, and only the first failed check in the
        ' chain below is reported.
        Dim BatchCheck, QtyCheck, RateCheck, ExpCheck As Boolean
        ' Rows 1 to Rows-2 skip the header and the trailing empty row, the same range that
        ' Summation totals.
        For r As Integer = 1 To grd.Rows - 2
            If BarCode = True Then
                ' A blank batch code blocks the save only in barcode mode.
                If grd.Cell(r, 2).Text = "" Then
                    BatchCheck = True
                End If
            End If
            If Val(grd.Cell(r, 7).Text) = 0 Then
                QtyCheck = True
            End If
            ' Column 3 holds the item ID written by ItemLoad, so a zero there means the line was
            ' never tied to an item.
            If Val(grd.Cell(r, 3).Text) = 0 Then
                RateCheck = True
            End If
            ' A line counts as missing its expiry only when its Exp flag text is exactly "True"
            ' and column 16 is blank after trimming.
            If grd.Cell(r, Exp).Text = "True" And Trim(grd.Cell(r, 16).Text) = "" Then
                ExpCheck = True
            End If
        Next
        If BatchCheck = True Then
            MsgBox("You should enter Batch Code")
            Exit Sub
        ElseIf QtyCheck = True Then
            MsgBox("Qty should be greater than zero")
            Exit Sub
        ElseIf RateCheck = True Then
            MsgBox("Select Items Propertly")
            Exit Sub
        Else
            ' The expiry rule applies only to these three voucher types, and only when GExpiry is
            ' on.
            If VchType = "Sales" Or VchType = "PettySales" Or VchType = "DeliveryNote" Then
                If GExpiry = True Then
                    If ExpCheck = True Then
                        MsgBox("You should enter Expiry Date for Expiry Item")
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' CrBal is stored in the new header's Processed column, so it is True only for Sales and
        ' PettySales.
        Dim CrBal As Boolean = False
        ' Summarize runs before any totals or rows are read for the statements below.
        If GSummarizeInvoice = True Then
            Summarize()
        End If
        If VchType = "Sales" Or VchType = "PettySales" Then
            CrBal = True
        End If
        Dim Sqry As String
        Dim LedID, InvID, VID, cnt As Integer
        Try
            ' With no price list chosen, ID 0 and the text <NONE> are saved.
            Dim PLId As Integer = 0
            Dim PList As String = "<NONE>"
            If cboPriceList.Text <> "<NONE>" Then
                PLId = CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value
                PList = cboPriceList.Text
            End If
            Dim PName As String
            ' A blank party is saved under ledger ID 100 with the name <GENERAL CUSTOMER>.
            If cboParty.Text = "" Then
                LedID = 100
                PName = "<GENERAL CUSTOMER>"
            Else
                ' The name is looked up with its quotes doubled; when it matches a ledger, the ID
                ' is taken from the combo's selected pair, not from this query.
                If obj.isExist("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & Replace(cboParty.Text, "'", "''") & "'") Then
                    LedID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                    PName = cboParty.Text
                Else
                    ' An unknown name is refused for credit sales and sales orders; otherwise it
                    ' is kept as the party name under ledger ID 100.
                    If cboMOP.Text = "Credit" Or VchType = "SalesOrder" Then
                        MsgBox("Customer does not exist;Create new customer Press F3", MsgBoxStyle.OkOnly)
                        Exit Sub

                    Else
                        LedID = 100
                        PName = cboParty.Text
                    End If
                End If
            End If
            If VchType = "Sales" Or VchType = "PettySales" Or VchType = "Service" Then
                ' Both cash desk dialogs are modal, so the save waits for them, and the payment
                ' labels are read only afterwards by the statements below.
                If cboMOP.Text = "Mixed" Then
                    Dim FRMCashDeskMixed As New frmCashDesk
                    FRMCashDeskMixed.LoadWindow(Val(lblTotal.Text), EditMode, "Card", Me, Val(lblCash.Text), Val(lblCardAmount.Text), Val(lblBalance.Text), Val(lblUPIAmount.Text), lblPayMethod.Text, False)
                    FRMCashDeskMixed.ShowDialog()
                End If
                If GCashDesk = True And cboMOP.Text = "Cash" Then
                    Dim frm As New frmCashDesk
                    frm.LoadWindow(Val(lblTotal.Text), EditMode, "Cash", Me, Val(lblCash.Text), 0, Val(lblBalance.Text), 0, "Cash", False)
                    frm.ShowDialog()
                End If
            End If
            ' Every exit from here on resets the cursor to Default.
            Cursor = Cursors.WaitCursor
            If EditMode Then
                ' In edit mode the invoice keeps its RefId, and the header is updated in place.
                InvID = RefId
                Sqry = "UPDATE [tblSales] SET [InvDate] ='" & dtpDate.Value.Date & "',[MOP] ='" & cboMOP.Text & "',[TaxType] ='" & cboTaxType.Text & "',[TaxMode]='<NA>',[LedgerId] =" & LedID & ",[Party] ='" & Replace(PName, "'", "''") & "',[PriceListID]=" & PLId & ",[PriceList]='" & Replace(PList, "'", "''") & "',[Qty]=" & Val(lblQty.Text) & ",[Free]=" & Val(lblFree.Text) & ",[DiscountPer]=" & Val(txtDisPer.Text) & ",[Discount] =" & Val(txtDiscount.Text) & ",[TaxAmt] =" & Val(lblTaxAmt.Text) & ",[GrossAmt] =" & Val(lblGrossAmt.Text) & ",[NetAmt] =" & Val(lblNetAmt.Text) & ",[BillAmt] =" & Val(lblTotal.Text) & ",[Cancelled] ='False' ,[OtherExpense] =" & Val(txtOtherExpense.Text) & ",[SalesMan] ='" & Replace(cboSalesMan.Text, "'", "''") & "',[SalesManId] =" & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",[CostCenterId]=" & CType(cboCostCenter.SelectedItem, ValueDescriptionPair).Value & ",[CostCenter]='" & Replace(cboCostCenter.Text, "'", "''") & "'" & ",[TaxableAmt] =" & Val(lblTaxableAmt.Text) & " ,[NonTaxableAmt] = " & Val(lblNonTaxAmt.Text) & ",[ItemDiscount] =" & Val(lblItemDiscount.Text) & ",[Narration] ='" & Replace(txtNarration.Text, "'", "''") & "'" & ",[Cash]=" & Val(lblCash.Text) & ",[CardAmount]=" & Val(lblCardAmount.Text) & ",[Balance]=" & Val(lblBalance.Text) & ",[BankLedgerId]=" & Val(lblBankLedger.Tag) & ",[BankLedger]='" & Replace(lblBankLedger.Text, "'", "''") & "',[UPIAmount]=" & Val(lblUPIAmount.Text) & ",[PayMethod]='" & lblPayMethod.Text & "'" & ",[RoundOff] =" & Val(txtRoundOff.Text) & ",[Amount] =" & Val(lblAmount.Text) & ",[Address]='" & Replace(txtAddress.Text, "'", "''") & "',[MobileNo]='" & Replace(txtMobileNo.Text, "'", "''") & "',[PartyGSTIN]='" & Replace(txtPartyGSTIN.Text, "'", "''") & "',[TableList]='" & Replace(txtTableList.Text, "'", "''") & "',[OrderList]='" & Replace(txtOrderList.Text, "'", "''") & "',[TakeAway]='" & chkTakeAway.Checked & "' WHERE [InvId]=" & InvID
                strSql = strSql & Sqry & vbCrLf
            Else
                ' The invoice ID, voucher number and token number are fetched at save time, so the
                ' number shown in txtInvNo is overwritten with VID.
                InvID = obj.GetMaxID("InvId", "tblSales")
                VID = obj.GetVchID("AN", "tblSales", VchType)
                txtInvNo.Text = VID.ToString
                lblTokenNo.Text = obj.GetTokenNo("TokenNo", "tblSales")
                If IsRegistered = False Then
                    ' Without registration, a new voucher is refused once 100 or more of this type
                    ' already exist.
                    cnt = obj.GetCount("SELECT COUNT(*) FROM [tblSales] WHERE [VchType]='" & VchType & "'")
                    If cnt > 99 Then
                        Cursor = Cursors.Default
                        MessageBox.Show("Product expired")
                        Exit Sub
                    End If
                End If
                ' A registration expiry date that has passed also stops a new entry before its
                ' insert is queued.
                If GRegExpiry = True Then
                    If Now.Date > GRegExpiryDate.Date Then
                        Cursor = Cursors.Default
                        MessageBox.Show("The registration expiration date has been attained.")
                        Exit Sub
                    End If
                End If
                Sqry = "INSERT INTO [tblSales] ([InvId],[InvNo],[AN],[InvDate],[VchType],[MOP],[TaxType],[TaxMode],[LedgerId],[Party],[RefId],[RefVch],[PriceListId],[PriceList],[Qty],[Free],[DiscountPer],[Discount],[TaxAmt],[GrossAmt],[ItemDiscount],[NetAmt],[BillAmt],[RoundOff],[Amount],[Cancelled],[OtherExpense],[SalesMan],[SalesManId],[CounterId],[Counter],[CostCenterId],[CostCenter],[TaxableAmt],[NonTaxableAmt],[ReceiptId],[ReceiptAmt],[Narration],[Cash],[CardAmount],[Balance],[BankLedgerId],[BankLedger],[UPIAmount],[PayMethod],[Address],[MobileNo],[PartyGSTIN],[TableList],[OrderList],[TokenNo],[TokenDate],[TakeAway],[UserId],[Date],[Processed]) VALUES (" & InvID & ",'" & txtInvNo.Text & "'," & VID & ",'" & dtpDate.Value.Date & "','" & VchType & "','" & cboMOP.Text & "','" & cboTaxType.Text & "','<NA>'," & LedID & ",'" & Replace(PName, "'", "''") & "',0,'None'," & PLId & ",'" & Replace(PList, "'", "''") & "'," & Val(lblQty.Text) & "," & Val(lblFree.Text) & "," & Val(txtDisPer.Text) & "," & Val(txtDiscount.Text) & "," & Val(lblTaxAmt.Text) & "," & Val(lblGrossAmt.Text) & "," & Val(lblItemDiscount.Text) & "," & Val(lblNetAmt.Text) & "," & Val(lblTotal.Text) & "," & Val(txtRoundOff.Text) & "," & Val(lblAmount.Text) & ",'False'," & Val(txtOtherExpense.Text) & ",'" & Replace(cboSalesMan.Text, "'", "''") & "'," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & "," & CType(cboCounter.SelectedItem, ValueDescriptionPair).Value & ",'" & Replace(cboCounter.Text, "'", "''") & "'," & CType(cboCostCenter.SelectedItem, ValueDescriptionPair).Value & ",'" & Replace(cboCostCenter.Text, "'", "''") & "'," & Val(lblTaxableAmt.Text) & "," & Val(lblNonTaxAmt.Text) & "" & ",0,0,'" & Replace(txtNarration.Text, "'", "''") & "'," & Val(lblCash.Text) & "," & Val(lblCardAmount.Text) & "," & Val(lblBalance.Text) & "," & Val(lblBankLedger.Tag) & ",'" & Replace(lblBankLedger.Text, "'", "''") & "'," & Val(lblUPIAmount.Text) & ",'" & lblPayMethod.Text & "'" & ",'" & Replace(txtAddress.Text, "'", "''") & "','" & Replace(txtMobileNo.Text, "'", "''") & "','" & Replace(txtPartyGSTIN.Text, "'", "''") & "','" & Replace(txtTableList.Text, "'", "''") & "','" & Replace(txtOrderList.Text, "'", "''") & "'," & Val(lblTokenNo.Text) & ",'" & Now.Date & "','" & chkTakeAway.Checked & "'," & UserID & ",'" & Date.Now & "','" & CrBal & "')"
                strSql = strSql & Sqry & vbCrLf
            End If
            If EditMode Then
                ' An edit replaces the old lines rather than matching them: the details, and for
                ' stock or account types their stock and account rows, are deleted and then
                ' inserted again from the grid below. The deletes are queued after the header
                ' update and before the new inserts, so the batch must keep that order.
                Sqry = "DELETE FROM [tblSalesDetails] WHERE [InvId]=" & InvID
                strSql = strSql & Sqry & vbCrLf
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "DeliveryNote" Then
                    Sqry = "DELETE FROM [tblStockHistory] WHERE [VchType]='" & VchType & "' AND [RefId]=" & RefId
                    strSql = strSql & Sqry & vbCrLf
                End If
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "Service" Then
                    Sqry = "DELETE FROM [tblAccounts] WHERE [TrType]='" & VchType & "' AND [VchId]=" & RefId
                    strSql = strSql & Sqry & vbCrLf
                End If
            End If
            For r As Integer = 1 To grd.Rows - 2
                ' SlNo is the grid row number, so serials run from 1 in grid order. Deleted lines
                ' leave no gaps because F8 removes the grid row itself.
                Sqry = "INSERT INTO [tblSalesDetails]([InvId],[SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[Description],[Qty],[Free],[Rate],[PRate],[CRate],[MRP],[GrossAmt],[ItemDiscountPer],[ItemDiscount],[ExpDate],[TaxPer],[TaxAmount],[NetAmt],[Amount],[TaxableAmt],[NonTaxable],[blnTaxInc],[blnExp]) VALUES(" & InvID & "," & r & "," & Val(grd.Cell(r, 1).Text) & ",'" & grd.Cell(r, BCT).Text & "','" & Replace(grd.Cell(r, 2).Text, "'", "''") & "'," & Val(grd.Cell(r, 3).Text) & ",'" & Replace(grd.Cell(r, 4).Text, "'", "''") & "','" & Replace(grd.Cell(r, 5).Text, "'", "''") & "','" & Replace(grd.Cell(r, Des).Text, "'", "''") & "'," & Val(grd.Cell(r, 7).Text) & "," & Val(grd.Cell(r, 8).Text) & "," & Val(grd.Cell(r, Rat).Text) & "," & Val(grd.Cell(r, 9).Text) & "," & Val(grd.Cell(r, CRat).Text) & "," & Val(grd.Cell(r, 6).Text) & "," & Val(grd.Cell(r, groAmt).Text) & "," & Val(grd.Cell(r, DisPer).Text) & "," & Val(grd.Cell(r, DisAmt).Text) & ",'" & grd.Cell(r, 16).Text & "'," & Val(grd.Cell(r, TPer).Text) & "," & Val(grd.Cell(r, TaxAmt).Text) & "," & Val(grd.Cell(r, NetAmt).Text) & "," & Val(grd.Cell(r, Amt).Text) & "," & Val(grd.Cell(r, txbl).Text) & "," & Val(grd.Cell(r, Ntxbl).Text) & ",'" & grd.Cell(r, taxInc).Text & "','" & grd.Cell(r, Exp).Text & "')"
                strSql = strSql & Sqry & vbCrLf
                ' With GUpdateItemRate on, each line's MRP and sales rate are written back to the
                ' item master, so the next ItemLoad of that item picks them up.
                If GUpdateItemRate = True Then
                    Sqry = "UPDATE [tblItemMaster] SET [MRP] =" & Val(grd.Cell(r, 6).Text) & ",[SRate] =" & Val(grd.Cell(r, Rat).Text) & " WHERE  [ItemID] = " & Val(grd.Cell(r, 3).Text)
                    strSql = strSql & Sqry & vbCrLf
                End If
            Next
            If VchType = "Sales" Or VchType = "PettySales" Or VchType = "DeliveryNote" Then
                If DNP = False Then
                    ' The starting ID is read once and counted up per row because the inserts are
                    ' only queued, and the table does not hold these rows until the batch runs.
                    ' For example, a start of 50 with three lines gives IDs 50, 51 and 52.
                    Dim StockHisId As Integer = obj.GetMaxID("[StockHisId]", "[tblStockHistory]")
                    For r As Integer = 1 To grd.Rows - 2
                        ' Stock rows take InvID as RefId. In edit mode that equals the RefId used
                        ' by the delete above, so an edit's rows replace its old ones.
                        Sqry = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[ExpDate],[QtyOut],[FreeQtyOut],[PRate],[SRate],[CRate],[MRP],[CostCenterId])" & "VALUES (" & StockHisId & ",'" & VchType & "','" & dtpDate.Value.Date & "'," & InvID & "," & Val(grd.Cell(r, 3).Text) & "," & Val(grd.Cell(r, 1).Text) & ",'" & grd.Cell(r, BCT).Text & "','" & Replace(grd.Cell(r, 2).Text, "'", "''") & "','" & grd.Cell(r, 16).Text & "'," & Val(grd.Cell(r, 7).Text) & "," & Val(grd.Cell(r, 8).Text) & "," & Val(grd.Cell(r, 9).Text) & "," & Val(grd.Cell(r, Rat).Text) & "," & Val(grd.Cell(r, CRat).Text) & "," & Val(grd.Cell(r, 6).Text) & "," & CType(cboCostCenter.SelectedItem, ValueDescriptionPair).Value & ")"
                        strSql = strSql & Sqry & vbCrLf
                        StockHisId = StockHisId + 1
                    Next
                End If
            End If
            If VchType = "Sales" Or VchType = "PettySales" Then
                ' VoucherInsert runs after all line statements are queued and before the batch is
                ' sent.
                VoucherInsert(InvID)
            End If

            Dim Res As Boolean = obj.SQLBulkQuery(strSql)
            ' On failure strSql is cleared so a retry does not resend these statements, and the
            ' form keeps its entries.
            If Res = False Then strSql = "" : Cursor = Cursors.Default : Exit Sub
            If VchType = "Sales" Or VchType = "PettySales" Then
                ' Checked orders are marked processed and removed from the list. The For limit is
                ' fixed when the loop starts, so i is stepped back after each removal and the i >
                ' TotalCount test stops the loop early. For example, with three orders and the
                ' second checked, it is removed at i=1, i becomes 0 and TotalCount 1; i=1 then
                ' checks the former third order, and i=2 exits.
                Dim TotalCount As Integer = clbKOT.Items.Count - 1
                For i As Integer = 0 To TotalCount
                    If i > TotalCount Then Exit For
                    If clbKOT.GetItemChecked(i) Then
                        Sqry = "UPDATE [tblOrder] SET [Processed]='True' WHERE [OrderId]=" & CType(clbKOT.Items.Item(i), ValueDescriptionPair).Value
                        obj.ExecuteQuery(Sqry)
                        clbKOT.Items.RemoveAt(i)
                        i = i - 1
                        TotalCount = TotalCount - 1
                    End If
                Next
            End If
            If EditMode = False Then
                ' These updates run only after the batch succeeds, because the second one changes
                ' the new invoice row, which exists only once its insert has run. The sales order
                ' combo is then reset to a single <NONE> entry.
                If SOP = True Then
                    Sqry = "UPDATE [tblSales] SET [Processed] = 'True' WHERE [InvId]=" & CType(cboSalesOrder.SelectedItem, ValueDescriptionPair).Value
                    obj.ExecuteQuery(Sqry)
                    Sqry = "UPDATE [tblSales] SET [RefId] =" & CType(cboSalesOrder.SelectedItem, ValueDescriptionPair).Value & ",[RefVch] = '" & RefVch & "' WHERE [InvId]=" & InvID
                    obj.ExecuteQuery(Sqry)
                    cboSalesOrder.Items.Clear()
                    cboSalesOrder.Items.Add(New ValueDescriptionPair("0", "<NONE>"))
                    cboSalesOrder.SelectedIndex = 0
                    SOP = False
                End If
            End If
            If EditMode = True Then
                obj.Log("EDIT", VchType & " VchNo : " & txtInvNo.Text)
            Else
                obj.Log("CREATE", VchType & " VchNo : " & txtInvNo.Text)
            End If
            ' Printing errors are swallowed so a saved voucher still leads to the form reset
            ' below.
            Try
                If chkPrintPreview.Checked = True Then PrintPreview(sender, e)
                If chkAutoPrint.Checked = True Then Print(sender, e)
            Catch ex As Exception

            End Try
            ' The flags are cleared before NewEntry, which empties the grid and strSql and fetches
            ' the next invoice number.
            EditMode = False
            DNP = False
            SOP = False
            NewEntry()
            Bind()
            Cursor = Cursors.Default
            Exit Sub
        Catch ex As Exception
            ' Clearing strSql drops any statements queued before the error, so the next save
            ' starts from an empty batch.
            strSql = ""
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
