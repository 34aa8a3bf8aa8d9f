Imports FlexCell
''' <summary>
''' Loads query results into the grid grd, totals numeric columns, and lets the user print, preview
''' or export the grid or open a voucher from it. LoadWindow, LoadStock and LoadTaxSplit run their
''' own queries through obj, FillData shows a DataSet the caller supplies, and FillRowData and
''' FillGroupData build stock-movement summaries with one query per key. Each loader sets the
''' caption to the report title, writes headings in row 0 and data from row 1, column 1, and puts
''' bold bordered totals below. SetWindow stores Report and VchType, which the double-click handler
''' reads to open a voucher form for the number in column 1.
''' </summary>
Public Class frmReports
    ''' <summary>
    ''' Shared data-access object used by every loader in this form. ExcuteSelectQuery is read as a
    ''' DataSet whose first table is the only one used, and GetDataTable is read as a single
    ''' DataTable.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' Report family stored by SetWindow and read only by the double-click handler to pick which
    ''' voucher form to open. Its default of an empty string matches none of the handler's cases, so
    ''' double-clicking opens nothing until SetWindow has been called.
    ''' </summary>
    Dim Report As String = ""
    ''' <summary>
    ''' Voucher type stored by SetWindow and passed on to the opened form's LoadWindow by the
    ''' double-click handler. Inside LoadTaxSplit a parameter with the same name hides this field,
    ''' so that method never reads or changes it.
    ''' </summary>
    Dim VchType As String

    ''' <summary>
    ''' Escape closes the report window from the keyboard.
    ''' </summary>
    Private Sub frmReports_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Runs Query, shows every column of its first table, and totals each Decimal or Double column
    ''' unless it is listed in AvoidColSum. clmnWidth is a comma list of grid column numbers to
    ''' force to width 200; AvoidColSum is a comma list of zero-based table column numbers. Both
    ''' default to empty, meaning no change. Any exception, including a bad number in either list,
    ''' ends the load in the Catch with a message box and leaves the partly filled grid on screen.
    ''' </summary>
    Sub LoadWindow(ByVal Query As String, ByVal rptTitle As String, Optional ByVal clmnWidth As String = "", Optional ByVal AvoidColSum As String = "")
        Try
            Me.Text = rptTitle
            Dim ds As New DataSet
            Dim RowCount, i, k As Integer
            ' Only Tables(0) of the returned set is read from here on, both for building the
            ' columns and for the totals pass.
            ds = obj.ExcuteSelectQuery(Query)
            ' Cols starts at 2 and grows by one per table column, so n columns give n + 2 grid
            ' columns: column 0 is never written, data occupies 1 to n, and column n + 1 stays
            ' empty. For example, a four-column result ends with Cols = 6.
            grd.Cols = 2
            For i = 0 To ds.Tables(0).Columns.Count - 1
                grd.Cell(0, i + 1).Text = ds.Tables(0).Columns(i).Caption
                ' A fresh Graphics from the form measures each caption in a bold copy of the grid
                ' font; both the font and the Graphics are disposed in the same pass, so nothing
                ' is held between columns.
                Dim g As Graphics = CreateGraphics()
                Dim fnt As New Font(grd.Font.Name, grd.Font.Size, FontStyle.Bold)
                Dim sz As SizeF
                sz = g.MeasureString(ds.Tables(0).Columns(i).Caption, fnt)
                fnt.Dispose()
                g.Dispose()
                ' The 10 added to the measured width is padding around the heading. The check only
                ' ever widens a column, so a column already wider than its caption keeps its
                ' width.
                If grd.Column(i + 1).Width < sz.Width + 10 Then
                    grd.Column(i + 1).Width = sz.Width + 10
                End If
                ' The type is matched by its full name string, so only Decimal and Double columns
                ' are right-aligned with a two-decimal format. Integer, Single and other numeric
                ' types get neither this format nor a total further down.
                If ds.Tables(0).Columns(i).DataType.ToString = "System.Decimal" Or ds.Tables(0).Columns(i).DataType.ToString = "System.Double" Then
                    grd.Column(i + 1).Alignment = AlignmentEnum.RightCenter
                    grd.Column(i + 1).FormatString = "0.00"
                End If
                If ds.Tables(0).Columns(i).DataType.ToString = "System.DateTime" Then
                    grd.Column(i + 1).FormatString = "dd-MMM-yyyy"
                    ' Date columns named exactly Time or Time1 get a clock pattern instead of the
                    ' day-month-year pattern; the check is on the column name, not the caption.
                    If ds.Tables(0).Columns(i).ColumnName = "Time" Or ds.Tables(0).Columns(i).ColumnName = "Time1" Then
                        grd.Column(i + 1).FormatString = "hh:mm tt"
                    End If
                End If
                grd.Cols = grd.Cols + 1
            Next
            ' Locking runs from column 1 to the last grid column, including the trailing empty
            ' one, so no displayed cell can be edited.
            For i = 1 To grd.Cols - 1
                grd.Column(i).Locked = True
            Next
            ' This runs after the caption widths are measured, so a listed column ends at 200 even
            ' if its caption needed more. For clmnWidth "2,5", grid columns 2 and 5 become 200
            ' wide; entries are grid numbers, so "1" is the first data column.
            If clmnWidth <> "" Then
                Dim _width() As String = clmnWidth.Split(",")
                Dim wdValue As Integer
                Dim j As Integer
                For j = 0 To _width.Length - 1
                    wdValue = CInt(_width(j))
                    grd.Column(wdValue).Width = 200
                Next
            End If
            ' RowCount drives the progress bar maximum, the status text and the number of grid
            ' rows reserved below.
            RowCount = ds.Tables(0).Rows.Count
            pb.Visible = True
            lblStatus.Visible = True
            pb.Maximum = RowCount
            pb.Value = 0
            ' Row 0 holds headings, rows 1 to RowCount the records, and one spare row follows.
            ' With 10 records Rows becomes 12, and the spare row 11 later sits blank above the
            ' totals.
            grd.Rows = 2
            grd.Rows = grd.Rows + RowCount
            Dim Count As Integer = 0
            ' Table row i, column k is written to grid row i + 1, column k + 1, keeping row 0 and
            ' column 0 free.
            For i = 0 To ds.Tables(0).Rows.Count - 1
                For k = 0 To ds.Tables(0).Columns.Count - 1
                    ' DBNull values leave the cell blank. Dates are written as day-month-year text
                    ' and Decimal or Double values as text with two decimals, so the cell text
                    ' already carries the display format.
                    If IsDBNull(ds.Tables(0).Rows(i).Item(k)) = False Then
                        If ds.Tables(0).Columns(k).DataType.ToString() = "System.DateTime" Then
                            grd.Cell(i + 1, k + 1).Text = Convert.ToDateTime(ds.Tables(0).Rows(i).Item(k)).ToString("dd-MMM-yyyy")
                        ElseIf ds.Tables(0).Columns(k).DataType.ToString() = "System.Decimal" Or ds.Tables(0).Columns(k).DataType.ToString() = "System.Double" Then
                            grd.Cell(i + 1, k + 1).Text = Convert.ToDouble(ds.Tables(0).Rows(i).Item(k)).ToString("0.00")
                        Else
                            grd.Cell(i + 1, k + 1).Text = ds.Tables(0).Rows(i).Item(k).ToString
                        End If
                    End If
                Next
                lblStatus.Text = "Records : " & (i + 1).ToString & "/" & RowCount.ToString
                pb.Value += 1
                Count = Count + 1
                ' Processing window messages every 100 records keeps the progress bar and status
                ' label repainting on large results without paying that cost on every row.
                If Count = 100 Then
                    Application.DoEvents()
                    Count = 0
                End If
            Next
            pb.Visible = False
            ' After the loop i equals the number of records, since a VB For variable ends one past
            ' its last value and a zero-record loop leaves it at its start of 0. The two
            ' increments place the totals row at RowCount + 2: with 10 records, the totals go to
            ' row 12.
            i += 1
            i += 1
            ' Two extra rows make row RowCount + 2 exist for the totals and leave RowCount + 3
            ' blank after them. With 10 records Rows grows from 12 to 14, so row 11 stays blank
            ' above the totals row 12. With no records the totals land on row 2.
            grd.Rows = grd.Rows + 2
            ' Each table column k is checked against the exclusion list first; only non-excluded
            ' Decimal or Double columns get a total in grid column k + 1.
            For k = 0 To ds.Tables(0).Columns.Count - 1
                Dim avoid As Boolean = False
                ' AvoidColSum holds zero-based table column indices, unlike the grid numbers in
                ' clmnWidth. "0,3" excludes the first and fourth table columns, which appear as
                ' grid columns 1 and 4. The list is split again for every column and each entry is
                ' compared through CDbl, so a non-numeric entry throws into the Catch.
                If AvoidColSum <> "" Then
                    Dim _colSum() As String = AvoidColSum.Split(",")
                    Dim n As Integer
                    For n = 0 To _colSum.Length - 1
                        If k = CDbl(_colSum(n)) Then
                            avoid = True
                        End If
                    Next
                End If
                If avoid = False Then
                    If ds.Tables(0).Columns(k).DataType.ToString() = "System.Decimal" Or ds.Tables(0).Columns(k).DataType.ToString() = "System.Double" Then
                        ' The running total lives in the totals cell's own text: each step reads
                        ' it back with Val, adds the record's value and writes it again. Val of an
                        ' empty string is 0, so both the empty starting cell and DBNull records
                        ' add nothing. For 12.5, DBNull and 7.25 the cell text goes 12.5, 12.5,
                        ' 19.75.
                        For l As Integer = 0 To ds.Tables(0).Rows.Count - 1
                            If IsDBNull(ds.Tables(0).Rows(l).Item(k)) = True Then
                                grd.Cell(i, k + 1).Text = Val(grd.Cell(i, k + 1).Text) + Val("")
                            Else
                                grd.Cell(i, k + 1).Text = Val(grd.Cell(i, k + 1).Text) + Val(ds.Tables(0).Rows(l).Item(k))
                            End If
                        Next
                        grd.Cell(i, k + 1).FontBold = True
                        ' The final sum is rounded to two places and formatted, so 19.754 shows as
                        ' 19.75 and an all-null column shows 0.00.
                        grd.Cell(i, k + 1).Text = Math.Round(Val(grd.Cell(i, k + 1).Text), 2).ToString("0.00")
                        grd.Cell(i, k + 1).Alignment = AlignmentEnum.RightCenter
                        grd.Cell(i, k + 1).Border(EdgeEnum.Top) = LineStyleEnum.Thin
                        grd.Cell(i, k + 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
                    End If
                End If
            Next
        Catch ex As Exception
            ' On any failure the progress bar and status label are hidden before the message is
            ' shown, and the grid keeps whatever rows were written up to that point.
            pb.Visible = False
            lblStatus.Visible = False
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same layout and totals as LoadWindow, but cell text is each value's plain ToString, there is
    ''' no Time-column handling, and every Decimal or Double column is totalled with no exclusion
    ''' list. clmnWidth works as in LoadWindow, naming grid columns to set to width 200.
    ''' </summary>
    Public Sub LoadStock(ByVal Query As String, ByVal rptTitle As String, Optional ByVal clmnWidth As String = "", Optional ByVal clmnSum As String = "")
        Try
            Me.Text = rptTitle
            Dim ds As New DataSet
            Dim RowCount, i, k As Integer
            ds = obj.ExcuteSelectQuery(Query)
            grd.Cols = 2
            For i = 0 To ds.Tables(0).Columns.Count - 1
                grd.Cell(0, i + 1).Text = ds.Tables(0).Columns(i).Caption
                Dim g As Graphics = CreateGraphics()
                Dim fnt As New Font(grd.Font.Name, grd.Font.Size, FontStyle.Bold)
                Dim sz As SizeF
                sz = g.MeasureString(ds.Tables(0).Columns(i).Caption, fnt)
                fnt.Dispose()
                g.Dispose()
                If grd.Column(i + 1).Width < sz.Width + 10 Then
                    grd.Column(i + 1).Width = sz.Width + 10
                End If
                If ds.Tables(0).Columns(i).DataType.ToString = "System.Decimal" Or ds.Tables(0).Columns(i).DataType.ToString = "System.Double" Then
                    grd.Column(i + 1).Alignment = AlignmentEnum.RightCenter
                    grd.Column(i + 1).FormatString = "0.00"
                End If
                If ds.Tables(0).Columns(i).DataType.ToString = "System.DateTime" Then
                    grd.Column(i + 1).FormatString = "dd-MMM-yyyy"
                End If
                grd.Cols = grd.Cols + 1
            Next
            For i = 1 To grd.Cols - 1
                grd.Column(i).Locked = True
            Next
            If clmnWidth <> "" Then
                Dim _width() As String = clmnWidth.Split(",")
                Dim wdValue As Integer
                Dim j As Integer
                For j = 0 To _width.Length - 1
                    wdValue = CInt(_width(j))
                    grd.Column(wdValue).Width = 200
                Next
            End If
            RowCount = ds.Tables(0).Rows.Count
            pb.Visible = True
            lblStatus.Visible = True
            pb.Maximum = RowCount
            grd.Rows = 2
            grd.Rows = grd.Rows + RowCount
            Dim Count As Integer = 0
            For i = 0 To ds.Tables(0).Rows.Count - 1
                For k = 0 To ds.Tables(0).Columns.Count - 1
                    ' Values are written without per-cell formatting, so dates and decimals appear
                    ' in their default string form; only the column FormatString set above applies
                    ' the two-decimal and date patterns.
                    If IsDBNull(ds.Tables(0).Rows(i).Item(k)) = False Then
                        grd.Cell(i + 1, k + 1).Text = ds.Tables(0).Rows(i).Item(k).ToString
                    End If
                Next
                lblStatus.Text = "Records : " & (i + 1).ToString & "/" & RowCount.ToString
                pb.Value += 1
                Count = Count + 1
                If Count = 100 Then
                    Application.DoEvents()
                    Count = 0
                End If
            Next
            pb.Visible = False
            ' The same arithmetic as LoadWindow places the totals: i ends at RowCount, is moved to
            ' RowCount + 2, and the grid grows by two rows so that row exists with a blank row
            ' after it.
            i += 1
            i += 1
            grd.Rows = grd.Rows + 2
            ' Every Decimal or Double column gets a bold, bordered total built by re-reading the
            ' cell text with Val and adding each non-null value; DBNull rows add Val of an empty
            ' string, which is 0.
            For k = 0 To ds.Tables(0).Columns.Count - 1
                If ds.Tables(0).Columns(k).DataType.ToString() = "System.Decimal" Or ds.Tables(0).Columns(k).DataType.ToString() = "System.Double" Then
                    For l As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        If IsDBNull(ds.Tables(0).Rows(l).Item(k)) = True Then
                            grd.Cell(i, k + 1).Text = Val(grd.Cell(i, k + 1).Text) + Val("")
                        Else
                            grd.Cell(i, k + 1).Text = Val(grd.Cell(i, k + 1).Text) + Val(ds.Tables(0).Rows(l).Item(k))
                        End If
                    Next
                    grd.Cell(i, k + 1).FontBold = True
                    grd.Cell(i, k + 1).Text = Math.Round(Val(grd.Cell(i, k + 1).Text), 2).ToString("0.00")
                    grd.Cell(i, k + 1).Alignment = AlignmentEnum.RightCenter
                    grd.Cell(i, k + 1).Border(EdgeEnum.Top) = LineStyleEnum.Thin
                    grd.Cell(i, k + 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
                End If
            Next
        Catch ex As Exception
            pb.Visible = False
            lblStatus.Visible = False
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resizes and centres the form whenever it is not minimised. The form width follows the screen
    ''' while its height is kept, and the grid is kept 7 pixels narrower than the form.
    ''' </summary>
    Private Sub frmReports_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            ' On screens wider than 1024 pixels the form is 130 narrower than the screen,
            ' otherwise 10 narrower: a 1366-wide screen gives a 1236-wide form, a 1024-wide screen
            ' gives 1014.
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
            Else
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - 10, Me.Height)
            End If
            ' Only the grid width is adjusted here; its height stays as the designer set it.
            grd.Size = New Size(Me.Width - 7, grd.Size.Height)
            If My.Computer.Screen.Bounds.Width > 1024 Then
                ' Left and top centre the form on frmMain's size, then shift it 60 or 10 pixels
                ' left and 45 up. For example, a 1366-wide frmMain holding a 1236-wide form gives
                ' Left = 683 - 618 - 60 = 5.
                Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 60
            Else
                Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 10
            End If
            Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 45
        End If
    End Sub

    ''' <summary>
    ''' Shows a DataSet the caller has already filled, with the same column sizing, row layout and
    ''' totals as LoadWindow but its own formatting. Dates use the current culture's short date, and
    ''' numeric alignment is set per cell rather than per column. clmnWidth names grid columns to
    ''' force to width 200.
    ''' </summary>
    Sub FillData(ByVal ds As DataSet, ByVal Title As String, Optional ByVal clmnWidth As String = "", Optional ByVal clmnSum As String = "")
        Dim RowCount, i, k, Count As Integer
        Dim dt As Date
        Try
            Me.Text = Title
            ' As in LoadWindow, n table columns give n + 2 grid columns, with data in columns 1 to
            ' n.
            grd.Cols = 2
            For k = 0 To ds.Tables(0).Columns.Count - 1
                grd.Cell(0, k + 1).Text = ds.Tables(0).Columns(k).Caption
                Dim g As Graphics = CreateGraphics()
                Dim fnt As New Font(grd.Font.Name, grd.Font.Size, FontStyle.Bold)
                Dim sz As SizeF
                sz = g.MeasureString(ds.Tables(0).Columns(k).Caption, fnt)
                fnt.Dispose()
                g.Dispose()
                If grd.Column(k + 1).Width < sz.Width + 10 Then
                    grd.Column(k + 1).Width = sz.Width + 10
                End If
                ' Only the heading cell of a Decimal or Double column is right-aligned here; its
                ' data cells are aligned one by one in the record loop.
                If ds.Tables(0).Columns(k).DataType.ToString = "System.Decimal" Or ds.Tables(0).Columns(k).DataType.ToString = "System.Double" Then
                    grd.Cell(0, k + 1).Alignment = AlignmentEnum.RightCenter
                End If
                grd.Cols = grd.Cols + 1
            Next
            ' Grid column numbers in clmnWidth are set to 200 after the caption measuring, so
            ' these widths win over the measured ones.
            If clmnWidth <> "" Then
                Dim _width() As String = clmnWidth.Split(",")
                Dim wdValue As Integer
                Dim j As Integer
                For j = 0 To _width.Length - 1
                    wdValue = CInt(_width(j))
                    grd.Column(wdValue).Width = 200
                Next
            End If
            ' Processing window messages here lets the headings and widths appear before the
            ' record loop starts.
            Application.DoEvents()
            RowCount = ds.Tables(0).Rows.Count
            pb.Visible = True
            lblStatus.Visible = True
            pb.Maximum = RowCount
            grd.Rows = grd.Rows + RowCount
            Count = 0
            ' Rows is set to 2 just before the loop, and each record then adds one row, so N
            ' records end with Rows = N + 2. This is the same geometry as LoadWindow: row 0 for
            ' headings, rows 1 to N for data and one spare row.
            grd.Rows = 2
            For i = 0 To ds.Tables(0).Rows.Count - 1
                For k = 0 To ds.Tables(0).Columns.Count - 1
                    ' dt is never assigned; it exists only so dt.GetType yields the Date type for
                    ' an identity check. A DBNull date fails the check, and so does the Decimal
                    ' test, so it reaches the Else branch, where DBNull.ToString writes empty
                    ' text.
                    If ds.Tables(0).Columns(k).DataType Is dt.GetType AndAlso Not IsDBNull(ds.Tables(0).Rows(i).Item(k)) Then
                        grd.Cell(i + 1, k + 1).Text = FormatDateTime(CType(ds.Tables(0).Rows(i).Item(k), Date), DateFormat.ShortDate)
                    ElseIf ds.Tables(0).Columns(k).DataType.ToString() = "System.Decimal" Or ds.Tables(0).Columns(k).DataType.ToString() = "System.Double" Then
                        ' A DBNull numeric value leaves the cell empty, but the cell is still
                        ' right-aligned so a value typed or added later lines up with the others.
                        If IsDBNull(ds.Tables(0).Rows(i).Item(k)) = False Then grd.Cell(i + 1, k + 1).Text = Val(ds.Tables(0).Rows(i).Item(k)).ToString("0.00")
                        grd.Cell(i + 1, k + 1).Alignment = AlignmentEnum.RightCenter
                    Else
                        grd.Cell(i + 1, k + 1).Text = ds.Tables(0).Rows(i).Item(k).ToString
                    End If
                Next
                grd.Rows = grd.Rows + 1
                lblStatus.Text = "Records : " & (i + 1).ToString & "/" & RowCount.ToString
                pb.Value += 1
                Count = Count + 1
                If Count = 100 Then
                    Application.DoEvents()
                    Count = 0
                End If
            Next
            pb.Visible = False
            ' Same totals placement as LoadWindow: i ends at the record count, moves two rows
            ' down, and the grid grows by two so the totals row exists with a blank row after it.
            i += 1
            i += 1
            grd.Rows = grd.Rows + 2
            For k = 0 To ds.Tables(0).Columns.Count - 1
                If ds.Tables(0).Columns(k).DataType.ToString() = "System.Decimal" Or ds.Tables(0).Columns(k).DataType.ToString() = "System.Double" Then
                    For l As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        If IsDBNull(ds.Tables(0).Rows(l).Item(k)) = True Then
                            grd.Cell(i, k + 1).Text = Val(grd.Cell(i, k + 1).Text) + Val("")
                        Else
                            grd.Cell(i, k + 1).Text = Val(grd.Cell(i, k + 1).Text) + Val(ds.Tables(0).Rows(l).Item(k))
                        End If
                    Next
                    grd.Cell(i, k + 1).FontBold = True
                    grd.Cell(i, k + 1).Text = Math.Round(Val(grd.Cell(i, k + 1).Text), 2).ToString("0.00")
                    grd.Cell(i, k + 1).Alignment = AlignmentEnum.RightCenter
                    grd.Cell(i, k + 1).Border(EdgeEnum.Top) = LineStyleEnum.Thin
                    grd.Cell(i, k + 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
                End If
            Next
        Catch ex As Exception
            pb.Visible = False
            lblStatus.Visible = False
            MsgBox(ex.Message)
        End Try
        ' Column locking sits after the Try block, so it runs even when loading failed and the
        ' grid holds only part of the data.
        For k = 1 To grd.Cols - 1
            grd.Column(k).Locked = True
        Next
    End Sub
    ''' <summary>
    ''' Builds a stock-movement summary from tblStockHistory for one cost centre and date range:
    ''' Type "Category" gives one row per category, "Mnf" one per manufacturer, and any other value
    ''' one per item. A key query lists the groups with history in range, then one aggregate query
    ''' per key fills columns 2 to 9. Eight running Doubles then fill a bold totals row.
    ''' </summary>
    Public Sub FillRowData(ByVal Type As String, ByVal Title As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal CostCenterId As Integer)
        Try
            Dim ds As New DataSet
            Dim condition As String
            Dim Balance, Opening, Sales, Purchase, SalesReturn, PurchaseReturn, FreeQty, FreeQtyOut As Double
            Dim strsql As String
            Me.Text = Title
            pb.Visible = True
            lblStatus.Visible = True
            ' Eleven columns are created but only 1 to 9 receive headings and values; column 1 is
            ' widened to 230 for the names.
            grd.Cols = 11
            grd.Column(1).Width = 230
            grd.Cell(0, 1).Text = "Item Name"
            ' Only the first heading depends on Type; columns 2 to 9 always show the same eight
            ' measures.
            If Type = "Category" Then grd.Cell(0, 1).Text = "Category"
            If Type = "Mnf" Then grd.Cell(0, 1).Text = "Manufacturer"
            grd.Cell(0, 2).Text = "Balance"
            grd.Cell(0, 3).Text = "Opening"
            grd.Cell(0, 4).Text = "Sales"
            grd.Cell(0, 5).Text = "Purchase"
            grd.Cell(0, 6).Text = "Sales Return"
            grd.Cell(0, 7).Text = "Purch.Return"
            grd.Cell(0, 8).Text = "Free In"
            grd.Cell(0, 9).Text = "Free Out"
            For i As Integer = 1 To grd.Cols - 1
                grd.Column(i).Locked = True
            Next
            ' The cost-centre filter starts with " AND", so it can follow any predicate, and it is
            ' appended to every WHERE clause below, including each subquery.
            condition = " AND [tblStockHistory].[CostCenterId]=" & CostCenterId
            ' Item keys are the distinct items with at least one history row in the range. The
            ' bounds are formatted with an invariant yyyyMMdd pattern so the SQL literal does not
            ' depend on the current culture.
            strsql = "SELECT DISTINCT [tblItemMaster].[ItemID],[tblItemMaster].[ItemName] FROM tblStockHistory,tblItemMaster WHERE " & _
                     "tblStockHistory.ItemID=tblItemMaster.ItemID  AND " & _
                     "[tblStockHistory].[VchDate] BETWEEN '" & FromDate.ToString("yyyyMMdd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture) & "' AND '" & ToDate.ToString("yyyyMMdd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture) & "' " & condition & " ORDER BY tblItemMaster.ItemName"
            ' The category and manufacturer key queries embed FromDate and ToDate through the Date
            ' type's default string conversion rather than the invariant pattern used for items.
            If Type = "Category" Then
                strsql = "SELECT DISTINCT [tblItemMaster].[CategoryID],[tblItemMaster].[Category] FROM tblStockHistory,tblItemMaster WHERE " & _
                         "tblStockHistory.ItemID=tblItemMaster.ItemID  AND " & _
                         "[tblStockHistory].[VchDate] BETWEEN '" & FromDate & "' AND '" & ToDate & "' " & condition & " ORDER BY tblItemMaster.Category"
            End If
            If Type = "Mnf" Then
                strsql = "SELECT DISTINCT [tblItemMaster].[MnfID],[tblItemMaster].[Mnf]  FROM tblStockHistory,tblItemMaster WHERE " & _
                         "tblStockHistory.ItemID=tblItemMaster.ItemID  AND " & _
                         "[tblStockHistory].[VchDate] BETWEEN '" & FromDate & "' AND '" & ToDate & "' " & condition & " ORDER BY tblItemMaster.Mnf"
            End If
            ' One data row is reserved per key up front; the status label and progress bar count
            ' keys, not result rows.
            Dim dt As DataTable = obj.GetDataTable(strsql)
            Dim RowCount As Integer = dt.Rows.Count
            pb.Maximum = RowCount
            ' The grid grows from its current row count; the totals row and one blank row are
            ' appended after the loop.
            grd.Rows = grd.Rows + RowCount
            Dim r As Integer = 1
            ' Each key costs one round trip to the database, which is why messages are processed
            ' after every key.
            For Each drow As DataRow In dt.Rows
                If Type = "Category" Then
                    ' Balance is net quantity plus net free quantity in range. Opening sums QtyIN
                    ' for opening vouchers of any date or any voucher before FromDate. Sales,
                    ' Purchase and the two returns sum their voucher types in range, and Free In
                    ' and Out sum free quantities. SUM over no rows yields NULL. The outer SELECT
                    ' DISTINCT over the key's rows gives one row per category name. For example,
                    ' purchase in 100, sales out 30 and free in 5 give Balance = (100 - 30) + (5 -
                    ' 0) = 75.
                    strsql = "SELECT DISTINCT [tblItemMaster].[Category]," & _
                            "(Select SUM((tblStockHistory.QtyIN - tblStockHistory.QtyOut) + (tblStockHistory.FreeQtyIn-tblStockHistory.FreeQtyOut)) FROM [tblStockHistory],[tblItemMaster] " & _
                                "WHERE [tblStockHistory].ItemID=tblItemMaster.ItemID AND tblStockHistory.VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' " & _
                                "AND [tblItemMaster].[CategoryID]=" & drow("CategoryID").ToString & condition & ") AS Balance," & _
                            "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='OpeningStock'  OR VchType='Opening' OR  VchDate < '" & FromDate & _
                                "') AND [tblItemMaster].[CategoryID]=" & drow("CategoryID").ToString & condition & ") AS Opening," & _
                            "(select SUM(tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster " & _
                                "WHERE tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='Sales' or VchType='PettySales' or VchType='POS') AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "'" & _
                                " AND [tblItemMaster].[CategoryID]=" & drow("CategoryID").ToString & condition & ") AS Sales," & _
                            "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID AND (VchType='Purchase' OR VchType='LocalPurchase') AND  VchDate " & _
                                "BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND [tblItemMaster].[CategoryID]=" & drow("CategoryID").ToString & condition & ") AS Purchase," & _
                            "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID AND VchType='SalesReturn' AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' " & _
                                "AND [tblItemMaster].[CategoryID]=" & drow("CategoryID").ToString & condition & ") AS [Sales Return]," & _
                            "(select SUM(tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID AND VchType='PurchaseReturn' AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' " & _
                                "AND [tblItemMaster].[CategoryID]=" & drow("CategoryID").ToString & condition & ") AS [Purch.Return]," & _
                            "(select SUM(tblStockHistory.FreeQtyIn) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromDate & "' " & _
                                "AND '" & ToDate & "' AND [tblItemMaster].[CategoryID]=" & drow("CategoryID").ToString & condition & ") AS [Free In]," & _
                                 "(select SUM(tblStockHistory.FreeQtyOut) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromDate & "' " & _
                                "AND '" & ToDate & "' AND [tblItemMaster].[CategoryID]=" & drow("CategoryID").ToString & condition & ") AS [Free Out]" & _
                                " FROM [tblStockHistory],[tblItemMaster] WHERE tblStockHistory.ItemID=tblItemMaster.ItemID AND [tblStockHistory].[VchDate] BETWEEN '" & FromDate & "' AND '" & ToDate & "' " & _
                                "AND [tblItemMaster].[CategoryID]=" & drow("CategoryID").ToString & condition
                End If
                ' The manufacturer query has the same measures with two differences: Balance
                ' counts only QtyIN minus QtyOut, leaving free quantities out, and the name column
                ' is aliased Manufacturer, which the grid loop reads by that name.
                If Type = "Mnf" Then
                    strsql = "SELECT DISTINCT [tblItemMaster].[Mnf] AS Manufacturer," & _
                             "(select SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' " & _
                                "AND [tblItemMaster].[MnfID]=" & drow("MnfID").ToString & condition & ") AS Balance," & _
                             "(select SUM(tblStockHistory.QtyIN)  From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='OpeningStock' OR VchType='Opening' OR VchDate < '" & FromDate & _
                                "') AND [tblItemMaster].[MnfID]=" & drow("MnfID").ToString & condition & ") AS Opening," & _
                             "(select SUM(tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='Sales' or VchType='PettySales' or VchType='POS') AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' " & _
                                "AND [tblItemMaster].[MnfID]=" & drow("MnfID").ToString & condition & ") AS Sales," & _
                             "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='Purchase' OR VchType='LocalPurchase') AND VchDate " & _
                                "BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND [tblItemMaster].[MnfID]=" & drow("MnfID").ToString & condition & ")AS Purchase," & _
                             "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND VchType='SalesReturn' AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND [tblItemMaster].[MnfID]=" & _
                                drow("MnfID").ToString & condition & ")AS [Sales Return]," & _
                             "(select SUM(tblStockHistory.QtyOut)  From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchType='PurchaseReturn' AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND [tblItemMaster].[MnfID]=" & drow("MnfID").ToString & condition & ")AS [Purch.Return]," & _
                             "(select SUM(tblStockHistory.FreeQtyIn)  From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromDate & "' AND '" & _
                                       ToDate & "' AND [tblItemMaster].[MnfID]=" & drow("MnfID").ToString & condition & ")AS [Free In]," & _
                             "(select SUM(tblStockHistory.FreeQtyOut)  From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND [tblItemMaster].[MnfID]=" & drow("MnfID").ToString & condition & ")AS [Free Out]" & _
                             " From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND [tblItemMaster].[MnfID]=" & drow("MnfID").ToString & condition
                End If
                ' The item-wise query is built for any Type other than the two group names; the
                ' name is aliased [Item Name], and Balance includes free quantities as in the
                ' category query.
                If Type <> "Mnf" And Type <> "Category" Then
                    strsql = "SELECT DISTINCT tblItemMaster.ItemName AS [Item Name]," & _
                             "(select SUM((tblStockHistory.QtyIN-tblStockHistory.QtyOut) + (tblStockHistory.FreeQtyIn-tblStockHistory.FreeQtyOut)) AS Balance " & _
                                "From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND VchDate " & _
                                "BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS Balance," & _
                             "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='OpeningStock' OR VchType='Opening' OR VchDate < '" & FromDate & _
                                "') AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS Opening," & _
                             "(select SUM(tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='Sales' or VchType='PettySales' or VchType='POS') AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' " & _
                                "AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS Sales," & _
                             "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND (VchType='Purchase' OR VchType='LocalPurchase') AND VchDate BETWEEN '" & _
                                    FromDate & "' AND '" & ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS Purchase," & _
                             "(select SUM(tblStockHistory.QtyIN)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND " & _
                                "VchType='SalesReturn' AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS [Sales Return]," & _
                             "(select SUM(tblStockHistory.QtyOut)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND " & _
                                "VchType='PurchaseReturn' AND  VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS [Purch.Return]," & _
                             "(select SUM(tblStockHistory.FreeQtyIn)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromDate & "' AND '" & _
                                ToDate & "'  AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS [Free In]," & _
                            "(select SUM(tblStockHistory.FreeQtyOut)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromDate & "' AND '" & _
                                ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS [Free Out]" & _
                            " From tblStockHistory,tblItemMaster WHERE tblStockHistory.ItemID=tblItemMaster.ItemID  AND [tblStockHistory].[VchDate] BETWEEN '" & FromDate & _
                                    "' AND '" & ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition
                End If
                ' Results are read by their aliases, so each alias in the three queries must match
                ' the names used in the grid loop. r advances once per returned row, not once per
                ' key.
                ds = obj.ExcuteSelectQuery(strsql)
                ' Column 1 gets the name from whichever alias the current Type produced.
                For Each rw As DataRow In ds.Tables(0).Rows
                    If Type = "Category" Then
                        grd.Cell(r, 1).Text = rw("Category").ToString
                    ElseIf Type = "Mnf" Then
                        grd.Cell(r, 1).Text = rw("Manufacturer").ToString
                    Else
                        grd.Cell(r, 1).Text = rw("Item Name").ToString
                    End If
                    ' The same three steps repeat for each of the eight measures in columns 2 to
                    ' 9: a NULL aggregate leaves the cell blank and adds nothing to the total,
                    ' while any other value is shown with two decimals, right-aligned and added to
                    ' its running Double.
                    If Not IsDBNull(rw("Balance")) Then
                        grd.Cell(r, 2).Text = Val(rw("Balance")).ToString("0.00")
                        grd.Cell(r, 2).Alignment = AlignmentEnum.RightCenter
                        Balance = Balance + Val(rw("Balance"))
                    End If
                    If Not IsDBNull(rw("Opening")) Then
                        grd.Cell(r, 3).Text = Val(rw("Opening")).ToString("0.00")
                        grd.Cell(r, 3).Alignment = AlignmentEnum.RightCenter
                        Opening = Opening + Val(rw("Opening"))
                    End If
                    If Not IsDBNull(rw("Sales")) Then
                        grd.Cell(r, 4).Text = Val(rw("Sales")).ToString("0.00")
                        grd.Cell(r, 4).Alignment = AlignmentEnum.RightCenter
                        Sales = Sales + Val(rw("Sales"))
                    End If
                    If Not IsDBNull(rw("Purchase")) Then
                        grd.Cell(r, 5).Text = Val(rw("Purchase")).ToString("0.00")
                        grd.Cell(r, 5).Alignment = AlignmentEnum.RightCenter
                        Purchase = Purchase + Val(rw("Purchase"))
                    End If
                    If Not IsDBNull(rw("Sales Return")) Then
                        grd.Cell(r, 6).Text = Val(rw("Sales Return")).ToString("0.00")
                        grd.Cell(r, 6).Alignment = AlignmentEnum.RightCenter
                        SalesReturn = SalesReturn + Val(rw("Sales Return"))
                    End If
                    If Not IsDBNull(rw("Purch.Return")) Then
                        grd.Cell(r, 7).Text = Val(rw("Purch.Return")).ToString("0.00")
                        grd.Cell(r, 7).Alignment = AlignmentEnum.RightCenter
                        PurchaseReturn = PurchaseReturn + Val(rw("Purch.Return"))
                    End If
                    If Not IsDBNull(rw("Free In")) Then
                        grd.Cell(r, 8).Text = Val(rw("Free In")).ToString("0.00")
                        grd.Cell(r, 8).Alignment = AlignmentEnum.RightCenter
                        FreeQty = FreeQty + Val(rw("Free In"))
                    End If
                    If Not IsDBNull(rw("Free Out")) Then
                        grd.Cell(r, 9).Text = Val(rw("Free Out")).ToString("0.00")
                        grd.Cell(r, 9).Alignment = AlignmentEnum.RightCenter
                        FreeQtyOut = FreeQtyOut + Val(rw("Free Out"))
                    End If
                    ' The status shows the current grid row against the key count, so it reads r
                    ' out of the number of keys.
                    lblStatus.Text = "Records : " & r.ToString & "/" & RowCount.ToString
                    r = r + 1
                Next
                ' Messages are processed once per key, after its query and rows are done, so the
                ' progress bar advances per key.
                Application.DoEvents()
                pb.Value += 1
            Next
            ' The totals row is appended after the last data row and filled from the eight running
            ' Doubles, so a column whose values were all NULL shows 0.00.
            grd.Rows = grd.Rows + 1
            grd.Cell(grd.Rows - 1, 2).Text = Balance.ToString("0.00")
            grd.Cell(grd.Rows - 1, 2).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 2).FontBold = True
            grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 3).Text = Opening.ToString("0.00")
            grd.Cell(grd.Rows - 1, 3).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 3).FontBold = True
            grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 4).Text = Sales.ToString("0.00")
            grd.Cell(grd.Rows - 1, 4).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 4).FontBold = True
            grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 5).Text = Purchase.ToString("0.00")
            grd.Cell(grd.Rows - 1, 5).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 5).FontBold = True
            grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 6).Text = SalesReturn.ToString("0.00")
            grd.Cell(grd.Rows - 1, 6).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 6).FontBold = True
            grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 7).Text = PurchaseReturn.ToString("0.00")
            grd.Cell(grd.Rows - 1, 7).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 7).FontBold = True
            grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 8).Text = FreeQty.ToString("0.00")
            grd.Cell(grd.Rows - 1, 8).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 8).FontBold = True
            grd.Cell(grd.Rows - 1, 8).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 8).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 9).Text = FreeQtyOut.ToString("0.00")
            grd.Cell(grd.Rows - 1, 9).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 9).FontBold = True
            grd.Cell(grd.Rows - 1, 9).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 9).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            ' A further blank row is added after the totals.
            grd.Rows = grd.Rows + 1
            pb.Visible = False
        Catch ex As Exception
            pb.Visible = False
            lblStatus.Visible = False
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the items of one category or manufacturer, chosen by Id, that have stock history for
    ''' the cost centre in the date range. Each item then gets the same per-item aggregate query and
    ''' totals row as the item-wise report of FillRowData. With a Type other than "Category" or
    ''' "Mnf", Id is ignored and every item with history in range is listed.
    ''' </summary>
    Public Sub FillGroupData(ByVal Id As Integer, ByVal Type As String, ByVal Title As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal CostCenterId As Integer)
        Try
            Dim ds As New DataSet
            Dim condition As String
            Dim Balance, Opening, Sales, Purchase, SalesReturn, PurchaseReturn, FreeQty, FreeQtyOut As Double
            Dim strsql As String
            Me.Text = Title
            pb.Visible = True
            lblStatus.Visible = True
            grd.Cols = 11
            grd.Column(1).Width = 230
            grd.Cell(0, 1).Text = "Item Name"
            grd.Cell(0, 2).Text = "Balance"
            grd.Cell(0, 3).Text = "Opening"
            grd.Cell(0, 4).Text = "Sales"
            grd.Cell(0, 5).Text = "Purchase"
            grd.Cell(0, 6).Text = "Sales Return"
            grd.Cell(0, 7).Text = "Purch.Return"
            grd.Cell(0, 8).Text = "Free In"
            grd.Cell(0, 9).Text = "Free Out"
            For i As Integer = 1 To grd.Cols - 1
                grd.Column(i).Locked = True
            Next
            ' As in FillRowData, this filter begins with " AND" and is appended to every WHERE
            ' clause, keeping all figures to one cost centre.
            condition = " AND [tblStockHistory].[CostCenterId]=" & CostCenterId
            strsql = "SELECT DISTINCT [tblItemMaster].[ItemID],[tblItemMaster].[ItemName] FROM tblStockHistory,tblItemMaster WHERE " & _
                     "tblStockHistory.ItemID=tblItemMaster.ItemID  AND " & _
                     "[tblStockHistory].[VchDate] BETWEEN '" & FromDate & "' AND '" & ToDate & "'" & condition & " ORDER BY tblItemMaster.ItemName"
            ' The category key query also selects the category and item names, but only ItemId is
            ' read from each key row.
            If Type = "Category" Then
                strsql = "SELECT DISTINCT [tblCategories].[Category],[tblItemMaster].[ItemName],[tblItemMaster].[ItemId] FROM [tblCategories],[tblItemMaster],[tblStockHistory]  " & _
                                  "WHERE [tblCategories].[CategoryID]=[tblItemMaster].[CategoryID] AND [tblItemMaster].[ItemId]=[tblStockHistory].[ItemId] AND [tblCategories].[CategoryID]=" & Id & _
                                  " AND [tblStockHistory].[VchDate] BETWEEN '" & FromDate & "' AND '" & ToDate & "'" & condition
            End If
            ' For a manufacturer, only the distinct ItemId values are needed, since the names come
            ' from the per-item query.
            If Type = "Mnf" Then
                strsql = "SELECT DISTINCT [tblItemMaster].[ItemId] FROM [tblMnf],[tblItemMaster],[tblStockHistory]  " & _
                                  "WHERE [tblMnf].[MnfID]=[tblItemMaster].[MnfID] AND [tblItemMaster].[ItemId]=[tblStockHistory].[ItemId] AND [tblMnf].[MnfID]=" & Id & _
                                  " AND [tblStockHistory].[VchDate] BETWEEN '" & FromDate & "' AND '" & ToDate & "'" & condition
            End If
            ' One data row is reserved per item, and the progress bar and status label count
            ' items.
            Dim dt As DataTable = obj.GetDataTable(strsql)
            Dim RowCount As Integer = dt.Rows.Count
            pb.Maximum = RowCount
            grd.Rows = grd.Rows + RowCount
            Dim r As Integer = 1
            For Each drow As DataRow In dt.Rows
                ' This is the same query as FillRowData's item-wise branch: Balance is net plus
                ' free net in range, Opening covers opening vouchers of any date and anything
                ' before FromDate, and the other six measures sum their voucher types or free
                ' quantities in range. Aggregates with no matching rows come back NULL.
                strsql = "SELECT DISTINCT tblItemMaster.ItemName AS [Item Name]," & _
                             "(select SUM((tblStockHistory.QtyIN-tblStockHistory.QtyOut) + (tblStockHistory.FreeQtyIn-tblStockHistory.FreeQtyOut)) AS Balance " & _
                                "From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND VchDate " & _
                                "BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS Balance," & _
                             "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='OpeningStock' OR VchType='Opening' OR VchDate < '" & FromDate & _
                                "') AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS Opening," & _
                             "(select SUM(tblStockHistory.QtyOut) From tblStockHistory,tblItemMaster " & _
                                "where tblStockHistory.ItemID=tblItemMaster.ItemID  AND (VchType='Sales' or VchType='PettySales' or VchType='POS') AND VchDate BETWEEN '" & _
                                FromDate & "' AND '" & ToDate & "' " & _
                                "AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS Sales," & _
                             "(select SUM(tblStockHistory.QtyIN) From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND (VchType='Purchase' OR VchType='LocalPurchase') AND VchDate BETWEEN '" & _
                                    FromDate & "' AND '" & ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS Purchase," & _
                             "(select SUM(tblStockHistory.QtyIN)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND " & _
                                "VchType='SalesReturn' AND VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS [Sales Return]," & _
                             "(select SUM(tblStockHistory.QtyOut)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID  AND " & _
                                "VchType='PurchaseReturn' AND  VchDate BETWEEN '" & FromDate & "' AND '" & ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS [Purch.Return]," & _
                             "(select SUM(tblStockHistory.FreeQtyIn)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromDate & "' AND '" & _
                                ToDate & "' " & _
                                " AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS [Free In]," & _
                            "(select SUM(tblStockHistory.FreeQtyOut)  From tblStockHistory,tblItemMaster where tblStockHistory.ItemID=tblItemMaster.ItemID AND  VchDate BETWEEN '" & FromDate & "' AND '" & _
                                ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition & ") AS [Free Out]" & _
                            " From tblStockHistory,tblItemMaster WHERE tblStockHistory.ItemID=tblItemMaster.ItemID  AND [tblStockHistory].[VchDate] BETWEEN '" & FromDate & _
                                    "' AND '" & ToDate & "' AND tblItemMaster.[ItemID]=" & drow("ItemID").ToString & condition
                ds = obj.ExcuteSelectQuery(strsql)
                ' Each measure follows FillRowData's rule: NULL leaves the cell blank and adds
                ' nothing, anything else is shown with two decimals and added to its column total.
                For Each rw As DataRow In ds.Tables(0).Rows
                    grd.Cell(r, 1).Text = rw("Item Name").ToString
                    If Not IsDBNull(rw("Balance")) Then
                        grd.Cell(r, 2).Text = Val(rw("Balance")).ToString("0.00")
                        grd.Cell(r, 2).Alignment = AlignmentEnum.RightCenter
                        Balance = Balance + Val(rw("Balance"))
                    End If
                    If Not IsDBNull(rw("Opening")) Then
                        grd.Cell(r, 3).Text = Val(rw("Opening")).ToString("0.00")
                        grd.Cell(r, 3).Alignment = AlignmentEnum.RightCenter
                        Opening = Opening + Val(rw("Opening"))
                    End If
                    If Not IsDBNull(rw("Sales")) Then
                        grd.Cell(r, 4).Text = Val(rw("Sales")).ToString("0.00")
                        grd.Cell(r, 4).Alignment = AlignmentEnum.RightCenter
                        Sales = Sales + Val(rw("Sales"))
                    End If
                    If Not IsDBNull(rw("Purchase")) Then
                        grd.Cell(r, 5).Text = Val(rw("Purchase")).ToString("0.00")
                        grd.Cell(r, 5).Alignment = AlignmentEnum.RightCenter
                        Purchase = Purchase + Val(rw("Purchase"))
                    End If
                    If Not IsDBNull(rw("Sales Return")) Then
                        grd.Cell(r, 6).Text = Val(rw("Sales Return")).ToString("0.00")
                        grd.Cell(r, 6).Alignment = AlignmentEnum.RightCenter
                        SalesReturn = SalesReturn + Val(rw("Sales Return"))
                    End If
                    If Not IsDBNull(rw("Purch.Return")) Then
                        grd.Cell(r, 7).Text = Val(rw("Purch.Return")).ToString("0.00")
                        grd.Cell(r, 7).Alignment = AlignmentEnum.RightCenter
                        PurchaseReturn = PurchaseReturn + Val(rw("Purch.Return"))
                    End If
                    If Not IsDBNull(rw("Free In")) Then
                        grd.Cell(r, 8).Text = Val(rw("Free In")).ToString("0.00")
                        grd.Cell(r, 8).Alignment = AlignmentEnum.RightCenter
                        FreeQty = FreeQty + Val(rw("Free In"))
                    End If
                    If Not IsDBNull(rw("Free Out")) Then
                        grd.Cell(r, 9).Text = Val(rw("Free Out")).ToString("0.00")
                        grd.Cell(r, 9).Alignment = AlignmentEnum.RightCenter
                        FreeQtyOut = FreeQtyOut + Val(rw("Free Out"))
                    End If
                    lblStatus.Text = "Records : " & r.ToString & "/" & RowCount.ToString
                    r = r + 1
                Next
                Application.DoEvents()
                pb.Value += 1
            Next
            ' The totals row is appended below the last item, followed by a blank row.
            grd.Rows = grd.Rows + 1
            grd.Cell(grd.Rows - 1, 2).Text = Balance.ToString("0.00")
            grd.Cell(grd.Rows - 1, 2).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 2).FontBold = True
            grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 3).Text = Opening.ToString("0.00")
            grd.Cell(grd.Rows - 1, 3).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 3).FontBold = True
            grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 4).Text = Sales.ToString("0.00")
            grd.Cell(grd.Rows - 1, 4).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 4).FontBold = True
            grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 5).Text = Purchase.ToString("0.00")
            grd.Cell(grd.Rows - 1, 5).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 5).FontBold = True
            grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 6).Text = SalesReturn.ToString("0.00")
            grd.Cell(grd.Rows - 1, 6).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 6).FontBold = True
            grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 7).Text = PurchaseReturn.ToString("0.00")
            grd.Cell(grd.Rows - 1, 7).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 7).FontBold = True
            grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 8).Text = FreeQty.ToString("0.00")
            grd.Cell(grd.Rows - 1, 8).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 8).FontBold = True
            grd.Cell(grd.Rows - 1, 8).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 8).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 9).Text = FreeQtyOut.ToString("0.00")
            grd.Cell(grd.Rows - 1, 9).Alignment = AlignmentEnum.RightCenter
            grd.Cell(grd.Rows - 1, 9).FontBold = True
            grd.Cell(grd.Rows - 1, 9).Border(EdgeEnum.Top) = LineStyleEnum.Thin
            grd.Cell(grd.Rows - 1, 9).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
            grd.Rows = grd.Rows + 1
            pb.Visible = False
        Catch ex As Exception
            pb.Visible = False
            lblStatus.Visible = False
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a GST split report for sales, purchases or returns: rptType "Day" gives one row per
    ''' voucher and "Sum" one row per date. A tax column is created for each rate combination found
    ''' in the range, and those columns sit between the voucher details and the trailing amount
    ''' columns. strTaxMode, strVchType and strBillType are SQL fragments appended to WHERE clauses
    ''' as they are, so each must be empty or begin with " AND". Any other rptType leaves ds without
    ''' tables, so the totals step throws and the error is shown.
    ''' </summary>
    Sub LoadTaxSplit(ByVal DFrom As Date, ByVal DTo As Date, ByVal Title As String, ByVal strTaxMode As String, ByVal strVchType As String, ByVal strBillType As String, ByVal VchType As String, ByVal rptType As String, Optional ByVal clmnWidth As String = "")
        Me.Text = Title
        Try
            Dim ds As New DataSet
            Dim dtb, dtb1 As New DataTable
            Dim strsql As String = ""
            Dim ds1 As New DataSet
            Dim _PrintDate As Boolean
            Dim Condi1 As String = ""
            Dim str1 As String = ""
            Dim _cellNo As Integer
            ' _PrintDate is set only here and is later used to hide grid column 1, which in this
            ' branch holds the voucher ID.
            If rptType = "Day" Then
                _PrintDate = True
                ' The voucher header query depends on the voucher family: sales use tblSales,
                ' purchases tblPurchase, and both return types tblStockJournal. A VchType outside
                ' these six names leaves strsql empty.
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "POS" Then
                    Condi1 = " AND [tblSales].[InvDate] BETWEEN '" & DFrom & "' AND '" & DTo & "'" & strTaxMode & strVchType & strBillType
                    str1 = " GROUP BY [tblSales].[InvID]"
                    strsql = "SELECT [tblSales].[InvID],[tblSales].[InvNo],[tblSales].[InvDate] AS [Date],[tblSales].[Party]," & _
                             "[tblLedger].[GSTIN] AS [GSTIN],[tblSales].[BillType] AS [GST Type]," & _
                             "[tblSales].[NonTaxableAmt] AS [NonTaxable],[tblSales].[CessAmt] AS [Cess Amount],[tblSales].[OtherExpense] AS [Other Expense],[tblSales].[Discount] AS [Cash Discount],[tblSales].[Roundoff] AS [Roundoff],[tblSales].[BillAmt] as [Bill Amount] " & _
                             "  FROM [tblLedger],[tblSales] WHERE [tblLedger].[LedgerId]=[tblSales].[LedgerId] " & Condi1 & " ORDER BY [tblSales].[InvDate],[tblSales].[InvNo]"
                End If
                If VchType = "Purchase" Or VchType = "LocalPurchase" Then
                    Condi1 = " AND [tblPurchase].[VchDate] BETWEEN '" & DFrom & "' AND '" & DTo & "'" & strTaxMode & strVchType & strBillType
                    str1 = " GROUP BY  [tblPurchase].[VchId],[tblPurchase].[VchNo],[tblPurchase].[VchDate],[tblPurchase].[Party],[tblLedger].[GSTIN],[tblPurchase].[BillType]"
                    strsql = "SELECT [tblPurchase].[VchId],[tblPurchase].[VchNo],[tblPurchase].[VchDate] AS [Date],[tblPurchase].[Party]," & _
                             "[tblLedger].[GSTIN] as [GSTIN],[tblPurchase].[BillType] AS [GST Type],[tblPurchase].[NonTaxableAmt] AS [NonTaxable]," & _
                             "[tblPurchase].[CessAmt] AS [Cess Amount],[tblPurchase].[Discount] AS [Cash Discount],[tblPurchase].[Roundoff] AS [Roundoff],[tblPurchase].[BillAmount] AS [Bill Amount] " & _
                             " FROM [tblLedger],[tblPurchase] WHERE [tblLedger].[LedgerID]=[tblPurchase].[LedgerID]  " & Condi1 & " ORDER BY [tblPurchase].[VchDate],[tblPurchase].[VchNo]"
                End If
                If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                    Condi1 = " AND [tblStockJournal].[VchDate] BETWEEN '" & DFrom & "' AND '" & DTo & "'" & strTaxMode & strVchType & strBillType
                    str1 = " GROUP BY [tblStockJournal].[VchDate]"
                    strsql = "SELECT [tblStockJournal].[VchID],[tblStockJournal].[VchNo],[tblStockJournal].[VchDate] AS [Date],[tblStockJournal].[Party]," & _
                             "[tblLedger].[GSTIN] as [GSTIN],[tblStockJournal].[BillType] AS [GST Type]," & _
                             "[tblStockJournal].[NonTaxableAmt] AS [NonTaxable],[tblStockJournal].[CessAmt] AS [Cess Amount],[tblStockJournal].[OtherExp] AS [Other Expense]," & _
                             "[tblStockJournal].[Discount] AS [Cash Discount],[tblStockJournal].[Roundoff] AS [Roundoff]," & _
                             "[tblStockJournal].[BillAmount] as [Bill Amount] " & _
                             " FROM [tblLedger],[tblStockJournal] WHERE [tblLedger].[LedgerId]=[tblStockJournal].[LedgerId] " & Condi1 & " ORDER BY [tblStockJournal].[VchDate],[tblStockJournal].[VchNo]"
                End If
                ' ds holds one row per voucher, ordered by date and then number; that row order is
                ' relied on when amounts are copied back from dtb.
                ds = obj.ExcuteSelectQuery(strsql)
                Application.DoEvents()
                ' The trailing amount columns are stashed in dtb, removed from ds, and re-added
                ' after the tax columns, which moves them to the right end of the grid. Purchases
                ' have no Other Expense column because their header query does not select one.
                dtb.Columns.Add("Cess Amount", GetType(Double))
                If VchType <> "Purchase" And VchType <> "LocalPurchase" Then
                    dtb.Columns.Add("Other Expense", GetType(Double))
                End If
                dtb.Columns.Add("Cash Discount", GetType(Double))
                dtb.Columns.Add("Roundoff", GetType(Double))
                dtb.Columns.Add("Bill Amount", GetType(Double))
                ' dtb row i is created for ds row i, so the two stay aligned by position; ds must
                ' not be sorted or filtered before the copy back.
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    dtb.Rows.Add()
                    If VchType <> "Purchase" And VchType <> "LocalPurchase" Then
                        dtb.Rows(dtb.Rows.Count - 1).Item("Other Expense") = ds.Tables(0).Rows(i).Item("Other Expense")
                    End If
                    dtb.Rows(dtb.Rows.Count - 1).Item("Cash Discount") = ds.Tables(0).Rows(i).Item("Cash Discount")
                    dtb.Rows(dtb.Rows.Count - 1).Item("Cess Amount") = ds.Tables(0).Rows(i).Item("Cess Amount")
                    dtb.Rows(dtb.Rows.Count - 1).Item("Roundoff") = ds.Tables(0).Rows(i).Item("Roundoff")
                    dtb.Rows(dtb.Rows.Count - 1).Item("Bill Amount") = ds.Tables(0).Rows(i).Item("Bill Amount")
                Next
                ' Removing a column also removes its values from every row, which is why they were
                ' copied to dtb first.
                If VchType <> "Purchase" And VchType <> "LocalPurchase" Then
                    ds.Tables(0).Columns.Remove("Other Expense")
                End If
                ds.Tables(0).Columns.Remove("Cash Discount")
                ds.Tables(0).Columns.Remove("Cess Amount")
                ds.Tables(0).Columns.Remove("Roundoff")
                ds.Tables(0).Columns.Remove("Bill Amount")
                ' The rate query collects every distinct combination of total rate and IGST, CGST
                ' and SGST rates among the detail lines dated in the range.
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "POS" Then
                    strsql = " SELECT DISTINCT [tblSalesDetails].[TaxPer],[tblSalesDetails].[IGSTPer],[tblSalesDetails].[CGSTPer],[tblSalesDetails].[SGSTPer] FROM [tblSalesDetails],[tblSales] WHERE  [tblSales].[InvID]=[tblSalesDetails].[InvID] AND " & _
                             "[tblSales].[InvDate] BETWEEN '" & DFrom & "' AND '" & DTo & _
                             "' GROUP BY [tblSalesDetails].[TaxPer],[tblSalesDetails].[IGSTPer],[tblSalesDetails].[CGSTPer],[tblSalesDetails].[SGSTPer]"
                End If
                If VchType = "Purchase" Or VchType = "LocalPurchase" Then
                    strsql = " SELECT DISTINCT [tblPurchaseDetails].[TaxPer],[tblPurchaseDetails].[IGSTPer],[tblPurchaseDetails].[CGSTPer],[tblPurchaseDetails].[SGSTPer] FROM [tblPurchaseDetails],[tblPurchase] WHERE  [tblPurchaseDetails].[VchID]=[tblPurchase].[VchID] " & _
                             " AND [tblPurchase].[VchDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblPurchaseDetails].[TaxPer],[tblPurchaseDetails].[IGSTPer],[tblPurchaseDetails].[CGSTPer],[tblPurchaseDetails].[SGSTPer]"
                End If
                If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                    strsql = " SELECT DISTINCT [tblStockJournalDetails].[TaxPer],[tblStockJournalDetails].[IGSTPer],[tblStockJournalDetails].[CGSTPer],[tblStockJournalDetails].[SGSTPer] FROM [tblStockJournalDetails],[tblStockJournal] WHERE  [tblStockJournalDetails].[VchID]=[tblStockJournal].[VchID] " & _
                             " AND [tblStockJournal].[VchDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblStockJournalDetails].[TaxPer],[tblStockJournalDetails].[IGSTPer],[tblStockJournalDetails].[CGSTPer],[tblStockJournalDetails].[SGSTPer]"
                End If
                ds1 = obj.ExcuteSelectQuery(strsql)
                Application.DoEvents()
                ' Column names are built from each rate's string form, for example 18 gives "18%
                ' Taxable" and 9 gives "9% CGST Amt". The detail loop later matches these names
                ' exactly. Adding a name that already exists throws, and each Try swallows that,
                ' so a rate shared by several combinations yields one column.
                For Each drow As Object In ds1.Tables(0).Rows
                    Try
                        ' A taxable column is added only when the total rate is non-zero and at
                        ' least one component rate is non-zero, so zero-rated lines get no taxable
                        ' column of their own.
                        If Val(drow("TaxPer")) <> 0 And (Val(drow("IGSTPer")) <> 0 Or Val(drow("CGSTPer")) <> 0 Or Val(drow("SGSTPer")) <> 0) Then ds.Tables(0).Columns.Add(drow("TaxPer").ToString & "% Taxable", GetType(Double))
                    Catch ex As Exception

                    End Try
                    Try
                        If Val(drow("IGSTPer")) <> 0 Then ds.Tables(0).Columns.Add(drow("IGSTPer").ToString & "% IGST Amt", GetType(Double))
                    Catch ex As Exception

                    End Try
                    Try
                        If Val(drow("CGSTPer")) <> 0 Then ds.Tables(0).Columns.Add(drow("CGSTPer").ToString & "% CGST Amt", GetType(Double))
                    Catch ex As Exception

                    End Try
                    Try
                        If Val(drow("SGSTPer")) <> 0 Then ds.Tables(0).Columns.Add(drow("SGSTPer").ToString & "% SGST Amt", GetType(Double))
                    Catch ex As Exception

                    End Try
                Next
                ' The stashed amount columns come back here, now after all tax columns, empty
                ' until each row is refilled from dtb.
                ds.Tables(0).Columns.Add("Cess Amount", GetType(Double))
                If VchType <> "Purchase" And VchType <> "LocalPurchase" Then
                    ds.Tables(0).Columns.Add("Other Expense", GetType(Double))
                End If
                ds.Tables(0).Columns.Add("Cash Discount", GetType(Double))
                ds.Tables(0).Columns.Add("Roundoff", GetType(Double))
                ds.Tables(0).Columns.Add("Bill Amount", GetType(Double))
                ' Grid columns are built from ds as in LoadWindow: captions measured in bold,
                ' Decimal and Double columns right-aligned with two decimals, date columns given a
                ' day-month-year pattern.
                grd.Cols = 2
                For i As Integer = 0 To ds.Tables(0).Columns.Count - 1
                    grd.Cell(0, i + 1).Text = ds.Tables(0).Columns(i).Caption
                    Dim g As Graphics = CreateGraphics()
                    Dim fnt As New Font(grd.Font.Name, grd.Font.Size, FontStyle.Bold)
                    Dim sz As SizeF
                    sz = g.MeasureString(ds.Tables(0).Columns(i).Caption, fnt)
                    fnt.Dispose()
                    g.Dispose()
                    If grd.Column(i + 1).Width < sz.Width + 10 Then
                        grd.Column(i + 1).Width = sz.Width + 10
                    End If
                    If ds.Tables(0).Columns(i).DataType.ToString = "System.Decimal" Or ds.Tables(0).Columns(i).DataType.ToString = "System.Double" Then
                        grd.Column(i + 1).Alignment = AlignmentEnum.RightCenter
                        grd.Column(i + 1).FormatString = "0.00"
                    End If
                    If ds.Tables(0).Columns(i).DataType.ToString = "System.DateTime" Then
                        grd.Column(i + 1).FormatString = "dd-MMM-yyyy"
                    End If
                    grd.Cols = grd.Cols + 1
                Next
                ' The voucher ID stays in grid column 1 but hidden; the double-click handler reads
                ' that column to open the voucher.
                If _PrintDate = True Then
                    grd.Column(1).Visible = False
                End If
                If clmnWidth <> "" Then
                    Dim _width() As String = clmnWidth.Split(",")
                    Dim wdValue As Integer
                    Dim j As Integer
                    For j = 0 To _width.Length - 1
                        wdValue = CInt(_width(j))
                        grd.Column(wdValue).Width = 200
                    Next
                End If
                For i As Integer = 1 To grd.Cols - 1
                    grd.Column(i).Locked = True
                Next
                Dim RowCount, k As Integer
                RowCount = ds.Tables(0).Rows.Count
                pb.Visible = True
                lblStatus.Visible = True
                pb.Maximum = RowCount
                ' Rows is 1 + RowCount here, so unlike LoadWindow there is no spare row directly
                ' after the data.
                grd.Rows = 1
                grd.Rows = grd.Rows + RowCount
                pb.Value = 0
                Dim Count As Integer = 0
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    ' For each voucher, its detail lines are summed per rate combination, giving
                    ' taxable, IGST, CGST and SGST amounts for each group.
                    If VchType = "Sales" Or VchType = "PettySales" Or VchType = "POS" Then
                        strsql = "SELECT DISTINCT [tblSalesDetails].[TaxPer],[tblSalesDetails].[IGSTPer],[tblSalesDetails].[CGSTPer],[tblSalesDetails].[SGSTPer]," & _
                                 "SUM([tblSalesDetails].[TaxableAmt]) AS [Taxable],SUM([tblSalesDetails].[IGSTAmt]) AS [IGSTAmt],SUM([tblSalesDetails].[CGSTAmt]) AS [CGSTAmt],SUM([tblSalesDetails].[SGSTAmt]) AS [SGSTAmt] " & _
                                 " FROM [tblSalesDetails] WHERE [tblSalesDetails].[InvID]=" & ds.Tables(0).Rows(i).Item("InvID").ToString & _
                                " GROUP BY [tblSalesDetails].[TaxPer],[tblSalesDetails].[IGSTPer],[tblSalesDetails].[CGSTPer],[tblSalesDetails].[SGSTPer]"
                    End If
                    If VchType = "Purchase" Or VchType = "LocalPurchase" Then
                        strsql = "SELECT DISTINCT [tblPurchaseDetails].[TaxPer],[tblPurchaseDetails].[IGSTPer],[tblPurchaseDetails].[CGSTPer],[tblPurchaseDetails].[SGSTPer]," & _
                                 "SUM([tblPurchaseDetails].[TaxableAmt]) AS [Taxable],SUM([tblPurchaseDetails].[IGSTAmt]) AS [IGSTAmt],SUM([tblPurchaseDetails].[CGSTAmt]) AS [CGSTAmt],SUM([tblPurchaseDetails].[SGSTAmt]) AS [SGSTAmt] " & _
                                 " FROM [tblPurchaseDetails] WHERE [tblPurchaseDetails].[VchID]=" & ds.Tables(0).Rows(i).Item("VchID").ToString & _
                                " GROUP BY [tblPurchaseDetails].[TaxPer],[tblPurchaseDetails].[IGSTPer],[tblPurchaseDetails].[CGSTPer],[tblPurchaseDetails].[SGSTPer]"
                    End If
                    If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                        strsql = " SELECT DISTINCT [tblStockJournalDetails].[TaxPer],[tblStockJournalDetails].[IGSTPer],[tblStockJournalDetails].[CGSTPer],[tblStockJournalDetails].[SGSTPer]," & _
                                 "SUM([tblStockJournalDetails].[TaxableAmt]) AS [Taxable],SUM([tblStockJournalDetails].[IGSTAmt]) AS [IGSTAmt],SUM([tblStockJournalDetails].[CGSTAmt]) AS [CGSTAmt],SUM([tblStockJournalDetails].[SGSTAmt]) AS [SGSTAmt]" & _
                                " FROM [tblStockJournalDetails] WHERE [tblStockJournalDetails].[VchID]=" & ds.Tables(0).Rows(i).Item("VchID").ToString & _
                                " GROUP BY [tblStockJournalDetails].[TaxPer],[tblStockJournalDetails].[IGSTPer],[tblStockJournalDetails].[CGSTPer],[tblStockJournalDetails].[SGSTPer]"
                    End If
                    ds1 = obj.ExcuteSelectQuery(strsql)
                    Application.DoEvents()
                    ' Each group's sums are written into the columns whose names match its rates.
                    ' A voucher with 18% lines split as 9% CGST and 9% SGST fills "18% Taxable",
                    ' "9% CGST Amt" and "9% SGST Amt"; the string values are converted by the
                    ' DataTable to its Double column type.
                    For Each drow As Object In ds1.Tables(0).Rows
                        For l As Integer = 0 To ds.Tables(0).Columns.Count - 1
                            If ds.Tables(0).Columns.Item(l).ColumnName = drow("TaxPer").ToString & "% Taxable" Then
                                ds.Tables(0).Rows(i).Item(l) = drow("Taxable").ToString
                            End If
                            If ds.Tables(0).Columns.Item(l).ColumnName = drow("IGSTPer").ToString & "% IGST Amt" Then
                                ds.Tables(0).Rows(i).Item(l) = drow("IGSTAmt").ToString
                            End If
                            If ds.Tables(0).Columns.Item(l).ColumnName = drow("CGSTPer").ToString & "% CGST Amt" Then
                                ds.Tables(0).Rows(i).Item(l) = drow("CGSTAmt").ToString
                            End If
                            If ds.Tables(0).Columns.Item(l).ColumnName = drow("SGSTPer").ToString & "% SGST Amt" Then
                                ds.Tables(0).Rows(i).Item(l) = drow("SGSTAmt").ToString
                            End If
                        Next
                    Next
                    ' The stashed amounts are copied back by row position, relying on dtb row i
                    ' having been made from ds row i.
                    If VchType <> "Purchase" And VchType <> "LocalPurchase" Then
                        ds.Tables(0).Rows(i).Item("Other Expense") = dtb.Rows(i).Item("Other Expense")
                    End If
                    ds.Tables(0).Rows(i).Item("Cash Discount") = dtb.Rows(i).Item("Cash Discount")
                    ds.Tables(0).Rows(i).Item("Roundoff") = dtb.Rows(i).Item("Roundoff")
                    ds.Tables(0).Rows(i).Item("Cess Amount") = dtb.Rows(i).Item("Cess Amount")
                    ds.Tables(0).Rows(i).Item("Bill Amount") = dtb.Rows(i).Item("Bill Amount")
                    For k = 0 To ds.Tables(0).Columns.Count - 1
                        ' Any DBNull, such as a tax column for a rate this voucher does not use,
                        ' is shown as 0.00 instead of a blank cell.
                        If IsDBNull(ds.Tables(0).Rows(i).Item(k)) = False Then
                            grd.Cell(i + 1, k + 1).Text = ds.Tables(0).Rows(i).Item(k).ToString
                        Else
                            grd.Cell(i + 1, k + 1).Text = "0.00"
                        End If
                    Next
                    lblStatus.Text = "Records : " & (i + 1).ToString & "/" & RowCount.ToString
                    pb.Value += 1
                    Count = Count + 1
                    If Count = 100 Then
                        Application.DoEvents()
                        Count = 0
                    End If
                Next
                pb.Visible = False
            End If
            ' The Sum branch groups header amounts by date and adds a column showing the first and
            ' last voucher numbers of each date, then fills the tax columns with one detail query
            ' per date.
            If rptType = "Sum" Then
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "POS" Then
                    Condi1 = strTaxMode & strVchType & strBillType
                    ' For sales, CONVERT style 112 turns InvDate into yyyymmdd text and back into
                    ' a DATETIME, which drops the time of day, so all invoices of one day form one
                    ' row. Purchases and returns group by the stored VchDate value itself.
                    str1 = " GROUP BY CONVERT(DATETIME,CONVERT(VARCHAR(8),[tblSales].[InvDate],112))"
                    strsql = "SELECT CONVERT(DATETIME,CONVERT(VARCHAR(8),[tblSales].[InvDate],112)) AS [Date],SUM([tblSales].[NonTaxableAmt]) AS [NonTaxable]," & _
                             "SUM([tblSales].[CessAmt]) AS [Cess Amount],SUM([tblSales].[OtherExpense]) AS [Other Expense],SUM([tblSales].[Discount]) AS [Cash Discount],SUM([tblSales].[Roundoff]) AS [Roundoff],SUM([tblSales].[BillAmt]) AS [Bill Amount] " & _
                             " FROM [tblSales] WHERE [tblSales].[InvDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' " & Condi1 & str1 & " ORDER BY CONVERT(DATETIME,CONVERT(VARCHAR(8),[tblSales].[InvDate],112))"
                End If
                If VchType = "Purchase" Or VchType = "LocalPurchase" Then
                    Condi1 = strTaxMode & strVchType & strBillType
                    str1 = " GROUP BY [tblPurchase].[VchDate]"
                    strsql = "SELECT [tblPurchase].[VchDate] AS [Date],SUM([tblPurchase].[NonTaxableAmt]) AS [NonTaxable]," & _
                             "SUM([tblPurchase].[CessAmt]) AS [Cess Amount],SUM([tblPurchase].[Discount]) AS [Cash Discount],SUM([tblPurchase].[Roundoff]) AS [Roundoff],SUM([tblPurchase].[BillAmount]) as [Bill Amount] " & _
                             " FROM [tblPurchase] WHERE [tblPurchase].[VchDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' " & Condi1 & str1 & " ORDER BY [tblPurchase].[VchDate]"
                End If
                If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                    Condi1 = strTaxMode & strVchType & strBillType
                    str1 = " GROUP BY [tblStockJournal].[VchDate]"
                    strsql = "SELECT [tblStockJournal].[VchDate] AS [Date],SUM([tblStockJournal].[NonTaxableAmt]) AS [NonTaxable]," & _
                             "SUM([tblStockJournal].[CessAmt]) AS [Cess Amount],SUM([tblStockJournal].[OtherExp]) AS [Other Expense],SUM([tblStockJournal].[Discount]) AS [Cash Discount]," & _
                             "SUM([tblStockJournal].[Roundoff]) AS [Roundoff],SUM([tblStockJournal].[BillAmount]) AS [Bill Amount] " & _
                             " FROM [tblStockJournal] WHERE [tblStockJournal].[VchDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' " & Condi1 & str1 & " ORDER BY [tblStockJournal].[VchDate]"
                End If
                ' The same three filter fragments as the Day branch are applied here through
                ' Condi1.
                ds = obj.ExcuteSelectQuery(strsql)
                Application.DoEvents()
                ' The number-range column is inserted at ordinal 1, directly after Date, before
                ' the amount columns are moved.
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "POS" Then
                    ds.Tables(0).Columns.Add("InvNo's", GetType(System.String))
                    ds.Tables(0).Columns("InvNo's").SetOrdinal(1)
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        Dim fr As Date
                        Dim tf As Date
                        ' Each date row's window runs from midnight to 23:59:59 of the same day,
                        ' matching the vouchers that fall on that calendar day.
                        fr = ds.Tables(0).Rows(i).Item("Date")
                        fr = fr.Date
                        tf = ds.Tables(0).Rows(i).Item("Date")
                        tf = tf.Date
                        tf = tf.AddHours(23)
                        tf = tf.AddMinutes(59)
                        tf = tf.AddSeconds(59)
                        ' Invoice numbers for the day are fetched with the same filters as the
                        ' header query, ordered by day and then InvID, so the first and last rows
                        ' give the range.
                        strsql = "SELECT [tblSales].[InvNo] AS [InvNo] FROM [tblSales] WHERE [tblSales].[InvDate] BETWEEN '" & fr & "' AND '" & tf & "'" & strTaxMode & strVchType & strBillType & " ORDER BY CONVERT(VARCHAR(10),[tblSales].[InvDate],105),[InvID]"
                        Dim dtNo As DataTable = obj.GetDataTable(strsql)
                        Dim strVchNo As String = ""
                        ' Only the first and last numbers are kept: invoices 101, 102 and 105 give
                        ' "101-105". A single invoice is both first and last, so 101 alone gives
                        ' "101-101"; a day with no matching invoices leaves an empty string.
                        For m As Integer = 0 To dtNo.Rows.Count - 1
                            If m = 0 Then strVchNo = dtNo.Rows(m)("InvNo").ToString
                            If m = dtNo.Rows.Count - 1 Then strVchNo = strVchNo & "-" & dtNo.Rows(m)("InvNo").ToString
                        Next
                        ds.Tables(0).Rows(i)("InvNo's") = strVchNo
                    Next
                End If
                If VchType = "Purchase" Or VchType = "LocalPurchase" Then
                    ds.Tables(0).Columns.Add("VchNo's", GetType(System.String))
                    ds.Tables(0).Columns("VchNo's").SetOrdinal(1)
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        Dim fr As Date
                        Dim tf As Date
                        fr = ds.Tables(0).Rows(i).Item("Date")
                        fr = fr.Date
                        tf = ds.Tables(0).Rows(i).Item("Date")
                        tf = tf.Date
                        tf = tf.AddHours(23)
                        tf = tf.AddMinutes(59)
                        tf = tf.AddSeconds(59)
                        strsql = "SELECT [tblPurchase].[VchNo] AS [VchNo] FROM [tblPurchase] WHERE [tblPurchase].[VchDate] BETWEEN '" & fr & "' AND '" & tf & "'" & strTaxMode & strVchType & strBillType & " ORDER BY [tblPurchase].[VchDate],[VchID]"
                        Dim dtNo As DataTable = obj.GetDataTable(strsql)
                        Dim strVchNo As String = ""
                        For m As Integer = 0 To dtNo.Rows.Count - 1
                            ' Purchase and return numbers are wrapped in brackets, so P1 to P9
                            ' gives "(P1)-(P9)".
                            If m = 0 Then strVchNo = "(" & dtNo.Rows(m)("VchNo").ToString & ")"
                            If m = dtNo.Rows.Count - 1 Then strVchNo = strVchNo & "-(" & dtNo.Rows(m)("VchNo").ToString & ")"
                        Next
                        ds.Tables(0).Rows(i)("VchNo's") = strVchNo
                    Next
                End If
                If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                    ds.Tables(0).Columns.Add("VchNo's", GetType(System.String))
                    ds.Tables(0).Columns("VchNo's").SetOrdinal(1)
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        Dim fr As Date
                        Dim tf As Date
                        fr = ds.Tables(0).Rows(i).Item("Date")
                        fr = fr.Date
                        tf = ds.Tables(0).Rows(i).Item("Date")
                        tf = tf.Date
                        tf = tf.AddHours(23)
                        tf = tf.AddMinutes(59)
                        tf = tf.AddSeconds(59)
                        strsql = "SELECT [tblStockJournal].[VchNo] AS [VchNo] FROM [tblStockJournal] WHERE [tblStockJournal].[VchDate] BETWEEN '" & fr & "' AND '" & tf & "'" & strTaxMode & strVchType & strBillType & " ORDER BY [tblStockJournal].[VchDate],[VchID]"
                        Dim dtNo As DataTable = obj.GetDataTable(strsql)
                        Dim strVchNo As String = ""
                        For m As Integer = 0 To dtNo.Rows.Count - 1
                            If m = 0 Then strVchNo = "(" & dtNo.Rows(m)("VchNo").ToString & ")"
                            If m = dtNo.Rows.Count - 1 Then strVchNo = strVchNo & "-(" & dtNo.Rows(m)("VchNo").ToString & ")"
                        Next
                        ds.Tables(0).Rows(i)("VchNo's") = strVchNo
                    Next
                End If
                Application.DoEvents()
                ' The same stash-and-move step as the Day branch carries the amount columns to the
                ' right end after the tax columns are added.
                dtb.Columns.Add("Cess Amount", GetType(Double))
                If VchType <> "Purchase" And VchType <> "LocalPurchase" Then
                    dtb.Columns.Add("Other Expense", GetType(Double))
                End If
                dtb.Columns.Add("Cash Discount", GetType(Double))
                dtb.Columns.Add("Roundoff", GetType(Double))
                dtb.Columns.Add("Bill Amount", GetType(Double))
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    dtb.Rows.Add()
                    dtb.Rows(dtb.Rows.Count - 1).Item("Cess Amount") = ds.Tables(0).Rows(i).Item("Cess Amount")
                    If VchType <> "Purchase" And VchType <> "LocalPurchase" Then
                        dtb.Rows(dtb.Rows.Count - 1).Item("Other Expense") = ds.Tables(0).Rows(i).Item("Other Expense")
                    End If
                    dtb.Rows(dtb.Rows.Count - 1).Item("Cash Discount") = ds.Tables(0).Rows(i).Item("Cash Discount")
                    dtb.Rows(dtb.Rows.Count - 1).Item("Roundoff") = ds.Tables(0).Rows(i).Item("Roundoff")
                    dtb.Rows(dtb.Rows.Count - 1).Item("Bill Amount") = ds.Tables(0).Rows(i).Item("Bill Amount")
                Next
                If VchType <> "Purchase" And VchType <> "LocalPurchase" Then
                    ds.Tables(0).Columns.Remove("Other Expense")
                End If
                ds.Tables(0).Columns.Remove("Cash Discount")
                ds.Tables(0).Columns.Remove("Roundoff")
                ds.Tables(0).Columns.Remove("Cess Amount")
                ds.Tables(0).Columns.Remove("Bill Amount")
                ' In this branch the rate query also applies strTaxMode, strVchType and
                ' strBillType, so tax columns follow the same vouchers as the rows.
                If VchType = "Sales" Or VchType = "PettySales" Or VchType = "POS" Then
                    strsql = " SELECT DISTINCT [tblSalesDetails].[TaxPer],[tblSalesDetails].[IGSTPer],[tblSalesDetails].[CGSTPer],[tblSalesDetails].[SGSTPer] FROM [tblSalesDetails],[tblSales]" & _
                        " WHERE [tblSalesDetails].[InvID]=[tblSales].[InvID] AND [tblSales].[InvDate] BETWEEN '" & DFrom & "' AND '" & DTo & "'" & strTaxMode & strVchType & strBillType & _
                        " GROUP BY [tblSalesDetails].[TaxPer],[tblSalesDetails].[IGSTPer],[tblSalesDetails].[CGSTPer],[tblSalesDetails].[SGSTPer]"
                End If
                If VchType = "Purchase" Or VchType = "LocalPurchase" Then
                    strsql = " SELECT DISTINCT [tblPurchaseDetails].[TaxPer],[tblPurchaseDetails].[IGSTPer],[tblPurchaseDetails].[CGSTPer],[tblPurchaseDetails].[SGSTPer]" & _
                        "FROM [tblPurchaseDetails],[tblPurchase] WHERE  [tblPurchaseDetails].[VchID]=[tblPurchase].[VchID] AND [tblPurchase].[VchDate] BETWEEN '" & DFrom & "' AND '" & DTo & "'" & strTaxMode & strVchType & strBillType & _
                        " GROUP BY [tblPurchaseDetails].[TaxPer],[tblPurchaseDetails].[IGSTPer],[tblPurchaseDetails].[CGSTPer],[tblPurchaseDetails].[SGSTPer]"
                End If
                If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                    strsql = " SELECT DISTINCT [tblStockJournalDetails].[TaxPer],[tblStockJournalDetails].[IGSTPer],[tblStockJournalDetails].[CGSTPer],[tblStockJournalDetails].[SGSTPer]" & _
                        "FROM [tblStockJournalDetails],[tblStockJournal] WHERE [tblStockJournalDetails].[VchID]=[tblStockJournal].[VchID] AND [tblStockJournal].[VchDate] BETWEEN '" & DFrom & "' AND '" & DTo & "'" & strTaxMode & strVchType & strBillType & _
                        " GROUP BY [tblStockJournalDetails].[TaxPer],[tblStockJournalDetails].[IGSTPer],[tblStockJournalDetails].[CGSTPer],[tblStockJournalDetails].[SGSTPer]"
                End If
                ds1 = obj.ExcuteSelectQuery(strsql)
                Application.DoEvents()
                ' Existing names are checked with Contains before adding, so a rate shared by
                ' several combinations creates its column once without raising an exception.
                For Each drow As Object In ds1.Tables(0).Rows
                    Try
                        If Val(drow("TaxPer")) <> 0 AndAlso Not ds.Tables(0).Columns.Contains(drow("TaxPer").ToString & "% Taxable") Then ds.Tables(0).Columns.Add(drow("TaxPer").ToString & "% Taxable", GetType(Double))
                        If Val(drow("IGSTPer")) <> 0 AndAlso Not ds.Tables(0).Columns.Contains(drow("IGSTPer").ToString & "% IGST Amt") Then ds.Tables(0).Columns.Add(drow("IGSTPer").ToString & "% IGST Amt", GetType(Double))
                        If Val(drow("CGSTPer")) <> 0 AndAlso Not ds.Tables(0).Columns.Contains(drow("CGSTPer").ToString & "% CGST Amt") Then ds.Tables(0).Columns.Add(drow("CGSTPer").ToString & "% CGST Amt", GetType(Double))
                        If Val(drow("SGSTPer")) <> 0 AndAlso Not ds.Tables(0).Columns.Contains(drow("SGSTPer").ToString & "% SGST Amt") Then ds.Tables(0).Columns.Add(drow("SGSTPer").ToString & "% SGST Amt", GetType(Double))
                    Catch ex As Exception

                    End Try
                Next
                ' The amount columns are re-added after the tax columns, empty until each row is
                ' refilled from dtb.
                ds.Tables(0).Columns.Add("Cess Amount", GetType(Double))
                If VchType <> "Purchase" And VchType <> "LocalPurchase" Then
                    ds.Tables(0).Columns.Add("Other Expense", GetType(Double))
                End If
                ds.Tables(0).Columns.Add("Cash Discount", GetType(Double))
                ds.Tables(0).Columns.Add("Roundoff", GetType(Double))
                ds.Tables(0).Columns.Add("Bill Amount", GetType(Double))
                grd.Cols = 2
                For i As Integer = 0 To ds.Tables(0).Columns.Count - 1
                    grd.Cell(0, i + 1).Text = ds.Tables(0).Columns(i).Caption
                    Dim g As Graphics = CreateGraphics()
                    Dim fnt As New Font(grd.Font.Name, grd.Font.Size, FontStyle.Bold)
                    Dim sz As SizeF
                    sz = g.MeasureString(ds.Tables(0).Columns(i).Caption, fnt)
                    fnt.Dispose()
                    g.Dispose()
                    If grd.Column(i + 1).Width < sz.Width + 10 Then
                        grd.Column(i + 1).Width = sz.Width + 10
                    End If
                    If ds.Tables(0).Columns(i).DataType.ToString = "System.Decimal" Or ds.Tables(0).Columns(i).DataType.ToString = "System.Double" Then
                        grd.Column(i + 1).Alignment = AlignmentEnum.RightCenter
                        grd.Column(i + 1).FormatString = "0.00"
                    End If
                    If ds.Tables(0).Columns(i).DataType.ToString = "System.DateTime" Then
                        grd.Column(i + 1).FormatString = "dd-MMM-yyyy"
                    End If
                    grd.Cols = grd.Cols + 1
                Next
                If clmnWidth <> "" Then
                    Dim _width() As String = clmnWidth.Split(",")
                    Dim wdValue As Integer
                    Dim j As Integer
                    For j = 0 To _width.Length - 1
                        wdValue = CInt(_width(j))
                        grd.Column(wdValue).Width = 200
                    Next
                End If
                For i As Integer = 1 To grd.Cols - 1
                    grd.Column(i).Locked = True
                Next
                Dim RowCount, k As Integer
                RowCount = ds.Tables(0).Rows.Count
                pb.Visible = True
                lblStatus.Visible = True
                pb.Maximum = RowCount
                ' As in the Day branch, one heading row plus one row per date, with no spare row.
                grd.Rows = 1
                grd.Rows = grd.Rows + RowCount
                pb.Value = 0
                Dim Count As Integer = 0
                ' Each date row gets one detail query over that day's vouchers, summed per rate
                ' combination, and the sums are written into the matching rate columns by name.
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    Dim d1 As Date
                    Dim d2 As Date
                    d1 = ds.Tables(0).Rows(i).Item("Date")
                    d1 = d1.Date
                    d2 = ds.Tables(0).Rows(i).Item("Date")
                    d2 = d2.Date
                    ' 23:59:59 is added to the midnight value, so the window covers the whole
                    ' calendar day of the row's date.
                    d2 = d2.AddHours(23)
                    d2 = d2.AddMinutes(59)
                    d2 = d2.AddSeconds(59)
                    If VchType = "Sales" Or VchType = "PettySales" Or VchType = "POS" Then
                        strsql = "SELECT DISTINCT [tblSalesDetails].[TaxPer],[tblSalesDetails].[IGSTPer],[tblSalesDetails].[CGSTPer],[tblSalesDetails].[SGSTPer]," & _
                                 "SUM([tblSalesDetails].[TaxableAmt]) AS [Taxable],SUM([tblSalesDetails].[IGSTAmt]) AS [IGSTAmt],SUM([tblSalesDetails].[CGSTAmt]) AS [CGSTAmt],SUM([tblSalesDetails].[SGSTAmt]) AS [SGSTAmt] " & _
                                 " FROM [tblSalesDetails],[tblSales] WHERE [tblSales].[InvID]=[tblSalesDetails].[InvID] AND [tblSales].[InvDate] BETWEEN '" & d1 & "' AND '" & d2 & "'" & strTaxMode & strVchType & strBillType & _
                                " GROUP BY [tblSalesDetails].[TaxPer],[tblSalesDetails].[IGSTPer],[tblSalesDetails].[CGSTPer],[tblSalesDetails].[SGSTPer]"
                    End If
                    If VchType = "Purchase" Or VchType = "LocalPurchase" Then
                        strsql = "SELECT DISTINCT [tblPurchaseDetails].[TaxPer],[tblPurchaseDetails].[IGSTPer],[tblPurchaseDetails].[CGSTPer],[tblPurchaseDetails].[SGSTPer]," & _
                                 "SUM([tblPurchaseDetails].[TaxableAmt]) AS [Taxable],SUM([tblPurchaseDetails].[IGSTAmt]) AS [IGSTAmt],SUM([tblPurchaseDetails].[CGSTAmt]) AS [CGSTAmt],SUM([tblPurchaseDetails].[CGSTAmt]) AS [CGSTAmt],SUM([tblPurchaseDetails].[SGSTAmt]) AS [SGSTAmt]" & _
                                 " FROM [tblPurchaseDetails],[tblPurchase] WHERE [tblPurchase].[VchID] = [tblPurchaseDetails].[VchID] AND [tblPurchase].[VchDate] BETWEEN '" & d1 & "' AND '" & d2 & "'" & strTaxMode & strVchType & strBillType & _
                                " GROUP BY [tblPurchaseDetails].[TaxPer],[tblPurchaseDetails].[IGSTPer],[tblPurchaseDetails].[CGSTPer],[tblPurchaseDetails].[SGSTPer]"
                    End If
                    If VchType = "SalesReturn" Or VchType = "PurchaseReturn" Then
                        strsql = "SELECT DISTINCT [tblStockJournalDetails].[TaxPer],[tblStockJournalDetails].[IGSTPer],[tblStockJournalDetails].[CGSTPer],[tblStockJournalDetails].[SGSTPer]," & _
                                 "SUM([tblStockJournalDetails].[TaxableAmt]) AS [Taxable],SUM([tblStockJournalDetails].[IGSTAmt]) AS [IGSTAmt],SUM([tblStockJournalDetails].[CGSTAmt]) AS [CGSTAmt]," & _
                                 "SUM([tblStockJournalDetails].[SGSTAmt]) AS [SGSTAmt] " & _
                                 " FROM [tblStockJournal],[tblStockJournalDetails] WHERE [tblStockJournal].[VchID] = [tblStockJournalDetails].[VchID] " & _
                                 " AND [tblStockJournal].[VchDate] BETWEEN '" & d1 & "' AND '" & d2 & "'" & strTaxMode & strVchType & strBillType & _
                                 " GROUP BY [tblStockJournalDetails].[TaxPer],[tblStockJournalDetails].[IGSTPer],[tblStockJournalDetails].[CGSTPer],[tblStockJournalDetails].[SGSTPer]"
                    End If
                    ds1 = obj.ExcuteSelectQuery(strsql)
                    Application.DoEvents()
                    ' Column matching is by exact name as in the Day branch, so each rate value's
                    ' string form must match the one used when the column was created.
                    For Each drow As Object In ds1.Tables(0).Rows
                        For l As Integer = 0 To ds.Tables(0).Columns.Count - 1
                            If ds.Tables(0).Columns.Item(l).ColumnName = drow("TaxPer").ToString & "% Taxable" Then
                                ds.Tables(0).Rows(i).Item(l) = drow("Taxable").ToString
                            End If
                            If ds.Tables(0).Columns.Item(l).ColumnName = drow("IGSTPer").ToString & "% IGST Amt" Then
                                ds.Tables(0).Rows(i).Item(l) = drow("IGSTAmt").ToString
                            End If
                            If ds.Tables(0).Columns.Item(l).ColumnName = drow("CGSTPer").ToString & "% CGST Amt" Then
                                ds.Tables(0).Rows(i).Item(l) = drow("CGSTAmt").ToString
                            End If
                            If ds.Tables(0).Columns.Item(l).ColumnName = drow("SGSTPer").ToString & "% SGST Amt" Then
                                ds.Tables(0).Rows(i).Item(l) = drow("SGSTAmt").ToString
                            End If
                        Next
                    Next
                    If VchType <> "Purchase" And VchType <> "LocalPurchase" Then
                        ds.Tables(0).Rows(i).Item("Other Expense") = dtb.Rows(i).Item("Other Expense")
                    End If
                    ds.Tables(0).Rows(i).Item("Cash Discount") = dtb.Rows(i).Item("Cash Discount")
                    ds.Tables(0).Rows(i).Item("Roundoff") = dtb.Rows(i).Item("Roundoff")
                    ds.Tables(0).Rows(i).Item("Cess Amount") = dtb.Rows(i).Item("Cess Amount")
                    ds.Tables(0).Rows(i).Item("Bill Amount") = dtb.Rows(i).Item("Bill Amount")
                    For k = 0 To ds.Tables(0).Columns.Count - 1
                        If IsDBNull(ds.Tables(0).Rows(i).Item(k)) = False Then
                            grd.Cell(i + 1, k + 1).Text = ds.Tables(0).Rows(i).Item(k).ToString
                        Else
                            grd.Cell(i + 1, k + 1).Text = "0.00"
                        End If
                    Next
                    lblStatus.Text = "Records : " & (i + 1).ToString & "/" & RowCount.ToString
                    pb.Value += 1
                    Count = Count + 1
                    If Count = 100 Then
                        Application.DoEvents()
                        Count = 0
                    End If
                Next
                pb.Visible = False
            End If
            ' The totals go two rows past the current end: with 5 records Rows is 6, _cellNo
            ' becomes 7, and Rows grows to 8, leaving row 6 blank above the totals. The same
            ' placement serves both branches.
            _cellNo = grd.Rows
            _cellNo = _cellNo + 1
            grd.Rows = grd.Rows + 2
            ' Only Decimal and Double columns of ds are totalled, which includes every added tax
            ' and amount column; the 0.00 text written for DBNull cells is not read, since the
            ' sums come from ds.
            For k As Integer = 0 To ds.Tables(0).Columns.Count - 1
                If ds.Tables(0).Columns(k).DataType.ToString = "System.Decimal" Or ds.Tables(0).Columns(k).DataType.ToString = "System.Double" Then
                    ' The running total is kept in the totals cell's text and re-read with Val for
                    ' each row, with DBNull adding Val of an empty string, which is 0.
                    For _ir As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        If IsDBNull(ds.Tables(0).Rows(_ir).Item(k)) = True Then
                            grd.Cell(_cellNo, k + 1).Text = Val(grd.Cell(_cellNo, k + 1).Text) + Val("")
                        Else
                            grd.Cell(_cellNo, k + 1).Text = Val(grd.Cell(_cellNo, k + 1).Text) + Val(ds.Tables(0).Rows(_ir).Item(k))
                        End If
                    Next
                    grd.Cell(_cellNo, k + 1).FontBold = True
                    grd.Cell(_cellNo, k + 1).Text = Math.Round(Val(grd.Cell(_cellNo, k + 1).Text), 2).ToString("0.00")
                    grd.Cell(_cellNo, k + 1).Alignment = AlignmentEnum.RightCenter
                    grd.Cell(_cellNo, k + 1).Border(EdgeEnum.Top) = LineStyleEnum.Thin
                    grd.Cell(_cellNo, k + 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thin
                End If
            Next
            ' One more blank row follows the totals.
            grd.Rows = grd.Rows + 1
        Catch ex As Exception
            ' This Catch only shows the message; the progress bar and status label keep their
            ' current visibility.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Page settings and titles are applied right before printing, so they use the caption set by
    ''' the most recent loader.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        PrintSetup()
        grd.Print()
    End Sub
    ''' <summary>
    ''' Preview uses the same PrintSetup as printing, so the preview matches the printed page.
    ''' </summary>
    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        PrintSetup()
        grd.PrintPreview()
    End Sub
    ''' <summary>
    ''' Rebuilds the page titles from scratch on every call, so titles from an earlier print or
    ''' export never pile up.
    ''' </summary>
    Sub PrintSetup()
        grd.ReportTitles.Clear()
        ' The company name from mdlMain.GCompanyName is the first centred title at offset 0, and
        ' the report caption follows at offset 20.
        grd.ReportTitles.Add(New ReportTitle(mdlMain.GCompanyName, New Font("Georgia", 20, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 0))
        grd.ReportTitles.Add(New ReportTitle(Me.Text, New Font("Times New Roman", 12, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 0 + 20))
        grd.PageSetup.CenterHorizontally = True
        grd.PageSetup.PrintFixedRow = True
        grd.PageSetup.PrintGridLines = True
        ' PaperSize dimensions are in hundredths of an inch, so 827 by 1169 is 8.27 by 11.69
        ' inches, the A4 size.
        Dim _papersz As Printing.PaperSize = New Printing.PaperSize("A4", 827, 1169)
        grd.PageSetup.PaperSize = _papersz
    End Sub

    ''' <summary>
    ''' Exports the grid to the chosen file with the same two titles; no page setup is changed
    ''' before the export.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click
        Try
            Dim _file As New SaveFileDialog
            _file.Filter = "Excel files (*.XLS)|*.xls"
            _file.FileName = "Reports"
            ' Nothing is written unless the user confirms the dialog; the suggested file name is
            ' Reports.
            If _file.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim _FileName As String = _file.FileName
                grd.ReportTitles.Clear()
                grd.ReportTitles.Add(New ReportTitle(mdlMain.GCompanyName, New Font("Georgia", 20, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 0))
                grd.ReportTitles.Add(New ReportTitle(Me.Text, New Font("Times New Roman", 12, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 0 + 20))
                ' Export failures are caught below and shown as an information message.
                grd.ExportToExcel(_FileName, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the grid to PDF with the same titles and page options as PrintSetup except the paper
    ''' size, which keeps its current value.
    ''' </summary>
    Private Sub PDFToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDFToolStripButton.Click
        Try
            Dim _file As New SaveFileDialog
            _file.Filter = "PDF files (*.PDF)|*.pdf"
            _file.FileName = "Reports"
            If _file.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim _FileName As String = _file.FileName
                grd.ReportTitles.Clear()
                grd.ReportTitles.Add(New ReportTitle(mdlMain.GCompanyName, New Font("Georgia", 20, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 0))
                grd.ReportTitles.Add(New ReportTitle(Me.Text, New Font("Times New Roman", 12, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 0 + 20))
                ' These three page settings match PrintSetup's, so the PDF is laid out like the
                ' printed report.
                grd.PageSetup.CenterHorizontally = True
                grd.PageSetup.PrintFixedRow = True
                grd.PageSetup.PrintGridLines = True
                grd.ExportToPDF(_FileName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the voucher behind the double-clicked row, using the Report and VchType values stored
    ''' by SetWindow. Any exception, including one with no active cell, is swallowed and nothing
    ''' opens.
    ''' </summary>
    Private Sub grd_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grd.MouseDoubleClick
        Try
            ' Column 1 of the active row is taken as the voucher number; Val reads its leading
            ' digits, so blank, heading or text cells give 0. In LoadTaxSplit's Day report this
            ' column is the hidden voucher ID.
            Dim no As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
            ' A zero number stops here, so double-clicking a blank or heading row opens nothing.
            If no = 0 Then Exit Sub
            ' Report picks the form family and VchType picks the variant; each form gets VchType,
            ' True and the number through its own LoadWindow.
            If Report = "Sales" Then
                ' POS vouchers open in frmFullPOS as a standalone window; every other form here
                ' becomes an MDI child of frmMain.
                If VchType = "POS" Then
                    Dim fullpos As New frmFullPOS
                    fullpos.LoadWindow(VchType, True, no, False)
                    fullpos.Show()
                    fullpos.Activate()
                Else
                    Dim frmSale As New frmSales
                    frmSale.LoadWindow(VchType, True, no)
                    frmSale.MdiParent = frmMain
                    frmSale.Show()
                    frmSale.Activate()
                End If
            End If
            ' Purchase reports open the voucher in frmPurchase inside frmMain.
            If Report = "Purchase" Then
                Dim frmPur As New frmPurchase
                frmPur.LoadWindow(VchType, True, no)
                frmPur.MdiParent = frmMain
                frmPur.Show()
                frmPur.Activate()
            End If
            ' Return reports open the voucher in frmStockJournal inside frmMain.
            If Report = "Return" Then
                Dim frmStockJ As New frmStockJournal
                frmStockJ.LoadWindow(VchType, True, no)
                frmStockJ.MdiParent = frmMain
                frmStockJ.Show()
                frmStockJ.Activate()
            End If
            ' Orders open frmPurchase for the type PurchaseOrder and frmSales for any other order
            ' type.
            If Report = "Order" Then
                If VchType = "PurchaseOrder" Then
                    Dim frmPur As New frmPurchase
                    frmPur.LoadWindow(VchType, True, no)
                    frmPur.MdiParent = frmMain
                    frmPur.Show()
                    frmPur.Activate()
                Else
                    Dim frmSale As New frmSales
                    frmSale.LoadWindow(VchType, True, no)
                    frmSale.MdiParent = frmMain
                    frmSale.Show()
                    frmSale.Activate()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Stores the report family and voucher type for the double-click handler. No loader reads
    ''' these fields, so calling it before or after loading gives the same result, as long as it
    ''' comes before the user double-clicks.
    ''' </summary>
    Public Sub SetWindow(ByVal _Report As String, ByVal _VchType As String)
        Report = _Report
        VchType = _VchType
    End Sub
End Class
