' Runs the stock journal form's entry events, its layout and its ledger postings. Text typed or
' scanned into the grid's code column goes through grd_CellChange, which may split a prefixed code
' into an item code and a quantity, and then BachLoad, which fills the active row, calls
' Calculation and keeps a blank row at the bottom. The shared flag flgLoad stops text that
' BachLoad writes back from being looked up again. VoucherInsert writes Dr/Cr pairs into
' tblAccounts for purchase and sales returns, reading its amounts from the footer labels. btnNext
' and btnPrev walk the rows of dt, load each voucher and set EditMode.
Imports Trader.mdlMain
Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the key by appending it to the end of the current text, whatever the caret position.
    ''' For example "1" then "5" gives "15" and is accepted, while "15" then "a" is rejected.
    ''' Backspace (code 8) is always let through.
    ''' </summary>
    Private Sub txtDiscountPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscountPer.KeyPress
        If Not (IsNumeric(txtDiscountPer.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Discount amount is net amount times percent over 100, rounded to two places. For example a
    ''' net of 250 and "10" give "25.00". Val of an empty box is 0, so clearing the percent sets
    ''' "0.00".
    ''' </summary>
    Private Sub txtDiscountPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountPer.TextChanged
        txtDiscount.Text = Math.Round(Val(lblNetAmt.Text) * Val(txtDiscountPer.Text) / 100, 2).ToString("0.00")
    End Sub

    ''' <summary>
    ''' The key event is passed to SetFocus, the same handler that txtVchNo uses.
    ''' </summary>
    Private Sub txtNarration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNarration.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Layout runs only when the form is not minimized.
    ''' </summary>
    Private Sub frmStockJournal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then

            ' On screens wider than 1024 the form is the screen width less 130. Otherwise it is
            ' the screen width less MRP, which here is used as a pixel amount.
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Size = New System.Drawing.Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
            Else
                Me.Size = New System.Drawing.Size(My.Computer.Screen.Bounds.Width - MRP, Me.Height)
            End If

            grd.Size = New System.Drawing.Size(Me.Width - Amt, grd.Size.Height)

            cboParty.Width = Me.Width - cboParty.Location.X - MRP

            tabFooter.Size = New System.Drawing.Size(Me.Width - DisAmt, tabFooter.Height)

            txtNarration.Width = Me.Width - txtNarration.Location.X - MRP

            ' Right-aligns the footer boxes with a 30-pixel margin. txtDiscountPer sits just left
            ' of txtDiscount with a 3-pixel gap.
            txtOtherExpense.Left = Me.Width - txtOtherExpense.Width - 30
            txtRoundOff.Left = Me.Width - txtRoundOff.Width - 30
            txtDiscount.Left = Me.Width - txtDiscount.Width - 30
            txtDiscountPer.Left = Me.Width - txtDiscount.Width - txtDiscountPer.Width - 30 - 3

            ' All three labels are offset by txtOtherExpense's width, so they line up in one
            ' column left of the boxes.
            lblOtherExpense.Left = Me.Width - lblOtherExpense.Width - txtOtherExpense.Width - 30
            lblDiscount.Left = Me.Width - lblDiscount.Width - txtOtherExpense.Width - 30
            lblRoundOff.Left = Me.Width - lblRoundOff.Width - txtOtherExpense.Width - 30

            lblNarration.Left = CInt(Me.Width / 2 - lblNarration.Width / 2)
            lblTotal.Left = CInt(Me.Width / 2 - lblTotal.Width / 2)
            lblTotal1.Left = CInt(Me.Width / 2 - lblTotal1.Width / 2)

            ' Centres the form on frmMain, then shifts it left by 60 on wide screens or 10
            ' otherwise, and up by 45.
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Left = CInt(frmMain.Size.Width / 2 - Me.Size.Width / 2 - 60)
            Else
                Me.Left = CInt(frmMain.Size.Width / 2 - Me.Size.Width / 2 - 10)
            End If
            Me.Top = CInt(frmMain.Size.Height / 2 - Me.Size.Height / 2 - 45)

        End If
    End Sub

    ''' <summary>
    ''' Posts the voucher with this ID as Dr/Cr pairs. Each Dr row (AmountD) is mirrored by a Cr row
    ''' (AmountC) with DrLID and CrLID swapped. The main amount is total less tax less other
    ''' expense: 1180 - 180 - 0 gives 1000. Result turns True when any ExecuteQuery returns 0. The
    ''' Catch shows the message and returns True.
    ''' </summary>
    Public Function VoucherInsert(ByVal ID As Integer) As Boolean
        Dim Result As Boolean
        Dim Particulars As String = ""
        Dim Naration As String = ""
        Dim strName As String = ""
        Dim DLID As Integer
        Dim CLID As Integer
        Dim CRSET As Short = 0
        Dim SQL As String

        Try
            ' CRSET goes into the Set column of Cr rows only. Dr rows always store 1.
            If cboMOP.Text = "Cash" Then
                CRSET = 0
            Else
                CRSET = 1
            End If

            ' Particulars and Naration are filled only for these two voucher types. Any other type
            ' posts them empty, with DLID left at 0.
            If VchType = "PurchaseReturn" Then
                Particulars = "By Purchase,VAT Paid"
                Naration = "PURCHASE RETURN"
            End If

            If VchType = "SalesReturn" Then
                Particulars = "To Sales,VAT Collected"
                Naration = "SALES RETURN"
            End If
            ' The default credit ledger is 3 for Cash, otherwise the selected party's Value. A
            ' non-cash voucher with no party selected throws here and ends in the Catch.
            If cboMOP.Text = "Cash" Then
                CLID = 3
            Else
                CLID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
            End If
            ' In a sales return the cash or party ledger is credited and DLID is 7. strName
            ' becomes the Particulars1 of the Cr row: the return narration for cash, or the party
            ' name.
            If VchType = "SalesReturn" Then
                If cboMOP.Text = "Cash" Then
                    CLID = 3
                Else
                    CLID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                End If
                If cboMOP.Text = "Cash" Then
                    strName = Naration
                Else
                    strName = cboParty.Text
                End If
                DLID = 7
            End If
            ' In a purchase return the cash or party ledger is debited and CLID is 8.
            If VchType = "PurchaseReturn" Then
                If cboMOP.Text = "Cash" Then
                    DLID = 3
                Else
                    DLID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                End If
                If cboMOP.Text = "Cash" Then
                    strName = Naration
                Else
                    strName = cboParty.Text
                End If
                CLID = 8
            End If

            ' A fresh AccountID is requested from obj.GetMaxID before every insert rather than
            ' reusing one value.
            Dim MaxID As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' The date is written as yyyyMMdd with the invariant culture, so the text does not
            ' change with regional settings. Typed text has its quotes doubled, while Particulars
            ' and Naration are fixed literals.
            SQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[Set]) " & _
                      "VALUES(" & MaxID & "," & ID & ",'" & txtVchNo.Text.Replace("'", "''") & "','" & VchType & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'," & DLID & ",'Dr'," & CLID & ",'" & Particulars & "','" & Naration & "'," & Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "',1)"
            If obj.ExecuteQuery(SQL) = 0 Then
                Result = True
            End If

            MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' The mirror row has the ledgers swapped and is marked Cr. It carries strName and
            ' CRSET instead of Naration and 1.
            SQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[Set]) " & _
                      "VALUES(" & MaxID & "," & ID & ",'" & txtVchNo.Text.Replace("'", "''") & "','" & VchType & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'," & CLID & ",'Cr'," & DLID & ",'" & Particulars & "','" & strName.Replace("'", "''") & "'," & Val(lblTotal.Text) - Val(lblTaxAmt.Text) - Val(txtOtherExpense.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & CRSET & ")"
            If obj.ExecuteQuery(SQL) = 0 Then
                Result = True
            End If

            ' The tax pair is posted only for VAT and carries lblTaxAmt. A sales return debits
            ' Ntxbl and a purchase return credits TaxAmt, both used here as ledger IDs.
            If cboTaxType.Text = "VAT" Then
                If VchType = "SalesReturn" Then
                    If cboMOP.Text = "Cash" Then
                        CLID = 3
                    Else
                        CLID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                    End If
                    If cboMOP.Text = "Cash" Then
                        strName = Naration
                    Else
                        strName = cboParty.Text
                    End If
                    DLID = Ntxbl
                ElseIf VchType = "PurchaseReturn" Then
                    If cboMOP.Text = "Cash" Then
                        DLID = 3
                    Else
                        DLID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                    End If
                    If cboMOP.Text = "Cash" Then
                        strName = Naration
                    Else
                        strName = cboParty.Text
                    End If
                    CLID = TaxAmt
                End If

                ' Naration is relabelled only after strName was taken. A cash return's Cr tax row
                ' therefore still says "SALES RETURN" or "PURCHASE RETURN".
                If VchType = "PurchaseReturn" Then Naration = "VAT PAID"
                If VchType = "SalesReturn" Then Naration = "VAT COLLECTED"

                MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[Set]) " & _
                          "VALUES(" & MaxID & "," & ID & ",'" & txtVchNo.Text.Replace("'", "''") & "','" & VchType & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'," & DLID & ",'Dr'," & CLID & ",'" & Particulars & "','" & Naration & "'," & Val(lblTaxAmt.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "',1)"
                If obj.ExecuteQuery(SQL) = 0 Then
                    Result = True
                End If

                MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[Set]) " & _
                          "VALUES(" & MaxID & "," & ID & ",'" & txtVchNo.Text.Replace("'", "''") & "','" & VchType & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'," & CLID & ",'Cr'," & DLID & ",'" & Particulars & "','" & strName.Replace("'", "''") & "'," & Val(lblTaxAmt.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & CRSET & ")"
                If obj.ExecuteQuery(SQL) = 0 Then
                    Result = True
                End If
            End If

            ' The other-expense pair is posted only for a positive amount. PInc stands on the
            ' ledger side that the return type leaves open.
            If Val(txtOtherExpense.Text) > 0 Then
                If VchType = "SalesReturn" Then
                    If cboMOP.Text = "Cash" Then
                        CLID = 3
                    Else
                        CLID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                    End If
                    If cboMOP.Text = "Cash" Then
                        strName = Naration
                    Else
                        strName = cboParty.Text
                    End If
                    DLID = PInc
                ElseIf VchType = "PurchaseReturn" Then
                    If cboMOP.Text = "Cash" Then
                        DLID = 3
                    Else
                        DLID = CInt(CType(cboParty.SelectedItem, ValueDescriptionPair).Value)
                    End If
                    If cboMOP.Text = "Cash" Then
                        strName = Naration
                    Else
                        strName = cboParty.Text
                    End If
                    CLID = PInc

                End If

                ' Set after strName, so the same ordering as the tax pair applies.
                Naration = "OTHER EXPENSE"

                MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[Set]) " & _
                          "VALUES(" & MaxID & "," & ID & ",'" & txtVchNo.Text.Replace("'", "''") & "','" & VchType & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'," & DLID & ",'Dr'," & CLID & ",'" & Particulars & "','" & Naration & "'," & Val(txtOtherExpense.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "',1)"
                If obj.ExecuteQuery(SQL) = 0 Then
                    Result = True
                End If

                MaxID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQL = "INSERT INTO [tblAccounts] ([AccountID],[VchId],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[Set]) " & _
                          "VALUES(" & MaxID & "," & ID & ",'" & txtVchNo.Text.Replace("'", "''") & "','" & VchType & "','" & dtpDate.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'," & CLID & ",'Cr'," & DLID & ",'" & Particulars & "','" & strName.Replace("'", "''") & "'," & Val(txtOtherExpense.Text) & "," & DirectCast(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & txtNarration.Text.Replace("'", "''") & "'," & CRSET & ")"
                If obj.ExecuteQuery(SQL) = 0 Then
                    Result = True
                End If
            End If

            Return Result
        Catch ex As Exception
            MsgBox(ex.Message)
            Return True
        End Try
    End Function

    Private Sub txtVchNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVchNo.KeyDown
        SetFocus(e)
    End Sub

    Private Sub grd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Load

    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewEntry()
    End Sub

    ''' <summary>
    ''' Blank cells, rows written during loading (flgLoad) and header row 0 are ignored. Only column
    ''' 2, the code column, triggers a lookup.
    ''' </summary>
    Private Sub grd_CellChange(ByVal Sender As Object, ByVal e As FlexCell.Grid.CellChangeEventArgs) Handles grd.CellChange
        If Trim(grd.Cell(e.Row, e.Col).Text) = "" Then
            Exit Sub
        End If
        If flgLoad Then Exit Sub
        If e.Row = 0 Then Exit Sub

        Dim Status As Boolean
        If e.Col = 2 Then
            Dim strBatch As String = "1"
            Dim strSearch As String = grd.Cell(e.Row, 2).Text
            Dim ItemCode As String = grd.Cell(e.Row, 2).Text
            ' A code is split only when its length equals SRP and it starts with "222" or "111".
            ' Characters 3–7 are the item code in both cases.
            If strSearch.Length = SRP Then
                If strSearch.Substring(0, 3) = "222" Then
                    Status = True
                    ItemCode = strSearch.Substring(3, 5)
                    ' Builds a two-decimal quantity from the four digits after the item code. For
                    ' example "12" and "50" give "12.50", which Val turns into 12.5.
                    strBatch = strSearch.Substring(8, 2) & "." & strSearch.Substring(10, 2)
                End If
                ' With "111", the four characters after the item code become the quantity text, so
                ' "0150" gives 150 through Val.
                If strSearch.Substring(0, 3) = "111" Then
                    Status = True
                    ItemCode = strSearch.Substring(3, 5)
                    strBatch = strSearch.Substring(8, 4)
                End If
            End If
            ' On a prefix match the lookup uses the five-character item code and passes the
            ' quantity along. Any other code is looked up as typed, with a quantity of 1.
            If Status Then strSearch = ItemCode
            Call BachLoad(strSearch, Status, strBatch)
        End If
    End Sub

    ''' <summary>
    ''' Writes a chosen code into the active row's code column. That triggers grd_CellChange, which
    ''' does the lookup.
    ''' </summary>
    Public Sub BatchSearchLoad(ByVal BatchCode As String)
        grd.Cell(grd.ActiveCell.Row, 2).Text = BatchCode
    End Sub

    ''' <summary>
    ''' Looks up BatchCode by joining tblBatch to tblItemMaster on ItemID. Every matching row is
    ''' written into the same active row. With no match the grid is left untouched.
    ''' </summary>
    Public Sub BachLoad(ByVal BatchCode As String, Optional ByVal WMFlag As Boolean = False, Optional ByVal Wt As String = "1")
        Dim dsRate As New DataSet
        Dim dr As DataRow
        Dim SQL As String

        SQL = "SELECT [tblBatch].[BatchId],[tblBatch].[BatchType],[tblBatch].[BatchCode]," & _
              "[tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName]," & _
              "[tblBatch].[PRate],[tblBatch].[CRate],[tblBatch].[SRate],[tblBatch].[MRP],[tblItemMaster].[SIncl] " & _
              " ,[tblItemMaster].[PIncl],[tblItemMaster].[Expiry],[tblItemMaster].[VAT],[tblItemMaster].[PVAT] " & _
              "FROM [tblBatch],[tblItemMaster] WHERE [tblBatch].[ItemID]=[tblItemMaster].[ItemID]" & _
              " AND [tblBatch].[BatchCode]='" & BatchCode.Replace("'", "''") & "'"

        dsRate = obj.ExcuteSelectQuery(SQL)
        For Each dr In dsRate.Tables(0).Rows
            grd.Cell(grd.ActiveCell.Row, 1).Text = dr("BatchId").ToString
            grd.Cell(grd.ActiveCell.Row, BCT).Text = dr("BatchType").ToString
            grd.Cell(grd.ActiveCell.Row, 3).Text = dr("ItemID").ToString
            grd.Cell(grd.ActiveCell.Row, 4).Text = dr("ItemCode").ToString
            grd.Cell(grd.ActiveCell.Row, 5).Text = dr("ItemName").ToString
            grd.Cell(grd.ActiveCell.Row, MRP).Text = dr("MRP").ToString
            grd.Cell(grd.ActiveCell.Row, PRate).Text = dr("PRate").ToString
            grd.Cell(grd.ActiveCell.Row, CRat).Text = dr("CRate").ToString
            grd.Cell(grd.ActiveCell.Row, SRate).Text = dr("SRate").ToString
            grd.Cell(grd.ActiveCell.Row, PInc).Text = dr("PIncl").ToString
            grd.Cell(grd.ActiveCell.Row, SInc).Text = dr("SIncl").ToString
            grd.Cell(grd.ActiveCell.Row, Exp).Text = dr("Expiry").ToString
            ' Tax percent defaults to 0 and quantity to 1. A passed weight replaces the quantity.
            grd.Cell(grd.ActiveCell.Row, TPer).Text = CStr(0)
            grd.Cell(grd.ActiveCell.Row, Qty).Text = CStr(1)

            If WMFlag Then
                grd.Cell(grd.ActiveCell.Row, Qty).Text = CStr(Val(Wt))
                ' Shows the lookup code in the code column instead of the raw scanned text.
                ' flgLoad keeps CellChange from looking the new text up again, which would reset the weight.
                flgLoad = True
                grd.Cell(grd.ActiveCell.Row, 2).Text = BatchCode
                flgLoad = False
            End If
            ' The item's VAT rate is used only when the tax type is VAT.
            If cboTaxType.Text = "VAT" Then
                grd.Cell(grd.ActiveCell.Row, TPer).Text = dr("VAT").ToString
            End If
            ' After Calculation, a new row is added if the active row was the last one, so there
            ' is always an empty row at the bottom. Focus then goes to column 0 of that row.
            Call Calculation(grd.ActiveCell.Row)
            If grd.ActiveCell.Row = grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            grd.Cell(grd.Rows - 1, 0).SetFocus()
        Next
    End Sub

    ''' <summary>
    ''' dt column 0 holds the voucher ID, kept in txt.Tag and RefID, and column 1 holds the text
    ''' shown in txt. Past the last row nothing loads. EditMode is False only on the last row.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If RowIndex < dt.Rows.Count - 1 Then
            RowIndex = RowIndex + 1
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefID = CInt(Val(txt.Tag))
            LoadData(CInt(txt.Tag))
        End If
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub

    ''' <summary>
    ''' The EditMode check is made before the move and again after it, and the later one decides the
    ''' result. At row 0 nothing loads.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
        If RowIndex > 0 Then
            RowIndex = RowIndex - 1

            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefID = CInt(Val(txt.Tag))
            LoadData(CInt(txt.Tag))
        End If
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub

    Private Sub cboState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reads the selected ledger row and keeps only its TRN in PartyGSTIN. If no row comes back,
    ''' the previous value stays.
    ''' </summary>
    Private Sub cboParty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboParty.SelectedIndexChanged
        Dim SQL As String
        Dim ds As DataSet
        Dim dr As DataRow

        SQL = "SELECT [LedgerName],[AliasName],[AccountGroupID],[AccountGroup],[Type],[OpBalance]," & _
                      "[CreditLimit],[CreditDays],[Address],[TRN],[State] " & _
                      " FROM [tblLedger] WHERE [LedgerID]=" & DirectCast(cboParty.SelectedItem, ValueDescriptionPair).Value
        ds = obj.ExcuteSelectQuery(SQL)
        For Each dr In ds.Tables(0).Rows
            PartyGSTIN = dr("TRN").ToString
        Next
    End Sub

    ''' <summary>
    ''' With AdvancedSearch, a letter or digit in column 4 opens frmItemSearch seeded with that key.
    ''' With BarCode, a space in column 2 opens frmBatchSearch. Both receive this form and
    ''' "StockJournal". Any exception here is caught and ignored.
    ''' </summary>
    Private Sub grd_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress

        Try
            If AdvancedSearch Then
                If grd.ActiveCell.Col = 4 Then
                    If Char.IsLetterOrDigit(e.KeyChar) Then
                        frmItemSearch.MdiParent = Me.MdiParent
                        frmItemSearch.Search(e.KeyChar, Me, "StockJournal")
                        frmItemSearch.Show()
                        frmItemSearch.Activate()
                    End If
                End If
            End If
            If BarCode Then
                If grd.ActiveCell.Col = 2 Then
                    If CStr(e.KeyChar) = " " Then
                        frmBatchSearch.MdiParent = Me.MdiParent
                        frmBatchSearch.Search(e.KeyChar, Me, "StockJournal")
                        frmBatchSearch.Show()
                        frmBatchSearch.Activate()
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboTaxType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTaxType.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A double-click on column 5 opens frmItem for the ItemID in column 3. Rows with no item (ID
    ''' 0) are ignored.
    ''' </summary>
    Private Sub grd_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        If grd.ActiveCell.Col = 5 Then
            Dim ItemID As Integer = CInt(Val(grd.Cell(grd.ActiveCell.Row, 3).Text))
            If ItemID = 0 Then Exit Sub
            frmItem.LoadWindow(True, ItemID, True, Me)
            frmItem.MdiParent = frmMain
            frmItem.Show()
            frmItem.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Each click flips RatePerCal and shows or hides columns SRP and MEP together.
    ''' </summary>
    Private Sub btnRateAutoCal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRateAutoCal.Click
        If RatePerCal Then
            RatePerCal = False
        Else
            RatePerCal = True
        End If
        grd.Column(SRP).Visible = RatePerCal
        grd.Column(MEP).Visible = RatePerCal
    End Sub

    ''' <summary>
    ''' In barcode mode, focus goes to the code column of the bottom row, so scanning resumes there
    ''' after switching back to this form.
    ''' </summary>
    Private Sub frmStockJournal_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mdlMain.BarCode = True Then
            grd.Cell(grd.Rows - 1, 2).SetFocus()
        End If
    End Sub
End Class
