Imports FlexCell

''' <summary>
''' Stock transfer between cost centres: each line leaves the source cost centre (QtyOut) and enters
''' the destination (QtyIN) in tblStockHistory, at the purchase rate.
''' </summary>
Public Class frmStockTransfer
    Public Const SNo As Integer = 0, BId As Integer = 1, BCo As Integer = 2, IId As Integer = 3, ICo As Integer = 4, INa As Integer = 5, _
                    Qty As Integer = 6, PRate As Integer = 7, CRat As Integer = 8, SRate As Integer = 9, MRP As Integer = 10, Amt As Integer = 11, BCT As Integer = 12
    Dim obj As New clsdbConnect("")
    Dim VchType As String = "StockTransfer"
    ''' <summary>
    ''' Set by LoadWindow before the form is shown and read in the Load handler. Save turns it off
    ''' after a commit, so the next save inserts a new voucher instead of updating RefID.
    ''' </summary>
    Dim EditMode As Boolean
    Dim RefID As Integer

    ''' <summary>
    ''' Must run before the form's Load event, because Load reads EditMode and RefID to decide
    ''' whether to call LoadData.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, ByVal _RefId As Integer)
        EditMode = _EditMode
        RefID = _RefId
    End Sub

    ''' <summary>
    ''' Order matters here. SetWindow turns the item code column into a combo before FillItemData
    ''' fills it, and the cost centre and salesman combos are filled before LoadData picks entries
    ''' by their text.
    ''' </summary>
    Private Sub frmStockTransfer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetWindow()
        If AdvancedSearch = False Then FillItemData(grd.ComboBox(ICo), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        FillItemData(cboFromCostCenter, "SELECT [CostCenterID],[CostCenter] FROM [tblCostCenter] ORDER BY [CostCenterId]", True)
        FillItemData(cboToCostCenter, "SELECT [CostCenterID],[CostCenter] FROM [tblCostCenter] ORDER BY [CostCenterId]", True)
        NewEntry()
        If EditMode = True Then LoadData(RefID)
    End Sub

    ''' <summary>
    ''' Row 0 of grd is the header row. The hidden BId, IId, CRat and BCT columns still hold values,
    ''' which Save writes to the database.
    ''' </summary>
    Sub SetWindow()
        With grd
            .Cell(0, SNo).Text = "SlNo"
            .Cell(0, BCo).Text = "BatchCode"
            .Cell(0, ICo).Text = "Item Code"
            .Cell(0, INa).Text = "Item Name"
            .Cell(0, Qty).Text = "Qty"
            .Cell(0, PRate).Text = "P.Rate"
            .Cell(0, SRate).Text = "S.Rate"
            .Cell(0, MRP).Text = "MRP"
            .Cell(0, Amt).Text = "Amount"
            .Column(BId).Visible = False
            .Column(IId).Visible = False
            .Column(CRat).Visible = False
            .Column(BCT).Visible = False
            ' The batch code column is shown only when BarCode is on. A space typed there opens
            ' the batch search in grd_KeyPress.
            .Column(BCo).Visible = BarCode
            .Column(ICo).Width = 200
            .Column(INa).Width = 250
            .Column(BCo).Width = 150
            ' With AdvancedSearch on, the item code cell stays plain text and the item is chosen
            ' through frmItemSearch, opened in grd_KeyPress.
            If AdvancedSearch = False Then
                .Column(ICo).CellType = CellTypeEnum.ComboBox
                .ComboBox(ICo).AutoComplete = True
            End If
            ' These columns are filled from the item or batch master or by Calculation, so the
            ' user can edit only Qty and the code cells.
            For Each c As Integer In New Integer() {INa, PRate, SRate, MRP, Amt}
                .Column(c).Locked = True
            Next
            .Column(Qty).MaxLength = 10
            .Column(Qty).Mask = MaskEnum.Numeric
            ' GQtyRound sets how many decimals the user may type in Qty.
            .Column(Qty).DecimalLength = GQtyRound
            For Each c As Integer In New Integer() {Qty, PRate, SRate, MRP, Amt}
                .Column(c).Alignment = AlignmentEnum.RightCenter
            Next
        End With
        ' A DateTimePicker throws if MinDate, MaxDate and Value clash, for example when LoginDate
        ' falls outside the financial year. The exception is swallowed, so the picker keeps
        ' whatever limits were set before the failing line.
        Try
            dtpDate.MinDate = FyStartDate
            dtpDate.MaxDate = FyEndDate
            dtpDate.Value = LoginDate
        Catch ex As Exception
        End Try
    End Sub

    Sub NewEntry()
        ' Setting Rows to 1 removes every data row. Setting it back to 2 leaves a single blank
        ' entry row, so the grid keeps its shape: header, data rows 1 to Rows-2, and a blank last
        ' row.
        grd.Rows = 1
        grd.Rows = 2
        lblQty.Text = "0.00"
        lblAmount.Text = "0.00"
        lblSOH.Text = "0.00"
        txtNarration.Text = ""
        ' Proposes the next voucher number. In edit mode LoadData overwrites it with the stored
        ' number.
        txtVchNo.Text = obj.GetVchID("AN", "tblStockTransfer", VchType)
        dtpDate.Focus()
    End Sub

    ''' <summary>
    ''' The cost centre and salesman combos are set by text, so they select an entry only when the
    ''' stored name matches a listed item. Save later reads the ids from SelectedItem, not from the
    ''' text.
    ''' </summary>
    Sub LoadData(ByVal VchID As Integer)
        NewEntry()
        Dim dt As DataTable = obj.GetDataTable("SELECT [VchNo],[VchDate],[Qty],[Amount],[SalesMan],[Narration],[FromCostCenter],[ToCostCenter] FROM [tblStockTransfer] WHERE [VchId]=" & VchID)
        For Each dr As DataRow In dt.Rows
            txtVchNo.Text = dr("VchNo").ToString
            dtpDate.Value = CDate(dr("VchDate"))
            lblQty.Text = Val(dr("Qty").ToString).ToString("0.00")
            ' The header totals are taken as stored; Summation does not run here.
            lblAmount.Text = Val(dr("Amount").ToString).ToString("0.00")
            cboSalesMan.Text = dr("SalesMan").ToString
            txtNarration.Text = dr("Narration").ToString
            cboFromCostCenter.Text = dr("FromCostCenter").ToString
            cboToCostCenter.Text = dr("ToCostCenter").ToString
        Next
        dt = obj.GetDataTable("SELECT [BatchId],[BatchType],[BatchCode],[ItemID],[ItemCode],[ItemName],[Qty],[PRate],[CRate],[SRate],[MRP],[Amount] FROM [tblStockTransferDetails] WHERE [VchId]=" & VchID & " ORDER BY [SlNo]")
        ' Each loaded line grows the grid by one row, so the blank entry row stays last. For
        ' example, three detail rows take Rows from 2 to 5, with data in rows 1 to 3 and row 4
        ' empty.
        Dim r As Integer = 1
        For Each dr As DataRow In dt.Rows
            grd.Cell(r, BId).Text = dr("BatchId").ToString
            grd.Cell(r, BCT).Text = dr("BatchType").ToString
            grd.Cell(r, BCo).Text = dr("BatchCode").ToString
            grd.Cell(r, IId).Text = dr("ItemID").ToString
            grd.Cell(r, ICo).Text = dr("ItemCode").ToString
            grd.Cell(r, INa).Text = dr("ItemName").ToString
            grd.Cell(r, Qty).Text = dr("Qty").ToString
            grd.Cell(r, PRate).Text = dr("PRate").ToString
            grd.Cell(r, CRat).Text = dr("CRate").ToString
            grd.Cell(r, SRate).Text = dr("SRate").ToString
            grd.Cell(r, MRP).Text = dr("MRP").ToString
            grd.Cell(r, Amt).Text = Val(dr("Amount").ToString).ToString("0.00")
            r = r + 1
            grd.Rows = grd.Rows + 1
        Next
    End Sub

    ''' <summary>
    ''' Fills the active row from the item master. The code cell is written only under
    ''' AdvancedSearch, because in combo mode it already shows the pick. When the active row is the
    ''' blank last row, a new blank row is appended. The stock balance needs a source cost centre to
    ''' be selected.
    ''' </summary>
    Public Sub ItemLoad(ByVal ItemId As Integer)
        Dim dt As DataTable = obj.GetDataTable("SELECT [ItemCode],[ItemName],[PRate],[CRate],[SRate],[MRP] FROM [tblItemMaster] WHERE [ItemID]=" & ItemId)
        For Each dr As DataRow In dt.Rows
            Dim r As Integer = grd.ActiveCell.Row
            grd.Cell(r, IId).Text = ItemId.ToString
            If AdvancedSearch = True Then grd.Cell(r, ICo).Text = dr("ItemCode").ToString
            grd.Cell(r, INa).Text = dr("ItemName").ToString
            grd.Cell(r, PRate).Text = dr("PRate").ToString
            grd.Cell(r, CRat).Text = dr("CRate").ToString
            grd.Cell(r, SRate).Text = dr("SRate").ToString
            grd.Cell(r, MRP).Text = dr("MRP").ToString
            grd.Cell(r, Qty).SetFocus()
            If r = grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            ' The stock that can leave is the one at the source cost centre.
            lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemId & " AND [CostCenterId]=" & CType(cboFromCostCenter.SelectedItem, ValueDescriptionPair).Value)
        Next
    End Sub

    ''' <summary>
    ''' r is captured before ItemLoad, which moves focus to the Qty cell. The batch rates are
    ''' written after ItemLoad so that they replace the item master rates ItemLoad just put in the
    ''' row.
    ''' </summary>
    Public Sub BatchSearchLoad(ByVal BatchCode As String)
        Dim dt As DataTable = obj.GetDataTable("SELECT [BatchId],[BatchType],[ItemID],[PRate],[CRate],[SRate],[MRP] FROM [tblBatch] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'")
        For Each dr As DataRow In dt.Rows
            Dim r As Integer = grd.ActiveCell.Row
            ItemLoad(Val(dr("ItemID").ToString))
            grd.Cell(r, BId).Text = dr("BatchId").ToString
            grd.Cell(r, BCT).Text = dr("BatchType").ToString
            grd.Cell(r, BCo).Text = BatchCode
            grd.Cell(r, PRate).Text = dr("PRate").ToString
            grd.Cell(r, CRat).Text = dr("CRate").ToString
            grd.Cell(r, SRate).Text = dr("SRate").ToString
            grd.Cell(r, MRP).Text = dr("MRP").ToString
        Next
    End Sub

    ''' <summary>
    ''' Amount is Qty × PRate, rounded to GCurrencyRound decimals and then shown with two decimals.
    ''' For example, Qty 2.5 and PRate 40.333 give 100.8325, which becomes 100.83 when
    ''' GCurrencyRound is 2. A blank cell counts as 0 through Val.
    ''' </summary>
    Sub Calculation(ByVal r As Integer)
        grd.Cell(r, Amt).Text = Math.Round(Val(grd.Cell(r, Qty).Text) * Val(grd.Cell(r, PRate).Text), GCurrencyRound).ToString("0.00")
        Summation()
    End Sub

    ''' <summary>
    ''' Sums rows 1 to Rows-2, skipping the header and the blank entry row. For example, quantities
    ''' 2, 3 and 5 give 10.00.
    ''' </summary>
    Sub Summation()
        Dim Q, A As Double
        For i As Integer = 1 To grd.Rows - 2
            Q += Val(grd.Cell(i, Qty).Text)
            A += Val(grd.Cell(i, Amt).Text)
        Next
        lblQty.Text = Q.ToString("0.00")
        lblAmount.Text = A.ToString("0.00")
    End Sub

    Private Sub Save(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        If CheckPermission(VchType, IIf(EditMode, 2, 1), True) = False Then Exit Sub
        ' Rows below 3 means there is only the header and the blank entry row, so no data rows
        ' exist.
        If grd.Rows < 3 Then
            MsgBox("Please enter items to save", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Every data row needs an item id and a quantity that does not evaluate to zero. The first
        ' failing row stops the save before any database work starts.
        For i As Integer = 1 To grd.Rows - 2
            If Val(grd.Cell(i, IId).Text) = 0 Then
                MsgBox("Select Items Propertly")
                Exit Sub
            End If
            If Val(grd.Cell(i, Qty).Text) = 0 Then
                MsgBox("Qty should be greater than zero")
                Exit Sub
            End If
        Next
        ' Err becomes true whenever ExecuteQuery reports zero rows affected. Any such result makes
        ' the whole voucher roll back instead of commit.
        Dim Err As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim SQL As String, ID As Integer
            ' The ids come from the selected combo entries, and the names written beside them come
            ' from the combo text.
            Dim FromId As Integer = CType(cboFromCostCenter.SelectedItem, ValueDescriptionPair).Value
            Dim ToId As Integer = CType(cboToCostCenter.SelectedItem, ValueDescriptionPair).Value
            Dim SMId As Integer = CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value
            ' Every statement below runs between this point and the Commit or Rollback that
            ' follows.
            Trans = cn.BeginTransaction
            ' Editing rewrites the header, then deletes all old detail and stock history rows for
            ' this voucher. The loop below re-inserts them from the grid, so the saved lines
            ' always mirror the grid.
            If EditMode = True Then
                ID = RefID
                SQL = "UPDATE [tblStockTransfer] SET [VchNo]='" & Replace(txtVchNo.Text, "'", "''") & "',[VchDate]='" & dtpDate.Value.Date & "',[Qty]=" & Val(lblQty.Text) & ",[Amount]=" & Val(lblAmount.Text) & ",[Narration]='" & Replace(txtNarration.Text, "'", "''") & "',[SalesManId]=" & SMId & ",[SalesMan]='" & Replace(cboSalesMan.Text, "'", "''") & "',[FromCostCenterId]=" & FromId & ",[FromCostCenter]='" & Replace(cboFromCostCenter.Text, "'", "''") & "',[ToCostCenterId]=" & ToId & ",[ToCostCenter]='" & Replace(cboToCostCenter.Text, "'", "''") & "' WHERE [VchId]=" & ID
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
                If obj.ExecuteQuery("DELETE FROM [tblStockTransferDetails] WHERE [VchId]=" & ID) = 0 Then Err = True
                If obj.ExecuteQuery("DELETE FROM [tblStockHistory] WHERE [VchType]='StockTransfer' AND [RefId]=" & ID) = 0 Then Err = True
            Else
                ' A new voucher takes its VchId from GetMaxID. The same ID then links the detail
                ' and history rows.
                ID = obj.GetMaxID("VchId", "tblStockTransfer")
                SQL = "INSERT INTO [tblStockTransfer] ([VchId],[VchNo],[AN],[VchDate],[VchType],[Qty],[Amount],[Narration],[SalesManId],[SalesMan],[Date],[UserId],[FromCostCenterId],[FromCostCenter],[ToCostCenterId],[ToCostCenter]) VALUES (" & _
                    ID & ",'" & Replace(txtVchNo.Text, "'", "''") & "'," & obj.GetVchID("AN", "tblStockTransfer", VchType) & ",'" & dtpDate.Value.Date & "','" & VchType & "'," & Val(lblQty.Text) & "," & Val(lblAmount.Text) & ",'" & Replace(txtNarration.Text, "'", "''") & "'," & SMId & ",'" & Replace(cboSalesMan.Text, "'", "''") & "','" & Date.Now & "'," & UserID & "," & _
                    FromId & ",'" & Replace(cboFromCostCenter.Text, "'", "''") & "'," & ToId & ",'" & Replace(cboToCostCenter.Text, "'", "''") & "')"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
            End If
            For i As Integer = 1 To grd.Rows - 2
                ' The Batch and Rates fragments are shared by the detail insert and the history
                ' inserts. Their field order must match the column lists in both INSERT
                ' statements.
                Dim Batch As String = Val(grd.Cell(i, BId).Text) & ",'" & Replace(grd.Cell(i, BCT).Text, "'", "''") & "','" & Replace(grd.Cell(i, BCo).Text, "'", "''") & "'," & Val(grd.Cell(i, IId).Text)
                Dim Rates As String = Val(grd.Cell(i, PRate).Text) & "," & Val(grd.Cell(i, CRat).Text) & "," & Val(grd.Cell(i, SRate).Text) & "," & Val(grd.Cell(i, MRP).Text)
                Dim Q As Double = Val(grd.Cell(i, Qty).Text)
                SQL = "INSERT INTO [tblStockTransferDetails] ([VchId],[SlNo],[BatchId],[BatchType],[BatchCode],[ItemID],[ItemCode],[ItemName],[Qty],[PRate],[CRate],[SRate],[MRP],[Amount]) VALUES (" & _
                    ID & "," & i & "," & Batch & ",'" & Replace(grd.Cell(i, ICo).Text, "'", "''") & "','" & Replace(grd.Cell(i, INa).Text, "'", "''") & "'," & Q & "," & Rates & "," & Val(grd.Cell(i, Amt).Text) & ")"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
                ' One row leaves the source cost centre, one enters the destination.
                For Each cc As Integer In New Integer() {FromId, ToId}
                    ' For a quantity of 5 moving from centre 1 to centre 2, centre 1 gets QtyIN 0
                    ' and QtyOut 5, and centre 2 gets QtyIN 5 and QtyOut 0. If both combos point
                    ' to the same centre, both IIf tests are true, so both rows carry 5 in and 5
                    ' out. ExpDate is written as an empty string. Each row takes its own
                    ' StockHisId from GetMaxID.
                    SQL = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[BatchId],[BatchType],[BatchCode],[ItemID],[ExpDate],[QtyIN],[QtyOut],[PRate],[CRate],[SRate],[MRP],[CostCenterId]) VALUES (" & _
                        obj.GetMaxID("[StockHisId]", "[tblStockHistory]") & ",'StockTransfer','" & dtpDate.Value.Date & "'," & ID & "," & Batch & ",''," & IIf(cc = ToId, Q, 0) & "," & IIf(cc = FromId, Q, 0) & "," & Rates & "," & cc & ")"
                    If obj.ExecuteQuery(SQL) = 0 Then Err = True
                Next
            Next
            ' The log entry is written before the commit or rollback decision.
            obj.Log(IIf(EditMode, "EDIT", "CREATE"), "StockTransfer VchNo : " & txtVchNo.Text)
            ' On success the form is cleared for a new voucher. On failure the grid keeps what the
            ' user typed, so the save can be tried again.
            If Err = False Then
                Trans.Commit()
                EditMode = False
                NewEntry()
            Else
                Trans.Rollback()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            ' After a commit or rollback a transaction's Connection is Nothing. This check stops a
            ' second rollback on a transaction that has already finished.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
        End Try
        ' Reached on success, on rollback and after an exception.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Escape closes the form and F2 runs the same Save as the toolbar button.
    ''' </summary>
    Private Sub frmStockTransfer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F2 Then Save(sender, e)
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        ' Turning EditMode off means the next save inserts a new voucher instead of updating the
        ' loaded one.
        EditMode = False
        NewEntry()
    End Sub

    ''' <summary>
    ''' These header fields share one focus-moving helper. The To cost centre is handled on its own
    ''' because it jumps into the grid.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVchNo.KeyDown, dtpDate.KeyDown, cboFromCostCenter.KeyDown, cboSalesMan.KeyDown, txtNarration.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboToCostCenter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboToCostCenter.KeyDown
        ' Jumps to the item code cell of the blank last row, where the next line is entered.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then grd.Cell(grd.Rows - 1, ICo).SetFocus()
    End Sub

    ''' <summary>
    ''' The selected combo entry's Value is the ItemID loaded by FillItemData. If nothing is
    ''' selected, the exception is swallowed and the row is left unchanged.
    ''' </summary>
    Private Sub grd_ComboClick(ByVal Sender As Object, ByVal e As Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            If grd.ActiveCell.Col = ICo Then ItemLoad(CType(grd.ComboBox(ICo).Items(grd.ComboBox(ICo).SelectedIndex), ValueDescriptionPair).Value)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grd_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        Try
            ' The search form is passed the typed character, this form and the voucher type.
            If AdvancedSearch = True And grd.ActiveCell.Col = ICo And Char.IsLetterOrDigit(e.KeyChar) Then
                frmItemSearch.MdiParent = Me.MdiParent
                frmItemSearch.Search(e.KeyChar, Me, "StockTransfer")
                frmItemSearch.Show()
                frmItemSearch.Activate()
            End If
            If BarCode = True And grd.ActiveCell.Col = BCo And e.KeyChar = " " Then
                frmBatchSearch.MdiParent = Me.MdiParent
                frmBatchSearch.Search(e.KeyChar, Me, "StockTransfer")
                frmBatchSearch.Show()
                frmBatchSearch.Activate()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        ' F8 deletes only a data row: never the header and never the blank entry row. The totals
        ' are then recomputed.
        If e.KeyCode = Keys.F8 And grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
            grd.Row(grd.ActiveCell.Row).Delete()
            Summation()
        End If
    End Sub

    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        ' Runs on every key release in a Qty cell, so the row amount and the totals follow the
        ' typing.
        If grd.ActiveCell.Col = Qty Then Calculation(grd.ActiveCell.Row)
    End Sub
End Class
