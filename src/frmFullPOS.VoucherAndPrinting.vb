' Builds the double-entry ledger rows for a point-of-sale bill and appends them as INSERT
' statements to the form's shared strSql batch; it does not run them here. It also sends the bill
' to the thermal, line, KOT or order print forms, chosen by the print-scheme combo boxes. The
' current print scheme is stored in tblSettings, while printer choices, checkbox states and grid
' column widths go to the "FullPOS" registry section. VoucherInsert depends on the totals labels
' and combo boxes being filled in first, and the batch it appends to must be run by other code.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Management
Imports System.Security.Cryptography

Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends each voucher row as a debit/credit pair of tblAccounts inserts, numbered from AccId.
    ''' The first pair always posts the net sale; a bank pair is added for Mixed payments with a
    ''' card or UPI amount, a tax pair when TaxType is "GST" with tax above zero, and an
    ''' other-expense pair when that amount is above zero. Returns False once every statement is
    ''' appended, and True after showing the message of any exception.
    ''' </summary>
    Public Function VoucherInsert(ByVal ID As Integer, ByVal AccId As Integer) As Boolean
        Try
            Dim strSQ As String = ""
            Dim Narr As String = "To Sales,GST Collected"
            Dim strPrtcls As String = ""
            Dim strPrtcls1 As String = ""
            Dim VchType As Short = 0
            ' Single quotes are doubled because the values are spliced straight into SQL string
            ' literals; the same is done for every text taken from the form.
            Dim InvNo As String = Replace(txtInvNo.Text, "'", "''")
            Dim Narration As String = Replace(txtNarration.Text, "'", "''")
            ' VchType goes into the Set column of each debit row the party posts: 0 for Cash or
            ' Mixed, 1 for any other payment mode. Credit rows always get 1.
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                VchType = 0
            Else
                VchType = 1
            End If
            Dim PartyID As Integer
            ' Cash and Mixed sales post against the fixed ledger 3, so cboParty is read only for
            ' other modes, where it must have a selected ValueDescriptionPair or the cast throws.
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                PartyID = 3
            Else
                PartyID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
            End If
            strPrtcls = "Sales"
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                strPrtcls1 = strPrtcls
            Else
                strPrtcls1 = Replace(cboParty.Text, "'", "''")
            End If
            Dim SaleID As Integer = 5
            Dim CardAmount As Double = Val(lblCardAmount.Text)
            ' When the pay method is UPI, the UPI amount replaces the card amount for the whole
            ' Mixed calculation and the bank rows.
            If lblPayMethod.Text = "UPI" Then CardAmount = Val(lblUPIAmount.Text)
            ' For example, a total of 1180 with tax 180 and no other expense gives 1000. In Mixed
            ' mode with a card amount of 400, this becomes 600, and the 400 is posted separately
            ' to the bank ledger below.
            Dim NetPrice As Double = Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text)
            If cboMOP.Text = "Mixed" Then
                NetPrice = Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) - CardAmount
            End If
            ' Debit row: the party ledger is debited the net price and the sales ledger (5) is
            ' credited. The amount goes in AmountD, and the date is turned into text by the
            ' implicit conversion of Date to String.
            strSQ = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccId & ",'" & InvNo & "','" & "POS" & "','" & dtpDate.Value.Date & "'," & PartyID & ",'" & "Dr" & "'," & SaleID & ",'" & "To Sales" & "','" & strPrtcls1 & "'," & NetPrice & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & ID & "," & VchType & ")"
            ' strSql is form-level state, so each statement joins whatever the batch already
            ' holds, one statement per line.
            strSql = strSql & strSQ & vbNewLine
            ' AccId is passed ByVal, so these increments number the rows inside this call only and
            ' never reach the caller's variable.
            AccId = AccId + 1

            ' The matching credit row reverses DrLID and CrLID, puts the same amount in AmountC,
            ' and uses the plain particulars text rather than the party name.
            strSQ = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccId & ",'" & InvNo & "','" & "POS" & "','" & dtpDate.Value.Date & "'," & SaleID & ",'" & "Cr" & "'," & PartyID & ",'" & "To Sales" & "','" & strPrtcls & "'," & NetPrice & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & ID & "," & "1)"
            strSql = strSql & strSQ & vbNewLine
            AccId = AccId + 1
            '{Mixed}*********************************************************
            If cboMOP.Text = "Mixed" Then
                ' The bank ledger id is read from lblBankLedger.Tag through Val, so a missing tag
                ' gives ledger 0. Its debit row always has Set 0.
                If CardAmount > 0 Then
                    Dim BankLId As Integer = CInt(Val(lblBankLedger.Tag))
                    Dim SaleId1 As Integer = 5
                    Dim BankName As String = Replace(lblBankLedger.Text, "'", "''")
                    strSQ = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccId & ",'" & InvNo & "','" & "POS" & "','" & dtpDate.Value.Date & "'," & BankLId & ",'" & "Dr" & "'," & SaleId1 & ",'" & "To Sales" & "','" & BankName & "'," & CardAmount & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & ID & "," & "0" & ")"
                    strSql = strSql & strSQ & vbNewLine
                    AccId = AccId + 1

                    strSQ = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccId & ",'" & InvNo & "','" & "POS" & "','" & dtpDate.Value.Date & "'," & SaleId1 & ",'" & "Cr" & "'," & BankLId & ",'" & "To Sales" & "','" & BankName & "'," & CardAmount & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & ID & "," & "1)"
                    strSql = strSql & strSQ & vbNewLine
                    AccId = AccId + 1
                End If
            End If
            '{GST}***********************************************************
            If TaxType = "GST" Then
                ' The tax pair uses KOT as the credit-side ledger and the fixed narration "To
                ' Sales,GST Collected".
                If Val(lblTaxAmt.Text) > 0 Then
                    strPrtcls = "GST COLLECTED"
                    If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                        strPrtcls1 = strPrtcls
                    Else
                        strPrtcls1 = Replace(cboParty.Text, "'", "''")
                    End If
                    SaleID = KOT
                    strSQ = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccId & ",'" & InvNo & "','" & "POS" & "','" & dtpDate.Value.Date & "'," & PartyID & ",'" & "Dr" & "'," & SaleID & ",'" & Narr & "','" & strPrtcls1 & "'," & Val(lblTaxAmt.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & ID & "," & VchType & ")"
                    strSql = strSql & strSQ & vbNewLine
                    AccId = AccId + 1

                    strSQ = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccId & ",'" & InvNo & "','" & "POS" & "','" & dtpDate.Value.Date & "'," & SaleID & ",'" & "Cr" & "'," & PartyID & ",'" & Narr & "','" & strPrtcls & "'," & Val(lblTaxAmt.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & ID & "," & "1)"
                    strSql = strSql & strSQ & vbNewLine
                    AccId = AccId + 1
                End If
            End If
            '{OtherExpense}***************************************************
            If Val(txtOtherExpense.Text) > 0 Then
                SaleID = 25
                strPrtcls = "OTHER EXPENSE"
                If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                    strPrtcls1 = strPrtcls
                Else
                    strPrtcls1 = Replace(cboParty.Text, "'", "''")
                End If
                strSQ = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccId & ",'" & InvNo & "','" & "POS" & "','" & dtpDate.Value.Date & "'," & PartyID & ",'" & "Dr" & "'," & SaleID & ",'" & "To Sales,Other Expense" & "','" & strPrtcls1 & "'," & Val(txtOtherExpense.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & ID & "," & VchType & ")"
                strSql = strSql & strSQ & vbNewLine
                AccId = AccId + 1

                strSQ = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccId & ",'" & InvNo & "','" & "POS" & "','" & dtpDate.Value.Date & "'," & SaleID & ",'" & "Cr" & "'," & PartyID & ",'" & "To Sales,Other Expense" & "','" & strPrtcls & "'," & Val(txtOtherExpense.Text) & "," & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Narration & "'," & ID & "," & "1)"
                strSql = strSql & strSQ & vbNewLine
                AccId = AccId + 1
            End If
            ' A False return means success here, since the only True return comes from the Catch
            ' block.
            Return False
        Catch ex As Exception
            MsgBox(ex.Message)
            Return True
        End Try
    End Function

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        NewEntry()
    End Sub
    Private Sub btnPrintDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintDesign.Click
        ' The chosen scheme is saved before the designer opens, so the selection is kept even when
        ' the scheme matches neither branch.
        SetSettings("POS_CURRENT PRINTSCHEME", cboPrintScheme.Text)
        ' The thermal designer opens as an MDI child of frmMain while this form is minimized; the
        ' line-print designer leaves this form as it is.
        If cboPrintScheme.Text = "Thermal Print" Then
            frmRollPrint.MdiParent = frmMain
            frmRollPrint.LoadWindow(Me, "Thermal Print", "")
            frmRollPrint.Show()
            frmRollPrint.Activate()
            Me.WindowState = FormWindowState.Minimized
        End If
        If cboPrintScheme.Text = "Line Print" Then
            frmLinePrint.MdiParent = frmMain
            frmLinePrint.LoadWindow(Me)
            frmLinePrint.Show()
            frmLinePrint.Activate()
        End If
    End Sub
    ''' <summary>
    ''' Replaces a setting by deleting its key and then inserting it again, so a key has one row
    ''' after both statements succeed. If the insert fails after the delete, the key is left absent.
    ''' </summary>
    Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Try
            obj.ExecuteQuery("DELETE FROM [tblSettings] WHERE [KeyName]='" & Replace(KeyName, "'", "''") & "'")
            obj.ExecuteQuery("INSERT INTO [tblSettings]([KeyName],[KeyValue]) VALUES ('" & Replace(KeyName, "'", "''") & "','" & Replace(KeyValue, "'", "''") & "')")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub PrintPreview(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If cboPrintScheme.Text = "Thermal Print" Then
            ' A new roll-print form is created for each preview and disposed afterwards, so
            ' nothing is left over from earlier previews. DoEvents lets pending UI messages run
            ' before disposal.
            Dim frmRoll As New frmRollPrint
            frmRoll.LoadWindow(Me, "Thermal Print", "")
            frmRoll.PrintPreview()
            Application.DoEvents()
            frmRoll.Dispose()
        End If
        If cboPrintScheme.Text = "Line Print" Then
            MsgBox("Line Print has no Preview available")
        End If
    End Sub

    ''' <summary>
    ''' Prints through a short-lived print form that matches cboPrintScheme. KOTPrint is passed only
    ''' to the thermal form; any scheme other than the two names prints nothing.
    ''' </summary>
    Sub Print(Optional ByVal KOTPrint As Boolean = False)
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim frmRoll As New frmRollPrint
            frmRoll.LoadWindow(Me, "Thermal Print", "")
            frmRoll.Print(KOTPrint)
            Application.DoEvents()
            frmRoll.Dispose()
        End If
        If cboPrintScheme.Text = "Line Print" Then
            Dim frmLine As New frmLinePrint
            frmLine.LoadWindow(Me)
            frmLine.Print()
            Application.DoEvents()
            frmLine.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Prints only when cboPKPrintScheme is "KOT", using the roll-print form's KOT layout and the
    ''' printer named in cboKOTPrinter.
    ''' </summary>
    Sub PKPrint()
        If cboPKPrintScheme.Text = "KOT" Then
            Dim frmRoll As New frmRollPrint
            frmRoll.LoadWindow(Me, "KOT", cboKOTPrinter.Text)
            frmRoll.Print(False)
            Application.DoEvents()
            frmRoll.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' In reprint mode the most recent bill is loaded, printed and the form reset. Otherwise a
    ''' print happens only for a non-KOT bill in edit mode, once permission passes.
    ''' </summary>
    Private Sub Print(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If GReprint = True Then
            ' The bill to reprint is one less than the value GetMaxID returns; a result of 0 exits
            ' without loading anything.
            Dim MID As Integer = obj.GetMaxID("InvId", "tblSales") - 1
            If MID = 0 Then Exit Sub
            LoadData(MID)
            Application.DoEvents()
            Print(False)
            Application.DoEvents()
            NewEntry()
        Else
            If isKOT = False And EditMode = True Then
                If CheckPermission("POS", 5, True) = False Then Exit Sub
                ' A total in the label's Tag that differs from the displayed total means the bill
                ' changed since loading, so printing is refused until the bill is saved.
                If Val(lblTotal.Tag) = Val(lblTotal.Text) Then
                    Print(False)
                Else
                    MsgBox("Bill Amount Changed;Please Save the Bill")
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints only when cboKOTPrintScheme is "Order Print", through a disposable order-print form.
    ''' </summary>
    Sub KOTPrint()
        If cboKOTPrintScheme.Text = "Order Print" Then
            Dim frmOrder As New frmOrderPrint
            frmOrder.LoadWindow(Me)
            frmOrder.Print()
            Application.DoEvents()
            frmOrder.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Any registry error is swallowed, so a failure partway through leaves the later values
    ''' unsaved.
    ''' </summary>
    Sub SaveWindow()
        Try
            SetRegValue("FullPOS", "AutoPrint", chkAutoPrint.Checked)
            SetRegValue("FullPOS", "Printer", cboPrinter.Text)
            SetRegValue("FullPOS", "Copy", cboCopy.Text)
            SetRegValue("FullPOS", "ClosedBill", chkClosedBill.Checked)
            SetRegValue("FullPOS", "KOTAutoPrint", chkKOTAutoPrint.Checked)
            SetRegValue("FullPOS", "KOTPrinter", cboKOTPrinter.Text)
            SetRegValue("FullPOS", "SalesMan", cboSalesMan.Text)
            SetRegValue("FullPOS", "CodeSearch", chkCodeSearch.Checked)
            SetRegValue("FullPOS", "KOTCopy", cboKOTCopy.Text)
            SetRegValue("FullPOS", "BillCopytoKOT", chkBillCopytoKOT.Checked)
            SetRegValue("FullPOS", "Counter", cboCounter.Text)

            ' Columns 5 and 7 are addressed by fixed index, and the others by the Rat, TaxAmt,
            ' NetAmt and Des fields.
            SetRegValue("FullPOS", "INa", grd.Column(5).Width)
            SetRegValue("FullPOS", "Qty", grd.Column(7).Width)
            SetRegValue("FullPOS", "Rat", grd.Column(Rat).Width)
            SetRegValue("FullPOS", "TaxAmt", grd.Column(TaxAmt).Width)
            SetRegValue("FullPOS", "NetAmt", grd.Column(NetAmt).Width)
            SetRegValue("FullPOS", "Des", grd.Column(Des).Width)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores what SaveWindow stored. Empty values leave the designer defaults in place for the
    ''' checkboxes and combo boxes.
    ''' </summary>
    Sub GetWindow()
        Dim Str As String = ""
        Try


            Str = GetRegValue("FullPOS", "AutoPrint")
            ' CBool on the stored text expects a value Boolean can parse. Anything else throws,
            ' and the Catch then skips every setting after it.
            If Str <> "" Then chkAutoPrint.Checked = CBool(Str)

            Str = GetRegValue("FullPOS", "Printer")
            If Str <> "" Then cboPrinter.Text = Str

            Str = GetRegValue("FullPOS", "Copy")
            If Str <> "" Then cboCopy.Text = Str

            Str = GetRegValue("FullPOS", "ClosedBill")
            If Str <> "" Then chkClosedBill.Checked = CBool(Str)

            Str = GetRegValue("FullPOS", "KOTAutoPrint")
            If Str <> "" Then chkKOTAutoPrint.Checked = CBool(Str)

            Str = GetRegValue("FullPOS", "KOTPrinter")
            If Str <> "" Then cboKOTPrinter.Text = Str

            Str = GetRegValue("FullPOS", "SalesMan")
            If Str <> "" Then cboSalesMan.Text = Str

            Str = GetRegValue("FullPOS", "CodeSearch")
            If Str <> "" Then chkCodeSearch.Checked = CBool(Str)

            Str = GetRegValue("FullPOS", "KOTCopy")
            If Str <> "" Then cboKOTCopy.Text = Str

            Str = GetRegValue("FullPOS", "BillCopytoKOT")
            If Str <> "" Then chkBillCopytoKOT.Checked = CBool(Str)

            Str = GetRegValue("FullPOS", "Counter")
            If Str <> "" Then cboCounter.Text = Str

            ' Widths are assigned without an empty check, so a missing value throws here. Settings
            ' loaded above stay applied, but the remaining widths are skipped.
            grd.Column(5).Width = GetRegValue("FullPOS", "INa")
            grd.Column(7).Width = GetRegValue("FullPOS", "Qty")
            grd.Column(Rat).Width = GetRegValue("FullPOS", "Rat")
            grd.Column(TaxAmt).Width = GetRegValue("FullPOS", "TaxAmt")
            grd.Column(NetAmt).Width = GetRegValue("FullPOS", "NetAmt")
            grd.Column(Des).Width = GetRegValue("FullPOS", "Des")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HideMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hides the column holding the active cell.
        grd.Column(grd.ActiveCell.Col).Visible = False
    End Sub
End Class
