Imports FlexCell

''' <summary>
''' Production voucher: lines with Qty IN are the items produced (tblPurchaseItem), lines with Qty
''' Out the raw items consumed (tblSalesItem); both move stock in tblStockHistory at the chosen cost
''' centre. The voucher amount is the cost of what was consumed.
''' </summary>
Public Class frmProduction
    ''' <summary>
    ''' Column indexes into grd. BId, IId and BCT hold batch ID, item ID and batch type, and
    ''' SetWindow hides them. BCo shows only when BarCode is on.
    ''' </summary>
    Public Const SNo As Integer = 0, BId As Integer = 1, BCo As Integer = 2, IId As Integer = 3, ICo As Integer = 4, _
                    INa As Integer = 5, QtyIn As Integer = 6, QtyOut As Integer = 7, Rate As Integer = 8, Amt As Integer = 9, BCT As Integer = 10
    Dim obj As New clsdbConnect("")
    Dim VchType As String = "Production"
    Dim EditMode As Boolean
    Dim RefID As Integer

    Public Sub LoadWindow(ByVal _VchType As String, ByVal _EditMode As Boolean, ByVal _RefId As Integer)
        VchType = _VchType
        EditMode = _EditMode
        RefID = _RefId
    End Sub

    Private Sub frmProduction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetWindow()
        ' The item-code combo is filled only without AdvancedSearch. With AdvancedSearch on,
        ' grd_KeyPress opens the item search form instead.
        If AdvancedSearch = False Then FillItemData(grd.ComboBox(ICo), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        FillItemData(cboCostCenter, "SELECT [CostCenterID],[CostCenter] FROM [tblCostCenter] ORDER BY [CostCenterId]", True)
        ' NewEntry runs first, so the grid and labels are reset and a voucher number exists before
        ' LoadData overwrites them in edit mode.
        NewEntry()
        If EditMode = True Then LoadData(RefID)
    End Sub

    Sub SetWindow()
        With grd
            .Cell(0, SNo).Text = "SlNo"
            .Cell(0, BCo).Text = "BatchCode"
            .Cell(0, ICo).Text = "Item Code"
            .Cell(0, INa).Text = "Item Name"
            .Cell(0, QtyIn).Text = "Qty IN"
            .Cell(0, QtyOut).Text = "Qty Out"
            .Cell(0, Rate).Text = "Rate"
            .Cell(0, Amt).Text = "Amount"
            .Column(BId).Visible = False
            .Column(IId).Visible = False
            .Column(BCT).Visible = False
            .Column(BCo).Visible = BarCode
            .Column(ICo).Width = 200
            .Column(INa).Width = 250
            .Column(BCo).Width = 150
            If AdvancedSearch = False Then
                .Column(ICo).CellType = CellTypeEnum.ComboBox
                .ComboBox(ICo).AutoComplete = True
            End If
            .Column(INa).Locked = True
            .Column(Amt).Locked = True
            For Each c As Integer In New Integer() {QtyIn, QtyOut, Rate}
                .Column(c).MaxLength = 10
                .Column(c).Mask = MaskEnum.Numeric
                ' Rate gets GPriceRound decimals, and both quantity columns get GQtyRound.
                .Column(c).DecimalLength = IIf(c = Rate, GPriceRound, GQtyRound)
                .Column(c).Alignment = AlignmentEnum.RightCenter
            Next
            .Column(Amt).Alignment = AlignmentEnum.RightCenter
        End With
        ' Setting MinDate above MaxDate, or a Value outside the range, throws. The error is
        ' swallowed, so the form still opens with whatever dates the picker accepted.
        Try
            dtpDate.MinDate = FyStartDate
            dtpDate.MaxDate = FyEndDate
            dtpDate.Value = LoginDate
        Catch ex As Exception
        End Try
    End Sub

    Sub NewEntry()
        ' Going to one row and then two drops every line and leaves the header row 0 plus one
        ' blank row 1. The rest of the form relies on a blank row always trailing the lines.
        grd.Rows = 1
        grd.Rows = 2
        lblQtyIn.Text = "0.00"
        lblQtyOut.Text = "0.00"
        lblAmount.Text = "0.00"
        lblSOH.Text = "0.00"
        txtNarration.Text = ""
        ' The number comes from the AN counter of tblProduction. Save asks for it again when it
        ' inserts.
        txtVchNo.Text = obj.GetVchID("AN", "tblProduction", "")
        dtpDate.Focus()
    End Sub

    Sub LoadData(ByVal VchID As Integer)
        NewEntry()
        ' VchID is the key, so the loop sees at most one header row; with none, the fields stay as
        ' NewEntry left them.
        Dim dt As DataTable = obj.GetDataTable("SELECT [VchNo],[VchDate],[QtyIN],[QtyOut],[Amount],[SalesMan],[Narration],[CostCenter] FROM [tblProduction] WHERE [VchID]=" & VchID)
        For Each dr As DataRow In dt.Rows
            txtVchNo.Text = dr("VchNo").ToString
            dtpDate.Value = CDate(dr("VchDate"))
            lblQtyIn.Text = Val(dr("QtyIN").ToString).ToString("0.00")
            lblQtyOut.Text = Val(dr("QtyOut").ToString).ToString("0.00")
            lblAmount.Text = Val(dr("Amount").ToString).ToString("0.00")
            cboSalesMan.Text = dr("SalesMan").ToString
            txtNarration.Text = dr("Narration").ToString
            cboCostCenter.Text = dr("CostCenter").ToString
        Next
        ' Both line tables share the grid's row numbers as SlNo.
        For Each tbl As String In New String() {"tblPurchaseItem", "tblSalesItem"}
            ' Produced and consumed lines are stored with the grid row number as SlNo. One grid
            ' row can appear in both tables and is rebuilt into that same row.
            dt = obj.GetDataTable("SELECT [SlNo],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount] FROM [" & tbl & "] WHERE [VchId]=" & VchID & " ORDER BY [SlNo]")
            For Each dr As DataRow In dt.Rows
                Dim r As Integer = Val(dr("SlNo").ToString)
                If grd.Rows <= r + 1 Then grd.Rows = r + 2
                grd.Cell(r, IId).Text = dr("ItemId").ToString
                grd.Cell(r, ICo).Text = dr("ItemCode").ToString
                grd.Cell(r, INa).Text = dr("ItemName").ToString
                ' A tblPurchaseItem row fills Qty IN and a tblSalesItem row fills Qty Out.
                grd.Cell(r, IIf(tbl = "tblPurchaseItem", QtyIn, QtyOut)).Text = dr("Qty").ToString
                grd.Cell(r, Rate).Text = dr("Rate").ToString
                ' Amounts add up, so a row in both tables shows the cost of both sides. With in 2,
                ' out 1 and rate 10, the amount is 20 + 10 = 30, the same as Calculation gives.
                grd.Cell(r, Amt).Text = (Val(grd.Cell(r, Amt).Text) + Val(dr("Amount").ToString)).ToString("0.00")
            Next
        Next
        ' The stock rows were written one a line, in grid order; they keep the batch.
        dt = obj.GetDataTable("SELECT [BatchId],[BatchType],[BatchCode] FROM [tblStockHistory] WHERE [VchType]='Production' AND [RefId]=" & VchID & " ORDER BY [StockHisId]")
        ' Rows-2 is the number of line rows. The i-th stock row, in StockHisId order, goes to grid
        ' row i, because Save writes exactly one stock row per line in that order.
        For i As Integer = 1 To Math.Min(dt.Rows.Count, grd.Rows - 2)
            grd.Cell(i, BId).Text = dt.Rows(i - 1)("BatchId").ToString
            grd.Cell(i, BCT).Text = dt.Rows(i - 1)("BatchType").ToString
            grd.Cell(i, BCo).Text = dt.Rows(i - 1)("BatchCode").ToString
        Next
    End Sub

    Public Sub ItemLoad(ByVal ItemId As Integer)
        Dim dt As DataTable = obj.GetDataTable("SELECT [ItemCode],[ItemName],[PRate] FROM [tblItemMaster] WHERE [ItemID]=" & ItemId)
        For Each dr As DataRow In dt.Rows
            ' The item always goes into the row holding the active cell.
            Dim r As Integer = grd.ActiveCell.Row
            grd.Cell(r, IId).Text = ItemId.ToString
            If AdvancedSearch = True Then grd.Cell(r, ICo).Text = dr("ItemCode").ToString
            grd.Cell(r, INa).Text = dr("ItemName").ToString
            ' The item's PRate becomes the default rate. BatchSearchLoad may replace it
            ' afterwards.
            grd.Cell(r, Rate).Text = dr("PRate").ToString
            grd.Cell(r, QtyIn).SetFocus()
            ' Filling the last, blank row adds a new blank row after it.
            If r = grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            ' Stock on hand is the sum of QtyIN minus QtyOut over every stock row for the item,
            ' with no filter on cost centre or voucher.
            lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemId)
        Next
    End Sub

    Public Sub BatchSearchLoad(ByVal BatchCode As String)
        Dim dt As DataTable = obj.GetDataTable("SELECT [BatchId],[BatchType],[ItemID],[PRate] FROM [tblBatch] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
        For Each dr As DataRow In dt.Rows
            ' The row is read before ItemLoad runs. The batch fields then go into the same row,
            ' and the batch PRate replaces the item rate ItemLoad set.
            Dim r As Integer = grd.ActiveCell.Row
            ItemLoad(Val(dr("ItemID").ToString))
            grd.Cell(r, BId).Text = dr("BatchId").ToString
            grd.Cell(r, BCT).Text = dr("BatchType").ToString
            grd.Cell(r, BCo).Text = BatchCode
            grd.Cell(r, Rate).Text = dr("PRate").ToString
        Next
    End Sub

    Sub Calculation(ByVal r As Integer)
        ' The row amount covers both sides. With Qty IN 2, Qty Out 0 and Rate 12.5, it is 25.00,
        ' rounded to GCurrencyRound places.
        grd.Cell(r, Amt).Text = Math.Round((Val(grd.Cell(r, QtyIn).Text) + Val(grd.Cell(r, QtyOut).Text)) * Val(grd.Cell(r, Rate).Text), GCurrencyRound).ToString("0.00")
        Summation()
    End Sub

    Sub Summation()
        Dim QI, QO, A As Double
        ' Row 0 is the header and the last row is the blank entry row, so only rows 1 to Rows-2
        ' count.
        For i As Integer = 1 To grd.Rows - 2
            QI += Val(grd.Cell(i, QtyIn).Text)
            QO += Val(grd.Cell(i, QtyOut).Text)
            ' Only consumed quantities are costed. For a row with in 2 at rate 10 and a row with
            ' out 3 at rate 5, the totals are in 2.00, out 3.00 and amount 15.00.
            A += Val(grd.Cell(i, QtyOut).Text) * Val(grd.Cell(i, Rate).Text)
        Next
        lblQtyIn.Text = QI.ToString("0.00")
        lblQtyOut.Text = QO.ToString("0.00")
        lblAmount.Text = Math.Round(A, GCurrencyRound).ToString("0.00")
    End Sub

    Private Sub Save(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' Permission level 2 is asked when editing and 1 when creating.
        If CheckPermission("Production", IIf(EditMode, 2, 1), True) = False Then Exit Sub
        ' Fewer than 3 rows means only the header and the blank row, so there are no lines.
        If grd.Rows < 3 Then
            MsgBox("Please enter items to save", MsgBoxStyle.Information)
            Exit Sub
        End If
        For i As Integer = 1 To grd.Rows - 2
            If Val(grd.Cell(i, IId).Text) = 0 Then
                MsgBox("Select Items Propertly")
                Exit Sub
            End If
            ' A line may have only Qty IN or only Qty Out, but not both zero.
            If Val(grd.Cell(i, QtyIn).Text) + Val(grd.Cell(i, QtyOut).Text) = 0 Then
                MsgBox("Qty should be greater than zero")
                Exit Sub
            End If
        Next
        Dim Err As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim SQL As String, ID As Integer
            ' With no cost centre or salesman selected, the cast throws before the transaction
            ' begins. The Catch shows the message.
            Dim CCId As Integer = CType(cboCostCenter.SelectedItem, ValueDescriptionPair).Value
            Dim SMId As Integer = CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value
            Trans = cn.BeginTransaction
            If EditMode = True Then
                ID = RefID
                ' An edit rewrites the header in place and then deletes every line and stock row
                ' of the voucher. The loop below writes them all again from the grid.
                SQL = "UPDATE [tblProduction] SET [VchNo]='" & Replace(txtVchNo.Text, "'", "''") & "',[VchDate]='" & dtpDate.Value.Date & "',[QtyIN]=" & Val(lblQtyIn.Text) & ",[QtyOut]=" & Val(lblQtyOut.Text) & ",[Amount]=" & Val(lblAmount.Text) & ",[SalesManID]=" & SMId & ",[SalesMan]='" & Replace(cboSalesMan.Text, "'", "''") & "',[Narration]='" & Replace(txtNarration.Text, "'", "''") & "',[CostCenterId]=" & CCId & ",[CostCenter]='" & Replace(cboCostCenter.Text, "'", "''") & "' WHERE [VchID]=" & ID
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
                obj.ExecuteQuery("DELETE FROM [tblPurchaseItem] WHERE [VchId]=" & ID)
                obj.ExecuteQuery("DELETE FROM [tblSalesItem] WHERE [VchId]=" & ID)
                ' Err is set when the header update or the stock delete affects no rows. The line
                ' deletes may remove nothing without setting it.
                If obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='Production' AND [RefId]=" & ID) = 0 Then Err = True
            Else
                ' A new voucher takes the next VchID from GetMaxID. The AN column gets a fresh
                ' GetVchID value inside the insert.
                ID = obj.GetMaxID("VchID", "tblProduction")
                SQL = "INSERT INTO [tblProduction] ([VchID],[VchNo],[AN],[VchDate],[QtyIN],[QtyOut],[Amount],[SalesManID],[SalesMan],[Narration],[UserId],[Date],[CostCenterId],[CostCenter]) VALUES (" & _
                    ID & ",'" & Replace(txtVchNo.Text, "'", "''") & "'," & obj.GetVchID("AN", "tblProduction", "") & ",'" & dtpDate.Value.Date & "'," & Val(lblQtyIn.Text) & "," & Val(lblQtyOut.Text) & "," & Val(lblAmount.Text) & "," & SMId & ",'" & Replace(cboSalesMan.Text, "'", "''") & "','" & Replace(txtNarration.Text, "'", "''") & "'," & UserID & ",'" & Date.Now & "'," & CCId & ",'" & Replace(cboCostCenter.Text, "'", "''") & "')"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
            End If
            For i As Integer = 1 To grd.Rows - 2
                Dim QI As Double = Val(grd.Cell(i, QtyIn).Text), QO As Double = Val(grd.Cell(i, QtyOut).Text), R As Double = Val(grd.Cell(i, Rate).Text)
                ' These are the ItemId, code and name values, with quotes doubled, shared by the
                ' purchase and sales inserts.
                Dim Item As String = Val(grd.Cell(i, IId).Text) & ",'" & Replace(grd.Cell(i, ICo).Text, "'", "''") & "','" & Replace(grd.Cell(i, INa).Text, "'", "''") & "',"
                If QI <> 0 Then
                    ' Each table's amount is its own quantity times the rate, so with QI 4 and
                    ' rate 2.5 the produced line stores 10.
                    If obj.ExecuteQuery("INSERT INTO [tblPurchaseItem] ([VchId],[SlNo],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount]) VALUES (" & ID & "," & i & "," & Item & QI & "," & R & "," & Math.Round(QI * R, GCurrencyRound) & ")") = 0 Then Err = True
                End If
                If QO <> 0 Then
                    If obj.ExecuteQuery("INSERT INTO [tblSalesItem] ([VchId],[SlNo],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount]) VALUES (" & ID & "," & i & "," & Item & QO & "," & R & "," & Math.Round(QO * R, GCurrencyRound) & ")") = 0 Then Err = True
                End If
                ' One stock row is written per grid line, holding both QtyIN and QtyOut, with the
                ' line rate as PRate and CRate. LoadData relies on this one-per-line order to
                ' restore batches.
                SQL = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[BatchId],[BatchType],[BatchCode],[ExpDate],[QtyIN],[QtyOut],[PRate],[CRate],[CostCenterId]) VALUES (" & _
                    obj.GetMaxID("[StockHisId]", "[tblStockHistory]") & ",'Production','" & dtpDate.Value.Date & "'," & ID & "," & Val(grd.Cell(i, IId).Text) & "," & Val(grd.Cell(i, BId).Text) & ",'" & Replace(grd.Cell(i, BCT).Text, "'", "''") & "','" & Replace(grd.Cell(i, BCo).Text, "'", "''") & "',''," & QI & "," & QO & "," & R & "," & R & "," & CCId & ")"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
            Next
            ' The log call runs before the commit or rollback, so it is written whatever Err is.
            obj.Log(IIf(EditMode, "EDIT", "CREATE"), "Production VchNo : " & txtVchNo.Text)
            If Err = False Then
                Trans.Commit()
                ' After a commit the form switches to a fresh new voucher, even if it had been
                ' editing.
                EditMode = False
                NewEntry()
            Else
                Trans.Rollback()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            ' A committed or rolled-back transaction no longer has a connection. The check stops a
            ' second rollback on it.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
        End Try
        ' The cursor is reset outside the Try, so it comes back on both success and error.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmProduction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F2 Then Save(sender, e)
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        EditMode = False
        NewEntry()
    End Sub

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVchNo.KeyDown, dtpDate.KeyDown, cboSalesMan.KeyDown, txtNarration.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboCostCenter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCostCenter.KeyDown
        ' Enter or Tab leaves the header fields for the item code of the blank last row.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then grd.Cell(grd.Rows - 1, ICo).SetFocus()
    End Sub

    Private Sub grd_ComboClick(ByVal Sender As Object, ByVal e As Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            ' The chosen entry's Value is the ItemID. Errors, such as no selection, are swallowed.
            If grd.ActiveCell.Col = ICo Then ItemLoad(CType(grd.ComboBox(ICo).Items(grd.ComboBox(ICo).SelectedIndex), ValueDescriptionPair).Value)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grd_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        Try
            ' A letter or digit typed in the item column opens the item search. A space typed in
            ' the batch column opens the batch search.
            If AdvancedSearch = True And grd.ActiveCell.Col = ICo And Char.IsLetterOrDigit(e.KeyChar) Then
                frmItemSearch.MdiParent = Me.MdiParent
                frmItemSearch.Search(e.KeyChar, Me, "Production")
                frmItemSearch.Show()
                frmItemSearch.Activate()
            End If
            If BarCode = True And grd.ActiveCell.Col = BCo And e.KeyChar = " " Then
                frmBatchSearch.MdiParent = Me.MdiParent
                frmBatchSearch.Search(e.KeyChar, Me, "Production")
                frmBatchSearch.Show()
                frmBatchSearch.Activate()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        ' Only line rows can be deleted, never the header or the trailing blank row. The totals
        ' are then rebuilt.
        If e.KeyCode = Keys.F8 And grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
            grd.Row(grd.ActiveCell.Row).Delete()
            Summation()
        End If
    End Sub

    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        ' The row is recalculated after every key in a quantity or rate cell, so the totals follow
        ' typing.
        If grd.ActiveCell.Col = QtyIn Or grd.ActiveCell.Col = QtyOut Or grd.ActiveCell.Col = Rate Then Calculation(grd.ActiveCell.Row)
    End Sub
End Class
