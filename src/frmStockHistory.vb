''' <summary>
''' Builds a stock summary report. On load it fills the item filter with active items and limits
''' both date pickers to the financial year. btnShow_Click, also run by F5, builds a grouped SQL
''' query from the item, batch, rate and date choices. LoadWindow runs that query through obj and
''' writes its first result table into grd, with headers in row 0, data from row 1 and a bold totals
''' row for every Decimal or Double column. When BarCode is on, choosing an item refills the batch
''' list, and the batch filter only applies when chkBatchCode is ticked.
''' </summary>
Public Class frmStockHistory
    ''' <summary>
    ''' Shared data access object used by both the form load and LoadWindow queries.
    ''' </summary>
    Private obj As New clsdbConnect("")
    Dim Report As String = ""

#Region "Form"
    '''--------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Form Load
    ''' </summary>
    ''' <remarks></remarks>
    '''--------------------------------------------------------------------------------------------
    Private Sub frmStockHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strSQL As String = "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'"
        Dim dtblItem As DataTable = obj.GetDataTable(strSQL)
        ' The placeholder sits at index 0; btnShow_Click recognises it by its text and then
        ' applies no item filter.
        cboItemCode.Items.Add("<Item Code>")
        For Each dr As DataRow In dtblItem.Rows
            ' Each entry carries ItemID as its value and ItemCode as the shown text, so
            ' btnShow_Click and cboItemCode_SelectedIndexChanged can read the ID back from
            ' SelectedItem.
            cboItemCode.Items.Add(New ValueDescriptionPair(dr.Item("ItemID").ToString, dr.Item("ItemCode").ToString))
        Next
        cboBatchCode.Items.Add("<Batch Code>")
        ' Selecting the placeholder raises SelectedIndexChanged, which exits at once because the
        ' text is still "<Item Code>".
        cboItemCode.SelectedIndex = 0
        cboBatchCode.SelectedIndex = 0
        cboRate.SelectedIndex = 0
        ' The batch controls are usable only when the BarCode flag is set.
        gbBatchCode.Enabled = BarCode
        Try
            ' Set Date Range 
            dtpFrom.Value = FyStartDate
            dtpTo.Value = LoginDate
            dtpFrom.MinDate = FyStartDate
            dtpFrom.MaxDate = FyEndDate
            dtpTo.MinDate = FyStartDate
            dtpTo.MaxDate = FyEndDate
        Catch ex As Exception

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Form Resize
    ''' </summary>
    ''' <remarks></remarks>
    ''' ---------------------------------------------------------------------------------------------
    Private Sub frmStockHistory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' Example: on a 1280-pixel-wide screen the form becomes 1280 - 130 = 1150 wide; on a
        ' 1024-pixel screen it becomes 1014.
        If My.Computer.Screen.Bounds.Width > 1024 Then
            Me.Size = New System.Drawing.Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
        Else
            Me.Size = New System.Drawing.Size(My.Computer.Screen.Bounds.Width - 10, Me.Height)
        End If
        ' The grid tracks the form width, 7 pixels narrower, and keeps its own height.
        grd.Size = New System.Drawing.Size(Me.Width - 7, grd.Size.Height)
        If My.Computer.Screen.Bounds.Width > 1024 Then
            ' Centres the form horizontally on frmMain, then shifts it left. Example: frmMain 1280
            ' wide and form 1150 gives 640 - 575 - 60 = 5.
            Me.Left = (((frmMain.Size.Width) / 2) - (Me.Size.Width / 2)) - 60
        Else
            Me.Left = (((frmMain.Size.Width) / 2) - (Me.Size.Width / 2)) - 10
        End If
        Me.Top = (((frmMain.Size.Height) / 2) - (Me.Size.Height / 2)) - 45
    End Sub

    ''' --------------------------------------------------------------------------------------------
    ''' <summary>
    '''  KeyDown Event
    ''' </summary>
    ''' <remarks></remarks>
    '''--------------------------------------------------------------------------------------------
    Private Sub frmReports_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        ' F5 runs the same report as the Show button.
        If e.KeyCode = Keys.F5 Then btnShow_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Fills grd from Query. Data row r goes to grid row r + 1, and grid column c + 1 holds result
    ''' column c. clmnWidth is a comma-separated list of grid column numbers that are forced to 200
    ''' pixels wide.
    ''' </summary>
    Sub LoadWindow(ByVal Query As String, ByVal rptTitle As String, Optional ByVal clmnWidth As String = "", Optional ByVal clmnSum As String = "")
        Dim DS As New DataSet
        DS = obj.ExcuteSelectQuery(Query)
        Dim rowCount As Integer
        Dim dtDate As Date
        Try
            grd.Cols = 2
            For J As Integer = 0 To DS.Tables(0).Columns.Count - 1
                ' Captions are measured in a bold version of the grid font. A column is widened to
                ' the caption width plus 10 pixels but is never narrowed.
                grd.Cell(0, J + 1).Text = DS.Tables(0).Columns(J).Caption
                Dim g As System.Drawing.Graphics = Me.CreateGraphics
                Dim headerFont As New Font(grd.Font.Name, grd.Font.Size, FontStyle.Bold)
                Dim drawSize As SizeF = g.MeasureString(DS.Tables(0).Columns(J).Caption, headerFont)
                headerFont.Dispose()
                g.Dispose()

                If grd.Column(J + 1).Width < drawSize.Width + 10 Then grd.Column(J + 1).Width = CShort(drawSize.Width + 10)
                If DS.Tables(0).Columns(J).DataType.ToString = "System.Decimal" Or DS.Tables(0).Columns(J).DataType.ToString = "System.Double" Then
                    ' Alignment 0 is the setting also used for the numeric data cells and the
                    ' totals.
                    grd.Cell(0, J + 1).Alignment = 0
                End If
                grd.Cols = grd.Cols + 1
            Next
            grd.Rows = 2
            For rowCount = 0 To DS.Tables(0).Rows.Count - 1
                For ColCount = 0 To DS.Tables(0).Columns.Count - 1
                    If DS.Tables(0).Columns(ColCount).DataType Is dtDate.GetType Then
                        ' dtDate.GetType is System.DateTime, so date columns show as short dates
                        ' in the current culture.
                        grd.Cell(rowCount + 1, ColCount + 1).Text = FormatDateTime(CDate(DS.Tables(0).Rows(rowCount).Item(ColCount)), DateFormat.ShortDate)
                    ElseIf DS.Tables(0).Columns(ColCount).DataType.ToString = "System.Decimal" Or DS.Tables(0).Columns(ColCount).DataType.ToString = "System.Double" Then
                        ' A null Decimal or Double leaves the cell text unchanged; other values
                        ' show with two decimals.
                        If Not IsDBNull(DS.Tables(0).Rows(rowCount).Item(ColCount)) Then grd.Cell(rowCount + 1, ColCount + 1).Text = Val(DS.Tables(0).Rows(rowCount).Item(ColCount)).ToString("0.00")
                        grd.Cell(rowCount + 1, ColCount + 1).Alignment = 0
                    Else
                        ' Other types show their ToString text, which is empty for a null value.
                        grd.Cell(rowCount + 1, ColCount + 1).Text = DS.Tables(0).Rows(rowCount).Item(ColCount).ToString
                    End If
                Next
                grd.Rows = grd.Rows + 1
            Next
            If clmnWidth <> "" Then
                Dim I As Integer
                Dim strWidth() As String = clmnWidth.Split(",")
                For J As Integer = 0 To strWidth.Length - 1
                    I = CInt(strWidth(J))
                    ' Runs after the caption measuring, so these columns end up exactly 200 pixels
                    ' wide whatever their header size.
                    grd.Column(I).Width = 200
                Next
            End If
            ' The For loop left rowCount equal to the number of data rows. Example: 3 rows fill
            ' grid rows 1 to 3, grd.Rows is 5, rowCount becomes 5 and grd.Rows becomes 7. That
            ' leaves row 4 blank and puts the totals in row 5. With no rows, the totals land in
            ' row 2.
            rowCount = rowCount + 1
            rowCount = rowCount + 1
            grd.Rows = grd.Rows + 2
            For ColCount = 0 To DS.Tables(0).Columns.Count - 1
                If DS.Tables(0).Columns(ColCount).DataType.ToString = "System.Decimal" Or DS.Tables(0).Columns(ColCount).DataType.ToString = "System.Double" Then
                    For J As Integer = 0 To DS.Tables(0).Rows.Count - 1
                        If IsDBNull(DS.Tables(0).Rows(J).Item(ColCount)) Then
                            ' The running total is kept in the cell's own text and re-read with
                            ' Val on each row; a null adds nothing.
                            grd.Cell(rowCount, ColCount + 1).Text = Val(grd.Cell(rowCount, ColCount + 1).Text) + 0
                        Else
                            grd.Cell(rowCount, ColCount + 1).Text = Val(grd.Cell(rowCount, ColCount + 1).Text) + Val(DS.Tables(0).Rows(J).Item(ColCount))
                        End If

                    Next
                    grd.Cell(rowCount, ColCount + 1).FontBold = True
                    ' The sum is rounded to two decimals only once, after all rows, so it is the
                    ' rounded sum of the raw values, not the sum of the displayed values.
                    grd.Cell(rowCount, ColCount + 1).Text = Math.Round(Val(grd.Cell(rowCount, ColCount + 1).Text), 2).ToString("0.00")
                    grd.Cell(rowCount, ColCount + 1).Alignment = 0
                    grd.Cell(rowCount, ColCount + 1).Border(FlexCell.EdgeEnum.Left) = 1
                    grd.Cell(rowCount, ColCount + 1).Border(FlexCell.EdgeEnum.Right) = 1
                End If
            Next

        Catch ex As Exception
            ' Any failure during the fill is shown to the user, and the columns are still locked
            ' below.
            MsgBox(ex.Message)
        End Try

        For i = 1 To grd.Cols - 1
            ' Locking every filled column makes the report read-only.
            grd.Column(i).Locked = True
        Next
    End Sub

#End Region

#Region "Event"

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Try

            Dim Condition As String
            Dim Rate As String = ""
            ' Picks the rate column used to value stock; both P.Rate and S.Rate averages are
            ' always returned as separate columns.
            If cboRate.Text = "P.Rate" Then
                Rate = "PRate"
            ElseIf cboRate.Text = "S.Rate" Then
                Rate = "SRate"
            End If
            If cboItemCode.Text = "<Item Code>" Then
                Condition = ""
            Else
                ' The item ID comes from the selected pair's value and is joined into the SQL as a
                ' number.
                Condition = " AND [tblItemMaster].[ItemID] = " & CType(cboItemCode.SelectedItem, ValueDescriptionPair).Value
            End If
            Dim SelectBatchCode As String = ""
            If cboBatchCode.Text <> "<Batch Code>" Then
                ' Single quotes in the batch code are doubled so the text stays inside the SQL
                ' string literal.
                SelectBatchCode = " AND [tblStockHistory].[BatchCode]='" & Replace(cboBatchCode.Text, "'", "''") & "'"
            End If
            ' Groups per item. Each value column is a quantity sum times the average of the chosen
            ' rate. Example: QtyIN 10, QtyOut 4, P.Rate rows 5 and 7 give an average of 6, so
            ' Stock Value IN is 60, Out is 24 and SOH Value is 36. Dates are sent as invariant
            ' yyyyMMdd, and BETWEEN includes both ends.
            Dim strQuery As String = "SELECT DISTINCT [tblItemMaster].[ItemName] AS [Item Name],[tblItemMaster].[ItemCode] AS [Item Code]," &
 "SUM(tblStockHistory.QtyIN) AS [QtyIN],SUM(tblStockHistory.QtyOut) AS [QtyOut],SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS [SOH]," &
 "AVG([tblStockHistory].[PRate]) AS [P.Rate],AVG([tblStockHistory].[SRate]) AS [S.Rate] ," &
 "(SUM(tblStockHistory.QtyIN) * AVG([tblStockHistory].[" & Rate & "])) AS [Stock Value IN]," &
 "(SUM(tblStockHistory.QtyOut) * AVG([tblStockHistory].[" & Rate & "])) AS [Stock Value Out],((SUM(tblStockHistory.QtyIN)-SUM(tblStockHistory.QtyOut)) * AVG([tblStockHistory].[" & Rate & "])) AS [SOH Value] " &
 "FROM [tblItemMaster],[tblStockHistory] " &
 "WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] " & Condition & " AND [VchDate] BETWEEN '" & dtpFrom.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dtpTo.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'" &
 " GROUP BY tblItemMaster.[ItemName],tblItemMaster.[ItemCode]"

            ' Only the per-batch query adds SelectBatchCode, so a chosen batch is ignored unless
            ' this box is ticked. The BatchCode column then becomes grid column 3.
            If chkBatchCode.Checked = True Then
                strQuery = "SELECT DISTINCT [tblItemMaster].[ItemName] AS [Item Name],[tblItemMaster].[ItemCode] AS [Item Code],[tblStockHistory].[BatchCode]," &
                "SUM(tblStockHistory.QtyIN) AS [QtyIN],SUM(tblStockHistory.QtyOut) AS [QtyOut],SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS [SOH]," &
                "AVG([tblStockHistory].[PRate]) AS [P.Rate],AVG([tblStockHistory].[SRate]) AS [S.Rate] ," &
                "(SUM(tblStockHistory.QtyIN) * AVG([tblStockHistory].[" & Rate & "])) AS [Stock Value IN]," &
                "(SUM(tblStockHistory.QtyOut) * AVG([tblStockHistory].[" & Rate & "])) AS [Stock Value Out],((SUM(tblStockHistory.QtyIN)-SUM(tblStockHistory.QtyOut)) * AVG([tblStockHistory].[" & Rate & "])) AS [SOH Value] " &
                "FROM [tblItemMaster],[tblStockHistory] " &
                "WHERE [tblStockHistory].[ItemID]=[tblItemMaster].[ItemID] " & Condition & SelectBatchCode & " AND [VchDate] BETWEEN '" & dtpFrom.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dtpTo.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'" &
                " GROUP BY [tblItemMaster].[ItemName],[tblItemMaster].[ItemCode],[tblStockHistory].[BatchCode]"
                ' Both branches force the Item Name and Item Code columns, grid columns 1 and 2,
                ' to 200 pixels.
                LoadWindow(strQuery, "", "1,2")
            Else
                LoadWindow(strQuery, "", "1,2")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cboItemCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboItemCode.SelectedIndexChanged
        ' The batch list is refilled only when BarCode is on and a real item is chosen.
        If BarCode = False Then Exit Sub
        If cboItemCode.Text = "<Item Code>" Then Exit Sub
        Dim SelIndex As Integer = CType(cboItemCode.SelectedItem, ValueDescriptionPair).Value
        ' Passes cboBatchCode and a query for the chosen item's batches to the FillItemData
        ' helper.
        FillItemData(cboBatchCode, "SELECT [BatchId],[BatchCode] FROM [tblBatch] WHERE [ItemID]=" & SelIndex, False)
        ' Re-adds and selects the placeholder, so changing the item also clears any batch choice.
        cboBatchCode.Items.Insert(0, "<Batch Code>")
        cboBatchCode.SelectedIndex = 0
    End Sub

    Private Sub chkBatchCode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBatchCode.CheckedChanged
        ' Keeps the batch combo usable only while the report groups by batch, which is the only
        ' case where btnShow_Click applies the batch filter.
        cboBatchCode.Enabled = chkBatchCode.Checked
    End Sub

    Private Sub cboItemCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboItemCode.KeyDown
        ' Each input control passes its key events to the shared SetFocus helper.
        SetFocus(e)
    End Sub

    Private Sub cboRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboRate.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrom.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpTo.KeyDown
        SetFocus(e)
    End Sub

    Private Sub chkBatchCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkBatchCode.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboBatchCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBatchCode.KeyDown
        SetFocus(e)
    End Sub

#End Region

    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click
        Try
            Dim objsaveASDialog As New SaveFileDialog
            objsaveASDialog.Filter = "Excel files (*.XLS)|*.xls"
            objsaveASDialog.FileName = "StockHistory"
            ' Cancelling the dialog writes nothing.
            If objsaveASDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim strPath As String = objsaveASDialog.FileName
                grd.ExportToExcel(strPath, True, False)
            End If
        Catch ex As Exception
            ' Export failures appear as an information message rather than stopping the form.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub PDFToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDFToolStripButton.Click
        Try
            Dim objsaveASDialog As New SaveFileDialog
            objsaveASDialog.Filter = "PDF files (*.PDF)|*.pdf"
            objsaveASDialog.FileName = "StockHistory"
            If objsaveASDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim strPath As String = objsaveASDialog.FileName
                ' These page settings stay on grd after the export.
                grd.PageSetup.CenterHorizontally = True
                grd.PageSetup.PrintFixedRow = True
                grd.PageSetup.PrintGridLines = True
                grd.ExportToPDF(strPath)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


End Class
