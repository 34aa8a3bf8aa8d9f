' Wires the controls of the point-of-sale form to shared form state and to helpers such as
' Calculation, Summation, KOTLoad, TableOccupancy and BillSave. A background worker fills the
' table, open-order, customer, waiter, price list, counter, delivery-service and printer lists,
' and every control update is marshalled to the UI thread. The isKOT flag picks which grid (grd or
' grdKOT) and which remembered cell (rIndex/cIndex or rKIndex/cKIndex) the quantity buttons, the
' cell keypad and Remove act on, so KOTColor must run each time that flag changes. Charge boxes
' recompute the total on every text change, and the touch keypad types into whichever box was last
' clicked, held in Ctrl.
Imports System.ComponentModel
Imports FlexCell
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Trader.mdlMain
Partial Public Class frmFullPOS
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' When isKOT is True this shows the KOT grid, KOT invoice box and KOT panel; otherwise it shows
  ''' the bill grid, the order checklist and the POS invoice box. It also sets VchType and the
  ''' caption to match and labels the button with the other mode. Callers flip isKOT first and then
  ''' call this.
  ''' </summary>
  Public Sub KOTColor()
    If isKOT = True Then
      btnKOT.BackColor = Color.FromArgb(241, 175, 140)
      btnKOT.FlatAppearance.BorderColor = Color.FromArgb(241, 175, 140)
      btnKOT.ForeColor = Color.Black
      grdKOT.Visible = True
      grd.Visible = False
      clbKOT.Visible = False
      txtInvNoK.Visible = True
      txtInvNo.Visible = False
      plKOT.Visible = True
      clbKOT.Visible = False
      VchType = "KOT"
      Me.Text = "KOT"
      btnKOT.FlatStyle = FlatStyle.Flat
      btnKOT.Text = "POS"
    Else
      btnKOT.BackColor = Color.FromArgb(108, 56, 42)
      btnKOT.FlatAppearance.BorderColor = Color.FromArgb(108, 56, 42)
      btnKOT.ForeColor = Color.White
      grdKOT.Visible = False
      grd.Visible = True
      clbKOT.Visible = True
      txtInvNo.Visible = True
      txtInvNoK.Visible = False
      plKOT.Visible = False
      clbKOT.Visible = True
      VchType = "POS"
      Me.Text = "POS"
      btnKOT.FlatStyle = FlatStyle.Flat
      btnKOT.Text = "KOT"
    End If
  End Sub

  Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  Private Sub btnChange_Click(sender As Object, e As EventArgs) Handles btnChange.Click
    ' Both a table and an order must be picked. The update moves the order to the chosen table by
    ' id and name, doubling single quotes so the name stays a valid SQL literal.
    If cboTable.SelectedItem Is Nothing OrElse cboKOT.SelectedItem Is Nothing Then Exit Sub
    If obj.ExecuteQuery("UPDATE [tblOrder] SET [TableId]=" & DirectCast(cboTable.SelectedItem, ValueDescriptionPair).Value & ",[Table]='" & cboTable.Text.Replace("'", "''") & "' WHERE [OrderId]=" & DirectCast(cboKOT.SelectedItem, ValueDescriptionPair).Value & "") <> 0 Then
      ' The message and the occupancy refresh only follow when ExecuteQuery returns a nonzero
      ' value.
      MsgBox("Table Changed")
      TableOccupancy()
    End If
  End Sub

  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    Try
      ' The text "<NONE>" means no order is chosen, so nothing is cancelled.
      If Me.cboKOT.Text = "<NONE>" Then Exit Sub
      ' A cancelled order no longer matches the open-order query in AccessControl, which needs
      ' [Cancelled]='False'.
      obj.ExecuteQuery("UPDATE [tblOrder] SET [Cancelled]='True' WHERE [OrderId]=" & DirectCast(cboKOT.SelectedItem, ValueDescriptionPair).Value)
      MsgBox("KOT Cancelled")
      KOTLoad()
      TableOccupancy()
      ' The index is read after KOTLoad and TableOccupancy have run, and the entry at that index
      ' is then removed. Any exception in these steps, such as reading Value when nothing is
      ' selected, is shown in a message box instead of being raised.
      Dim Index As Integer = cboKOT.SelectedIndex
      cboKOT.Text = "<NONE>"
      cboKOT.Items.RemoveAt(Index)
    Catch ex As Exception
      MsgBox(ex.Message, vbInformation)
    End Try
  End Sub

  Private Sub txtExtraCharge_TextChanged(sender As Object, e As EventArgs) Handles txtExtraCharge.TextChanged
    ' Total = net + extra + delivery + service + other expense − discount + round-off, rounded to
    ' GBillAmountRound places and formatted with FixBFormat. Val reads a blank box as 0. Example:
    ' net 100, extra 5, delivery 10, discount 3, others blank gives 112. The delivery and service
    ' handlers repeat this formula, so a change has to be made in all three.
    lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), GBillAmountRound).ToString(FixBFormat)
  End Sub

  Private Sub txtExtraCharge_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtExtraCharge.KeyPress
    ' A key is accepted only if the text with that character appended still reads as a number, or
    ' if it is Backspace (code 8). For example, "12" then "." gives "12." and is accepted, but a
    ' second "." is rejected. The check always appends at the end, wherever the caret is.
    If Not (IsNumeric(txtExtraCharge.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
      e.Handled = True
    End If
  End Sub

  Private Sub txtMobileNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMobileNo.KeyPress
  End Sub

  Private Sub txtDeliveryCharge_TextChanged(sender As Object, e As EventArgs) Handles txtDeliveryCharge.TextChanged
    lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), GBillAmountRound).ToString(FixBFormat)
  End Sub

  Private Sub txtDeliveryCharge_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDeliveryCharge.KeyPress
    If Not (IsNumeric(txtDeliveryCharge.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
      e.Handled = True
    End If
  End Sub

  Private Sub chkClosedBill_CheckedChanged(sender As Object, e As EventArgs) Handles chkClosedBill.CheckedChanged
    ' The pending-bill button is hidden while closed bills are chosen.
    If Me.chkClosedBill.Checked = True Then
      Me.btnPendingBill.Visible = False
    Else : btnPendingBill.Visible = True
    End If
  End Sub

  ''' <summary>
  ''' The three radios and cboMOP mirror each other in both directions. A radio writes only when it
  ''' becomes checked, so unchecking one leaves the combo as it is.
  ''' </summary>
  Private Sub rdoCash_CheckedChanged(sender As Object, e As EventArgs) Handles rdoCash.CheckedChanged
    If rdoCash.Checked = True Then
      cboMOP.Text = "Cash"
    End If
  End Sub

  Private Sub btnCustAdd_Click(sender As Object, e As EventArgs) Handles btnCustAdd.Click
    Dim ofrmParty As New frmParty
    ofrmParty.LoadWindow("Customer", False, 0, True, cboParty)
    ofrmParty.ShowDialog()
  End Sub

  Private Sub txtServiceCharge_TextChanged(sender As Object, e As EventArgs) Handles txtServiceCharge.TextChanged
    lblTotal.Text = Math.Round(Val(lblNetAmt.Text) + Val(txtExtraCharge.Text) + Val(txtDeliveryCharge.Text) + Val(txtServiceCharge.Text) + Val(txtOtherExpense.Text) - Val(txtDiscount.Text) + Val(txtRoundOff.Text), GBillAmountRound).ToString(FixBFormat)
  End Sub

  Private Sub txtMobileNo_KeyUp(sender As Object, e As KeyEventArgs) Handles txtMobileNo.KeyUp
    ' The lookup starts only after nine or more characters and runs again on every key release. If
    ' several ledgers share the number, the name from the last row is used.
    If txtMobileNo.Text.Trim = "" Then Exit Sub
    If txtMobileNo.Text.Length < 9 Then Exit Sub
    Dim dt As DataTable = obj.GetDataTable("SELECT [LedgerID],[LedgerName],[AliasName] FROM [tblLedger] WHERE [MobileNo]='" & txtMobileNo.Text.Replace("'", "''") & "'")
    For Each r As DataRow In dt.Rows
      cboParty.Text = r.Item("LedgerName").ToString
    Next
  End Sub

  Private Sub txtServiceChargePer_TextChanged(sender As Object, e As EventArgs) Handles txtServiceChargePer.TextChanged
    ' Service charge = net × percent / 100, rounded to two places. For example, net 250 at 10%
    ' gives 25.00. Setting txtServiceCharge.Text raises its TextChanged, which then recomputes the
    ' total.
    txtServiceCharge.Text = Math.Round(Val(lblNetAmt.Text) * Val(txtServiceChargePer.Text) / 100, 2).ToString("0.00")
  End Sub

  Private Sub btnKeyboard_Click(sender As Object, e As EventArgs) Handles btnKeyboard.Click
    Try
      Dim VTouchstart As String = "C:\Windows\System32\osk.exe"
      System.Diagnostics.Process.Start(VTouchstart)
    Catch xe As Exception
      MsgBox(xe.Message, vbInformation)
    End Try
  End Sub

  Private Sub btnC_Click(sender As Object, e As EventArgs) Handles btnC.Click
    Try
      ' C zeroes the cell picked by the last double click on grd, but only for the quantity column
      ' or an unlocked rate column. Row 0 and the last row are skipped; the last row is the blank
      ' row that new lines are written into. Errors are ignored.
      If cIndex = Qty Or (GLockSaleRate = False And cIndex = Rat) Then
        If rIndex > 0 And rIndex < grd.Rows - 1 Then
          grd.Cell(rIndex, cIndex).Text = "0"
          Call Calculation(rIndex)
        End If
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub ResetMenuItem_Click(sender As Object, e As EventArgs) Handles ResetMenuItem.Click
    ' Restores the default widths and writes each one under the FullPOS registry key named after
    ' its column.
    grd.Column(INa).Width = 200 : SetRegValue("FullPOS", "INa", CStr(grd.Column(INa).Width))
    grd.Column(Qty).Width = 70 : SetRegValue("FullPOS", "Qty", CStr(grd.Column(Qty).Width))
    grd.Column(Rat).Width = 80 : SetRegValue("FullPOS", "Rat", CStr(grd.Column(Rat).Width))
    grd.Column(TaxAmt).Width = 80 : SetRegValue("FullPOS", "TaxAmt", CStr(grd.Column(TaxAmt).Width))
    grd.Column(NetAmt).Width = 90 : SetRegValue("FullPOS", "NetAmt", CStr(grd.Column(NetAmt).Width))
    grd.Column(Des).Width = 200 : SetRegValue("FullPOS", "Des", CStr(grd.Column(Des).Width))
  End Sub

  Private Sub cboFDS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFDS.SelectedIndexChanged
    ' Table picking is enabled only for "DINE IN".
    If cboFDS.Text = "DINE IN" Then
      flpTable.Enabled = True
    Else : flpTable.Enabled = False
    End If
  End Sub

  Private Sub btnCalculator_Click(sender As Object, e As EventArgs) Handles btnCalculator.Click
    Try
      ' Launches the calculator from a fixed path; a failure is shown in a message box.
      Shell("C:\WINDOWS\system32\calc.exe", vbNormalFocus)
    Catch ex As Exception
      MsgBox(ex.Message, vbInformation)
    End Try
  End Sub

  Private Sub btnDrawer_Click(sender As Object, e As EventArgs) Handles btnDrawer.Click
    Dim Lp As New clsLinePrinter
    ' The control string is sent through clsLinePrinter.CashDrawer to the printer named in
    ' cboPrinter.
    Dim Cmd As String = Chr(27) & "@" & Chr(27) & "p" & Chr(0) & "." & "}"
    Lp.CashDrawer(cboPrinter.Text, Cmd)
  End Sub

  Private Sub btnPKPrintDesign_Click(sender As Object, e As EventArgs) Handles btnPKPrintDesign.Click
    ' Only the "KOT" scheme has a designer here. The designer opens as an MDI child and this form
    ' is minimized meanwhile.
    If cboPKPrintScheme.Text = "KOT" Then
      frmRollPrint.MdiParent = frmMain
      frmRollPrint.LoadWindow(Me, "KOT", cboKOTPrinter.Text)
      frmRollPrint.Show()
      frmRollPrint.Activate()
      Me.WindowState = FormWindowState.Minimized
    End If
  End Sub

  Private Sub rdoCredit_CheckedChanged(sender As Object, e As EventArgs) Handles rdoCredit.CheckedChanged
    If rdoCredit.Checked = True Then
      cboMOP.Text = "Credit"
    End If
  End Sub

  Private Sub rdoMixed_CheckedChanged(sender As Object, e As EventArgs) Handles rdoMixed.CheckedChanged
    If rdoMixed.Checked = True Then
      cboMOP.Text = "Mixed"
    End If
  End Sub

  Private Sub cboMOP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMOP.SelectedIndexChanged
    If cboMOP.Text = "Cash" Then rdoCash.Checked = True
    If cboMOP.Text = "Credit" Then rdoCredit.Checked = True
    If cboMOP.Text = "Mixed" Then rdoMixed.Checked = True
  End Sub

  Private Sub btnHold_Click(sender As Object, e As EventArgs) Handles btnHold.Click
    ' Toggles Hold, and the button caption shows the action the next click will take.
    If Hold Then Hold = False Else Hold = True
    If Hold Then
      btnHold.Text = "UNHOLD"
    Else : btnHold.Text = "HOLD"
    End If
  End Sub

  Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
    ' While Hold is on, New opens a separate POS form and leaves this bill untouched. Otherwise
    ' this form is cleared for a new entry with edit mode off.
    If Hold Then
      Dim ofrmFullPOS As New frmFullPOS
      ofrmFullPOS.LoadWindow("POS", False, 0, False)
      ofrmFullPOS.Show()
      ofrmFullPOS.Activate()
    Else
      EditMode = False
      NewEntry()
    End If
  End Sub

  Private Sub btnSave1_Click(sender As Object, e As EventArgs) Handles btnSave1.Click
    ' No save starts while Savings is True.
    If Savings = True Then Exit Sub
    BillSave()
  End Sub

  Private Sub frmFullPOS_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    ' On each activation the focus goes back to the batch-code box in barcode mode, or else to the
    ' item-code box unless GSetFocustoQty is set.
    If BarCode = True Then
      txtBatchCode.Focus()
    Else
      If Not GSetFocustoQty Then txtItemCode.Focus()
    End If
  End Sub

  Private Sub txtItemCode_KeyUp(sender As Object, e As KeyEventArgs) Handles txtItemCode.KeyUp
    ' With live code search on, every letter or digit key release reloads the item by the current
    ' text.
    If chkCodeSearch.Checked = True Then
      If Char.IsLetterOrDigit(ChrW(e.KeyCode)) Then
        ItemCodeLoad(txtItemCode.Text)
      End If
    End If
  End Sub

  Private Sub cboPriceList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPriceList.SelectedIndexChanged
    ' Re-prices every data row (1 to Rows-2) and recalculates each one. For "<NONE>" the rate is
    ' the item master's SRate, looked up by the text in column 3. For any other list,
    ' PriceListLoad is given the numeric value of that column.
    If GPriceList Then
      If cboPriceList.Text = "<NONE>" Then
        For Row As Integer = 1 To grd.Rows - 2
          Dim dt As DataTable = obj.GetDataTable("SELECT [SRate] FROM [tblItemMaster] WHERE [ItemID]='" & grd.Cell(Row, 3).Text.Replace("'", "''") & "'")
          For Each r As DataRow In dt.Rows
            grd.Cell(Row, Rat).Text = r.Item("SRate").ToString
          Next
          Calculation(Row)
        Next
      Else
        For Row As Integer = 1 To grd.Rows - 2
          ' Val turns a blank or non-numeric column-3 value into 0.
          Dim Code As Integer = Val(grd.Cell(Row, 3).Text)
          PriceListLoad(Row, Code)
          Calculation(Row)
        Next
      End If
    End If
  End Sub

  Private Sub btnBillList_Click(sender As Object, e As EventArgs) Handles btnBillList.Click
    ' Bind runs and then flp is toggled. Toggling also leaves KOT mode, so KOTColor puts the bill
    ' grid back.
    Bind()
    If BillList Then BillList = False Else BillList = True
    flp.Visible = BillList
    If isKOT Then
      isKOT = False
      KOTColor()
    End If
  End Sub

  Private Sub btnKOTPreview_Click(sender As Object, e As EventArgs) Handles btnKOTPreview.Click
    ' Only "KOTWindowsPrint" has a preview. DoEvents lets pending window messages run before the
    ' print form is disposed.
    If cboKOTPrintScheme.Text = "KOTWindowsPrint" Then
      Dim ofrmKOTPrint As New frmKOTWSPrint()
      ofrmKOTPrint.LoadWindow(Me)
      ofrmKOTPrint.PrintPreview()
      Application.DoEvents()
      ofrmKOTPrint.Dispose()
    End If
  End Sub

  Private Sub bw_DoWork(sender As Object, e As DoWorkEventArgs) Handles bw.DoWork
    ' AccessControl invokes itself onto the UI thread, so all of its queries and list filling run
    ' there while the worker waits. After that, each installed printer is added to both printer
    ' combos.
    AccessControl()
    Me.Invoke(New MethodInvoker(Sub()
                                  For Each strPrinter As String In PrinterSettings.InstalledPrinters
                                    cboPrinter.Items.Add(strPrinter)
                                    cboKOTPrinter.Items.Add(strPrinter)
                                  Next
                                End Sub))
  End Sub

  Private Sub AccessControl()
    ' When this is called from the worker thread, it re-enters through Invoke so the combos are
    ' only touched on the UI thread.
    If Me.InvokeRequired Then
      Me.Invoke(New MethodInvoker(AddressOf AccessControl))
    Else
      Dim dt As DataTable
      ' Each item is a ValueDescriptionPair that holds the id as Value and the name as text, and
      ' later handlers DirectCast it to read the id. TableId 1 is left out, and so are EmpID 1 and
      ' 2, CounterID 1 and FdsId 1 below.
      dt = SQL.GetDataTable("SELECT [TableID],[Table] FROM [tblTable] WHERE [Active]='True' AND [TableId]<>1")
      For Each r As DataRow In dt.Rows
        cboTable.Items.Add(New ValueDescriptionPair(r("TableID"), r("Table").ToString))
      Next
      ' Open orders are those neither processed nor cancelled, listed with the lowest OrderId
      ' first.
      dt = SQL.GetDataTable("SELECT [OrderId],[OrderNo] FROM [tblOrder] WHERE [Processed]='False' AND [Cancelled]='False' ORDER BY [OrderId]")
      For Each r As DataRow In dt.Rows
        cboKOT.Items.Add(New ValueDescriptionPair(r("OrderId"), r("OrderNo").ToString))
      Next
      FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER'", False)
      ''SalesMan
      dt = SQL.GetDataTable("SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='WAITER' AND [Active]='True' AND [EmpID]<>1 AND [EmpID]<>2")
      For Each r As DataRow In dt.Rows
        cboSalesMan.Items.Add(New ValueDescriptionPair(r("EmpID"), r("EmpCode").ToString))
      Next
      ''Price List
      If GPriceList Then
        dt = SQL.GetDataTable("SELECT [PriceListID],[PriceList] FROM [tblPriceList] WHERE [Active]='True'")
        For Each r As DataRow In dt.Rows
          cboPriceList.Items.Add(New ValueDescriptionPair(r("PriceListID"), r("PriceList").ToString))
        Next
      End If
      ''Counter
      If GCounter Then
        dt = SQL.GetDataTable("SELECT [CounterID],[Counter] FROM [tblCounter] WHERE [Active]='True' AND [CounterID]<>1")
        For Each r As DataRow In dt.Rows
          cboCounter.Items.Add(New ValueDescriptionPair(r("CounterID"), r("Counter").ToString))
        Next
        ' Restores the last counter saved in the registry; an empty value leaves the combo unset.
        Dim Counter As String = GetRegValue("FullPOS", "Counter")
        If Counter <> "" Then cboCounter.Text = Counter
      End If
      ''FDS
      If GFoodDeliveryService Then
        dt = SQL.GetDataTable("SELECT [FdsId],[FDS] FROM [tblFDS] WHERE [FdsId]<>1 ORDER BY [FdsId]")
        For Each r As DataRow In dt.Rows
          cboFDS.Items.Add(New ValueDescriptionPair(r("FdsId"), r("FDS").ToString))
        Next
      End If
    End If
  End Sub

  Private Sub bw_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
    Try
      ' e.Error is Nothing after a clean run. Otherwise its message is shown.
      If e.Error IsNot Nothing Then MsgBox(e.Error.Message, vbInformation)
    Catch ex As Exception
    End Try
  End Sub

  Private Sub txtServiceCharge_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtServiceCharge.KeyPress
    ' Same rule as the extra-charge box: the appended text must stay numeric, or the key must be
    ' Backspace.
    If Not (IsNumeric(txtServiceCharge.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
      e.Handled = True
    End If
  End Sub

  Private Sub grdKOT_MouseDown(Sender As Object, e As MouseEventArgs) Handles grdKOT.MouseDown
  End Sub

  Private Sub btnKOT_Click(sender As Object, e As EventArgs) Handles btnKOT.Click
    ' Flips the mode, switches the visible grid, and then re-totals so the totals follow the grid
    ' on show.
    isKOT = Not isKOT
    KOTColor()
    Summation()
  End Sub

  Private Sub btnKOTPrintDesign_Click(sender As Object, e As EventArgs) Handles btnKOTPrintDesign.Click
    ' The chosen scheme is saved first, even for schemes that have no designer here.
    SetSettings("KOT_KOT_CURRENT PRINTSCHEME", cboKOTPrintScheme.Text)
    If cboKOTPrintScheme.Text = "Order Print" Then
      frmOrderPrint.MdiParent = frmMain
      frmOrderPrint.LoadWindow(Me)
      frmOrderPrint.Show()
      frmOrderPrint.Activate()
      Me.WindowState = FormWindowState.Minimized
    End If
  End Sub

  Private Sub btnPendingBill_Click(sender As Object, e As EventArgs) Handles btnPendingBill.Click
    Dim ofrmCloseBill As New frmCloseBill
    ofrmCloseBill.ShowDialog()
  End Sub

  ''' <summary>
  ''' +1 / -1 on the quantity of the selected line of the grid on show; it stays at least 1.
  ''' </summary>
  Private Sub btnPLUS_Click(sender As Object, e As EventArgs) Handles btnPLUS.Click, btnMinus.Click
    ' One handler serves both buttons, told apart by sender. Minus stops at 1, so 3 becomes 2 and
    ' 1 stays 1.
    Dim g As FlexCell.Grid = grd, c As Integer = Qty
    If isKOT Then g = grdKOT : c = KQty
    Dim r As Integer = g.ActiveCell.Row
    ' Only data rows are changed; row 0 and the blank last row are ignored.
    If r < 1 Or r > g.Rows - 2 Then Exit Sub
    If sender Is btnPLUS Then
      g.Cell(r, c).Text = Val(g.Cell(r, c).Text) + 1
    ElseIf Val(g.Cell(r, c).Text) > 1 Then
      g.Cell(r, c).Text = Val(g.Cell(r, c).Text) - 1
    End If
    ' Calculation gets the row number of whichever grid is on show.
    Calculation(r)
  End Sub

  Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
    Dim g As FlexCell.Grid = grd
    If isKOT Then g = grdKOT
    Dim r As Integer = g.ActiveCell.Row
    If r < 1 Or r > g.Rows - 2 Then Exit Sub
    ' Summation runs after the delete so the totals drop the removed line.
    g.Row(r).Delete()
    Summation()
  End Sub

  ''' <summary>
  ''' The plCal keypad types into the last box touched (Ctrl); touching a box enables the pad.
  ''' </summary>
  Private Sub txt_MouseClick(sender As Object, e As MouseEventArgs) Handles txtDeliveryCharge.MouseClick, txtDisPer.MouseClick, txtDiscount.MouseClick, txtExtraCharge.MouseClick, txtItemCode.MouseClick, txtRoundOff.MouseClick
    ' btn0_Click and btnClear_Click read Ctrl.
    Ctrl = CType(sender, Control)
    plCal.Enabled = True
  End Sub

  Private Sub btn0_Click(sender As Object, e As EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btndot.Click
    ' Appends the caption, so 1, 2 and "." give "12.". The box's own TextChanged then runs, which
    ' refreshes totals for the charge boxes.
    Ctrl.Text &= CType(sender, Button).Text
  End Sub

  Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
    Ctrl.Text = ""
  End Sub

  ''' <summary>
  ''' A double click picks the line (for a modifier, C and the cell keypad) and shows the cell
  ''' keypad on the cells that may be typed: quantity, or rate when it is not locked.
  ''' </summary>
  Private Sub grd_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles grd.MouseDoubleClick
    rIndex = grd.ActiveCell.Row
    cIndex = grd.ActiveCell.Col
    ' The picked cell is kept in rIndex and cIndex for C and for the cell keypad.
    plCellNumKb.Visible = (cIndex = Qty Or (GLockSaleRate = False And cIndex = Rat))
  End Sub

  Private Sub grdKOT_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles grdKOT.MouseDoubleClick
    rKIndex = grdKOT.ActiveCell.Row
    cKIndex = grdKOT.ActiveCell.Col
    ' A KOT rate can be typed only when GEditKOTRate is set.
    plCellNumKb.Visible = (cKIndex = KQty Or (GEditKOTRate And cKIndex = KRat))
  End Sub

  ''' <summary>
  ''' As in frmCloseBill, a dot waits in bDot.Tag for the next digit and Val drops leading zeros.
  ''' </summary>
  Private Sub b0_Click(sender As Object, e As EventArgs) Handles b0.Click, b1.Click, b2.Click, b3.Click, b4.Click, b5.Click, b6.Click, b7.Click, b8.Click, b9.Click, bClear.Click
    Dim g As FlexCell.Grid = grd, r As Integer = rIndex, c As Integer = cIndex
    If isKOT Then g = grdKOT : r = rKIndex : c = cKIndex
    If r < 1 Or r > g.Rows - 2 Then Exit Sub
    ' Example: on "12", pressing the dot and then 5 gives Val("12.5") = 12.5; on "0", pressing 7
    ' gives Val("07") = 7. On "12.5", a dot and then 3 builds "12.5.3", which Val reads as 12.5.
    If sender Is bClear Then g.Cell(r, c).Text = "" Else g.Cell(r, c).Text = Val(g.Cell(r, c).Text & bDot.Tag & CType(sender, Button).Text)
    ' The pending dot is cleared after every key, including Clear, so it applies to at most one
    ' digit.
    bDot.Tag = ""
    Calculation(r)
  End Sub

  Private Sub bDot_Click(sender As Object, e As EventArgs) Handles bDot.Click
    bDot.Tag = "."
  End Sub

  Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
    plCellNumKb.Visible = False
  End Sub

  Private Sub cboTable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTable.SelectedIndexChanged
    KOTLoad()
  End Sub

  Private Sub cboPrinter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPrinter.SelectedIndexChanged
    ' The chosen printer is saved to the registry each time it changes.
    SetRegValue("FullPOS", "Printer", cboPrinter.Text)
  End Sub

  Private Sub cboParty_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboParty.SelectedIndexChanged
    If cboParty.SelectedItem Is Nothing Then Exit Sub
    ' Fills address, mobile and TRN, and keeps the TRN in PartyGSTIN as well. Setting
    ' txtMobileNo.Text does not raise its KeyUp, so the mobile lookup is not started again.
    Dim dt As DataTable = obj.GetDataTable("SELECT [Address],[MobileNo],[TRN] FROM [tblLedger] WHERE [LedgerID]=" & CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
    For Each r As DataRow In dt.Rows
      txtAddress.Text = r.Item("Address").ToString
      txtMobileNo.Text = r.Item("MobileNo").ToString
      txtPartyGSTIN.Text = r.Item("TRN").ToString
      PartyGSTIN = r.Item("TRN").ToString
    Next
  End Sub

  ''' <summary>
  ''' Checking a KOT adds its lines to the bill, tagged with the OrderId in column KOT (BillSave then
  ''' marks that order processed); unchecking removes them. ItemCheck fires before the state changes,
  ''' hence e.NewValue.
  ''' </summary>
  Private Sub clbKOT_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clbKOT.ItemCheck
    ' The order id comes from the pair's Value through Val.
    Dim OrderId As Integer = Val(DirectCast(clbKOT.Items(e.Index), ValueDescriptionPair).Value)
    If e.NewValue = CheckState.Checked Then
      ' Order lines come in SlNo order, joined to the item master. Each line fills the blank last
      ' row, and Rows + 1 then adds a fresh blank row. TPer stays 0 unless TaxType is "GST", in
      ' which case it takes the item's VAT.
      Dim dt As DataTable = obj.GetDataTable("SELECT [tblOrderDetails].[ItemId],[tblOrderDetails].[Qty],[tblOrderDetails].[Rate],[tblOrderDetails].[Description],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblItemMaster].[MRP],[tblItemMaster].[SIncl],[tblItemMaster].[PRate],[tblItemMaster].[CRate],[tblItemMaster].[VAT] FROM [tblOrderDetails],[tblItemMaster] WHERE [tblOrderDetails].[ItemId]=[tblItemMaster].[ItemID] AND [tblOrderDetails].[OrderId]=" & OrderId & " ORDER BY [tblOrderDetails].[SlNo]")
      For Each r As DataRow In dt.Rows
        Dim i As Integer = grd.Rows - 1
        grd.Cell(i, KOT).Text = OrderId
        grd.Cell(i, IId).Text = r.Item("ItemId").ToString
        grd.Cell(i, ICo).Text = r.Item("ItemCode").ToString
        grd.Cell(i, INa).Text = r.Item("ItemName").ToString
        grd.Cell(i, MRP).Text = r.Item("MRP").ToString
        grd.Cell(i, Qty).Text = r.Item("Qty").ToString
        grd.Cell(i, prt).Text = r.Item("PRate").ToString
        grd.Cell(i, Rat).Text = r.Item("Rate").ToString
        grd.Cell(i, CRat).Text = r.Item("CRate").ToString
        grd.Cell(i, taxInc).Text = r.Item("SIncl").ToString
        grd.Cell(i, TPer).Text = 0
        If TaxType = "GST" Then grd.Cell(i, TPer).Text = r.Item("VAT").ToString
        grd.Cell(i, Des).Text = r.Item("Description").ToString
        grd.Rows = grd.Rows + 1
        Calculation(i)
      Next
    Else
      ' The For bound is fixed when the loop starts, so rCount tracks the shrinking row count, and
      ' J is moved back to look again at the row that shifted up. Example: data rows 1 to 4, with
      ' rows 2 and 3 from this order. J=2 is deleted (rCount 3), J=2 is checked again and deleted
      ' (rCount 2), then J=3 is greater than 2 and the loop exits.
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
    ' Totals are refreshed after lines are added or removed.
    Summation()
  End Sub

  Private Sub txtItemCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtItemCode.KeyPress
    ' With advanced search on, a letter or digit opens the item search with that character and is
    ' not typed into the box. Enter loads the code as typed.
    If AdvancedSearch And Char.IsLetterOrDigit(e.KeyChar) Then
      frmItemSearch.MdiParent = MdiParent
      frmItemSearch.Search(e.KeyChar, Me, "POS")
      frmItemSearch.Show()
      frmItemSearch.Activate()
      e.Handled = True
    End If
    If e.KeyChar = Chr(13) Then ItemCodeLoad(txtItemCode.Text)
  End Sub

  ''' <summary>
  ''' A space opens the batch search; Enter (a scanner's end of code) loads the batch's item.
  ''' </summary>
  Private Sub txtBatchCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBatchCode.KeyPress
    ' The space is passed to the search and kept out of the box.
    If e.KeyChar = " " Then
      frmBatchSearch.MdiParent = MdiParent
      frmBatchSearch.Search(e.KeyChar, Me, "FullPOS")
      frmBatchSearch.Show()
      frmBatchSearch.Activate()
      e.Handled = True
    End If
    If e.KeyChar = Chr(13) Then BatchSearchLoad(txtBatchCode.Text)
  End Sub

  Private Sub txtBatchCode_TextChanged(sender As Object, e As EventArgs) Handles txtBatchCode.TextChanged
    ' With live code search on, each text change runs the batch lookup.
    If chkCodeSearch.Checked Then BatchSearchLoad(txtBatchCode.Text)
  End Sub
End Class
