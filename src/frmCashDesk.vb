''' <summary>
''' A payment dialog that splits a bill amount between cash and either card or UPI, shows what is
''' still due, and copies the result into the form that opened it. LoadWindow must be called before
''' the form is shown, because the Load handler reads the fields it sets to fill the amount, the
''' payment method and any earlier split. The text boxes recompute one another and the balance on
''' every change, and an on-screen keypad appends digits to the cash box. OK passes the values back
''' only when the amounts paid cover the bill. Closing stores the chosen bank name through
''' SetRegValue, and GetWindow restores it on the next load.
''' </summary>
Public Class frmCashDesk
    ''' <summary>
    ''' Held as Object so btnOK_Click can set lblCash, the other labels and isCashDesk through late
    ''' binding. A caller without those members raises an error there, which is shown in a message
    ''' box while the dialog stays open.
    ''' </summary>
    Dim frm = Nothing
    Dim InvId As Integer
    Dim Mode As String
    Dim EditMode As Boolean
    Dim CashAmt As Double
    Dim CardAmt As Double
    Dim Balance As Double
    Dim iLoad As Boolean
    Dim Amount As Double
    Dim UPIAmt As Double
    Dim PayMethod As String
    Dim POS As Boolean
    Private Sub frmCashDesk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 works the same as pressing OK.
        If e.KeyCode = Keys.F2 Then
            btnOK_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmCashDesk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only ledgers whose AccountGroupID reads "16" as text are offered as bank choices.
        For Each row As DataRow In dtLedger.Rows
            If row("AccountGroupID").ToString() = "16" Then
                cboBank.Items.Add(New ValueDescriptionPair(row("LedgerID"), row("LedgerName").ToString))
            End If

        Next
        cboBank.SelectedIndex = 0
        cboPaymentMethod.SelectedIndex = 0
        cboBank.Enabled = False
        ' Setting the text can change the selection and run cboPaymentMethod_SelectedIndexChanged,
        ' which enables the card, UPI and bank controls to match.
        cboPaymentMethod.Text = Mode
        ' Runs after the list is filled so that a saved bank name can match an item.
        GetWindow()
        lblAmount.Text = Amount.ToString("0.00")
        ' Edit mode restores the earlier split. Otherwise the whole bill goes into the box for the
        ' mode, so Card with 250 puts 250 in the card box. UPI mode gets no prefill.
        If EditMode = True Then
            cboPaymentMethod.Text = PayMethod
            txtCash.Text = CashAmt
            txtCardAmount.Text = CardAmt
            txtUPIAmount.Text = UPIAmt
            lblBalance.Text = Balance
        Else
            If Mode = "Card" Then txtCardAmount.Text = Amount
            If Mode = "Cash" Then txtCash.Text = Amount
        End If
        ' The dot button's Tag marks a pending decimal point. It is cleared here so the first
        ' keypad digit is not given one.
        btndot.Tag = ""

        ' Calls the resize handler directly so the POS width and centring are applied when the
        ' form loads.
        If POS = True Then
            frmCashDesk_Resize(sender, e)
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' Val reads empty text as 0 and ignores trailing non-numeric characters. With a bill
            ' of 500, cash 200 plus card 300 passes. Paying more than the bill is allowed and
            ' leaves a negative balance.
            If Val(txtCash.Text) + Val(txtCardAmount.Text) + Val(txtUPIAmount.Text) >= Val(lblAmount.Text) Then

                If frm IsNot Nothing Then
                    frm.lblCash.Text = Val(txtCash.Text).ToString("0.00")
                    frm.lblBalance.Text = Val(lblBalance.Text).ToString("0.00")
                    frm.lblCardAmount.Text = Val(txtCardAmount.Text).ToString("0.00")
                    ' The bank ledger's ID goes into the label's Tag and its name into the label's
                    ' Text.
                    frm.lblBankLedger.Tag = CType(cboBank.SelectedItem, ValueDescriptionPair).Value
                    frm.lblBankLedger.Text = cboBank.Text
                    frm.lblUPIAmount.Text = Val(txtUPIAmount.Text).ToString("0.00")
                    frm.lblPayMethod.Text = cboPaymentMethod.Text
                    frm.isCashDesk = True
                End If

            Else
                MsgBox("Please dont enter less than Bill Amount")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' Reached only after a successful check, because both the short-payment branch and the
        ' error branch exit first.
        Me.Close()
    End Sub

    Private Sub frmCashDesk_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If POS = True Then
            Me.Size = New Size(620, Me.Size.Height)
        End If
        ' Centres the dialog against frmMain's size, not its position, then shifts it 60 left and
        ' 45 up.
        Me.Left = (frmMain.Size.Width / 2) - Me.Size.Width / 2 - 60
        Me.Top = (frmMain.Size.Height / 2) - Me.Size.Height / 2 - 45
    End Sub
    ''' <summary>
    ''' Only stores its arguments. When PayMethod is not passed, it defaults to "Cash".
    ''' </summary>
    Public Sub LoadWindow(ByVal _Amount As Double, ByVal _EditMode As Boolean, ByVal _Mode As String, Optional ByVal _frm As Object = Nothing, Optional ByVal _CashAmt As Double = 0, Optional ByVal _CardAmt As Double = 0, Optional ByVal _Balance As Double = 0, Optional ByVal _UPIAmt As Double = 0, Optional ByVal _PayMethod As String = "Cash", Optional ByVal _POS As Boolean = False)
        frm = _frm
        Mode = _Mode
        EditMode = _EditMode
        CashAmt = _CashAmt
        CardAmt = _CardAmt
        Amount = _Amount
        Balance = _Balance
        UPIAmt = _UPIAmt
        PayMethod = _PayMethod
        POS = _POS
    End Sub

    Private Sub txtCash_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCash.TextChanged, txtCardAmount.TextChanged, txtUPIAmount.TextChanged
        Dim textbox As TextBox = CType(sender, TextBox)

        ' Only edits to the cash box move the rest of the bill into the card or UPI box. For a
        ' bill of 500 in Card mode, cash 120 gives card 380, and cash 600 gives card "0". Writing
        ' that box runs this handler again with it as the sender, and that pass only recomputes
        ' the balance.
        If textbox.Name = "txtCash" Then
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
        ' Balance is the bill minus what has been paid, so 500 - (120 + 380) shows 0.00. In UPI
        ' mode the next line uses the UPI box instead of the card box.
        lblBalance.Text = (Val(lblAmount.Text) - (Val(txtCash.Text) + Val(txtCardAmount.Text))).ToString("0.00")
        If cboPaymentMethod.Text = "UPI" Then
            lblBalance.Text = (Val(lblAmount.Text) - (Val(txtCash.Text) + Val(txtUPIAmount.Text))).ToString("0.00")
        End If
    End Sub

    Private Sub txtUPIAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUPIAmount.KeyPress
        ' A key is accepted only if adding it to the end still gives a number, or if it is
        ' backspace (code 8). The check ignores where the caret is.
        If Not (IsNumeric(txtUPIAmount.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub cboPaymentMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaymentMethod.SelectedIndexChanged
        ' Card and UPI each enable their own box and clear the other one. When the list holds more
        ' than two items, the first one is removed.
        If cboPaymentMethod.Text = "UPI" Then
            txtUPIAmount.Enabled = True
            txtCardAmount.Enabled = False
            txtCardAmount.Text = ""
            cboBank.Enabled = True
            cboPaymentMethod.Enabled = True
            If cboPaymentMethod.Items.Count > 2 Then cboPaymentMethod.Items.RemoveAt(0)
        ElseIf cboPaymentMethod.Text = "Card" Then
            txtUPIAmount.Enabled = False
            txtCardAmount.Enabled = True
            txtUPIAmount.Text = ""
            cboBank.Enabled = True
            cboPaymentMethod.Enabled = True
            If cboPaymentMethod.Items.Count > 2 Then cboPaymentMethod.Items.RemoveAt(0)
        Else
            txtUPIAmount.Enabled = False
            txtCardAmount.Enabled = False
            txtCardAmount.Text = ""
            txtUPIAmount.Text = ""
            cboBank.Enabled = False
            ' Any other choice also disables this combo, so the dialog stays cash-only from then
            ' on.
            cboPaymentMethod.Enabled = False
        End If
    End Sub

    Private Sub txtCash_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCash.KeyPress
        If Not (IsNumeric(txtCash.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCash.KeyDown, _
     txtCardAmount.KeyDown, cboBank.KeyDown
        mdlMain.SetFocus(e)
    End Sub

    Private Sub txtCardAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCardAmount.KeyPress
        If Not (IsNumeric(txtCardAmount.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmCashDesk_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close, including Escape, so the bank choice is saved even when the dialog
        ' is cancelled.
        SaveWindow()
    End Sub
    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click _
         , btn1.Click _
         , btn2.Click _
         , btn3.Click _
         , btn4.Click _
         , btn5.Click _
         , btn6.Click _
         , btn7.Click _
         , btn8.Click _
         , btn9.Click
        Dim Sender1 As Button = DirectCast(sender, Button)

        With txtCash
            Try
                ' With "12" and a pending dot, pressing 5 gives "12.5", which is kept as typed.
                ' Without a dot, "125" goes through Val, which also drops leading zeros, so "0"
                ' then 7 gives "7".
                Dim s As String = .Text & btndot.Tag & Sender1.Text
                .Text = If(s.Contains(".") AndAlso IsNumeric(s), s, CType(Val(s), String))
            Catch ex As Exception
            End Try
        End With
        ' The pending dot is used for one digit only.
        btndot.Tag = ""
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtCash.Text = ""
        btndot.Tag = ""
    End Sub

    Private Sub btndot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndot.Click
        ' The dot only sets a flag, and it appears when the next digit is pressed.
        btndot.Tag = "."
    End Sub

    Public Sub SaveWindow()
        Try
            ' Errors are swallowed so that saving can never stop the form from closing.
            SetRegValue("CashDesk", "BANK", cboBank.Text)
        Catch
        End Try

    End Sub
    Public Sub GetWindow()
        Dim s As String = ""
        Try
            s = GetRegValue("CashDesk", "BANK")
            ' An empty saved value leaves the default bank. A saved name selects the matching bank
            ' if one is listed.
            If s <> "" Then
                cboBank.Text = s
            End If
        Catch
        End Try
    End Sub
End Class
