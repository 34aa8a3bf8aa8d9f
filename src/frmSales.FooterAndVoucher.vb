' Handles the footer and voucher side of the sales invoice form. Summarize merges grid rows that
' share an item key and adds up their quantities. The footer text boxes recompute the discount and
' lblTotal as they change. VoucherInsert appends paired debit and credit INSERT statements for the
' invoice to the shared strSql string and does not run them itself. LoadWindow must set VchType
' first, because the voucher rows and the print-scheme setting key both use it. The resize handler
' lays the controls out against the screen and frmMain sizes.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports Key

Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only stores the voucher type, the edit flag and the reference id in form fields; nothing
    ''' else is loaded or shown here.
    ''' </summary>
    Sub LoadWindow(ByVal _VchType As String, Optional ByVal _EditMode As Boolean = False, Optional ByVal _RefId As Integer = 0)
        ' *************** LOADS THE WINDOW *****************
        VchType = _VchType
        EditMode = _EditMode
        RefId = _RefId
    End Sub

    ''' <summary>
    ''' Merges duplicate item rows: with BarCode on the key is column 2, otherwise column 4, and the
    ''' later row's column 7 quantity is added into the earlier row before the later row is deleted.
    ''' With BarCode on and MultipleBatchRate on, no merging happens.
    ''' </summary>
    Sub Summarize()
        If BarCode = True Then
            If MultipleBatchRate = False Then
                ' Data rows are taken as 1 through grd.Rows - 1.
                Dim TRow As Integer = grd.Rows - 1
                For R As Integer = 1 To TRow - 1
                    For tR As Integer = R + 1 To TRow
                        ' A For bound is fixed when the loop starts, so this check against the
                        ' shrinking TRow is what stops the scan. Comparisons only reach rows below
                        ' TRow.
                        If Not tR < TRow Then Exit For
                        ' Example with TRow 5 and rows 1=A qty 2, 2=B, 3=A qty 3: at tR 3 row 1
                        ' becomes qty 5 and row 3 is deleted. TRow drops to 4, and tR steps back
                        ' so the row that moved up into slot 3 is compared next.
                        If grd.Cell(R, 2).Text = grd.Cell(tR, 2).Text Then
                            grd.Cell(R, 7).Text = Val(grd.Cell(R, 7).Text) + Val(grd.Cell(tR, 7).Text)
                            grd.Row(tR).Delete()
                            TRow = TRow - 1
                            ' Without this step back, the row that slid into the deleted slot
                            ' would be skipped.
                            tR = tR - 1
                            ' Calculation is called on the surviving row right after its quantity
                            ' changes.
                            Calculation(R)
                        End If
                    Next
                Next
            End If
        Else
            Dim TRow As Integer = grd.Rows - 1
            For R As Integer = 1 To TRow - 1
                For tR As Integer = R + 1 To TRow
                    If Not tR < TRow Then Exit For
                    If grd.Cell(R, 4).Text = grd.Cell(tR, 4).Text Then
                        grd.Cell(R, 7).Text = Val(grd.Cell(R, 7).Text) + Val(grd.Cell(tR, 7).Text)
                        grd.Row(tR).Delete()
                        TRow = TRow - 1
                        tR = tR - 1
                        Calculation(R)
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub txtDisPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisPer.KeyDown
        ' Enter/arrow handling is delegated to SetFocus, as it is for the other footer boxes.
        SetFocus(e)
    End Sub

    Private Sub txtDisPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisPer.KeyPress
        ' Accepts a key only if the current text with the character appended at the end is still
        ' numeric, or if it is backspace (code 8). For example, "12" plus "." passes, while "12.5"
        ' plus "." is rejected. The check ignores the caret position.
        If Not (IsNumeric(txtDisPer.Text & (e.KeyChar)) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtDisPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisPer.TextChanged
        ' Discount amount = net × percent / 100, rounded to 2 places; net 1500 at 10 gives 150.00.
        ' Setting txtDiscount.Text raises its TextChanged, which refreshes lblTotal, so a percent
        ' change reaches the total.
        txtDiscount.Text = Math.Round(Val(lblNetAmt.Text) * Val(txtDisPer.Text) / 100, 2).ToString("0.00")
    End Sub

    Private Sub txtDiscount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscount.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtDiscount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscount.KeyPress
        If Not (IsNumeric(txtDiscount.Text & (e.KeyChar)) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        ' Total = net + other expense − discount + round-off; 1500 + 50 − 150 + 0.50 gives
        ' 1400.50. The same formula is repeated in the other-expense and round-off handlers, so
        ' the three must be kept identical.
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub

    Private Sub txtOtherExpense_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherExpense.KeyPress
        If Not (IsNumeric(txtOtherExpense.Text & (e.KeyChar)) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtOtherExpense_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherExpense.TextChanged
        lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
    End Sub

    Private Sub txtOtherExpense_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseClick
        ' A single click selects the whole value so that typing replaces it.
        txtOtherExpense.SelectAll()
    End Sub

    Private Sub txtOtherExpense_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtOtherExpense.MouseDoubleClick
        txtOtherExpense.DeselectAll()
    End Sub

    ''' <summary>
    ''' One KeyDown handler shared by the salesman, narration, other-expense and round-off controls.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown, txtNarration.KeyDown, txtOtherExpense.KeyDown, txtRoundOff.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtRoundOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        If Not (IsNumeric(txtRoundOff.Text & (e.KeyChar)) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        ' When GAutoRoundoff is True, editing the round-off does not refresh lblTotal here. The
        ' value still enters the total the next time the discount or other expense changes.
        If GAutoRoundoff = False Then
            lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), 2).ToString("0.00")
        End If
    End Sub

    Private Sub frmSales_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Skipped while minimized, so the layout is not computed from a minimized window size.
        If Not WindowState = FormWindowState.Minimized Then

            ' Screens wider than 1024 px leave a fixed 130 px margin; narrower ones subtract CRat
            ' instead.
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - 30 - 100, My.Computer.Screen.Bounds.Height - 120)
            Else
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - CRat, My.Computer.Screen.Bounds.Height - 120)
            End If

            ' Widths are stretched to the form width less the offsets Des, TaxAmt and txbl.
            Me.clbKOT.Width = Me.Width - Me.clbKOT.Location.X - Des
            Me.grd.Size = New System.Drawing.Size(Me.Width - TaxAmt, Me.grd.Size.Height)
            Me.cboParty.Width = Me.Width - Me.cboParty.Location.X - txbl - txtMobileNo.Width
            ' The mobile-number box and its label sit 3 px to the right of cboParty, so they must
            ' be placed after its width is set.
            Me.txtMobileNo.Location = New System.Drawing.Point(Me.cboParty.Location.X + Me.cboParty.Width + 3, Me.txtMobileNo.Location.Y)
            Me.lblMobileNo.Location = New System.Drawing.Point(Me.cboParty.Location.X + Me.cboParty.Width + 3, Me.lblMobileNo.Location.Y)
            If GPriceList = True Then
                Me.cboParty.Width = Me.Width - Me.cboParty.Location.X - txbl - txtMobileNo.Width
            End If
            Me.tabFooter.Size = New System.Drawing.Size(Me.Width - txbl, Me.tabFooter.Height)
            Me.txtNarration.Width = Me.Width - Me.txtNarration.Location.X - Des
            ' Footer amount boxes are right-aligned 30 px from the form's right edge, and their
            ' labels are placed just to their left.
            Me.txtOtherExpense.Left = Me.Width - Me.txtOtherExpense.Width - 30
            Me.txtRoundOff.Left = Me.Width - Me.txtRoundOff.Width - 30
            Me.txtDiscount.Left = Me.Width - Me.txtDiscount.Width - 30
            Me.txtDisPer.Left = Me.Width - Me.txtDiscount.Width - Me.txtDisPer.Width - 30 - 1
            Me.lblOtherExpense.Left = Me.Width - Me.lblOtherExpense.Width - Me.txtOtherExpense.Width - 30
            Me.lblDiscount.Left = Me.Width - Me.lblDiscount.Width - Me.txtOtherExpense.Width - 30
            Me.lblRoundOff.Left = Me.Width - Me.lblRoundOff.Width - Me.txtOtherExpense.Width - 30
            ' Centres the narration and total labels horizontally on the form.
            Me.lblNarration.Left = Me.Width / 2 - Me.lblNarration.Width / 2
            Me.lblTotal.Left = Me.Width / 2 - Me.lblTotal.Width / 2
            Me.lblTotal1.Left = Me.Width / 2 - Me.lblTotal1.Width / 2
            ' The layout stacks upward from the bottom: narration, then its label, then the footer
            ' tab, and the grid fills what remains. Each Top depends on the one computed before
            ' it, so the order matters.
            Me.txtNarration.Top = Me.Height - Me.txtNarration.Height - 35
            Me.lblNarration.Top = Me.txtNarration.Top - Me.lblNarration.Height - 2
            Me.tabFooter.Top = Me.lblNarration.Top - Me.tabFooter.Height - 2
            Me.grd.Height = Me.tabFooter.Top - Me.grd.Top - 4

            If My.Computer.Screen.Bounds.Width > 1024 Then
                ' Centres the form within frmMain, with fixed nudges of 60 or 10 px left and 45 px
                ' up.
                Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 60
            Else
                Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 10
            End If
            Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 45

        End If
    End Sub

    Private Shared Function SqlText(ByVal Value As String) As String
        ' Doubles single quotes so a value can sit inside a quoted SQL literal; Joe's becomes
        ' Joe''s.
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Each posting is a pair of rows: a Dr row (AmountD) and a mirror Cr row (AmountC) with DrLID
    ''' and CrLID swapped. Pairs cover the sales value, the card/UPI part of a Mixed payment, tax
    ''' and other expense. ID goes into VchId on every row.
    ''' </summary>
    Sub VoucherInsert(ByVal ID As Integer)
        Dim DrLID As Integer
        Dim CrLID As Integer

        Dim Set1 As Short = 0
        Try
            Dim Particular As String = "To Sales,GST Collected"
            Dim strParticulars As String = ""
            Dim tmpParty As String = ""

            ' Set1 is 0 for Cash or Mixed and 1 otherwise. It is written only on the sales, tax
            ' and expense Dr rows; every Cr row uses 1, and the card Dr row uses 0.
            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                Set1 = 0
            Else
                Set1 = 1
            End If

            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                ' For a credit sale, the party's ledger id from the selected ValueDescriptionPair
                ' is debited; Cash and Mixed use ledger 3.
                DrLID = 3 'Cash
            Else
                DrLID = DirectCast(Me.cboParty.SelectedItem, ValueDescriptionPair).Value
            End If

            strParticulars = "Sales"

            If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                tmpParty = strParticulars
            Else
                tmpParty = cboParty.Text
            End If

            ' The sales and card rows credit ledger 5.
            CrLID = 5

            ' Amt is the card amount, or the UPI amount when lblPayMethod reads UPI. It is only
            ' used for Mixed payments.
            Dim Amt As Double = Val(lblCardAmount.Text)

            If lblPayMethod.Text = "UPI" Then
                Amt = Val(Me.lblUPIAmount.Text)
            End If

            ' The sales value excludes tax and other expense, which get their own pairs. For
            ' example, total 1180 with tax 180 gives 1000. For a Mixed payment with 400 by card it
            ' gives 600, and the 400 is posted to the bank ledger.
            Dim TotAmt As Double = Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text)
            If cboMOP.Text = "Mixed" Then
                TotAmt = Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) - Amt
            End If

            ' AccountID starts at the value from GetMaxID and is incremented once per appended
            ' row, so the rows of one call get consecutive ids.
            Dim MaxID As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")

            Dim q As String = ""
            ' A zero sales value, such as a Mixed payment covered fully by card, skips the sales
            ' pair entirely.
            If TotAmt <> 0 Then
                q = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & SqlText(txtInvNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & DrLID & ",'Dr'," & CrLID & ",'To Sales','" & SqlText(tmpParty) & "'," & TotAmt & "," & DirectCast(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & ID & "," & Set1 & ")"
                strSql = strSql & q & vbCrLf
                MaxID = MaxID + 1

                q = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & SqlText(txtInvNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & CrLID & ",'Cr'," & DrLID & ",'To Sales','" & strParticulars & "'," & TotAmt & "," & DirectCast(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & ID & ",1)"
                strSql = strSql & q & vbCrLf
                MaxID = MaxID + 1
            End If

            If cboMOP.Text = "Mixed" Then
                If Amt > 0 Then
                    ' The bank ledger id comes from lblBankLedger.Tag through Val.
                    Dim CardDrLID As Integer = Val(lblBankLedger.Tag)
                    Dim CardCrLID As Integer = 5

                    q = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & SqlText(txtInvNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & CardDrLID & ",'Dr'," & CardCrLID & ",'To Sales','" & SqlText(lblBankLedger.Text) & "'," & Amt & "," & DirectCast(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & ID & ",0)"
                    strSql = strSql & q & vbCrLf
                    MaxID = MaxID + 1

                    q = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & SqlText(txtInvNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & CardCrLID & ",'Cr'," & CardDrLID & ",'To Sales','" & SqlText(lblBankLedger.Text) & "'," & Amt & "," & DirectCast(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & ID & ",1)"
                    strSql = strSql & q & vbCrLf
                    MaxID = MaxID + 1
                End If
            End If


            ' Tax rows are written only when the tax type is "VAT" and the tax amount is positive.
            ' They debit the same DrLID as the sales rows.
            If cboTaxType.Text = "VAT" Then
                If Val(lblTaxAmt.Text) > 0 Then
                    strParticulars = "GST COLLECTED"

                    If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                        tmpParty = strParticulars
                    Else
                        tmpParty = cboParty.Text
                    End If

                    ' CrLID is overwritten with taxInc here, so the expense block below sets its
                    ' own CrLID.
                    CrLID = taxInc

                    q = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & SqlText(txtInvNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & DrLID & ",'Dr'," & CrLID & ",'" & Particular & "','" & SqlText(tmpParty) & "'," & Val(lblTaxAmt.Text) & "," & DirectCast(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & ID & "," & Set1 & ")"
                    strSql = strSql & q & vbCrLf
                    MaxID = MaxID + 1

                    q = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & SqlText(txtInvNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & CrLID & ",'Cr'," & DrLID & ",'" & Particular & "','" & strParticulars & "'," & Val(lblTaxAmt.Text) & "," & DirectCast(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & ID & ",1)"
                    strSql = strSql & q & vbCrLf
                    MaxID = MaxID + 1
                End If
            End If

            If Val(txtOtherExpense.Text) > 0 Then
                ' Other expense is credited to the KOT ledger and debited to the same DrLID.
                CrLID = KOT
                strParticulars = "OTHER EXPENSE"

                If cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                    tmpParty = strParticulars
                Else
                    tmpParty = cboParty.Text
                End If

                q = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & SqlText(txtInvNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & DrLID & ",'Dr'," & CrLID & ",'To Sales,Other Expense','" & SqlText(tmpParty) & "'," & Val(txtOtherExpense.Text) & "," & DirectCast(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & ID & "," & Set1 & ")"
                strSql = strSql & q & vbCrLf
                MaxID = MaxID + 1

                q = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & MaxID & ",'" & SqlText(txtInvNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & CrLID & ",'Cr'," & DrLID & ",'To Sales,Other Expense','" & strParticulars & "'," & Val(txtOtherExpense.Text) & "," & DirectCast(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(txtNarration.Text) & "'," & ID & ",1)"
                strSql = strSql & q & vbCrLf
                MaxID = MaxID + 1

            End If
        Catch ex As Exception
            ' Failures are only shown in a message box; rows appended before the error remain in
            ' strSql.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewEntry()
    End Sub

    Private Sub btnPrintSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Toggles the print-design group box.
        If gbxPrintDesign.Visible = False Then
            gbxPrintDesign.Visible = True
        Else
            gbxPrintDesign.Visible = False
        End If
    End Sub

    Private Sub btnPrintDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintDesign.Click
        ' The chosen scheme is saved under the key VchType & "_CURRENT PRINTSCHEME" and kept in
        ' PrintScheme. Only the three named schemes open a print window, which is shown as a child
        ' of frmMain.
        SetSettings(VchType & "_CURRENT PRINTSCHEME", cboPrintScheme.Text)
        PrintScheme = cboPrintScheme.Text

        If cboPrintScheme.Text = "A4 PRINT" Then
            frmLaserPrint.MdiParent = frmMain
            frmLaserPrint.LoadWindow(Me)
            frmLaserPrint.Show()
            frmLaserPrint.Activate()
        End If

        If cboPrintScheme.Text = "Thermal Print" Then
            frmRollPrint.MdiParent = frmMain
            frmRollPrint.LoadWindow(Me, "Thermal Print", "")
            frmRollPrint.Show()
            frmRollPrint.Activate()
        End If

        If cboPrintScheme.Text = "Line Print" Then
            frmLinePrint.MdiParent = frmMain
            frmLinePrint.LoadWindow(Me)
            frmLinePrint.Show()
            frmLinePrint.Activate()
        End If

    End Sub

    ''' <summary>
    ''' Acts as an upsert by deleting any row with the key and then inserting the new value. The two
    ''' statements run separately, so if the insert fails the key is left absent and the error is
    ''' only shown.
    ''' </summary>
    Public Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Try
            obj.ExecuteQuery("DELETE FROM [tblSettings] WHERE [KeyName]='" & SqlText(KeyName) & "'")
            obj.ExecuteQuery("INSERT INTO [tblSettings]([KeyName],[KeyValue]) VALUES ('" & SqlText(KeyName) & "','" & SqlText(KeyValue) & "')")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
