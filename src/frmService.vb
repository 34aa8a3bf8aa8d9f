' Handles entry, editing and printing of a service voucher: header fields plus a grid of service
' items, with a percentage tax added to the total. The caller sets the mode through LoadWindow
' before the form loads, and Load then fills the lookups and, when editing, reads the stored
' voucher back into the controls. Sum keeps the amount label and tax box in step with the grid,
' and Save reads those values. Save writes the header and detail rows inside the shared
' transaction, and VoucherInsert then posts the matching ledger rows. The print routines draw the
' on-screen values onto a fixed-size page.
Imports FlexCell
Imports System.Drawing.Printing

Public Class frmService
    ''' <summary>
    ''' These constants hold the grid column indices 0 to 4, in the same order as the headers set in
    ''' SetWindow.
    ''' </summary>
    Public Const SNo As Integer = 0
    Public Const ico As Integer = 1
    Public Const iNa As Integer = 2
    Public Const Amt As Integer = 3
    Public Const des As Integer = 4
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' Both EditMode and RefId come from LoadWindow, and Load and Save read them, so LoadWindow has
    ''' to run before the form is shown.
    ''' </summary>
    Private EditMode As Boolean
    Private RefId As Integer
    ''' <summary>
    ''' Holds the voucher sequence number used in the header INSERT. A new entry fills it in Save.
    ''' In edit mode it is never set, but the UPDATE does not write that column.
    ''' </summary>
    Private AN As Integer
    Private Sub frmService_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillItemData(Me.cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        SetWindow()
        FillItemData(Me.grd.ComboBox(1), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True' AND [ItemType]='SERVICE'", True)

        ' NewEntry runs even in edit mode: it clears the grid to one blank row and proposes a new
        ' number. The stored values loaded below then overwrite those fields.
        NewEntry()
        If EditMode = True Then
            Dim SQL As String
            Dim RI As Integer = 1
            Dim DT As New DataSet

            SQL = "SELECT [VchId],[VchNo],[AN],[VchDate],[ServiceTaxPer],[ServiceTax],[Amount],[SalesmanId],[SalesMan],[Narration] FROM [tblService] WHERE [VchId]=" & RefId
            DT = obj.ExcuteSelectQuery(SQL)
            For Each dr As DataRow In DT.Tables(0).Rows
                txtVchNo.Text = dr("VchNo").ToString()
                dtpDate.Value = dr("Vchdate")
                txtServiceTaxPer.Text = Val(dr("ServiceTaxPer"))
                txtServiceTax.Text = Val(dr("ServiceTax"))
                lblAmount.Text = Val(dr("Amount"))
                cboSalesMan.Text = dr("SalesMan").ToString()
                txtNarration.Text = dr("Narration").ToString()
            Next
            SQL = "SELECT [SlNo],[ItemId],[ItemCode],[ItemName],[Amount],[Description] " & _
                " FROM [tblServiceDetails] WHERE [VchId]=" & RefId & " ORDER BY [SlNo]"
            DT = obj.ExcuteSelectQuery(SQL)
            ' Detail rows fill from grid row 1 onward, and Rows grows by one per record. The grid
            ' therefore ends with a single blank entry row, the same shape that NewEntry and
            ' ComboClick keep.
            For Each dr As DataRow In DT.Tables(0).Rows
                grd.Cell(RI, 1).Text = dr("ItemCode").ToString()
                grd.Cell(RI, 2).Text = dr("ItemName").ToString()
                grd.Cell(RI, 3).Text = Val(dr("Amount").ToString())
                grd.Cell(RI, 4).Text = dr("Description").ToString()
                grd.Rows += 1
                RI += 1
            Next
        End If
    End Sub
    Sub SetWindow()
        Me.Text = "Service"
        With Me.grd
            .Cols = 5
            .Cell(0, 0).Text = "SlNo"
            .Cell(0, 1).Text = "Item Code"
            .Cell(0, 2).Text = "Item Name"
            .Cell(0, 3).Text = "Amount"
            .Cell(0, 4).Text = "Description"

            .Column(1).Width = 200
            .Column(2).Width = 200
            .Column(4).Width = 300

            .Column(2).Locked = True
            ' Column 1 is a combo filled in Load with active service items. Picking one raises
            ' grd_ComboClick, which fills columns 2 and 3.
            .Column(1).CellType = CellTypeEnum.ComboBox
            .ComboBox(1).AutoComplete = True

            .Column(3).Mask = MaskEnum.Numeric
            .Column(3).DecimalLength = 4
            .Column(3).MaxLength = 10
            .Column(3).Alignment = AlignmentEnum.RightCenter
        End With
        ' Any failure here is ignored, for example a login date outside the financial-year bounds.
        ' The picker then keeps whatever range and value it already had.
        Try
            Me.dtpDate.MinDate = FyStartDate
            Me.dtpDate.MaxDate = FyEndDate
            Me.dtpDate.Value = LoginDate
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills the active row from the chosen item. The combo entry's Value is taken as the ItemID,
    ''' the item's name goes into column 2 and its SRate into column 3.
    ''' </summary>
    Sub grd_ComboClick(ByVal Sender As Object, ByVal e As Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            ' With nothing selected, SelectedIndex is -1 and Items throws. The empty Catch then
            ' leaves the row unchanged.
            Dim ItemId As Integer = CType(grd.ComboBox(1).Items(grd.ComboBox(1).SelectedIndex), ValueDescriptionPair).Value
            Dim DT As DataSet = obj.ExcuteSelectQuery("SELECT [ItemName],[MRP],[SRate],[PRate] FROM [tblItemMaster] WHERE [ItemID]=" & ItemId)
            grd.Cell(grd.ActiveCell.Row, 2).Text = DT.Tables(0).Rows(0).Item("ItemName").ToString
            grd.Cell(grd.ActiveCell.Row, 3).Text = DT.Tables(0).Rows(0).Item("SRate").ToString
            ' Choosing an item on the last (blank) row appends a new blank row. This keeps the
            ' rule that data rows run from 1 to Rows-2 and the final row stays empty.
            If grd.ActiveCell.Row = grd.Rows - 1 Then
                grd.Rows += 1
            End If
            grd.Cell(grd.ActiveCell.Row, 3).SetFocus()
            Sum()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Save(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        If EditMode = True Then
            ' Only edits of an existing voucher are checked for permission. A new voucher goes
            ' straight on.
            If CheckPermission(3, 2, True) = False Then Exit Sub
        End If

        ' Row 0 is the header and the last row is the blank entry row, so Rows of 2 or fewer means
        ' no service lines have been entered.
        If grd.Rows <= 2 Then
            MsgBox("Please Enter Voucher entries", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Err gathers failures from every statement. The transaction is committed only when it
        ' stays False, so a single failed insert undoes the header, the details and the ledger
        ' rows together.
        Dim Err As Boolean
        Try
            Dim SQL As String
            Trans = cn.BeginTransaction
            Dim ID As Integer
            If EditMode = True Then
                ID = RefId
            Else
                ' A new voucher gets its VchId from GetMaxID and its AN from GetVchID. In edit
                ' mode the existing RefId is reused, so detail and ledger rows keep pointing at
                ' the same voucher.
                ID = obj.GetMaxID("VchId", "tblService")
                AN = obj.GetVchID("AN", "tblService", "")
            End If

            SQL = "INSERT INTO [tblService] " & _
                " ([VchId],[VchNo],[AN],[VchDate],[ServiceTaxPer],[ServiceTax],[Amount],[SalesmanId],[SalesMan],[Narration],[UserId],[Date])" & _
                "VALUES (" & ID & ",'" & txtVchNo.Text.Replace("'", "''") & "'," & AN & ",'" & dtpDate.Value.Date & "'," & Val(txtServiceTaxPer.Text) & "," & Val(txtServiceTax.Text) & "," & Val(lblAmount.Text) & "," & _
                CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & cboSalesMan.Text.Replace("'", "''") & "','" & txtNarration.Text.Replace("'", "''") & "'," & UserID & ",'" & Date.Now & "')"
            ' The INSERT built above is discarded in edit mode and replaced by an UPDATE keyed on
            ' the same ID.
            If EditMode = True Then
                SQL = "UPDATE [tblService] SET " & _
                   "[VchNo] = '" & txtVchNo.Text.Replace("'", "''") & "',[VchDate] ='" & dtpDate.Value.Date & "',[ServiceTaxPer]=" & Val(txtServiceTaxPer.Text) & ",[ServiceTax]=" & Val(txtServiceTax.Text) & ",[Amount]=" & Val(lblAmount.Text) & "," & _
                    "[SalesmanId] = " & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",[SalesMan]='" & cboSalesMan.Text.Replace("'", "''") & "',[Narration] = '" & _
                    txtNarration.Text.Replace("'", "''") & "' " & _
                    " WHERE [VchId]=" & ID
            End If
            ' A row count of 0 from ExecuteQuery counts as failure, here and for every later
            ' checked statement.
            If obj.ExecuteQuery(SQL) = 0 Then Err = True
            If EditMode = True Then
                ' The old detail rows are removed, and all grid rows are inserted again below. The
                ' row count of this delete is not checked.
                SQL = "DELETE FROM [tblServiceDetails] WHERE [VchId]=" & ID
                obj.ExecuteQuery(SQL)
            End If
            ' The loop stops at Rows-2 so the trailing blank row is not saved. SlNo takes the grid
            ' row index, which is the order Load reads the rows back in.
            For RI As Integer = 1 To grd.Rows - 2
                Dim itemID As Integer
                itemID = obj.getItemID(grd.Cell(RI, 1).Text)
                SQL = "INSERT INTO [tblServiceDetails]" & _
                    "([VchId],[SlNo],[ItemId],[ItemCode],[ItemName],[Amount],[Description]) VALUES  (" & _
                    ID & " ," & RI & "," & itemID & ",'" & grd.Cell(RI, 1).Text.Replace("'", "''") & "','" & grd.Cell(RI, 2).Text.Replace("'", "''") & "'," & _
                    Val(grd.Cell(RI, 3).Text) & ",'" & grd.Cell(RI, 4).Text.Replace("'", "''") & "')"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
            Next
            If EditMode = True Then
                ' Ledger rows for this voucher are deleted and then posted again by VoucherInsert.
                ' A return of 0 rows from this delete sets Err, which causes a rollback.
                SQL = "DELETE FROM [tblAccounts] WHERE [TrType]='Service' AND [VchId]=" & RefId
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
            End If
            ' VoucherInsert returns True on failure, matching the meaning of Err.
            If VoucherInsert(ID) Then Err = True
            If Err = False Then
                Trans.Commit()
                If EditMode = True Then
                    ' After a successful edit the form closes. After a new entry it resets for the
                    ' next voucher.
                    Me.Close()
                Else
                    NewEntry()
                End If
            Else
                Trans.Rollback()
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Information)
            ' Any exception in the steps above rolls back the whole transaction after showing its
            ' message.
            Trans.Rollback()
        End Try
    End Sub

    ''' <summary>
    ''' Posts the voucher to tblAccounts as mirrored pairs. Each pair has a 'Dr' row (AmountD, Set
    ''' 0) and a 'Cr' row (AmountC, Set 1), and the two ledger IDs swap between DrLID and CrLID. It
    ''' returns True if any insert fails or throws.
    ''' </summary>
    Function VoucherInsert(ByVal ID As Integer) As Boolean
        Dim SQL As String
        Dim Err As Boolean
        Dim DID As Integer
        Dim SrNo As Int16
        Try
            Dim SN As String = ""
            Dim Sn1 As String = ""
            Dim Narr As String = "To Sales,GST Collected"
            SrNo = 0
            Dim CrLID As Integer
            CrLID = 3
            SN = "Sales"
            Sn1 = SN
            DID = 5
            Dim AccountID As Integer
            ' A fresh AccountID is fetched before every insert in this function, one for each of
            ' the up to four rows.
            AccountID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            ' The first pair carries the total without tax. For example, with lblAmount 157.50 and
            ' tax 7.50, both rows of this pair get 150.
            SQL = "INSERT INTO [tblAccounts] " & _
                "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & _
                AccountID & ",'" & txtVchNo.Text.Replace("'", "''") & "','Service','" & dtpDate.Value.Date & "'," & CrLID & ",'Dr'," & DID & ",'" & Narr & "','" & Sn1 & "'," & Val(lblAmount.Text) - Val(txtServiceTax.Text) & "," & _
                CType(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Me.txtNarration.Text.Replace("'", "''") & "'," & ID & "," & SrNo & ")"
            If obj.ExecuteQuery(SQL) = 0 Then Err = True

            AccountID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            SQL = "INSERT INTO [tblAccounts] " & _
                  "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & _
                  AccountID & ",'" & txtVchNo.Text.Replace("'", "''") & "','Service','" & dtpDate.Value.Date & "'," & DID & ",'Cr'," & CrLID & ",'" & Narr & "','" & SN & "'," & Val(lblAmount.Text) - Val(txtServiceTax.Text) & "," & _
                  CType(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Me.txtNarration.Text.Replace("'", "''") & "'," & _
                  ID & ",1)"
            If obj.ExecuteQuery(SQL) = 0 Then Err = True

            ' The tax pair is posted only when there is a positive tax. Ledger ID 22 replaces 5 on
            ' these rows, and the amount is the tax itself, 7.50 in the example above.
            If Val(txtServiceTax.Text) > 0 Then
                SN = "GST COLLECTED"
                Sn1 = SN
                DID = 22
                AccountID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQL = "INSERT INTO [tblAccounts] " & _
                    "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & _
                    AccountID & ",'" & txtVchNo.Text.Replace("'", "''") & "','Service','" & dtpDate.Value.Date & "'," & CrLID & ",'Dr'," & DID & ",'" & Narr & "','" & Sn1 & "'," & Val(txtServiceTax.Text) & "," & _
                    CType(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Me.txtNarration.Text.Replace("'", "''") & "'," & ID & "," & SrNo & ")"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True

                AccountID = obj.GetMaxID("[AccountID]", "[tblAccounts]")
                SQL = "INSERT INTO [tblAccounts] " & _
                      "([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & _
                      AccountID & ",'" & txtVchNo.Text.Replace("'", "''") & "','Service','" & dtpDate.Value.Date & "'," & DID & ",'Cr'," & CrLID & ",'" & Narr & "','" & SN & "'," & Val(txtServiceTax.Text) & "," & _
                      CType(Me.cboSalesMan.SelectedItem, ValueDescriptionPair).Value & ",'" & Me.txtNarration.Text.Replace("'", "''") & "'," & _
                      ID & ",1)"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True

            End If
            Return Err
        Catch ex As Exception
            MsgBox(ex.Message)
            Return True
        End Try
    End Function
    Private Sub frmService_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        dtpDate.Focus()
    End Sub
    Private Sub frmService_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then Save(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
        ' F2 saves, Escape closes the form, and the Sleep key starts a new entry.
        If e.KeyCode = Keys.Sleep Then NewButton(sender, e)
    End Sub

    Private Sub frmService_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres the form on frmMain each time it is resized. The extra -7 and -42 shift it up
        ' and to the left.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub
    Sub NewEntry()
        ' Deletes from the bottom up so the indices still to be deleted stay valid. Rows is then
        ' reset to header plus one blank entry row.
        For RI As Integer = Me.grd.Rows - 1 To 1 Step -1
            Me.grd.Row(RI).Delete()
        Next
        With Me.grd
            .Rows = 2
        End With
        lblAmount.Text = "0.00"
        txtServiceTaxPer.Text = "5"
        txtServiceTax.Text = "0.00"
        ' Proposes the next voucher number. Save assigns AN separately for new vouchers.
        txtVchNo.Text = (obj.GetVchID("AN", "tblService", ""))
        txtNarration.Text = ""
        dtpDate.Focus()
    End Sub
    Private Sub NewButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewEntry()
    End Sub

    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        ' Only keystrokes in the Amount column can change the totals, so other columns do not
        ' trigger Sum.
        If grd.ActiveCell.Col = 3 Then
            Me.Sum()
        End If
    End Sub
    ''' <summary>
    ''' Totals column 3, adds tax at the given percentage, and writes both results back. For lines
    ''' of 100 and 50 at 5 percent: the subtotal is 150, tax is 7.50, and lblAmount becomes 157.50.
    ''' The loop runs to Rows-1, but the blank last row adds nothing because Val of empty text is 0.
    ''' </summary>
    Public Sub Sum()
        lblAmount.Text = 0
        For RI As Integer = 1 To grd.Rows - 1
            lblAmount.Text = Val(lblAmount.Text) + Val(grd.Cell(RI, 3).Text)
        Next
        txtServiceTax.Text = (Val(lblAmount.Text) * Val(txtServiceTaxPer.Text) / 100).ToString("0.00")
        ' From here on, lblAmount holds the total including tax. VoucherInsert subtracts
        ' txtServiceTax to get the amount before tax.
        lblAmount.Text = (Val(lblAmount.Text) + Val(txtServiceTax.Text)).ToString("0.00")
    End Sub
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVchNo.KeyDown, txtNarration.KeyDown, cboSalesMan.KeyDown, txtServiceTax.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtServiceTaxPer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtServiceTaxPer.MouseDown

    End Sub

    Private Sub txtServiceTaxPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtServiceTaxPer.KeyPress
        ' A keystroke is accepted only if the current text with the character appended at the end
        ' is still numeric, or if it is a backspace (code 8). The caret position is ignored, so
        ' the check always tests an append.
        If Not (IsNumeric(txtServiceTaxPer.Text & e.KeyChar) Or Asc(e.KeyChar) = 8) Then e.Handled = True
    End Sub

    Private Sub txtServiceTaxPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtServiceTaxPer.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDate.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ' Enter or Tab moves to the item-code cell of the last grid row, which is the blank
            ' entry row.
            grd.Cell(grd.Rows - 1, 1).SetFocus()
        End If
    End Sub
    Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0)
        EditMode = _EditMode
        RefId = _RefId
    End Sub

    ''' <summary>
    ''' Editing the percentage recomputes tax and total immediately, and so does NewEntry setting it
    ''' to 5.
    ''' </summary>
    Private Sub txtServiceTaxPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServiceTaxPer.TextChanged
        Sum()
    End Sub
    ''' <summary>
    ''' Draws one receipt page from the current control values, not from the stored voucher. A
    ''' 150-unit header band below the top margin holds the company name, address, title, number and
    ''' date. Below it come a ruled item table with dividers at left+100 and right-200, then a
    ''' 100-unit footer with the total, the total in words and the signature line.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim CompName As String = "SERVICE RECEIPT"
        Dim BwPen As New Pen(Brushes.Black)

        e.Graphics.DrawRectangle(BwPen, e.MarginBounds)
        Dim BoldFont As Font
        Dim BoldPoint As Point
        Dim TopMargin As Integer = 0
        'Print Company Name
        BoldFont = New Font("Georgia", 18, FontStyle.Bold)
        TopMargin = e.MarginBounds.Top + 5
        Dim prtCName As New RectangleF(e.MarginBounds.Left, TopMargin, e.MarginBounds.Width, BoldFont.Height)
        Dim alignment As New StringFormat()
        alignment.Alignment = StringAlignment.Center
        alignment.LineAlignment = StringAlignment.Center
        e.Graphics.DrawString(GCompanyName, BoldFont, Brushes.Black, prtCName, alignment)
        ' Print Company Address

        TopMargin += BoldFont.Height + 5
        BoldFont.Dispose()
        BoldFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        prtCName = New RectangleF(e.MarginBounds.Left, TopMargin, e.MarginBounds.Width, BoldFont.Height)
        e.Graphics.DrawString(GCompanyAddress, BoldFont, Brushes.Black, prtCName, alignment)

        ' The title is placed so its bottom sits just above the rule drawn at top+150.
        TopMargin = e.MarginBounds.Top + 150 - BoldFont.Height - 5
        BoldFont.Dispose()
        BoldFont = New Font("Times New Roman", 14, FontStyle.Bold)
        prtCName = New RectangleF(e.MarginBounds.Left, TopMargin, e.MarginBounds.Width, BoldFont.Height)
        e.Graphics.DrawString(CompName, BoldFont, Brushes.Black, prtCName, alignment)

        BoldFont.Dispose()
        BoldFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        BoldPoint = New Point(e.MarginBounds.Right - 200, e.MarginBounds.Top + 150 - BoldFont.Height * 2 - 10)
        e.Graphics.DrawString("Vch No : " & Me.txtVchNo.Text, BoldFont, Brushes.Black, BoldPoint)
        BoldPoint = New Point(e.MarginBounds.Right - 200, e.MarginBounds.Top + 150 - BoldFont.Height - 5)
        e.Graphics.DrawString("Date : " & Me.dtpDate.Text, BoldFont, Brushes.Black, BoldPoint)

        e.Graphics.DrawLine(BwPen, e.MarginBounds.Left, e.MarginBounds.Top + 150, e.MarginBounds.Right, e.MarginBounds.Top + 150)

        BoldFont.Dispose()
        BoldFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        '  Print Items Header
        TopMargin = e.MarginBounds.Top + 150 + 5

        BoldPoint = New Point(e.MarginBounds.Left + 5, TopMargin)
        e.Graphics.DrawString("SNo", BoldFont, Brushes.Black, BoldPoint)
        BoldPoint = New Point(e.MarginBounds.Left + 100 + 5, TopMargin)
        e.Graphics.DrawString("Ledger", BoldFont, Brushes.Black, BoldPoint)

        BoldPoint = New Point(e.MarginBounds.Right - 200, TopMargin)
        e.Graphics.DrawString("Amount", BoldFont, Brushes.Black, BoldPoint)
        e.Graphics.DrawLine(BwPen, e.MarginBounds.Left, e.MarginBounds.Top + 180, e.MarginBounds.Right, e.MarginBounds.Top + 180)

        e.Graphics.DrawLine(BwPen, e.MarginBounds.Left + 100, e.MarginBounds.Top + 150, e.MarginBounds.Left + 100, e.MarginBounds.Bottom - 100)

        BoldFont.Dispose()
        BoldFont = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        '  Print Items 
        TopMargin = e.MarginBounds.Top + 180 + 5
        Dim I As Integer
        ' Prints rows 1 to Rows-2, skipping the blank entry row. The Ledger column shows the item
        ' name from column 2. Rows are not limited to the page height.
        For I = 1 To Me.grd.Rows - 2
            BoldPoint = New Point(e.MarginBounds.Left + 5, TopMargin)
            e.Graphics.DrawString(I.ToString, BoldFont, Brushes.Black, BoldPoint)
            BoldPoint = New Point(e.MarginBounds.Left + 100 + 5, TopMargin)
            e.Graphics.DrawString(Me.grd.Cell(I, 2).Text, BoldFont, Brushes.Black, BoldPoint)

            BoldPoint = New Point(e.MarginBounds.Right - 200, TopMargin)
            e.Graphics.DrawString(Val(Me.grd.Cell(I, 3).Text).ToString("0.00"), BoldFont, Brushes.Black, BoldPoint)

            TopMargin += BoldFont.Height + 5
        Next
        e.Graphics.DrawLine(BwPen, e.MarginBounds.Right - 200, e.MarginBounds.Top + 150, e.MarginBounds.Right - 200, e.MarginBounds.Bottom - 100)
        e.Graphics.DrawLine(BwPen, e.MarginBounds.Left, e.MarginBounds.Bottom - 100, e.MarginBounds.Right, e.MarginBounds.Bottom - 100)

        TopMargin = e.MarginBounds.Bottom - 100 + 5
        BoldFont.Dispose()
        BoldFont = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        BoldPoint = New Point(e.MarginBounds.Right - 200, TopMargin)
        e.Graphics.DrawString(Val(Me.lblAmount.Text).ToString("0.00"), BoldFont, Brushes.Black, BoldPoint)

        TopMargin = TopMargin + BoldFont.Height + 5
        BoldPoint = New Point(e.MarginBounds.Left + 5, TopMargin)
        e.Graphics.DrawString(CStr(InWords(Me.lblAmount.Text)), BoldFont, Brushes.Black, BoldPoint)

        BoldFont.Dispose()
        BoldFont = New Font("Times New Roman", 12, FontStyle.Bold)
        BoldPoint = New Point(e.MarginBounds.Right - 250, e.MarginBounds.Bottom - BoldFont.Height - 20)
        e.Graphics.DrawString("Authorized Signatory", BoldFont, Brushes.Black, BoldPoint)
        BoldFont.Dispose()
        BwPen.Dispose()
    End Sub
    Private Function PreparePrintDocument() As PrintDocument
        Dim pd As New PrintDocument
        Dim ps As New PageSettings
        Dim pmargin As New Margins(50, 50, 50, 50)
        ps.Margins = pmargin
        ' PaperSize takes hundredths of an inch, so this is 8.27 by 5.84 inches, with half-inch
        ' margins on all sides.
        Dim ppsize As New PaperSize("Custom", 827, 584)
        ps.PaperSize = ppsize
        pd.DefaultPageSettings = ps
        ' Every document built here draws through pd_PrintPage, so preview and print produce the
        ' same layout.
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        Return pd
    End Function
    Public Sub PrintPreview()
        Try
            Using myPrintPreviewDlg As New PrintPreviewDialog()
                myPrintPreviewDlg.PrintPreviewControl.Zoom = 1.0
                myPrintPreviewDlg.Width = 1000
                myPrintPreviewDlg.Height = 700
                Dim pd As New Printing.PrintDocument
                ' The document created on the line above is replaced at once by the one
                ' PreparePrintDocument returns. Only the returned one is disposed in Finally.
                pd = PreparePrintDocument()
                Try
                    myPrintPreviewDlg.Document = pd
                    myPrintPreviewDlg.ShowDialog()
                Finally
                    pd.Dispose()
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Sub Print()
        Try
            Dim pd As New Printing.PrintDocument
            pd = PreparePrintDocument()
            ' Sends the page straight to the default printer with no dialog. Any error is shown as
            ' a message box.
            pd.Print()
            pd.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        Print()
    End Sub
    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        PrintPreview()
    End Sub
End Class
