Imports FlexCell

''' <summary>
''' Enters and edits Receipt, Payment, Credit Note and Debit Note vouchers. Save writes the header
''' to tblAccountsVoucher, one detail row per grid line and two tblAccounts rows per line. For
''' Receipt and Payment it also adjusts the paid amount of the linked bill. All of this runs inside
''' one Trans on the shared cn. dt lists the vouchers of the type for Prev and Next.
''' </summary>
Public Class frmAccounts
    ''' <summary>
    ''' Column indexes of grd. LId and RId are hidden: the line's ledger id and the id of the sale
    ''' (Receipt) or purchase (Payment) the line is paid against.
    ''' </summary>
    Public Const SNo As Integer = 0, LId As Integer = 1, LNa As Integer = 2, BNo As Integer = 3, _
                    BAmt As Integer = 4, Bal As Integer = 5, Amt As Integer = 6, RId As Integer = 7
    ''' <summary>
    ''' Made with the form, so cn points at the current company database before Load runs.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    Dim VchType As String
    Dim EditMode As Boolean
    ''' <summary>
    ''' VchId of the voucher shown while EditMode is on.
    ''' </summary>
    Dim RefId As Integer
    ''' <summary>
    ''' Set after the first Load, so LoadWindow reloads only a window that has already loaded;
    ''' before that, the Load event does it.
    ''' </summary>
    Dim IsLoaded As Boolean
    ''' <summary>
    ''' True while LoadData fills the grid, so CellChange does not re-sum after each cell.
    ''' </summary>
    Dim flgLoad As Boolean
    Dim dt As New DataTable
    Dim RowIndex As Integer

    ''' <summary>
    ''' VchType is Receipt, Payment, CreditNote or DebitNote; View opens voucher RefId for editing.
    ''' The default instance is reused by the menu, so an open window is reloaded in the new mode.
    ''' </summary>
    Public Sub LoadWindow(ByVal _VchType As String, ByVal View As Boolean, ByVal _RefId As Integer)
        VchType = _VchType
        EditMode = View
        RefId = _RefId
        If IsLoaded Then frmAccounts_Load(Me, EventArgs.Empty)
    End Sub

    Private Sub frmAccounts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetWindow()
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        If VchType = "Receipt" Or VchType = "Payment" Then
            ' Receipt and Payment offer only ledgers of account groups 15 and 16 as the header
            ' account; notes offer every ledger, sorted by name.
            FillItemData(cboLedger, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroupID]=15 OR [AccountGroupID]=16 ORDER BY [LedgerID]", True)
        Else
            FillItemData(cboLedger, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] ORDER BY [LedgerName]", False)
        End If
        ' Grid lines can pick only active ledgers.
        FillItemData(grd.ComboBox(LNa), "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [Active]='True' ORDER BY [LedgerName]", False)
        Bind()
        NewEntry()
        If EditMode Then
            ' The loop stops before dt's last row, the unsaved placeholder. ShowVoucher on the
            ' match sets RowIndex and EditMode again and loads that voucher. No match leaves the
            ' blank entry from NewEntry.
            For i As Integer = 0 To dt.Rows.Count - 2
                If Val(dt.Rows(i).Item(0).ToString) = RefId Then ShowVoucher(i)
            Next
        End If
        IsLoaded = True
    End Sub

    Sub SetWindow()
        Select Case VchType
            Case "Receipt" : Me.Text = "Receipt" : lblLedger.Text = "Cash / Bank :"
            Case "Payment" : Me.Text = "Payment" : lblLedger.Text = "Cash / Bank :"
            Case "CreditNote" : Me.Text = "Credit Note" : lblLedger.Text = "Account :"
            Case "DebitNote" : Me.Text = "Debit Note" : lblLedger.Text = "Account :"
        End Select
        Dim BillCols As Boolean = (VchType = "Receipt" Or VchType = "Payment")
        With grd
            .Cols = 8
            .Cell(0, SNo).Text = "SlNo"
            .Cell(0, LNa).Text = "Ledger"
            .Cell(0, BNo).Text = "Bill No"
            .Cell(0, BAmt).Text = "Bill Amount"
            .Cell(0, Bal).Text = "Balance"
            .Cell(0, Amt).Text = "Amount"
            .Column(LId).Visible = False
            .Column(RId).Visible = False
            .Column(BNo).Visible = BillCols
            .Column(BAmt).Visible = BillCols
            .Column(Bal).Visible = BillCols
            .Column(LNa).Width = 300
            .Column(BNo).Width = 100
            .Column(BAmt).Width = 120
            .Column(Bal).Width = 120
            .Column(Amt).Width = 150
            .Column(LNa).CellType = CellTypeEnum.ComboBox
            .ComboBox(LNa).AutoComplete = True
            .Column(BNo).CellType = CellTypeEnum.ComboBox
            .Column(BAmt).Locked = True
            .Column(Bal).Locked = True
            .Column(BAmt).Alignment = AlignmentEnum.RightCenter
            .Column(Bal).Alignment = AlignmentEnum.RightCenter
            .Column(Amt).Mask = MaskEnum.Numeric
            .Column(Amt).DecimalLength = 2
            .Column(Amt).MaxLength = 10
            .Column(Amt).Alignment = AlignmentEnum.RightCenter
        End With
        ' Setting a value outside MinDate and MaxDate, or a MinDate beyond the current MaxDate,
        ' throws. The empty Catch then skips the remaining lines of the three.
        Try
            Me.dtpDate.MinDate = FyStartDate
            Me.dtpDate.MaxDate = FyEndDate
            Me.dtpDate.Value = LoginDate
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The voucher list for Prev and Next, plus a last row for the voucher not yet saved.
    ''' </summary>
    Sub Bind()
        dt = obj.GetDataTable("SELECT [VchId],[VchNo] FROM [tblAccountsVoucher] WHERE [VchType]='" & VchType & "' ORDER BY [VchId]")
        Dim dr As DataRow = dt.NewRow
        ' Example: if VchId reaches 20 across all types and this type's AN reaches 5, the
        ' placeholder gets VchId 21 and number 6, the same ids Save would compute.
        dr("VchId") = obj.GetMaxID("VchId", "tblAccountsVoucher")
        dr("VchNo") = obj.GetVchID("AN", "tblAccountsVoucher", VchType)
        dt.Rows.Add(dr)
        RowIndex = dt.Rows.Count - 1
        ' txt shows the VchNo of the row at RowIndex, here the placeholder's number.
        txt.Text = dt.Rows(RowIndex).Item(1).ToString
    End Sub

    Sub NewEntry()
        ' Rows are deleted from the bottom up so the indexes still to delete stay valid. Rows = 2
        ' leaves the header and one empty line. The grid always keeps one empty line last, which
        ' is why Save loops only to Rows - 2.
        For RI As Integer = grd.Rows - 1 To 1 Step -1
            grd.Row(RI).Delete()
        Next
        grd.Rows = 2
        ' The number offered is the type's next AN. The user may change it; Save stores this text
        ' as VchNo and the computed AN separately.
        txtVchNo.Text = obj.GetVchID("AN", "tblAccountsVoucher", VchType)
        txtNarration.Text = ""
        lblAmount.Text = "0.00"
        ' Notes start with their account preselected. SelectLedger leaves the selection alone when
        ' that ledger is not in the list.
        If VchType = "CreditNote" Then SelectLedger(LI.SalesReturn)
        If VchType = "DebitNote" Then SelectLedger(LI.PurchaseReturn)
    End Sub

    Sub SelectLedger(ByVal LedgerId As Integer)
        For Each it As ValueDescriptionPair In cboLedger.Items
            ' With duplicate values, the last match stays selected.
            If Val(it.Value) = LedgerId Then cboLedger.SelectedItem = it
        Next
    End Sub

    ''' <summary>
    ''' The bill a line is paid against, as Bill (its amount) and Paid (received or paid so far).
    ''' </summary>
    Function BillQuery(ByVal BillId As Integer) As String
        ' Anything but Receipt reads tblPurchase. Only Receipt and Payment lines get a bill, since
        ' FillBills lists none for the notes.
        If VchType = "Receipt" Then Return "SELECT [BillAmt] AS [Bill],[ReceiptAmt] AS [Paid] FROM [tblSales] WHERE [InvId]=" & BillId
        Return "SELECT [BillAmount] AS [Bill],[PaymentAmt] AS [Paid] FROM [tblPurchase] WHERE [VchID]=" & BillId
    End Function

    Sub LoadData(ByVal VchId As Integer)
        NewEntry()
        Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [VchNo],[VchDate],[LedgerId],[SalesMan],[Narration] FROM [tblAccountsVoucher] WHERE [VchId]=" & VchId)
        For Each dr As DataRow In ds.Tables(0).Rows
            txtVchNo.Text = dr("VchNo").ToString
            dtpDate.Value = dr("VchDate")
            SelectLedger(Val(dr("LedgerId").ToString))
            cboSalesMan.Text = dr("SalesMan").ToString
            txtNarration.Text = dr("Narration").ToString
        Next
        ' The line ledger is the credited one in a receipt or credit note and the debited one in a
        ' payment or debit note.
        Dim LCol As String = If(VchType = "Receipt" Or VchType = "CreditNote", "CrLID", "DrLID")
        ds = obj.ExcuteSelectQuery("SELECT [tblLedger].[LedgerID],[tblLedger].[LedgerName],[InvNo],[BillAmt],[Amount],[RefId] FROM [tblAccountsVoucherDetails],[tblLedger] WHERE [tblAccountsVoucherDetails].[" & LCol & "]=[tblLedger].[LedgerID] AND [tblAccountsVoucherDetails].[VchId]=" & VchId & " ORDER BY [SlNo]")
        flgLoad = True
        Dim RI As Integer = 1
        For Each dr As DataRow In ds.Tables(0).Rows
            grd.Cell(RI, LId).Text = dr("LedgerID").ToString
            grd.Cell(RI, LNa).Text = dr("LedgerName").ToString
            grd.Cell(RI, Amt).Text = Val(dr("Amount").ToString).ToString("0.00")
            ' RefId 0 marks a line without a bill; its bill columns stay empty.
            If Val(dr("RefId").ToString) > 0 Then
                grd.Cell(RI, RId).Text = dr("RefId").ToString
                grd.Cell(RI, BNo).Text = dr("InvNo").ToString
                grd.Cell(RI, BAmt).Text = Val(dr("BillAmt").ToString).ToString("0.00")
                Dim dtB As DataTable = obj.GetDataTable(BillQuery(Val(dr("RefId").ToString)))
                For Each drB As DataRow In dtB.Rows
                    ' Paid already includes this voucher's own amount, so it is added back to show
                    ' what was open before the voucher. Bill 1000 and Paid 600, of which this line
                    ' is 400, gives Balance 800.
                    grd.Cell(RI, Bal).Text = (Val(drB("Bill").ToString) - Val(drB("Paid").ToString) + Val(dr("Amount").ToString)).ToString("0.00")
                Next
            End If
            ' Each loaded line adds a row, keeping the empty line last.
            grd.Rows += 1
            RI += 1
        Next
        flgLoad = False
        ' One Sum after loading, since flgLoad held CellChange back.
        Sum()
    End Sub

    ''' <summary>
    ''' Lists the party's bills still open: credit sales for a receipt, credit purchases for a payment.
    ''' The combo's Tag remembers whose bills it holds.
    ''' </summary>
    Sub FillBills(ByVal RI As Integer)
        Dim LedgerId As Integer = Val(grd.Cell(RI, LId).Text)
        If VchType = "Receipt" Then
            ' A bill is open while its amount exceeds what has been received on it. Only credit
            ' sales of type Sales or POS qualify here.
            FillItemData(grd.ComboBox(BNo), "SELECT [InvId],[InvNo] FROM [tblSales] WHERE [LedgerId]=" & LedgerId & " AND [MOP]='Credit' AND ([VchType]='Sales' OR [VchType]='POS') AND [BillAmt]>[ReceiptAmt] ORDER BY [InvId]", False)
        ElseIf VchType = "Payment" Then
            ' Likewise, only credit purchases whose amount exceeds what has been paid are listed.
            FillItemData(grd.ComboBox(BNo), "SELECT [VchID],[VchNo] FROM [tblPurchase] WHERE [LedgerID]=" & LedgerId & " AND [MOP]='Credit' AND [VchType]='Purchase' AND [BillAmount]>[PaymentAmt] ORDER BY [VchID]", False)
        End If
        ' The Tag is set even for notes, where the combo is not refilled; grd_ComboDropDown
        ' compares it with the row's ledger id.
        grd.ComboBox(BNo).Tag = LedgerId.ToString
    End Sub

    Sub grd_ComboClick(ByVal Sender As Object, ByVal e As Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            Dim RI As Integer = grd.ActiveCell.Row
            If grd.ActiveCell.Col = LNa Then
                grd.Cell(RI, LId).Text = CType(grd.ComboBox(LNa).SelectedItem, ValueDescriptionPair).Value
                ' A new ledger clears the bill fields, since the old bill belonged to the previous
                ' party. Picking on the empty last line adds another empty line.
                grd.Cell(RI, BNo).Text = ""
                grd.Cell(RI, BAmt).Text = ""
                grd.Cell(RI, Bal).Text = ""
                grd.Cell(RI, RId).Text = ""
                FillBills(RI)
                If RI = grd.Rows - 1 Then grd.Rows += 1
            ElseIf grd.ActiveCell.Col = BNo Then
                grd.Cell(RI, RId).Text = CType(grd.ComboBox(BNo).SelectedItem, ValueDescriptionPair).Value
                Dim dtB As DataTable = obj.GetDataTable(BillQuery(Val(grd.Cell(RI, RId).Text)))
                For Each dr As DataRow In dtB.Rows
                    grd.Cell(RI, BAmt).Text = Val(dr("Bill").ToString).ToString("0.00")
                    grd.Cell(RI, Bal).Text = (Val(dr("Bill").ToString) - Val(dr("Paid").ToString)).ToString("0.00")
                    ' The amount defaults to the whole balance: Bill 1500 with 500 paid gives
                    ' Balance and Amount 1000.
                    grd.Cell(RI, Amt).Text = grd.Cell(RI, Bal).Text
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grd_ComboDropDown(ByVal Sender As Object, ByVal e As Grid.ComboDropDownEventArgs) Handles grd.ComboDropDown
        ' Bills are reloaded only when the combo holds another ledger's bills, so rows of the same
        ' party reuse the list.
        If grd.ActiveCell.Col = BNo AndAlso grd.ComboBox(BNo).Tag <> grd.Cell(grd.ActiveCell.Row, LId).Text Then FillBills(grd.ActiveCell.Row)
    End Sub

    Private Sub grd_CellChange(ByVal Sender As Object, ByVal e As Grid.CellChangeEventArgs) Handles grd.CellChange
        If e.Col = Amt And Not flgLoad Then Sum()
    End Sub

    Public Sub Sum()
        Dim Total As Double
        ' The empty last line adds 0, since Val("") is 0.
        For RI As Integer = 1 To grd.Rows - 1
            Total = Total + Val(grd.Cell(RI, Amt).Text)
        Next
        lblAmount.Text = Total.ToString("0.00")
    End Sub

    Private Sub Save(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' Editing and creating are checked under the voucher type's name; a False result ends the
        ' save.
        If EditMode Then
            If Not CheckPermission(VchType, PermissionAction.Edit, True) Then Exit Sub
        Else
            If Not CheckPermission(VchType, PermissionAction.Create, True) Then Exit Sub
        End If
        If cboLedger.SelectedItem Is Nothing Then
            MsgBox("Please select " & lblLedger.Text.Replace(" :", ""), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Rows < 3 means the grid holds only the header and the empty line.
        If grd.Rows < 3 Or Val(lblAmount.Text) = 0 Then
            MsgBox("Please Enter Voucher entries", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Every line except the empty last one needs a ledger and a non-zero amount.
        For RI As Integer = 1 To grd.Rows - 2
            If Val(grd.Cell(RI, LId).Text) = 0 Or Val(grd.Cell(RI, Amt).Text) = 0 Then
                MsgBox("Select Ledger and Amount Properly", MsgBoxStyle.Information)
                Exit Sub
            End If
        Next
        Dim Err As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Every obj call below runs under this Trans, because Command attaches it to commands
            ' on cn. The voucher, its lines, the bill updates and the log entry therefore commit
            ' or roll back together.
            Trans = cn.BeginTransaction
            Dim HL As Integer = Val(CType(cboLedger.SelectedItem, ValueDescriptionPair).Value)
            Dim SMId As Integer = Val(CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value)
            ' Party and its TRN come from the first line's ledger only.
            Dim Party As String = grd.Cell(1, LNa).Text
            Dim TRN As String = obj.GetValue("SELECT [TRN] FROM [tblLedger] WHERE [LedgerID]=" & Val(grd.Cell(1, LId).Text))
            Dim ID As Integer, SQL As String
            If EditMode Then
                ID = RefId
                ' The bills paid by the old lines get their amounts back before the lines go.
                Dim dtOld As DataTable = obj.GetDataTable("SELECT [RefId],[Amount] FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & ID & " AND [RefId]>0")
                For Each dr As DataRow In dtOld.Rows
                    If VchType = "Receipt" Then obj.ExecuteQuery("UPDATE [tblSales] SET [ReceiptAmt]=[ReceiptAmt]-" & Val(dr("Amount").ToString) & " WHERE [InvId]=" & Val(dr("RefId").ToString))
                    If VchType = "Payment" Then obj.ExecuteQuery("UPDATE [tblPurchase] SET [PaymentAmt]=[PaymentAmt]-" & Val(dr("Amount").ToString) & " WHERE [VchID]=" & Val(dr("RefId").ToString))
                Next
                SQL = "UPDATE [tblAccountsVoucher] SET [VchNo]='" & SqlText(txtVchNo.Text) & "',[VchDate]='" & dtpDate.Value.Date & "',[LedgerId]=" & HL & ",[Ledger]='" & SqlText(cboLedger.Text) & "',[Party]='" & SqlText(Party) & "',[TRN]='" & SqlText(TRN) & "',[Amount]=" & Val(lblAmount.Text) & ",[SalesManID]=" & SMId & ",[SalesMan]='" & SqlText(cboSalesMan.Text) & "',[Narration]='" & SqlText(txtNarration.Text) & "' WHERE [VchId]=" & ID
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
                ' A voucher may have no detail rows, so this count is not checked. The tblAccounts
                ' delete must remove rows, or the save fails.
                obj.ExecuteQuery("DELETE FROM [tblAccountsVoucherDetails] WHERE [VchId]=" & ID)
                If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='" & VchType & "' AND [VchId]=" & ID) = 0 Then Err = True
            Else
                ' VchId counts all voucher types; AN counts only this type.
                ID = obj.GetMaxID("VchId", "tblAccountsVoucher")
                Dim AN As Integer = obj.GetVchID("AN", "tblAccountsVoucher", VchType)
                SQL = "INSERT INTO [tblAccountsVoucher] ([VchId],[VchNo],[AN],[VchType],[VchDate],[LedgerId],[Ledger],[Party],[TRN],[Amount],[TaxMode],[SalesManID],[SalesMan],[Narration],[UserId],[Date]) VALUES (" & ID & ",'" & SqlText(txtVchNo.Text) & "'," & AN & ",'" & VchType & "','" & dtpDate.Value.Date & "'," & HL & ",'" & SqlText(cboLedger.Text) & "','" & SqlText(Party) & "','" & SqlText(TRN) & "'," & Val(lblAmount.Text) & ",'<NA>'," & SMId & ",'" & SqlText(cboSalesMan.Text) & "','" & SqlText(txtNarration.Text) & "'," & UserID & ",'" & Date.Now & "')"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
            End If
            Dim AccountID As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            For RI As Integer = 1 To grd.Rows - 2
                Dim LL As Integer = Val(grd.Cell(RI, LId).Text)
                Dim Amount As Double = Val(grd.Cell(RI, Amt).Text)
                Dim DrL, CrL As Integer, DrName, CrName As String
                ' Receipt and credit note: Dr the account, Cr the line. Payment and debit note: the reverse.
                If VchType = "Receipt" Or VchType = "CreditNote" Then
                    DrL = HL : DrName = cboLedger.Text : CrL = LL : CrName = grd.Cell(RI, LNa).Text
                Else
                    DrL = LL : DrName = grd.Cell(RI, LNa).Text : CrL = HL : CrName = cboLedger.Text
                End If
                ' SlNo is the grid row, which LoadData orders the lines by.
                SQL = "INSERT INTO [tblAccountsVoucherDetails] ([VchId],[SlNo],[DrLID],[CrLID],[InvNo],[BillAmt],[Amount],[TaxAmt],[NetAmt],[Narration],[RefId]) VALUES (" & ID & "," & RI & "," & DrL & "," & CrL & ",'" & SqlText(grd.Cell(RI, BNo).Text) & "'," & Val(grd.Cell(RI, BAmt).Text) & "," & Amount & ",0," & Amount & ",''," & Val(grd.Cell(RI, RId).Text) & ")"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
                If Val(grd.Cell(RI, RId).Text) > 0 Then
                    ' The bill's paid amount grows by this line, and its ReceiptId or PaymentId
                    ' points at this voucher. On edit, the old amounts were taken off above first.
                    If VchType = "Receipt" Then SQL = "UPDATE [tblSales] SET [ReceiptAmt]=[ReceiptAmt]+" & Amount & ",[ReceiptId]=" & ID & " WHERE [InvId]=" & Val(grd.Cell(RI, RId).Text)
                    If VchType = "Payment" Then SQL = "UPDATE [tblPurchase] SET [PaymentAmt]=[PaymentAmt]+" & Amount & ",[PaymentId]=" & ID & " WHERE [VchID]=" & Val(grd.Cell(RI, RId).Text)
                    If obj.ExecuteQuery(SQL) = 0 Then Err = True
                End If
                ' VoucherInsert returns True on failure, the opposite of a success flag.
                If VoucherInsert(AccountID, ID, DrL, DrName, CrL, CrName, Amount, SMId) Then Err = True
                AccountID = AccountID + 2
            Next
            If EditMode Then
                ' The log row is written inside Trans, so a rolled-back save leaves no log entry.
                obj.Log("EDIT", VchType & " VchNo : " & txtVchNo.Text)
            Else
                obj.Log("CREATE", VchType & " VchNo : " & txtVchNo.Text)
            End If
            ' Err is set by any statement that affected no rows. On commit the window resets to a
            ' new voucher, and Bind rebuilds the list so the saved voucher joins Prev and Next.
            If Not Err Then
                Trans.Commit()
                EditMode = False
                NewEntry()
                Bind()
            Else
                Trans.Rollback()
            End If
        Catch Ex As Exception
            ' An exception after the transaction has started rolls back every statement made so
            ' far.
            MsgBox(Ex.Message, MsgBoxStyle.Information)
            Trans.Rollback()
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Posts one line to tblAccounts as a Dr row and a Cr row, each on its own ledger. Rows of the
    ''' cash ledger get Set 0, so the daybook shows the other side. Returns True on failure.
    ''' </summary>
    Function VoucherInsert(ByVal AccountID As Integer, ByVal ID As Integer, ByVal DrL As Integer, ByVal DrName As String, ByVal CrL As Integer, ByVal CrName As String, ByVal Amount As Double, ByVal SMId As Integer) As Boolean
        Dim Err As Boolean
        ' Dr row: DrLID is the debited ledger, AmountD holds the amount, Particulars reads "To"
        ' the credited ledger, and Particulars1 holds the debited name.
        Dim SQL As String = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccountID & ",'" & SqlText(txtVchNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & DrL & ",'Dr'," & CrL & ",'To " & SqlText(CrName) & "','" & SqlText(DrName) & "'," & Amount & "," & SMId & ",'" & SqlText(txtNarration.Text) & "'," & ID & "," & If(DrL = LI.Cash, 0, 1) & ")"
        If obj.ExecuteQuery(SQL) = 0 Then Err = True
        ' Cr row at AccountID + 1 with the ledgers swapped, so DrLID holds the credited ledger.
        ' AmountC holds the amount, and Particulars reads "By" the debited ledger.
        SQL = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccountID + 1 & ",'" & SqlText(txtVchNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & CrL & ",'Cr'," & DrL & ",'By " & SqlText(DrName) & "','" & SqlText(CrName) & "'," & Amount & "," & SMId & ",'" & SqlText(txtNarration.Text) & "'," & ID & "," & If(CrL = LI.Cash, 0, 1) & ")"
        If obj.ExecuteQuery(SQL) = 0 Then Err = True
        Return Err
    End Function

    Private Function SqlText(ByVal Value As String) As String
        ' Doubles single quotes for use inside '...' literals: Joe's becomes Joe''s.
        Return Replace(Value, "'", "''")
    End Function

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Prev stops at the first voucher, and Next stops at the unsaved one.
        If RowIndex > 0 Then ShowVoucher(RowIndex - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If RowIndex < dt.Rows.Count - 1 Then ShowVoucher(RowIndex + 1)
    End Sub

    ''' <summary>
    ''' Shows row i of the voucher list; the last row is the new voucher.
    ''' </summary>
    Sub ShowVoucher(ByVal i As Integer)
        RowIndex = i
        txt.Text = dt.Rows(i).Item(1).ToString
        RefId = Val(dt.Rows(i).Item(0).ToString)
        ' Only the last row is new; every earlier row loads its saved voucher.
        EditMode = RowIndex < dt.Rows.Count - 1
        If EditMode Then LoadData(RefId) Else NewEntry()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        EditMode = False
        NewEntry()
        ' Bind after NewEntry restores txt to the placeholder's number and RowIndex to the last
        ' row.
        Bind()
    End Sub

    Private Sub frmAccounts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 saves, as the toolbar button does.
        If e.KeyCode = Keys.F2 Then Save(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmAccounts_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres by frmMain's size, shifted 7 left and 42 up.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDate.KeyDown, cboSalesMan.KeyDown, txtNarration.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboLedger_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboLedger.KeyDown
        ' Enter or Tab on the account moves to the ledger cell of the empty last line.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then grd.Cell(grd.Rows - 1, LNa).SetFocus()
    End Sub
End Class
