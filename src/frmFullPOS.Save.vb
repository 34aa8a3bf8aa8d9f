' Saves the bill on the form either as a kitchen order, when isKOT is set, or as a POS sale. In
' EditMode it rewrites the record whose id is RefId; otherwise it inserts a new one. Each branch
' checks permission, the header fields and every grid item row, then appends its SQL statements to
' the form's strKSql or strSql string and sends them in one obj.SQLBulkQuery call. After a
' successful call it logs the action, prints as configured and resets the form through EditMode,
' NewEntry, KOTLoad and, for sales, Bind. The Savings flag is True while the method runs and is
' cleared on every exit path, and an early exit leaves the form's data in place for another try.
Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' BillSave takes no arguments and reads everything from the form's controls and fields. isKOT
    ''' decides which branch runs, and EditMode decides whether a record is inserted or replaced,
    ''' with RefId as the id of the record being replaced.
    ''' </summary>
    Public Sub BillSave()
        ' Savings stays True while this method runs. Every Exit Sub below sets it back to False
        ' first, and the last line clears it on normal completion.
        Savings = True
        Dim tym As String = "" 'For Converting Date and Time together(Touch Pad)
        tym = DateTime.Now.ToString("hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) 'converting 24 Hrs time to 12 Hrs time along with PM or AM
        Dim vchdt As String = "" 'Variable to Store Conversted Date and Time
        ' Only the date part of dtpDate is used, and the time of day comes from the clock in tym.
        ' A bill dated back to an earlier day therefore still carries the current time.
        vchdt = dtpDate.Value.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture) 'Giving Format to Date
        ' Both parts are written and read back in InvariantCulture, so the machine's month names
        ' and AM/PM markers do not matter.
        Dim DT As DateTime = DateTime.ParseExact(vchdt + " " + tym, "dd-MMM-yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) 'converting Date & time 

        ' isKOT chooses the kitchen order branch, which writes tblOrder and tblOrderDetails from
        ' grdKOT. The other branch writes tblSales, its details, stock history and order flags
        ' from grd.
        If isKOT Then
            ' Permission level 2 is asked for when editing an existing KOT and level 1 when
            ' creating one. A refusal ends the save with nothing written.
            If EditMode Then
                If CheckPermission("KOT", 2, True) = False Then
                    Savings = False : Exit Sub
                End If
            Else
                If CheckPermission("KOT", 1, True) = False Then
                    Savings = False : Exit Sub
                End If
            End If
            ' An empty invoice box stops the save even for a new KOT, although a new number is
            ' fetched later and written into txtInvNoK.
            If txtInvNoK.Text = "" Then
                MsgBox("Please enter a valid Invoice No", MsgBoxStyle.Information)
                Savings = False
                Exit Sub
            End If
            ' The table is required here only when isTable is set. The later test on cboTable
            ' applies to every KOT.
            If isTable Then
                If cboTable.Text = "<NONE>" Then
                    MsgBox("You should select a Table", MsgBoxStyle.Information)
                    Savings = False
                    Exit Sub
                End If
            End If
            ' grdKOT rows 1 to Rows - 2 are treated as item rows, so Rows must be at least 3 for
            ' one item. With Rows = 5 the loops below cover rows 1, 2 and 3.
            If grdKOT.Rows < 3 Then
                MsgBox("Please Enter Items to Save", MsgBoxStyle.Information)
                Savings = False
                Exit Sub
            End If
            'Check the rows contain any null values
            Dim bQty As Boolean
            Dim bCode As Boolean
            Dim bRat As Boolean
            Dim I As Integer

            ' Val turns blank or non-numeric text into 0, so an empty quantity (column 4) or item
            ' id (column 1) sets its flag. One bad row is enough, and the quantity message is
            ' shown before the item message.
            For I = 1 To grdKOT.Rows - 2
                If Val(grdKOT.Cell(I, 4).Text) = 0 Then bQty = True
                If Val(grdKOT.Cell(I, 1).Text) = 0 Then bCode = True
            Next
            If bQty Then
                MsgBox("Qty should be greater than zero")
                Savings = False
                Exit Sub
            End If
            If bCode Then
                MsgBox("Select Items Propertly")
                Savings = False
                Exit Sub
            End If
            ' Rates in column 5 are checked in a second pass, which is reached only after quantity
            ' and item id have passed. At most one message therefore appears per attempt.
            For I = 1 To grdKOT.Rows - 2
                If Val(grdKOT.Cell(I, 5).Text) = 0 Then bRat = True
            Next
            If bRat Then
                MsgBox("Rate should be greater than zero")
                Savings = False
                Exit Sub
            End If
            ' Unlike the isTable test above, this one applies to every KOT, so a KOT with <NONE>
            ' as its table is never saved.
            If cboTable.Text = "<NONE>" Then
                MsgBox("Choose a Table for KOT")
                Savings = False
                Exit Sub
            End If
            'Insert into tblOrder

            Try

                Dim LID As Integer
                Dim Ledger As String
                ' A blank party is saved as ledger id 100 under the name <GENERAL CUSTOMER>.
                If cboParty.Text = "" Then
                    LID = 100
                    Ledger = "<GENERAL CUSTOMER>"
                Else
                    ' The typed name is checked against tblLedger, but the id that gets written
                    ' comes from the item selected in cboParty. A name not found in tblLedger ends
                    ' the save and asks for a new customer.
                    If obj.isExist("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" + cboParty.Text.Replace("'", "''") + "'") Then
                        LID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                        Ledger = cboParty.Text
                    Else

                        MsgBox("Customer does not exist;Create new customer Press F3")
                        Savings = False
                        Exit Sub
                    End If
                End If
                ' For credit orders the payment labels are cleared on screen and the balance is
                ' set to 0.00. None of these labels goes into the KOT statements below, which use
                ' only lblQty, lblAmount and lblTotal.
                If cboMOP.Text = "Credit" Then
                    lblCash.Text = ""
                    lblCardAmount.Text = ""
                    lblBalance.Text = "0.00"
                End If

                ' The cursor is set back to default on every later exit, including a failed bulk
                ' call, the Catch below and normal completion.
                Cursor = Cursors.WaitCursor

                ' bln keeps the result of SQLBulkQuery. vchId is the order id that the header and
                ' all detail rows share.
                Dim bln As Boolean = True
                Dim vchId As Integer
                Dim strQ As String
                'updation
                If EditMode Then
                    ' On edit, the header update is only appended to strKSql, so it runs in the
                    ' single bulk call with the detail rows and fails or stands with them.
                    vchId = RefId
                    ' DT is joined in with &, so its text follows the machine's current culture,
                    ' not the invariant format used to build it. The table and waiter ids come
                    ' from the selected combo items, and the totals come from the screen labels.
                    strQ = "UPDATE [tblOrder] SET [OrderDate] ='" & DT & "'," & _
                                                  "[LedgerId] =" & LID & "," & _
                                                  "[Party] ='" & Ledger.Replace("'", "''") & "'," & _
                                                  "[TableId]=" & CType(cboTable.SelectedItem, ValueDescriptionPair).Value & "," & _
                                                  "[Table]='" & cboTable.Text.Replace("'", "''") & "'," & _
                                                  "[Qty]=" & Val(lblQty.Text) & "," & _
                                                  "[Amount] =" & Val(lblAmount.Text) & "," & _
                                                  "[Total] =" & Val(lblTotal.Text) & "," & _
                                                  "[Waiter] ='" & cboSalesMan.Text.Replace("'", "''") & "'," & _
                                                  "[WaiterId] =" & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & "," & _
                                                  "[Narration] ='" & txtNarration.Text.Replace("'", "''") & "'," & _
                                                  "[Address]='" & txtAddress.Text.Replace("'", "''") & "'," & _
                                                  "[MobileNo]='" & txtMobileNo.Text.Replace("'", "''") & "'," & _
                                                  "[FDS]='" & cboFDS.Text.Replace("'", "''") & "' " & _
                                                  "WHERE [OrderId]=" & vchId
                    ' The statement is appended, so anything already held in strKSql is sent along
                    ' with it in the bulk call.
                    strKSql += strQ & vbCrLf
                Else
                    ' The GetMaxID result is used directly as the new OrderId. GetVchID gives the
                    ' next KOT number for the AN column, and that number is also shown in
                    ' txtInvNoK and written as OrderNo, replacing whatever was typed.
                    vchId = obj.GetMaxID("OrderId", "tblOrder") 'Getting Order Ids
                    Dim vch As Integer = obj.GetVchID("AN", "tblOrder", "KOT")
                    txtInvNoK.Text = vch.ToString


                    ' A new order starts with Priority 0 and with Ready, Processed, Cancelled and
                    ' Tab all set to 'False'. The Date column records the clock time of saving,
                    ' while OrderDate carries DT.
                    strQ = "INSERT INTO [tblOrder] ([OrderId]," & _
                                                       "[OrderNo]," & _
                                                       "[AN]," & _
                                                       "[OrderDate]," & _
                                                       "[VchType]," & _
                                                       "[LedgerId]," & _
                                                     "[Party]," & _
                                                    "[TableId]," & _
                                                    "[Table]," & _
                                                    "[Qty]," & _
                                                    "[Amount]," & _
                                                    "[Total]," & _
                                                    "[WaiterId]," & _
                                                     "[Waiter]," & _
                                                     "[Narration]," & _
                                                     "[Address]," & _
                                                     "[MobileNo]," & _
                                                     "[UserId]," & _
                                                     "[Date]," & _
                                                     "[Priority],[Ready],[Processed],[Cancelled]," & _
                                                     "[FDS]," & _
                                                     "[Tab]) " & _
                                              "VALUES (" & vchId & "," & _
                                                              "'" & txtInvNoK.Text.Replace("'", "''") & "'," & _
                                                               vch & "," & _
                                                                "'" & DT & "'," & _
                                                                "'KOT'," & _
                                                                 LID & "," & _
                                                                 "'" & Ledger.Replace("'", "''") & "'" & "," & _
                                                                CType(cboTable.SelectedItem, ValueDescriptionPair).Value & "," & _
                                                                 "'" & cboTable.Text.Replace("'", "''") & "'," & _
                                                                    Val(lblQty.Text) & "," & _
                                                                     Val(lblAmount.Text) & "," & _
                                                                     Val(lblTotal.Text) & "," & _
                                                                     CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & "," & _
                                                                     "'" & cboSalesMan.Text.Replace("'", "''") & "'," & _
                                                                     "'" & txtNarration.Text.Replace("'", "''") & "'," & _
                                                                     "'" & txtAddress.Text.Replace("'", "''") & "'," & _
                                                                     "'" & txtMobileNo.Text.Replace("'", "''") & "'," & _
                                                                      UserID & "," & _
                                                                        "'" & Date.Now & "'," & _
                                                                           "0,'False','False','False'," & _
                                                                           "'" & cboFDS.Text.Replace("'", "''") & "'," & _
                                                                            "'False')"
                    strKSql += strQ & vbCrLf
                End If

                If EditMode Then
                    ' On edit, the old detail lines are deleted in the same bulk call. Every grid
                    ' row is then inserted again, numbered from 1.
                    strQ = "DELETE FROM [tblOrderDetails] WHERE [OrderId]=" & vchId
                    strKSql += strQ & vbCrLf
                End If
                ' Each grid row becomes one detail row, with SlNo taken from the row number
                ' instead of column 0. Columns 1 to 6 give item id, code, name, quantity, rate and
                ' amount, and column 8 gives the description; columns 7 and 9 are not stored.
                For I = 1 To grdKOT.Rows - 2
                    'Saving Order Details
                    strQ = "INSERT INTO [tblOrderDetails]" & _
                                "([OrderId]," & _
                                "[SlNo]," & _
                                "[ItemId]," & _
                                "[ItemCode]," & _
                                "[ItemName]," & _
                                "[Qty]," & _
                                "[Rate]," & _
                                "[Amount]," & _
                                "[Description])" & _
                                "VALUES(" & _
                                vchId & "," & _
                                I & "," & _
                                Val(grdKOT.Cell(I, 1).Text) & "," & _
                                "'" & grdKOT.Cell(I, 2).Text.Replace("'", "''") & "'," & _
                                "'" & grdKOT.Cell(I, 3).Text.Replace("'", "''") & "'," & _
                                Val(grdKOT.Cell(I, 4).Text) & "," & _
                                Val(grdKOT.Cell(I, 5).Text) & "," & _
                                Val(grdKOT.Cell(I, 6).Text) & "," & _
                                "'" & grdKOT.Cell(I, 8).Text.Replace("'", "''") & "')"

                    strKSql += strQ & vbCrLf
                Next
                ' The header insert or update and all detail rows are sent in this one call.
                bln = obj.SQLBulkQuery(strKSql)
                ' On failure strKSql is emptied so the next attempt does not resend these
                ' statements. No message is shown here, and the form keeps its data.
                If bln = False Then
                    strKSql = ""
                    Cursor = Cursors.Default
                    Savings = False
                    Exit Sub
                End If
                'Inserting values
                If EditMode Then
                    ' The log entry is written only after a successful bulk call. It records the
                    ' invoice number, the date as dtpDate shows it and the total.
                    obj.Log("EDIT", "KOT VchNo : " & txtInvNoK.Text & ",Date :" & dtpDate.Text & " Amount : " & lblTotal.Text)
                Else
                    obj.Log("CREATE", "KOT VchNo : " & txtInvNoK.Text & ",Date :" & dtpDate.Text & " Amount : " & lblTotal.Text)
                End If
                ' Printing and the sound run in their own Try with an empty Catch, so an error
                ' there reports nothing. The order stays saved and the reset below still runs.
                Try
                    ' With GCategoryKOTPrint the items are split by printer. For each printer in
                    ' tblPrinterCategory, dtKOT is refilled with the grid rows whose category is
                    ' mapped to that printer, and frmOrderPrint prints them there.
                    If GCategoryKOTPrint Then
                        ' One frmOrderPrint is created and loaded once, then reused for every
                        ' printer.
                        Dim frmOr As New frmOrderPrint
                        frmOr.LoadWindow(Me)
                        Dim dtP As DataTable = obj.GetDataTable("SELECT DISTINCT [Printer] FROM [tblPrinterCategory]")

                        For Each dr As DataRow In dtP.Rows
                            ' dtKOT is cleared for each printer so one printer's items are not
                            ' carried into the next printout.
                            dtKOT.Rows.Clear()
                            Dim dtC As DataTable = obj.GetDataTable("SELECT DISTINCT [CategoryID] FROM [tblPrinterCategory] WHERE [Printer]='" & dr("Printer").ToString.Replace("'", "''") & "'")
                            For Each dr1 As DataRow In dtC.Rows
                                For I = 1 To grdKOT.Rows - 2
                                    ' Column 9 is compared as text with CategoryID. Since a row
                                    ' has one category, it is added at most once per printer, and
                                    ' a category mapped to two printers puts its items on both
                                    ' printouts.
                                    If grdKOT.Cell(I, 9).Text = dr1("CategoryID").ToString Then
                                        Dim dr3 As DataRow = dtKOT.NewRow
                                        dr3("SlNo") = grdKOT.Cell(I, 0).Text
                                        dr3("ItemId") = grdKOT.Cell(I, 1).Text
                                        dr3("ItemCode") = grdKOT.Cell(I, 2).Text
                                        dr3("ItemName") = grdKOT.Cell(I, 3).Text
                                        dr3("Qty") = grdKOT.Cell(I, 4).Text
                                        dr3("Rate") = grdKOT.Cell(I, 5).Text
                                        dr3("Amount") = grdKOT.Cell(I, 6).Text
                                        dr3("Description") = grdKOT.Cell(I, 8).Text
                                        dtKOT.Rows.Add(dr3)
                                    End If
                                Next
                            Next
                            ' Printers with no matching items are skipped. The form's Printer
                            ' field is set before CategoryPrint is called with it.
                            If dtKOT.Rows.Count > 0 Then

                                Printer = dr("Printer").ToString
                                frmOr.CategoryPrint(Printer)
                            End If
                        Next
                    Else
                        ' Without category printing, KOTPrint runs once for each copy given in
                        ' cboKOTCopy. Val of a blank or non-numeric value gives 0 copies.
                        If chkKOTAutoPrint.Checked Then
                            Dim Cnt As Integer = Val(cboKOTCopy.Text)
                            For I = 1 To Cnt
                                KOTPrint()
                            Next
                        End If
                    End If
                    ' The sound plays in the background, so the save does not wait for it to
                    ' finish.
                    If GKeypadSound Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\Save.wav", AudioPlayMode.Background)
                Catch ex As Exception
                End Try

                ' KOTLoad runs before NewEntry, and txtInvNoK is read for the new cboKOT entry
                ' before NewEntry runs.
                KOTLoad()
                ' The saved order is added to cboKOT as a pair of its id and the number shown in
                ' txtInvNoK.
                cboKOT.Items.Add(New ValueDescriptionPair(vchId, txtInvNoK.Text))

                ' EditMode is cleared before NewEntry, so the next save is treated as a new order.
                EditMode = False
                NewEntry()
                Cursor = Cursors.Default
            Catch ex As Exception
                ' Any exception inside this Try lands here, including reading .Value when a combo
                ' has no selected item. strKSql is emptied and the message is shown; if the
                ' exception came after the bulk call, the order is already saved.
                strKSql = ""
                Cursor = Cursors.Default
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
            ' Savings is cleared here for the KOT branch and again at the end of the method; both
            ' leave it False.
            Savings = False
        Else
            'SALES 
            Dim Prints As Boolean = True
            'checking edit mode or not
            If EditMode Then
                ' This follows the same permission pattern as the KOT branch under the POS key:
                ' level 2 for edits and level 1 for new bills.
                If CheckPermission("POS", 2, True) = False Then
                    Savings = False : Exit Sub
                End If
            Else
                If CheckPermission("POS", 1, True) = False Then
                    Savings = False : Exit Sub
                End If
            End If
            ' As in the KOT branch, a new bill's number is fetched later and overwrites txtInvNo,
            ' but the box must not be empty for the save to get that far.
            If txtInvNo.Text = "" Then
                MsgBox("Please enter a valid Invoice No", MsgBoxStyle.Information)
                Savings = False
                Exit Sub
            End If


            If isTable Then
                If cboTable.Text = "<NONE>" Then
                    MsgBox("You should select a Table", MsgBoxStyle.Information)
                    Savings = False
                    Exit Sub
                End If
            End If
            ' Credit sales need a party. A typed party that is not found in tblLedger is also
            ' refused for credit further down.
            If (cboMOP.Text = "Credit") And (cboParty.Text = "") Then

                MsgBox("You must select a Party for Credit Sales", MsgBoxStyle.Information)
                Savings = False
                Exit Sub
            End If
            ' grd item rows run from 1 to Rows - 2, so fewer than 3 rows means there are no items
            ' to save.
            If grd.Rows < 3 Then
                MsgBox("Please Enter Items to Save", MsgBoxStyle.Information)
                Savings = False
                Exit Sub
            End If
            Dim bCode As Boolean
            Dim bQty As Boolean
            Dim bRat As Boolean
            Dim I As Integer
            ' One pass sets all three flags. Column 2, the batch code, is required only when
            ' BarCode is on; column 7 is the quantity and column 3 the item id, each tested with
            ' Val so that blanks count as 0.
            For I = 1 To grd.Rows - 2
                If BarCode Then
                    If grd.Cell(I, 2).Text = "" Then bCode = True
                End If
                If Val(grd.Cell(I, 7).Text) = 0 Then bQty = True
                If Val(grd.Cell(I, 3).Text) = 0 Then bRat = True
            Next
            ' Messages are checked in the order batch code, quantity, item, and only the first
            ' failing check is reported.
            If bCode Then
                MsgBox("You should enter Batch Code")
                Savings = False
                Exit Sub
            End If
            If bQty Then
                MsgBox("Qty should be greater than zero")
                Savings = False
                Exit Sub
            End If
            ' bRat comes from the item id column, so this message means that some row has no item
            ' selected.
            If bRat Then
                MsgBox("Select Items Propertly")
                Savings = False
                Exit Sub
            End If
            'Insert into tblSales
            Try

                ' A price list of <NONE> is saved as id 0; otherwise the id and name come from
                ' cboPriceList's selected item. Only new bills write these two columns.
                Dim PLID As Integer = 0
                Dim PL As String = "<NONE>"
                If Not cboPriceList.Text = "<NONE>" Then
                    PLID = CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value
                    PL = cboPriceList.Text
                End If
                Dim LID As Integer
                Dim Ledger As String
                ' A blank party saves as ledger 100 named <GENERAL CUSTOMER>.
                If cboParty.Text = "" Then
                    LID = 100
                    Ledger = "<GENERAL CUSTOMER>"
                Else
                    If obj.isExist("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" + cboParty.Text.Replace("'", "''") + "'") Then
                        LID = CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                        Ledger = cboParty.Text
                    Else
                        ' A name not found in tblLedger stops only credit sales. For other payment
                        ' modes the bill is saved under ledger 100 but keeps the typed name as
                        ' Party.
                        If cboMOP.Text = "Credit" Then
                            MsgBox("Customer does not exist;Create new customer Press F3")
                            Savings = False
                            Exit Sub
                        Else
                            LID = 100
                            Ledger = cboParty.Text
                        End If
                    End If
                End If
                ' The pole display is sent a line of exactly 40 characters. It holds the Grand
                ' Total label cut to its first taxInc characters, five spaces and the total, with
                ' padding cut at 40; DoEvents lets pending window messages run before saving
                ' continues.
                If GPoleDisplay Then
                    Dim poleStr As String = "Grand Total                         "
                    poleStr = poleStr.Substring(0, taxInc)
                    poleStr = poleStr & "     " & lblTotal.Text & "                         "
                    poleStr = poleStr.Substring(0, 40)
                    mdlMain.PoleDisplay(poleStr)
                    System.Windows.Forms.Application.DoEvents()
                End If
                ' Payment details are settled only for closed bills. For an open bill the payment
                ' labels are saved as they stand.
                If chkClosedBill.Checked Then

                    ' Mixed payment always opens the cash desk dialog, whether or not GCashDesk is
                    ' set, and passes in the current cash, card, balance, UPI and pay method
                    ' values.
                    If cboMOP.Text = "Mixed" Then
                        Dim frmCshRD As New frmCashDesk 'Handling Cash Desk
                        frmCshRD.LoadWindow(Val(lblTotal.Text), EditMode, "Card", Me, Val(lblCash.Text), Val(lblCardAmount.Text), Val(lblBalance.Text), Val(lblUPIAmount.Text), lblPayMethod.Text, True)
                        frmCshRD.ShowDialog()

                    End If
                    ' Cash bills open the cash desk only when GCashDesk is on, and start with zero
                    ' card and UPI amounts.
                    If GCashDesk And cboMOP.Text = "Cash" Then
                        Dim frmCshRD As New frmCashDesk 'Handling Cash Desk
                        frmCshRD.LoadWindow(Val(lblTotal.Text), EditMode, "Cash", Me, Val(lblCash.Text), 0, Val(lblBalance.Text), 0, "Cash", True)
                        frmCshRD.ShowDialog()

                    End If
                    ' In VB And binds tighter than Or, so this reads (GCashDesk And Cash) Or
                    ' Mixed. That matches exactly the two cases that opened the dialog above, and
                    ' the save stops unless isCashDesk is True afterwards.
                    If GCashDesk And cboMOP.Text = "Cash" Or cboMOP.Text = "Mixed" Then
                        If isCashDesk = False Then Savings = False : Exit Sub
                    End If

                    ' Without a cash desk, a cash bill is taken as paid in full: cash equals the
                    ' total and card, UPI and balance are zero. For example, a total of 250.00
                    ' gives cash 250.00 and balance 0.
                    If GCashDesk = False And cboMOP.Text = "Cash" Then
                        lblCash.Text = lblTotal.Text
                        lblCardAmount.Text = "0"
                        lblUPIAmount.Text = "0"
                        lblBalance.Text = "0"
                    End If
                End If

                ' From here on, every early exit resets the cursor before leaving.
                Cursor = Cursors.WaitCursor

                Dim bln As Boolean = True
                Dim vchId As Integer
                Dim vNumber As Integer
                Dim strQ As String
                'updation
                If EditMode Then
                    ' An edit keeps the bill's own id RefId and rewrites the row in place. The
                    ' UPDATE leaves InvNo, AN, VchType, TaxMode, price list, token, receipt,
                    ' Processed, UserId and Date unchanged.
                    vchId = RefId

                    ' Cancelled is written back as 'False' on every edit. DT is joined in with &,
                    ' so its text follows the current culture.
                    strQ = "UPDATE [tblSales] SET [InvDate] ='" & DT & "'," & _
                                                 "[MOP] ='" & cboMOP.Text.Replace("'", "''") & "'," & _
                                                 "[TaxType] ='" & TaxType & "'," & _
                                                  "[LedgerId] =" & LID & "," & _
                                              "[Party] ='" & Ledger.Replace("'", "''") & "'," & _
                                              "[Qty]=" & Val(lblQty.Text) & "," & _
                                              "[Free]=" & Val(lblFree.Text) & "," & _
                                              "[DiscountPer]=" & Val(txtDisPer.Text) & "," & _
                                               "[Discount] =" & Val(txtDiscount.Text) & "," & _
                                                "[TaxAmt] =" & Val(lblTaxAmt.Text) & "," & _
                                                "[GrossAmt] =" & Val(lblGrossAmt.Text) & "," & _
                                                "[NetAmt] =" & Val(lblNetAmt.Text) & "," & _
                                                "[BillAmt] =" & Val(lblTotal.Text) & "," & _
                                                "[Cancelled] ='False' ," & _
                                                "[OtherExpense] =" & Val(txtOtherExpense.Text) & "," & _
                                                "[SalesMan] ='" & cboSalesMan.Text.Replace("'", "''") & "'," & _
                                                "[SalesManId] =" & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & "," & _
                                                "[CostCenterId]=" & CType(cboCostCenter.SelectedItem, ValueDescriptionPair).Value & "," & _
                                                "[CostCenter]='" & cboCostCenter.Text.Replace("'", "''") & "'" & _
                                                "," & _
                                                "[CounterId]=" & CType(cboCounter.SelectedItem, ValueDescriptionPair).Value & "," & _
                                                "[Counter]='" & cboCounter.Text.Replace("'", "''") & "'," & _
                                                "[TaxableAmt] =" & Val(lblTaxableAmt.Text) & " ," & _
                                                "[NonTaxableAmt] = " & Val(lblNonTaxAmt.Text) & "," & _
                                                "[ItemDiscount] =" & Val(lblItemDiscount.Text) & "," & _
                                                "[Narration] ='" & txtNarration.Text.Replace("'", "''") & "'" & _
                                                "," & _
                                                "[Cash] =" & Val(lblCash.Text) & "," & _
                                                "[CardAmount] =" & Val(lblCardAmount.Text) & "," & _
                                                "[Balance] = " & Val(lblBalance.Text) & "," & _
                                                "[BankLedgerId]=" & Val(lblBankLedger.Tag) & "," & _
                                                "[BankLedger]='" & lblBankLedger.Text.Replace("'", "''") & "'," & _
                                                "[UPIAmount]=" & Val(lblUPIAmount.Text) & "," & _
                                                "[PayMethod]='" & lblPayMethod.Text.Replace("'", "''") & "'" & _
                                                "," & _
                                                "[RoundOff] =" & Val(txtRoundOff.Text) & "," & _
                                                "[Amount] =" & Val(lblAmount.Text) & "," & _
                                                 "[ExtraCharge]=" & Val(txtExtraCharge.Text) & "," & _
                                                 "[DeliveryCharge]=" & Val(txtDeliveryCharge.Text) & "," & _
                                                 "[NOP]=" & Val(txtNOP.Text) & "," & _
                                                 "[TableList]='" & txtTableList.Text.Replace("'", "''") & "'," & _
                                                 "[OrderList]='" & txtOrderList.Text.Replace("'", "''") & "'," & _
                                                 "[Address]='" & txtAddress.Text.Replace("'", "''") & "'," & _
                                                 "[MobileNo]='" & txtMobileNo.Text.Replace("'", "''") & "'," & _
                                                  "[PartyGSTIN]='" & txtPartyGSTIN.Text.Replace("'", "''") & "'," & _
                                                  "[TakeAway]='" & TakeAway & "'," & _
                                                  "[FDS]='" & cboFDS.Text.Replace("'", "''") & "' " & _
                                              "WHERE [InvId]=" & vchId

                    strSql += strQ & vbCrLf
                Else
                    ' A zero from GetMaxID ends the save before anything is sent.
                    vchId = obj.GetMaxID("InvId", "tblSales") 'Getting Invoice Ids
                    If vchId = 0 Then
                        Savings = False
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                    ' GetVchID gives the next POS number, and a result of 1 asks the user for a
                    ' starting number instead. If the entry cannot be turned into an Integer, for
                    ' example the empty text of a cancelled box, the exception is swallowed and
                    ' vNumber stays 1.
                    vNumber = obj.GetVchID("AN", "tblSales", "POS")
                    If vNumber = 1 Then
                        Try
                            vNumber = InputBox("Enter Starting Invoice No", "Invoice", "1")
                        Catch ex As Exception
                        End Try
                    End If
                    txtInvNo.Text = vNumber.ToString
                    ' Entering 0 at the prompt ends the save with nothing written.
                    If vNumber = 0 Then
                        Savings = False
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                    ' A token number is fetched for every new bill. With GResetInvNo the shown
                    ' invoice number becomes the token number, while the AN column still gets
                    ' vNumber.
                    lblTokenNo.Text = obj.GetTokenNo("TokenNo", "tblSales")
                    If GResetInvNo Then txtInvNo.Text = lblTokenNo.Text
                    ' Without registration, a new POS bill is refused once tblSales already holds
                    ' 100 or more POS rows. With 99 rows the check passes and the bill is saved;
                    ' with 100 it stops.
                    If IsRegistered Then
                    Else
                        If obj.GetCount("SELECT COUNT(*) FROM [tblSales] WHERE [VchType]='POS'") > 99 Then
                            Cursor = Cursors.Default
                            MessageBox.Show("Product expired")
                            Savings = False
                            Exit Sub
                        End If
                    End If

                    ' With GRegExpiry, new bills are refused from the day after GRegExpiryDate,
                    ' and only dates are compared. Edits skip both this check and the count check.
                    If GRegExpiry Then
                        If Now.Date > GRegExpiryDate.Date Then
                            Cursor = Cursors.Default
                            MessageBox.Show("The registration expiration date has been attained.")
                            Savings = False
                            Exit Sub
                        End If
                    End If

                    ' A new bill starts with RefId 0, RefVch 'None', TaxMode '<NA>' and zero
                    ' receipt fields. Processed holds chkClosedBill.Checked as 'True' or 'False',
                    ' TokenDate is today's date and Date is the clock time of saving.
                    strQ = "INSERT INTO [tblSales] ([InvId]," &
                                                        "[InvNo]," & _
                                                       "[AN]," & _
                                                       "[InvDate]," & _
                                                       "[VchType]," & _
                                                       "[MOP]," & _
                                                       "[TaxType]," & _
                                                       "[TaxMode]," & _
                                                       "[LedgerId]," & _
                                                        "[Party]," & _
                                                        "[RefId]," & _
                                                        "[RefVch]," & _
                                                        "[PriceListID]," & _
                                                        "[PriceList]," & _
                                                         "[Qty]," & _
                                                         "[Free]," & _
                                                         "[DiscountPer]," & _
                                                           "[Discount]," & _
                                                           "[TaxAmt]," & _
                                                           "[GrossAmt]," & _
                                                            "[ItemDiscount]," & _
                                                           "[NetAmt]," & _
                                                           "[BillAmt]," & _
                                                            "[RoundOff]," & _
                                                             "[Amount]," & _
                                                             "[Cancelled]," & _
                                                         "[OtherExpense]," & _
                                                         "[SalesMan]," & _
                                                         "[SalesManId]," & _
                                                         "[CounterId]," & _
                                                         "[Counter]," & _
                                                         "[CostCenterId]," & _
                                                         "[CostCenter]," & _
                                                         "[TaxableAmt]," & _
                                                         "[NonTaxableAmt]," & _
                                                         "[ReceiptId]," & _
                                                         "[ReceiptAmt]," & _
                                                         "[Narration]," & _
                                                         "[Cash],[CardAmount],[Balance],[BankLedgerId],[BankLedger],[UPIAmount],[PayMethod]," & _
                                                         "[ExtraCharge],[DeliveryCharge],[NOP]," & _
                                                         "[TableList]," & _
                                                         "[OrderList]," & _
                                                         "[Address]," & _
                                                         "[MobileNo]," & _
                                                         "[PartyGSTIN]," & _
                                                         "[TokenNo]," & _
                                                         "[TokenDate]," & _
                                                         "[TakeAway]," & _
                                                         "[UserId]," & _
                                                         "[Date]," & _
                                                         "[Processed],[FDS]) " & _
                                              "VALUES (" & vchId & "," &
                                                            "'" & txtInvNo.Text.Replace("'", "''") & "'," &
                                                            vNumber & "," & _
                                                                "'" & DT & "'," & _
                                                                "'POS'," & _
                                                                 "'" & cboMOP.Text.Replace("'", "''") & "'" & "," & _
                                                                     "'" & TaxType & "'," & _
                                                                      "'<NA>'," & _
                                                                 LID & "," & _
                                                                 "'" & Ledger.Replace("'", "''") & "'" & "," & _
                                                                     "0,'None'," & _
                                                                      PLID & "," & _
                                                                      "'" & PL.Replace("'", "''") & "'," & _
                                                                        Val(lblQty.Text) & "," & _
                                                                        Val(lblFree.Text) & "," & _
                                                                        Val(txtDisPer.Text) & "," & _
                                                                          Val(txtDiscount.Text) & "," & _
                                                                            Val(lblTaxAmt.Text) & "," & _
                                                                            Val(lblGrossAmt.Text) & "," & _
                                                                             Val(lblItemDiscount.Text) & "," & _
                                                                            Val(lblNetAmt.Text) & "," & _
                                                                              Val(lblTotal.Text) & "," & _
                                                                            Val(txtRoundOff.Text) & "," & _
                                                                              Val(lblAmount.Text) & "," & _
                                                                             "'False'," & _
                                                                         Val(txtOtherExpense.Text) & "," & _
                                                                         "'" & cboSalesMan.Text.Replace("'", "''") & "'," & _
                                                                          CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & "," & _
                                                                           CType(cboCounter.SelectedItem, ValueDescriptionPair).Value & "," & _
                                                                        "'" & cboCounter.Text.Replace("'", "''") & "'," & _
                                                                         CType(cboCostCenter.SelectedItem, ValueDescriptionPair).Value & "," & _
                                                                        "'" & cboCostCenter.Text.Replace("'", "''") & "'," & _
                                                                        Val(lblTaxableAmt.Text) & "," & _
                                                                        Val(lblNonTaxAmt.Text) & "," & _
                                                                        0 & "," & _
                                                                        0 & "," & _
                                                                        "'" & txtNarration.Text.Replace("'", "''") & "'" & "," & _
                                                                        Val(lblCash.Text) & "," & _
                                                                        Val(lblCardAmount.Text) & "," & _
                                                                        Val(lblBalance.Text) & "," & _
                                                                        Val(lblBankLedger.Tag) & "," & _
                                                                        "'" & lblBankLedger.Text.Replace("'", "''") & "'," & _
                                                                        Val(lblUPIAmount.Text) & "," & _
                                                                         "'" & lblPayMethod.Text.Replace("'", "''") & "'," & _
                                                                            Val(txtExtraCharge.Text) & "," & _
                                                                            Val(txtDeliveryCharge.Text) & "," & _
                                                                        Val(txtNOP.Text) & "," & _
                                                                        "'" & txtTableList.Text.Replace("'", "''") & "'," & _
                                                                        "'" & txtOrderList.Text.Replace("'", "''") & "'," & _
                                                                             "'" & txtAddress.Text.Replace("'", "''") & "'," & _
                                                                             "'" & txtMobileNo.Text.Replace("'", "''") & "'," & _
                                                                             "'" & txtPartyGSTIN.Text.Replace("'", "''") & "'," & _
                                                                        Val(lblTokenNo.Text) & "," & _
                                                                        "'" & Now.Date & "'," & _
                                                                         "'" & TakeAway & "'," & _
                                                                    UserID & "," & _
                                                                        "'" & Date.Now & "'," & _
                                                                       "'" & chkClosedBill.Checked & "','" & cboFDS.Text.Replace("'", "''") & "')"

                    ' The header goes first in strSql, ahead of the deletes and the detail, stock
                    ' and order statements.
                    strSql += strQ & vbCrLf
                End If

                ' On edit, the deletes are appended before the new inserts, so the old lines,
                ' stock rows and accounts are removed and rewritten in the same bulk call.
                ' Accounts are deleted under the same test as they are written below, so an edit
                ' always replaces them.
                If EditMode Then
                    strQ = "DELETE FROM [tblSalesDetails] WHERE [InvId]=" & vchId
                    strSql += strQ & vbCrLf
                    ' Stock rows are matched by RefId, which equals vchId during an edit, so they
                    ' are the same rows the loop below inserts again.
                    strQ = "DELETE FROM [tblStockHistory] WHERE [VchType]='POS' AND [RefId]=" & RefId
                    strSql += strQ & vbCrLf
                    If chkClosedBill.Checked Or EditMode Then
                        strQ = "DELETE FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & RefId
                        strSql += strQ & vbCrLf
                    End If
                End If
                ' Each row writes its row number as SlNo, and BCT, Rat, CRat, taxInc and the
                ' similar names are used as column indexes. Item code, name and description go in
                ' as N'' Unicode literals, ExpDate is empty and blnExp is 'False'.
                For I = 1 To grd.Rows - 2
                    'Saving Sales Details
                    strQ = "INSERT INTO [tblSalesDetails]  ([InvId],[SlNo],[BatchId],[BatchType],[BatchCode],[ItemId],[ItemCode],[ItemName],[Qty],[Free],[Rate],[PRate],[CRate],[MRP],[GrossAmt],[ItemDiscountPer],[ItemDiscount],[ExpDate],[TaxPer],[TaxAmount],[NetAmt],[Amount],[TaxableAmt],[NonTaxable],[blnTaxInc],[blnExp],[Description]) " &
                            "VALUES(" &
                            vchId & "," &
                                I & "," &
                        Val(grd.Cell(I, 1).Text) & "," &
                        "'" & grd.Cell(I, BCT).Text.Replace("'", "''") & "'," &
                        "'" & grd.Cell(I, 2).Text.Replace("'", "''") & "'," &
                        Val(grd.Cell(I, 3).Text) & "," &
                        "N'" & grd.Cell(I, 4).Text.Replace("'", "''") & "'," &
                        "N'" & grd.Cell(I, 5).Text.Replace("'", "''") & "'," &
                        Val(grd.Cell(I, 7).Text) & "," &
                        Val(grd.Cell(I, 8).Text) & "," &
                        Val(grd.Cell(I, Rat).Text) & "," &
                        Val(grd.Cell(I, 9).Text) & "," &
                        Val(grd.Cell(I, CRat).Text) & "," &
                        Val(grd.Cell(I, 6).Text) & "," &
                        Val(grd.Cell(I, groAmt).Text) & "," &
                        Val(grd.Cell(I, DisPer).Text) & "," &
                        Val(grd.Cell(I, DisAmt).Text) & "," &
                        "''," &
                        Val(grd.Cell(I, TPer).Text) & "," &
                        Val(grd.Cell(I, TaxAmt).Text) & "," &
                        Val(grd.Cell(I, NetAmt).Text) & "," &
                        Val(grd.Cell(I, Amt).Text) & "," &
                        Val(grd.Cell(I, 16).Text) & "," &
                        Val(grd.Cell(I, Ntxbl).Text) & "," &
                        "'" & grd.Cell(I, taxInc).Text.Replace("'", "''") & "'," &
                        "'False'," &
                        "N'" & grd.Cell(I, Des).Text.Replace("'", "''") & "')"
                    strSql += strQ & vbCrLf
                    ' With GUpdateItemRate, every row also sets its item's MRP and SRate in
                    ' tblItemMaster. If an item appears on two rows, the later row's statement
                    ' comes later in strSql, so its values remain.
                    If GUpdateItemRate Then
                        'update MRP and sales Rate in Item Master
                        strQ = "UPDATE [tblItemMaster] SET [MRP] =" & Val(grd.Cell(I, 6).Text) & "," & _
                                               "[SRate] =" & Val(grd.Cell(I, Rat).Text) & " " & _
                                           "WHERE  [ItemID] = " & Val(grd.Cell(I, 3).Text)
                        strSql += strQ & vbCrLf
                    End If
                Next

                Dim stockId As Integer
                ' Only the first stock id is fetched, and the loop numbers the rows from it. For
                ' example, 500 with three item rows gives ids 500, 501 and 502.
                stockId = obj.GetMaxID("[StockHisID]", "[tblStockHistory]")
                If stockId = 0 Then
                    Savings = False
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                ' Each item row becomes one tblStockHistory row with QtyOut from column 7 and
                ' FreeQtyOut from column 8. It is dated with dtpDate's date only and tied to the
                ' bill through RefId = vchId.
                For I = 1 To grd.Rows - 2
                    'StockHistory
                    strQ = "INSERT INTO [tblStockHistory]" & _
                               "([StockHisId]," & _
                               "[VchType]," & _
                               "[VchDate]," & _
                               "[RefId]," & _
                               "[ItemID]," & _
                               "[BatchId]," & _
                               "[BatchType]," & _
                               "[BatchCode]," & _
                               "[ExpDate]," & _
                               "[QtyOut]," & _
                               "[FreeQtyOut]," & _
                               "[PRate]," & _
                               "[SRate]," & _
                               "[CRate]," & _
                               "[MRP]," & _
                               "[CostCenterId])" & _
                        "VALUES (" & _
                               stockId & "," & _
                               "'POS'" & "," & _
                               "'" & Me.dtpDate.Value.Date & "'," & _
                               vchId & "," & _
                               Val(grd.Cell(I, 3).Text) & "," & _
                               Val(grd.Cell(I, 1).Text) & "," & _
                               "'" & grd.Cell(I, BCT).Text.Replace("'", "''") & "'," & _
                               "'" & grd.Cell(I, 2).Text.Replace("'", "''") & "'," & _
                               "''," & _
                               Val(grd.Cell(I, 7).Text) & "," & _
                               Val(grd.Cell(I, 8).Text) & "," & _
                               Val(grd.Cell(I, 9).Text) & "," & _
                               Val(grd.Cell(I, Rat).Text) & "," & _
                               Val(grd.Cell(I, CRat).Text) & "," & _
                               Val(grd.Cell(I, 6).Text) & "," & _
                                CType(cboCostCenter.SelectedItem, ValueDescriptionPair).Value & ")"
                    strSql += strQ & vbCrLf
                    stockId = stockId + 1
                Next
                ' Accounts are written for closed bills and for every edit, so a new open bill
                ' gets none. Only the first AccountID is fetched here and passed with the bill id
                ' to VoucherInsert.
                If chkClosedBill.Checked Or EditMode Then
                    Dim vchAccount As Integer
                    'Account
                    vchAccount = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                    If vchAccount = 0 Then
                        Cursor = Cursors.Default
                        Savings = False
                        Exit Sub
                    End If
                    VoucherInsert(vchId, vchAccount)
                End If

                ' Each item row marks the order in its KOT column as processed. A row without an
                ' order gives Val 0, so its statement targets OrderId 0.
                For I = 1 To grd.Rows - 2
                    'Updating tblOrder
                    strQ = "UPDATE [tblOrder] Set [Processed]='True' WHERE [OrderId]=" & Val(grd.Cell(I, KOT).Text)
                    strSql += strQ & vbCrLf
                Next
                ' Summarize is called only when GSummarizeInvoice is set, after all statements are
                ' built and before they are sent.
                If GSummarizeInvoice Then Summarize() 'To Summarize the bill
                ' The header, deletes, details, item rates, stock rows and order flags all go in
                ' this single call.
                bln = obj.SQLBulkQuery(strSql)
                ' On failure strSql is emptied so the next attempt starts fresh, and the form
                ' keeps its data for another try.
                If bln = False Then
                    strSql = ""
                    Cursor = Cursors.Default
                    Savings = False
                    Exit Sub
                End If
                'Inserting values
                If EditMode Then
                    obj.Log("EDIT", "POS VchNo : " & txtInvNo.Text & ",Date :" & dtpDate.Text & " Amount : " & lblTotal.Text)
                Else
                    obj.Log("CREATE", "POS VchNo : " & txtInvNo.Text & ",Date :" & dtpDate.Text & " Amount : " & lblTotal.Text)
                End If
                Try

                    ' Printing happens only when auto print is ticked or GPrintMessage is on. With
                    ' GPrintMessage the user is asked first, and answering No skips the bill
                    ' copies but not the KOT copy.
                    If chkAutoPrint.Checked Or GPrintMessage Then

                        If GPrintMessage Then
                            If MsgBox("do you want to print this Bill", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                                Prints = True
                            Else
                                Prints = False
                            End If
                        End If

                        If Prints Then
                            ' Print(False) runs once for each copy given in cboCopy. A blank or
                            ' non-numeric value gives no copies.
                            Dim Cnt As Integer = Val(cboCopy.Text)
                            For I = 1 To Cnt
                                Print(False)
                            Next
                        End If

                        ' The KOT copy of the bill is printed whenever this block runs, whatever
                        ' the answer to the print prompt.
                        If chkBillCopytoKOT.Checked Then
                            PKPrint()
                        End If
                    End If
                    If GKeypadSound Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\Save.wav", AudioPlayMode.Background)
                Catch ex As Exception
                End Try

                ' The form is reset only after a successful save: EditMode is turned off, a new
                ' entry is started, and the KOT list and the bound data are reloaded.
                EditMode = False
                NewEntry()
                KOTLoad()
                Bind()
                Cursor = Cursors.Default
            Catch ex As Exception
                ' Exceptions inside this Try, including reading .Value when a combo has no
                ' selected item, empty strSql and show the message. An exception raised after the
                ' bulk call leaves the bill already saved.
                strSql = ""
                Cursor = Cursors.Default
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
        End If
        ' This line is reached after normal completion and after a caught exception in either
        ' branch.
        Savings = False
    End Sub


End Class
