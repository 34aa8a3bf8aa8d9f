''' <summary>
''' Lists orders from tblOrder whose VchType is 'KOT', filtered by the date pickers and the status
''' combo, and shows the item lines of a chosen order in grdDetail. FillGrid is the central reload:
''' loading the form, F5, btnShow and every successful change call it again. RefId is shared state.
''' Clicking a row or calling ShowDetail sets it, and FillGrid sets it back to 0. btnCancel,
''' btnProcess and btnReady read it, so a row must be picked again after each reload. Grid column 1
''' holds the hidden OrderId and column 2 the token number, and the row actions read both straight
''' from the active row.
''' </summary>
Public Class frmOrderList
    Dim ds As DataSet
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' OrderId of the order picked by a row click or ShowDetail; 0 means no order is picked.
    ''' </summary>
    Dim RefId As Integer

    Private Sub trvMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        FillGrid()
    End Sub

    Private Sub frmEditWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F5 Then FillGrid()
    End Sub

    Private Sub frmEditWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Both pickers are bounded to FyStartDate..FyEndDate before their values are set,
            ' because setting Value outside MinDate/MaxDate throws ArgumentOutOfRangeException.
            dtpFrom.MinDate = FyStartDate
            dtpFrom.MaxDate = FyEndDate
            dtpTo.MinDate = FyStartDate
            dtpTo.MaxDate = FyEndDate

            dtpFrom.Value = FyStartDate
            ' Any exception here skips the rest of the setup, including the first FillGrid, and
            ' shows no message.
            dtpTo.Value = LoginDate
            ' FillGrid reacts to the texts "Processed", "Cancelled" and "Pending"; any other text
            ' gets the default filter for orders that are neither cancelled nor processed.
            cboStatus.SelectedIndex = 0
            FillGrid()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmEditWindow_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            ' On screens wider than 1024 the form is 130 pixels narrower than the screen,
            ' otherwise 10. Example: a 1366-wide screen gives a 1236-wide form.
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
            Else
                Me.Size = New Size(My.Computer.Screen.Bounds.Width - 10, Me.Height)
            End If

            ' grd takes the width left after its left offset, a 10-pixel gap and grdDetail.
            ' grdDetail is pinned 5 pixels from the right edge. Example: form 1236, grd.X 12,
            ' detail 250 gives grd 964.
            Me.grd.Size = New Size(Me.Width - grd.Location.X - 10 - Me.grdDetail.Width, grd.Size.Height)
            Me.grdDetail.Left = Me.Width - Me.grdDetail.Width - 5
            If My.Computer.Screen.Bounds.Width > 1024 Then
                ' Centres the form horizontally over frmMain and shifts it further left. Example:
                ' frmMain 1366 and form 1236 give 683 - 618 - 60 = 5.
                Me.Left = (frmMain.Size.Width / 2) - (Size.Width / 2) - 60
            Else
                Me.Left = (frmMain.Size.Width / 2) - (Size.Width / 2) - 10
            End If

            Me.Top = (frmMain.Size.Height / 2) - (Size.Height / 2) - 45
        End If
    End Sub

    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShow.Click
        FillGrid()
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown

    End Sub

    Private Sub grd_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        ShowDetail()
    End Sub

    Public Sub FillGrid()
        ' Clears the picked order, because the reloaded rows may no longer contain it.
        RefId = 0
        Dim frmdate As Date = dtpFrom.Value.Date
        Dim todate As Date = dtpTo.Value.Date
        ' Stretches the end date to 23:59:59 so BETWEEN covers the whole last day. Example: 5 Mar
        ' becomes 5 Mar 23:59:59.
        todate = todate.AddHours(23)
        todate = todate.AddMinutes(59)
        todate = todate.AddSeconds(59)
        Try
            ' The default filter is used for "Pending" too. "Processed" ignores the Cancelled
            ' flag, and "Cancelled" ignores the Processed flag.
            Dim strStatus As String = " AND [Cancelled]='False' AND [Processed]='False'"
            Dim extra_field As String = ""
            If cboStatus.Text = "Processed" Then strStatus = " AND [Processed]='True'"
            If cboStatus.Text = "Cancelled" Then strStatus = " AND [Cancelled]='True'"
            ' The Ready flag appears as an extra eighth grid column only under the Pending filter.
            If cboStatus.Text = "Pending" Then extra_field = ",[Ready]"

            ' Dates are written as yyyyMMdd HH:mm:ss with the invariant culture, so the literal
            ' does not change with the machine's regional settings.
            ds = obj.ExcuteSelectQuery("SELECT [OrderId],[OrderNo] AS [Token No],[OrderDate] AS [Date],[Table],[Qty],[Waiter],[Total]" & extra_field & " FROM [tblOrder]" _
                                       & " WHERE [VchType]='KOT' AND [OrderDate] BETWEEN '" & frmdate.ToString("yyyyMMdd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "' AND '" & todate.ToString("yyyyMMdd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "' " & strStatus & "  ORDER BY [OrderId]")

            grd.DataSource = ds.Tables(0)
            ' Grid columns follow the SELECT order starting at 1: 1 OrderId, 3 Date, 5 Qty, 7
            ' Total.
            grd.Column(1).Visible = False
            grd.Column(3).FormatString = "dd-MMM-yyyy"
            grd.Column(5).Alignment = FlexCell.AlignmentEnum.RightBottom
            grd.Column(7).Alignment = FlexCell.AlignmentEnum.RightBottom

            ' Locks every column from 2 onward so the listed values cannot be edited in the grid.
            For i = 2 To grd.Cols - 1
                grd.Column(i).Locked = True
            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub DeleteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click
        Dim Err As Boolean
        Dim refresh As Boolean = True
        Try
            If grd.Rows < 3 Then Exit Sub

            Dim permission As Boolean = CheckPermission("KOT", 3, True)
            If permission = False Then Exit Sub

            ' Val returns 0 for blank or non-numeric text, so a header or empty row gives 0 and
            ' the delete stops.
            Dim RecId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)

            If RecId = 0 Then Exit Sub

            If MsgBox("Are you sure want to delete", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ' Trans and cn are shared outside this form. Both deletes run inside this transaction,
            ' and it is committed only when each statement reports at least one affected row. An
            ' order with no detail lines therefore sets Err and is rolled back.
            Trans = cn.BeginTransaction

            Dim vno As String = grd.Cell(grd.ActiveCell.Row, 2).Text
            If obj.ExecuteQuery("DELETE FROM [tblOrder] WHERE [OrderId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then Err = True
            If obj.ExecuteQuery("DELETE FROM [tblOrderDetails] WHERE [OrderId]=" & Val(grd.Cell(grd.ActiveCell.Row, 1).Text)) = 0 Then Err = True

            obj.Log("DELETE", "KOT  VchNo: " & vno)

            If Err = False Then
                Trans.Commit()
                If refresh = True Then FillGrid()
            Else
                Trans.Rollback()

            End If

        Catch ex As Exception
            ' Rolls back only while the transaction still has a connection, since Connection
            ' becomes Nothing once a transaction is committed or rolled back.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback() : Trans.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Works on the active row rather than RefId, and asks for confirmation before cancelling.
    ''' </summary>
    Private Sub CancelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripButton.Click
        Dim Err As Boolean
        Try
            Dim RecId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
            If RecId = 0 Then
                MsgBox("Please select a Order", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim permission As Boolean = CheckPermission("KOT", 4, True)
            If permission = False Then Exit Sub

            Dim vno As String = grd.Cell(grd.ActiveCell.Row, 2).Text

            If MsgBox("Are you sure want to Cancel KOT", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            If obj.ExecuteQuery("UPDATE [tblOrder] SET [Cancelled] = 'True' WHERE [OrderId] = " & RecId) = 0 Then Err = True

            obj.Log("CANCEL", "KOT  VchNo: " & vno)

            ' The success message and the reload happen only when the UPDATE changed a row.
            If Err = False Then MsgBox("Cancelled your KOT", MsgBoxStyle.OkOnly)
            If Err = False Then FillGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub trvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Right Then grd.Select()
    End Sub

    Public Sub ShowDetail()
        Try
            ' Also records the order in RefId, so btnCancel, btnProcess and btnReady then act on
            ' the order whose lines are shown.
            RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
            If RefId = 0 Then Exit Sub

            Dim query As String
            Dim ds As DataSet
            query = "SELECT [ItemName] AS [Item Name],[Qty] FROM [tblOrderDetails] WHERE [OrderId]=" & RefId
            ds = obj.ExcuteSelectQuery(query)

            grdDetail.DataSource = ds.Tables(0)
            ' The detail query yields Item Name in grid column 1 and Qty in column 2.
            grdDetail.Column(1).Width = 150
            grdDetail.Column(2).Alignment = FlexCell.AlignmentEnum.RightBottom
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the first table into grd by hand. Row 0 takes the column captions, data starts at row
    ''' 1 and column 1, and the grid grows one row and one column as each is written. Example: 3
    ''' columns and 4 rows end with Cols 5 and Rows 6, which leaves one empty trailing column and
    ''' row.
    ''' </summary>
    Public Sub FillData(ByVal ds As DataSet)
        grd.Cols = 2
        Dim r, c As Integer
        For c = 0 To ds.Tables(0).Columns.Count - 1
            grd.Cell(0, c + 1).Text = ds.Tables(0).Columns(c).Caption
            grd.Cols = grd.Cols + 1
        Next

        grd.Rows = 2

        For r = 0 To ds.Tables(0).Rows.Count - 1
            For c = 0 To ds.Tables(0).Columns.Count - 1
                grd.Cell(r + 1, c + 1).Text = ds.Tables(0).Rows(r).Item(c).ToString()
            Next
            grd.Rows = grd.Rows + 1
        Next
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        grd.Print()
    End Sub

    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        grd.PrintPreview()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        ShowDetail()
    End Sub

    Private Sub ExcelToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStrip.Click
        Try
            Dim SaveFileDialog As New SaveFileDialog
            SaveFileDialog.Filter = "Excel files (*.XLS)|*.xls"
            ' Cancelling the dialog writes nothing; otherwise the grid as currently shown is
            ' exported.
            SaveFileDialog.FileName = "Order List"
            Dim Result As DialogResult = SaveFileDialog.ShowDialog()
            If Result = Windows.Forms.DialogResult.OK Then
                Dim FileName As String = SaveFileDialog.FileName
                grd.ExportToExcel(FileName, False, False)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub PDFToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDFToolStrip.Click
        Try
            Dim SaveFileDialog As New SaveFileDialog
            SaveFileDialog.Filter = "PDF files (*.PDF)|*.pdf"
            SaveFileDialog.FileName = "Order List"
            Dim Result As DialogResult = SaveFileDialog.ShowDialog()
            If Result = Windows.Forms.DialogResult.OK Then
                Dim FileName As String = SaveFileDialog.FileName
                grd.ExportToPDF(FileName)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillGrid()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Unlike CancelToolStripButton, this cancels the order held in RefId without asking first,
        ' and shows "Cancelled" whatever the UPDATE reports.
        Dim permission As Boolean = CheckPermission("KOT", 4, True)
        If permission = False Then Exit Sub
        If RefId <> 0 Then
            obj.ExecuteQuery("UPDATE [tblOrder] SET [Cancelled]='True' WHERE [OrderId]=" & RefId)
            MsgBox("Cancelled")
            FillGrid()
        Else
            MsgBox("Choose a Order")
        End If
    End Sub

    Private Sub btnProcess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        If RefId <> 0 Then
            obj.ExecuteQuery("UPDATE [tblOrder] SET [Processed]='True' WHERE [OrderId]=" & RefId)
            MsgBox("Processed")
            FillGrid()
        Else
            MsgBox("Choose a Order")
        End If
    End Sub

    Private Sub btnReady_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReady.Click
        If RefId <> 0 Then
            ' The Ready flag set here is visible only while the status filter is "Pending".
            obj.ExecuteQuery("UPDATE [tblOrder] SET [Ready]='True' WHERE [OrderId]=" & RefId)
            MsgBox("Ready")
            FillGrid()
        Else
            MsgBox("Choose a Order")
        End If
    End Sub

    Private Sub btnProcessAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessAll.Click
        If MsgBox("Are you sure want to do it", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' Marks every unprocessed order in tblOrder, whatever its VchType, date or Cancelled flag,
        ' not just the rows shown.
        obj.ExecuteQuery("UPDATE [tblOrder] SET [Processed]='True' WHERE [Processed]='False'")

        MsgBox("Processed All")
        FillGrid()
    End Sub

    Private Sub grd_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseClick
        ' Picks the clicked row's OrderId for the row-action buttons; header or empty rows give 0.
        RefId = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
    End Sub
End Class
