Public Class frmCloseBill
    Dim frm = Nothing
    ''' <summary>
    ''' Every query and update on this form goes through this one database helper, shared by
    ''' BillLoad, btnOK_Click and VoucherInsert.
    ''' </summary>
    Private obj As New clsdbConnect("")
    ''' <summary>
    ''' The textbox that the on-screen digit keys type into. It changes whenever one of the amount
    ''' boxes gains focus, and Load points it back at the cash box.
    ''' </summary>
    Dim ActiveCtrl As TextBox = txtCash
    Private Sub frmCashDesk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F2 runs the same path as pressing OK, and Escape closes the form.
        If e.KeyCode = Keys.F2 Then btnOK_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub frmCloseBill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the bank combo with the ledgers of account group 16. Both the saved bank columns
        ' in btnOK_Click and the card or UPI posting in VoucherInsert read the selected pair from
        ' it.
        FillItemData(cboBank, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroupID]=16", True)
        ' Setting the index raises cboPaymentMethod_SelectedIndexChanged, which enables or
        ' disables the card, UPI and bank controls for the first method.
        cboPaymentMethod.SelectedIndex = 0
        grd.Cell(0, 1).Text = "InvId"
        grd.Cell(0, 2).Text = "Bill No"
        grd.Cell(0, 3).Text = "Qty"
        grd.Cell(0, 4).Text = "Bill Amt"
        grd.Cell(0, 6).Text = "Table List"
        grd.Column(1).Visible = False
        grd.Column(5).Visible = False
        grd.Column(2).Locked = True
        grd.Column(3).Locked = True
        grd.Column(4).Locked = True
        grd.Column(6).Locked = True
        ' BillLoad must run after the headers and column settings above. GetWindow follows
        ' FillItemData so that the restored bank name can match a loaded item.
        BillLoad()
        GetWindow()
        ' Clears any pending decimal point, so the first keypad digit is not preceded by a dot.
        btndot.Tag = ""
        ActiveCtrl = txtCash
    End Sub
    Public Sub BillLoad()
        Dim ctrId As Integer = grd.Rows
        ' Rows are deleted from the bottom up to row 1, so removing a row never shifts the ones
        ' still to be deleted, and header row 0 stays.
        For I As Integer = ctrId - 1 To 1 Step -1
            grd.Row(I).Delete()
        Next
        ' This leaves the header plus one blank row. Each record fills the blank row and then adds
        ' a new one, so an empty row always trails the data. With 3 open bills, Rows ends at 5:
        ' data in rows 1 to 3 and row 4 blank.
        grd.Rows = 2
        ' Only POS and PettyPOS sales not yet processed are listed. Once btnOK_Click sets
        ' Processed to 'True', the bill drops out on the next load.
        Dim DT As DataTable = obj.GetDataTable("SELECT [InvId],[InvNo],[Qty],[MOP],[BillAmt],[TableList] FROM [tblSales] WHERE [Processed]='False' AND ([VchType]='POS' OR [VchType]='PettyPOS')")
        Dim Ctrl As Integer = 1
        For Each dr As DataRow In DT.Rows
            grd.Cell(Ctrl, 1).Text = dr("InvId").ToString
            grd.Cell(Ctrl, 2).Text = dr("InvNo").ToString
            grd.Cell(Ctrl, 3).Text = dr("Qty").ToString
            ' The amount is rounded to GBillAmountRound decimals. That rounded text is what
            ' grd_Click copies into lblAmount and lblBillAmt.
            grd.Cell(Ctrl, 4).Text = Math.Round(Val(dr("BillAmt")), GBillAmountRound).ToString
            grd.Cell(Ctrl, 5).Text = dr("MOP").ToString
            grd.Cell(Ctrl, 6).Text = dr("TableList").ToString
            grd.Rows = grd.Rows + 1
            Ctrl += 1
        Next
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' The tag holds the InvId of the bill chosen in grd_Click. It is empty when nothing is
            ' chosen, and Val of that gives 0, so OK does nothing.
            Dim vTag As Integer = Val(lblAmount.Tag)
            If vTag = 0 Then Exit Sub
            If Val(txtCardAmount.Text) = 0 And Val(txtCash.Text) = 0 And Val(txtUPIAmount.Text) = 0 Then
                MsgBox("Please Enter Amount")
                Exit Sub
            End If
            ' The sum of all three amount boxes must cover the discounted amount. For a 950 bill,
            ' 400 cash plus 550 card passes, while 400 cash alone is refused.
            If Val(txtCardAmount.Text) + Val(txtCash.Text) + Val(txtUPIAmount.Text) < Val(lblAmount.Text) Then
                MsgBox("Amount should be greater than or equal to Bill Amt")
                Exit Sub
            End If
            Dim InvNo As String = "", InvDate As Date, VchType As String = ""
            Dim LedgerId As Integer, Party As String = "", TaxAmt As Double, Total As Double, OtherExpense As Double
            Dim Narration As String = "", SMId As Integer
            Dim MOP As String = "", TaxType As String = ""
            Dim DT As DataTable = obj.GetDataTable("SELECT [InvId],[InvNo],[InvDate],[VchType],[MOP],[TaxType],[LedgerId],[Party],[Qty],[TaxAmt],[OtherExpense],[BillAmt],[SalesManId],[SalesMan],[Narration],[Cancelled],[Processed] FROM [tblSales] WHERE [InvId] =" & vTag)
            ' Copies the fields of the sale row matching the tag. If no row matches, the empty and
            ' zero defaults are passed on.
            For Each dr As DataRow In DT.Rows
                InvNo = dr("InvNo").ToString
                InvDate = dr("InvDate").ToString
                VchType = dr("VchType").ToString
                MOP = dr("MOP").ToString
                LedgerId = dr("LedgerId").ToString
                Party = dr("Party").ToString
                TaxAmt = dr("TaxAmt").ToString
                Total = dr("BillAmt").ToString
                OtherExpense = dr("OtherExpense").ToString
                Narration = dr("Narration").ToString
                SMId = dr("SalesManId").ToString
                TaxType = dr("TaxType").ToString
            Next
            ' The total posted is the on-screen amount after discount, not the stored BillAmt read
            ' above. Only a flag for other expense is passed, and VoucherInsert reads the amount
            ' again. A True result means a posting failed, and the sale is then left unprocessed
            ' and stays in the list.
            If VoucherInsert(vTag, InvNo, InvDate, "Mixed", TaxType, VchType, LedgerId, Party, TaxAmt, Val(lblAmount.Text), OtherExpense <> 0, Narration, SMId) Then
                MsgBox("Voucher could not be saved")
                Exit Sub
            End If
            ' Only after the voucher posts is the sale updated. The update stores the split, the
            ' bank, the discount and the discounted amount, forces MOP to 'Mixed' and sets
            ' Processed, which removes the bill from the grid.
            obj.ExecuteQuery("UPDATE [tblSales] SET [Cash] =" & Val(txtCash.Text) & ",[CardAmount] =" & Val(txtCardAmount.Text) & ",[Balance] =" & Val(lblBalance.Text) & ",[BankLedgerId]=" & CType(cboBank.SelectedItem, ValueDescriptionPair).Value & ",[BankLedger]='" & Replace(cboBank.Text, "'", "''") & "',[UPIAmount]=" & Val(txtUPIAmount.Text) & ",[PayMethod]='" & Replace(cboPaymentMethod.Text, "'", "''") & "',[MOP]='Mixed',[Processed]='True',[Discount]=" & Val(txtDiscount.Text) & ",[BillAmt]=" & Val(lblAmount.Text) & " WHERE [InvId] =" & vTag)
            cboPaymentMethod.SelectedIndex = 0
            ' Clearing the tag means a second OK press does nothing until another bill is clicked.
            lblAmount.Text = "0.00" : lblAmount.Tag = ""
            txtCash.Text = ""
            txtCardAmount.Text = ""
            txtUPIAmount.Text = ""
            txtDiscount.Text = ""
            cboBank.SelectedIndex = 0
            lblBalance.Text = "0.00"
            lblBillAmt.Text = "0.00"
            BillLoad()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes paired debit and credit rows to tblAccounts for one sale: sales, card or UPI, GST,
    ''' and other expense. It returns True when any insert affects no rows or an exception occurs.
    ''' Callers treat True as failure.
    ''' </summary>
    Public Function VoucherInsert(ByVal InvId As Integer, ByVal InvNo As String, ByVal InvDate As Date, ByVal MOP As String, ByVal TaxType As String, ByVal VchType As String, ByVal PartyId As Integer, ByVal Party As String, ByVal TaxAmt As Double, ByVal Total As Double, ByVal OtherExpense As Boolean, ByVal Narration As String, ByVal SMId As Integer) As Boolean
        Dim flg As Boolean
        Dim DrLedger As Integer, CrLedger As Integer, Temp As Short = 0
        Try
            Dim Vchno As String = ""
            Dim ParticularsSales As String = "To Sales,GST Collected"
            Dim Particulars As String = "", Particulars1 As String = ""
            ' Single quotes are doubled so the text can sit inside the quoted SQL literals built
            ' below.
            InvNo = Replace(InvNo, "'", "''")
            VchType = Replace(VchType, "'", "''")
            Party = Replace(Party, "'", "''")
            Narration = Replace(Narration, "'", "''")
            ' Temp goes into [Set] on the debit rows: 0 for Cash or Mixed and 1 otherwise. Credit
            ' rows always carry 1.
            If MOP = "Cash" Or MOP = "Mixed" Then Temp = 0 Else Temp = 1
            ' Cash and Mixed sales debit the fixed ledger 3. Any other method debits the party's
            ' own ledger.
            If MOP = "Cash" Or MOP = "Mixed" Then DrLedger = 3 Else DrLedger = PartyId
            Particulars = "Sales"
            If MOP = "Cash" Or MOP = "Mixed" Then Particulars1 = Particulars Else Particulars1 = Party
            CrLedger = 5
            ' The bank receipt is the card amount, or the UPI amount when UPI is the chosen
            ' method.
            Dim CardBalance = Val(txtCardAmount.Text)
            If cboPaymentMethod.Text = "UPI" Then
                CardBalance = Val(txtUPIAmount.Text)
            End If
            Dim OtherExpenseAmt As Double = 0
            If OtherExpense Then
                ' If more than one row came back, the last row's value would win.
                For Each dr As DataRow In obj.GetDataTable("SELECT [OtherExpense] FROM [tblSales] WHERE [InvId] =" & InvId).Rows
                    OtherExpenseAmt = Val(dr("OtherExpense").ToString)
                Next
            End If
            ' For Mixed, the card or UPI part is taken out of the sales line because it gets its
            ' own bank pair. With total 950, tax 100, other expense 20 and card 300, the balance
            ' is 530. The debits are then 530, 300, 100 and 20, which sum to 950.
            Dim Balance As Double = Total - TaxAmt - OtherExpenseAmt
            If MOP = "Mixed" Then
                Balance = Total - TaxAmt - OtherExpenseAmt - CardBalance
            End If
            ' A fresh AccountID is fetched from GetMaxID before every insert.
            Dim MaxAccountId As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            Dim strSQL As String = ("INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxAccountId & ",'" & InvNo & "','" & VchType & "','" & InvDate & "'," & DrLedger & ",'Dr'," & CrLedger & ",'To Sales','" & Particulars1 & "'," & Balance & "," & SMId & ",'" & Narration & "'," & InvId & "," & Temp & ")")
            ' A failed insert only sets the flag. The remaining inserts still run.
            If obj.ExecuteQuery(strSQL) = 0 Then flg = True
            MaxAccountId = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' The mirror row swaps the Dr and Cr ledgers and puts the same amount in AmountC.
            strSQL = ("INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxAccountId & ",'" & InvNo & "','" & VchType & "','" & InvDate & "'," & CrLedger & ",'Cr'," & DrLedger & ",'To Sales','" & Particulars & "'," & Balance & "," & SMId & ",'" & Narration & "'," & InvId & ",1)")
            If obj.ExecuteQuery(strSQL) = 0 Then flg = True
            If MOP = "Mixed" Then
                ' The bank pair is written only when the card or UPI amount is positive. It debits
                ' the ledger of the selected bank item, so a bank must be selected.
                If CardBalance > 0 Then
                    Dim DrLedger1 As Integer, CrLedger1 As Integer
                    Dim BankName As String = Replace(cboBank.Text, "'", "''")
                    DrLedger1 = CType(cboBank.SelectedItem, ValueDescriptionPair).Value
                    CrLedger1 = 5
                    MaxAccountId = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                    strSQL = ("INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxAccountId & ",'" & InvNo & "','" & VchType & "','" & InvDate & "'," & DrLedger1 & ",'Dr'," & CrLedger1 & ",'To Sales','" & BankName & "'," & CardBalance & "," & SMId & ",'" & Narration & "'," & InvId & ",0)")
                    If obj.ExecuteQuery(strSQL) = 0 Then flg = True
                    MaxAccountId = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                    strSQL = ("INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxAccountId & ",'" & InvNo & "','" & VchType & "','" & InvDate & "'," & CrLedger1 & ",'Cr'," & DrLedger1 & ",'To Sales','" & BankName & "'," & CardBalance & "," & SMId & ",'" & Narration & "'," & InvId & ",1)")
                    If obj.ExecuteQuery(strSQL) = 0 Then flg = True
                End If
            End If
            If TaxType = "GST" Then
                Particulars = "GST COLLECTED"
                If MOP = "Cash" Or MOP = "Mixed" Then Particulars1 = Particulars Else Particulars1 = Party
                CrLedger = 22
                ' The GST pair needs both TaxType "GST" and a positive tax amount. It debits the
                ' same ledger as the sales line.
                If TaxAmt > 0 Then
                    MaxAccountId = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                    strSQL = ("INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxAccountId & ",'" & InvNo & "','" & VchType & "','" & InvDate & "'," & DrLedger & ",'Dr'," & CrLedger & ",'" & ParticularsSales & "','" & Particulars1 & "'," & TaxAmt & "," & SMId & ",'" & Narration & "'," & InvId & "," & Temp & ")")
                    If obj.ExecuteQuery(strSQL) = 0 Then flg = True
                    MaxAccountId = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                    strSQL = ("INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxAccountId & ",'" & InvNo & "','" & VchType & "','" & InvDate & "'," & CrLedger & ",'Cr'," & DrLedger & ",'" & ParticularsSales & "','" & Particulars & "'," & TaxAmt & "," & SMId & ",'" & Narration & "'," & InvId & ",1)")
                    If obj.ExecuteQuery(strSQL) = 0 Then flg = True
                End If
            End If
            ' The other-expense pair is written only when the amount read from the sale row is
            ' positive.
            If OtherExpenseAmt > 0 Then
                CrLedger = 25
                Particulars = "OTHER EXPENSE"
                If MOP = "Cash" Or MOP = "Mixed" Then Particulars1 = Particulars Else Particulars1 = Party
                MaxAccountId = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                strSQL = ("INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxAccountId & ",'" & InvNo & "','" & VchType & "','" & InvDate & "'," & DrLedger & ",'Dr'," & CrLedger & ",'To Sales,Other Expense','" & Particulars1 & "'," & OtherExpenseAmt & "," & SMId & ",'" & Narration & "'," & InvId & "," & Temp & ")")
                If obj.ExecuteQuery(strSQL) = 0 Then flg = True
                MaxAccountId = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                strSQL = ("INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxAccountId & ",'" & InvNo & "','" & VchType & "','" & InvDate & "'," & CrLedger & ",'Cr'," & DrLedger & ",'To Sales,Other Expense','" & Particulars & "'," & OtherExpenseAmt & "," & SMId & ",'" & Narration & "'," & InvId & ",1)")
                If obj.ExecuteQuery(strSQL) = 0 Then flg = True
            End If
            Return flg
        Catch ex As Exception
            MsgBox(ex.Message)
            ' An exception counts as failure, so btnOK_Click stops before marking the sale
            ' processed.
            Return True
        End Try
    End Function
    Private Sub frmCashDesk_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Centres the form on frmMain's size, shifted 60 left and 45 up. For a 1200-wide main form
        ' and a 600-wide form, Left becomes 240.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 60
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 45
    End Sub
    Public Sub LoadWindow(ByVal Id As Integer, ByVal _Mode As Boolean, Optional ByVal _frm As Object = Nothing)
    End Sub
    Private Sub txtCash_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCash.TextChanged, txtCardAmount.TextChanged, txtUPIAmount.TextChanged
        Dim txt As TextBox = CType(sender, TextBox)
        ' A cash entry fills the card or UPI box with the remainder, clamped at 0. For an amount
        ' of 950 and cash of 400, the card box shows 550. Because the code sets that box, its
        ' TextChanged fires again with that box as sender, which only recomputes the balance.
        If txt.Name = "txtCash" Then
            If cboPaymentMethod.Text = "Card" Then
                txtCardAmount.Text = Val(lblAmount.Text) - Val(txtCash.Text)
                If Val(lblAmount.Text) <= Val(txtCash.Text) Then
                    txtCardAmount.Text = "0"
                End If
            End If
            If cboPaymentMethod.Text = "UPI" Then
                txtUPIAmount.Text = Val(lblAmount.Text) - Val(txtCash.Text)
                If Val(lblAmount.Text) <= Val(txtCash.Text) Then
                    txtUPIAmount.Text = "0"
                End If
            End If
        End If
        ' The balance counts cash plus card, or cash plus UPI when UPI is chosen. Cash of 1000 on
        ' 950 shows -50.00.
        lblBalance.Text = (Val(lblAmount.Text) - (Val(txtCash.Text) + Val(txtCardAmount.Text))).ToString("0.00")
        If cboPaymentMethod.Text = "UPI" Then
            lblBalance.Text = (Val(lblAmount.Text) - (Val(txtCash.Text) + Val(txtUPIAmount.Text))).ToString("0.00")
        End If
    End Sub
    Private Sub txtCash_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCash.KeyPress
        ' A key is accepted only if appending it to the end of the current text still reads as
        ' numeric, or if it is backspace (8). For example, "12" followed by "a" is rejected.
        If Not (IsNumeric(txtCash.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCardAmount.KeyDown, txtUPIAmount.KeyDown, txtCash.KeyDown, cboBank.KeyDown
        SetFocus(e)
    End Sub
    Private Sub txtCardAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCardAmount.KeyPress
        If Not (IsNumeric(txtCardAmount.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub
    Private Sub frmCashDesk_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If (e.CloseReason = CloseReason.UserClosing) Then
        End If
        ' The bank choice is saved on every close, whatever the reason.
        SaveWindow()
    End Sub
    Private Sub cboMOP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub grd_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grd.Click
        ' Row 0 is the header, and the last row is the blank row kept by BillLoad, so only data
        ' rows select a bill.
        If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
            lblAmount.Text = grd.Cell(grd.ActiveCell.Row, 4).Text
            ' Hidden column 1 holds InvId, which btnOK_Click reads back from this tag.
            lblAmount.Tag = grd.Cell(grd.ActiveCell.Row, 1).Text
            ' lblBillAmt keeps the undiscounted amount, so txtDiscount_TextChanged always
            ' subtracts from the original figure.
            lblBillAmt.Text = grd.Cell(grd.ActiveCell.Row, 4).Text
        End If
    End Sub
    Private Sub grd_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseClick
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub txtDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        ' Discount is taken from the original bill amount; e.g. 1000 less 50 gives 950. The
        ' balance and the card or UPI remainder are recalculated here.
        lblAmount.Text = Val(lblBillAmt.Text) - Val(txtDiscount.Text)
        txtCash_TextChanged(txtCash, e)
    End Sub
    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btn0.Click
        Dim txt As TextBox = ActiveCtrl
        Dim btn As Button = CType(sender, Button)
        ' A pending dot from btndot is inserted before the digit; e.g. "12", dot, "5" gives 12.5.
        ' Val drops leading zeros in whole numbers; decimals are kept as typed.
        Try
            ' If an exception occurs in this block, it is swallowed and the text is left
            ' unchanged.
            Dim s As String = txt.Text & btndot.Tag & btn.Text
            If IsNumeric(s) AndAlso s.Contains(".") Then
                txt.Text = s
            Else
                txt.Text = Val(s)
            End If
        Catch ex As Exception
        End Try
        ' The pending dot is used for one digit only and is cleared even when the update fails.
        btndot.Tag = ""
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Only the cash box is cleared, whichever box the keypad was typing into.
        txtCash.Text = ""
        btndot.Tag = ""
    End Sub
    Private Sub btndot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndot.Click
        ' Nothing is typed yet. The dot waits in the tag until the next digit key.
        btndot.Tag = "."
    End Sub
    Public Sub SaveWindow()
        ' Any error while storing the bank name is ignored.
        Try : SetRegValue("CloseBill", "BANK", cboBank.Text) : Catch ex As Exception : End Try
    End Sub
    Public Sub GetWindow()
        Dim tStr As String = ""
        Try
            tStr = GetRegValue("CloseBill", "BANK")
            ' An empty stored value leaves the combo's current selection alone.
            If tStr <> "" Then
                cboBank.Text = tStr
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtCardAmount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCash.Enter, txtCardAmount.Enter, txtDiscount.Enter, txtUPIAmount.Enter
        ' Each focused amount box, including discount, becomes the keypad's target.
        ActiveCtrl = CType(sender, TextBox)
    End Sub
    Private Sub cboPaymentMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaymentMethod.SelectedIndexChanged
        If cboPaymentMethod.Text = "UPI" Then
            ' Clearing the box for the unused method keeps a stale amount out of btnOK_Click's sum
            ' and the saved columns. The clear also raises TextChanged, which recomputes the
            ' balance.
            txtUPIAmount.Enabled = True : txtCardAmount.Enabled = False : txtCardAmount.Text = "" : cboBank.Enabled = True
        ElseIf cboPaymentMethod.Text = "Card" Then
            txtUPIAmount.Enabled = False : txtCardAmount.Enabled = True : txtUPIAmount.Text = "" : cboBank.Enabled = True
        Else
            ' Any other method disables both card and UPI and the bank choice, so only cash
            ' remains.
            txtUPIAmount.Enabled = False : txtCardAmount.Enabled = False : txtCardAmount.Text = "" : txtUPIAmount.Text = "" : cboBank.Enabled = False
        End If
    End Sub
    Private Sub txtUPIAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUPIAmount.KeyPress
        If Not (IsNumeric(txtUPIAmount.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub
End Class
