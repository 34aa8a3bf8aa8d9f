Imports FlexCell

''' <summary>
''' A journal or contra voucher entry form. Ledger lines go into a FlexCell grid with a debit or a
''' credit amount, and Sum keeps the two totals in lblDebit and lblCredit. Bind builds the list of
''' saved vouchers of this type plus one last row for the next voucher. Prev and Next move RowIndex
''' through that list, and ShowVoucher either loads a saved voucher through LoadData or clears the
''' form. Save checks that the voucher balances, then in one transaction writes the header, the
''' detail lines and one tblAccounts row per line, and finally resets to a new voucher. VchType must
''' be set through LoadWindow before Load runs, because the title, the ledger query and every SQL
''' statement use it.
''' </summary>
Public Class frmJournal
    ''' <summary>
    ''' Column indexes of grd. LId, the line's ledger id, is hidden.
    ''' </summary>
    Public Const SNo As Integer = 0, LId As Integer = 1, LNa As Integer = 2, DAmt As Integer = 3, CAmt As Integer = 4
    Dim obj As New clsdbConnect("")
    Dim VchType As String
    Dim EditMode As Boolean
    ''' <summary>
    ''' VchId of the voucher being shown or edited. Save uses it as the key when EditMode is set.
    ''' </summary>
    Dim RefId As Integer
    Dim IsLoaded As Boolean
    ''' <summary>
    ''' True only inside LoadData, so that filling cells does not start a Sum for each cell.
    ''' </summary>
    Dim flgLoad As Boolean
    ''' <summary>
    ''' Columns VchId and VchNo, from Bind. Saved vouchers come first and the provisional row is
    ''' last.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Position in dt. Only the last position means a new, unsaved voucher.
    ''' </summary>
    Dim RowIndex As Integer

    ''' <summary>
    ''' VchType is Journal or Contra; View opens voucher RefId for editing. An open default
    ''' instance is reloaded in the new mode.
    ''' </summary>
    Public Sub LoadWindow(ByVal _VchType As String, ByVal View As Boolean, ByVal _RefId As Integer)
        VchType = _VchType
        EditMode = View
        RefId = _RefId
        ' Load fires once per instance, so an instance that is already loaded is refreshed by
        ' calling the handler directly. IsLoaded is set at the end of Load.
        If IsLoaded Then frmJournal_Load(Me, EventArgs.Empty)
    End Sub

    Private Sub frmJournal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetWindow()
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", True)
        ' A contra moves money between cash and bank ledgers only.
        If VchType = "Contra" Then
            FillItemData(grd.ComboBox(LNa), "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroupID]=15 OR [AccountGroupID]=16 ORDER BY [LedgerName]", False)
        Else
            FillItemData(grd.ComboBox(LNa), "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [Active]='True' ORDER BY [LedgerName]", False)
        End If
        Bind()
        NewEntry()
        If EditMode Then
            ' The loop stops before the provisional last row, so only saved vouchers can match. If
            ' none matches, the form stays on the new entry that NewEntry prepared.
            For i As Integer = 0 To dt.Rows.Count - 2
                If Val(dt.Rows(i).Item(0).ToString) = RefId Then ShowVoucher(i)
            Next
        End If
        IsLoaded = True
    End Sub

    Sub SetWindow()
        Me.Text = VchType
        With grd
            .Cols = 5
            .Cell(0, SNo).Text = "SlNo"
            .Cell(0, LNa).Text = "Ledger"
            .Cell(0, DAmt).Text = "Debit"
            .Cell(0, CAmt).Text = "Credit"
            .Column(LId).Visible = False
            .Column(LNa).Width = 400
            .Column(DAmt).Width = 180
            .Column(CAmt).Width = 180
            .Column(LNa).CellType = CellTypeEnum.ComboBox
            .ComboBox(LNa).AutoComplete = True
            For c As Integer = DAmt To CAmt
                .Column(c).Mask = MaskEnum.Numeric
                .Column(c).DecimalLength = 2
                .Column(c).MaxLength = 10
                .Column(c).Alignment = AlignmentEnum.RightCenter
            Next
        End With
        ' Setting Value outside MinDate and MaxDate throws. The empty catch keeps whatever
        ' assignments already succeeded.
        Try
            Me.dtpDate.MinDate = FyStartDate
            Me.dtpDate.MaxDate = FyEndDate
            Me.dtpDate.Value = LoginDate
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The voucher list for Prev and Next, plus a last row for the voucher not yet saved.
    ''' </summary>
    Sub Bind()
        dt = obj.GetDataTable("SELECT [VchId],[VchNo] FROM [tblJournal] WHERE [VchType]='" & VchType & "' ORDER BY [VchId]")
        Dim dr As DataRow = dt.NewRow
        dr("VchId") = obj.GetMaxID("VchId", "tblJournal")
        dr("VchNo") = obj.GetVchID("AN", "tblJournal", VchType)
        dt.Rows.Add(dr)
        ' RowIndex starts on the provisional row, and txt shows its VchNo.
        RowIndex = dt.Rows.Count - 1
        txt.Text = dt.Rows(RowIndex).Item(1).ToString
    End Sub

    Sub NewEntry()
        ' Rows are deleted from the bottom so the remaining indexes do not shift. Row 0 is the
        ' header and stays.
        For RI As Integer = grd.Rows - 1 To 1 Step -1
            grd.Row(RI).Delete()
        Next
        ' The header plus one blank entry row. The grid always keeps one trailing blank row, so
        ' data lines are rows 1 to Rows-2.
        grd.Rows = 2
        txtVchNo.Text = obj.GetVchID("AN", "tblJournal", VchType)
        txtNarration.Text = ""
        lblDebit.Text = "0.00"
        lblCredit.Text = "0.00"
    End Sub

    Sub LoadData(ByVal VchId As Integer)
        NewEntry()
        ' If no header row is found, the fields keep the cleared values from NewEntry.
        Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [VchNo],[VchDate],[SalesMan],[Narration] FROM [tblJournal] WHERE [VchId]=" & VchId)
        For Each dr As DataRow In ds.Tables(0).Rows
            txtVchNo.Text = dr("VchNo").ToString
            dtpDate.Value = dr("VchDate")
            cboSalesMan.Text = dr("SalesMan").ToString
            txtNarration.Text = dr("Narration").ToString
        Next
        ds = obj.ExcuteSelectQuery("SELECT [LedgerId],[Ledger],[AmountD],[AmountC] FROM [tblJournalDetails] WHERE [VchId]=" & VchId & " ORDER BY [SlNo]")
        ' CellChange skips Sum while this flag is set, and Sum runs once after the loop.
        flgLoad = True
        Dim RI As Integer = 1
        For Each dr As DataRow In ds.Tables(0).Rows
            grd.Cell(RI, LId).Text = dr("LedgerId").ToString
            grd.Cell(RI, LNa).Text = dr("Ledger").ToString
            ' A zero amount stays blank, so each line shows only its own side.
            If Val(dr("AmountD").ToString) <> 0 Then grd.Cell(RI, DAmt).Text = Val(dr("AmountD").ToString).ToString("0.00")
            If Val(dr("AmountC").ToString) <> 0 Then grd.Cell(RI, CAmt).Text = Val(dr("AmountC").ToString).ToString("0.00")
            ' Each loaded line adds a row, so one blank row is still left at the end.
            grd.Rows += 1
            RI += 1
        Next
        flgLoad = False
        Sum()
    End Sub

    Sub grd_ComboClick(ByVal Sender As Object, ByVal e As Grid.ComboClickEventArgs) Handles grd.ComboClick
        Try
            Dim RI As Integer = grd.ActiveCell.Row
            ' The hidden LId cell takes the ledger id of the chosen item. If no item is selected,
            ' the cast fails and the catch ignores it.
            grd.Cell(RI, LId).Text = CType(grd.ComboBox(LNa).SelectedItem, ValueDescriptionPair).Value
            ' Choosing a ledger on the trailing blank row adds a new blank row, which keeps that
            ' row present.
            If RI = grd.Rows - 1 Then grd.Rows += 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grd_CellChange(ByVal Sender As Object, ByVal e As Grid.CellChangeEventArgs) Handles grd.CellChange
        If (e.Col = DAmt Or e.Col = CAmt) And Not flgLoad Then Sum()
    End Sub

    Public Sub Sum()
        Dim TDr, TCr As Double
        ' Val returns 0 for blank text, so empty cells and the trailing blank row add nothing.
        For RI As Integer = 1 To grd.Rows - 1
            TDr = TDr + Val(grd.Cell(RI, DAmt).Text)
            TCr = TCr + Val(grd.Cell(RI, CAmt).Text)
        Next
        lblDebit.Text = TDr.ToString("0.00")
        lblCredit.Text = TCr.ToString("0.00")
    End Sub

    Private Sub Save(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' Contra is gated by the Journal permission, as its delete is.
        If EditMode Then
            If Not CheckPermission("Journal", PermissionAction.Edit, True) Then Exit Sub
        Else
            If Not CheckPermission("Journal", PermissionAction.Create, True) Then Exit Sub
        End If
        ' Two filled lines give Rows = 4: the header, two lines and the blank row. So fewer than
        ' two lines is rejected.
        If grd.Rows < 4 Or Val(lblDebit.Text) = 0 Then
            MsgBox("Please Enter Voucher entries", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The totals are compared as their two-decimal label texts, so balance is checked to the
        ' cent.
        If Val(lblDebit.Text) <> Val(lblCredit.Text) Then
            MsgBox("Debit and Credit totals are not equal", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Each line posts against the first ledger of the other side.
        Dim FirstDr, FirstCr As Integer
        ' The loop runs from the bottom up, so FirstDr and FirstCr end on the topmost debit and
        ' credit rows. For example, rows 1 Dr, 2 Cr and 3 Cr give FirstDr = 1 and FirstCr = 2.
        For RI As Integer = grd.Rows - 2 To 1 Step -1
            ' Every line needs a ledger id and a nonzero amount. A line with both amounts counts
            ' as a debit on the next line.
            If Val(grd.Cell(RI, LId).Text) = 0 Or Val(grd.Cell(RI, DAmt).Text) + Val(grd.Cell(RI, CAmt).Text) = 0 Then
                MsgBox("Select Ledger and Amount Properly", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Val(grd.Cell(RI, DAmt).Text) <> 0 Then FirstDr = RI Else FirstCr = RI
        Next
        Dim Err As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            Trans = cn.BeginTransaction
            ' A salesman must be selected. With none, .Value on Nothing throws after the
            ' transaction has begun, and the catch rolls it back.
            Dim SMId As Integer = Val(CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value)
            Dim ID As Integer, SQL As String
            If EditMode Then
                ID = RefId
                SQL = "UPDATE [tblJournal] SET [VchNo]='" & SqlText(txtVchNo.Text) & "',[VchDate]='" & dtpDate.Value.Date & "',[Amount]=" & Val(lblDebit.Text) & ",[SalesManID]=" & SMId & ",[SalesMan]='" & SqlText(cboSalesMan.Text) & "',[Narration]='" & SqlText(txtNarration.Text) & "' WHERE [VchId]=" & ID
                ' Any insert or update that affects zero rows sets Err, and the whole transaction
                ' is then rolled back.
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
                ' An edit replaces all lines. The old detail and account rows are deleted, then
                ' every grid line is inserted again below.
                obj.ExecuteQuery("DELETE FROM [tblJournalDetails] WHERE [VchId]=" & ID)
                If obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='" & VchType & "' AND [VchId]=" & ID) = 0 Then Err = True
            Else
                ID = obj.GetMaxID("VchId", "tblJournal")
                Dim AN As Integer = obj.GetVchID("AN", "tblJournal", VchType)
                SQL = "INSERT INTO [tblJournal] ([VchId],[VchNo],[AN],[VchType],[VchDate],[Amount],[SalesManID],[SalesMan],[Narration],[UserId],[Date]) VALUES (" & ID & ",'" & SqlText(txtVchNo.Text) & "'," & AN & ",'" & VchType & "','" & dtpDate.Value.Date & "'," & Val(lblDebit.Text) & "," & SMId & ",'" & SqlText(cboSalesMan.Text) & "','" & SqlText(txtNarration.Text) & "'," & UserID & ",'" & Date.Now & "')"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
            End If
            ' AccountID goes up by one for each line, so the lines get consecutive ids.
            Dim AccountID As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
            For RI As Integer = 1 To grd.Rows - 2
                Dim LL As Integer = Val(grd.Cell(RI, LId).Text)
                Dim AmtD As Double = Val(grd.Cell(RI, DAmt).Text)
                Dim AmtC As Double = Val(grd.Cell(RI, CAmt).Text)
                Dim DrCr As String = If(AmtD <> 0, "Dr", "Cr")
                ' For rows 1 Dr ledger A 100, 2 Cr B 60 and 3 Cr C 40, row 1 posts "To B" with
                ' CrLID B. Rows 2 and 3 post "By A" with CrLID A.
                Dim Opp As Integer = If(AmtD <> 0, FirstCr, FirstDr)
                ' The grid row number is stored as SlNo, which LoadData sorts by.
                SQL = "INSERT INTO [tblJournalDetails] ([VchId],[SlNo],[LedgerId],[Ledger],[DrCr],[AmountD],[AmountC],[Narration]) VALUES (" & ID & "," & RI & "," & LL & ",'" & SqlText(grd.Cell(RI, LNa).Text) & "','" & DrCr & "'," & AmtD & "," & AmtC & ",'')"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
                SQL = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1],[AmountD],[AmountC],[SalesManID],[Narration],[VchId],[Set]) VALUES(" & AccountID & ",'" & SqlText(txtVchNo.Text) & "','" & VchType & "','" & dtpDate.Value.Date & "'," & LL & ",'" & DrCr & "'," & Val(grd.Cell(Opp, LId).Text) & ",'" & If(AmtD <> 0, "To ", "By ") & SqlText(grd.Cell(Opp, LNa).Text) & "','" & SqlText(grd.Cell(RI, LNa).Text) & "'," & AmtD & "," & AmtC & "," & SMId & ",'" & SqlText(txtNarration.Text) & "'," & ID & "," & If(LL = LI.Cash, 0, 1) & ")"
                If obj.ExecuteQuery(SQL) = 0 Then Err = True
                AccountID = AccountID + 1
            Next
            If EditMode Then
                obj.Log("EDIT", VchType & " VchNo : " & txtVchNo.Text)
            Else
                obj.Log("CREATE", VchType & " VchNo : " & txtVchNo.Text)
            End If
            ' On success the form returns to a new voucher, and Bind adds the saved voucher to the
            ' list with a fresh provisional row. On Err the entries stay on screen and no message
            ' is shown.
            If Not Err Then
                Trans.Commit()
                EditMode = False
                NewEntry()
                Bind()
            Else
                Trans.Rollback()
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Information)
            Trans.Rollback()
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the text can sit inside a quoted SQL literal.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        If RowIndex > 0 Then ShowVoucher(RowIndex - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Next can reach the provisional row, which ShowVoucher clears for a new entry.
        If RowIndex < dt.Rows.Count - 1 Then ShowVoucher(RowIndex + 1)
    End Sub

    ''' <summary>
    ''' Shows row i of the voucher list; the last row is the new voucher.
    ''' </summary>
    Sub ShowVoucher(ByVal i As Integer)
        RowIndex = i
        txt.Text = dt.Rows(i).Item(1).ToString
        RefId = Val(dt.Rows(i).Item(0).ToString)
        ' Every row except the last is a saved voucher and opens for editing.
        EditMode = RowIndex < dt.Rows.Count - 1
        If EditMode Then LoadData(RefId) Else NewEntry()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        EditMode = False
        NewEntry()
        ' Bind queries the list again and puts RowIndex back on the provisional row.
        Bind()
    End Sub

    Private Sub frmJournal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then Save(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmJournal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres the form on frmMain's size, moved by fixed pixel offsets.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown, txtNarration.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDate.KeyDown
        ' Focus jumps to the ledger cell of the trailing blank row, where the next line is
        ' entered.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then grd.Cell(grd.Rows - 1, LNa).SetFocus()
    End Sub
End Class
