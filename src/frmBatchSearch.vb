''' <summary>
''' A pop-up lookup that lists active items' batches with their stock on hand and hands the chosen
''' batch code back to the entry window that opened it. The caller passes itself and a window name
''' to Search, which keeps the caller in the matching field and starts the background worker. Each
''' key released in the text box reruns the search. BatchSearch refills the shared table dt, and the
''' grid is bound to it after the worker finishes or after a direct search. Submit reads a row's
''' batch code, calls BatchSearchLoad on the stored caller and closes the form; closing any other
''' way returns focus to the caller's grid.
''' </summary>
Public Class frmBatchSearch
    ''' <summary>
    ''' Set only by Submit, so FormClosing can tell a pick from a cancel.
    ''' </summary>
    Dim NormalClosing As Boolean
    ''' <summary>
    ''' Set when a key is released while the worker is busy; the completion handler then starts
    ''' exactly one more run, however many keys arrived meanwhile.
    ''' </summary>
    Dim SearchPending As Boolean
    ''' <summary>
    ''' Set when Enter is pressed while the worker is busy, so the completion handler binds the
    ''' results and submits the first row.
    ''' </summary>
    Dim SubmitPending As Boolean
    Dim obj As New clsdbConnect("")
    Dim frmFPO As frmFullPOS
    Dim frmS As frmSales
    Dim frmP As frmPurchase
    Dim frmSJ As frmStockJournal
    Dim frmPR As frmProduction
    Dim frmST As frmStockTransfer
    ''' <summary>
    ''' Chooses which of the six caller fields Submit and FormClosing use; a name matching none of
    ''' them leaves every field unused, so Submit only closes the form.
    ''' </summary>
    Dim Window As String

    ''' <summary>
    ''' Replaced by each search, and the grid is bound to whichever table is current.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Item codes that start with the typed text come first, followed by codes that contain it
    ''' elsewhere; NOT LIKE keeps the two halves apart, so for "AB" the code "AB12" appears once in
    ''' the first half and "XAB" once in the second. SOH sums QtyIN minus QtyOut over the batch's
    ''' stock history, and the LEFT JOIN keeps batches that have no history.
    ''' </summary>
    Public Sub BatchSearch()
        Try
            Dim Avg As Boolean
            Avg = False
            Dim fld As String = ""
            ' PRate and CRate are added to both the select and the GROUP BY lists because they are
            ' not aggregated.
            fld = ",[tblItemMaster].[PRate],[tblItemMaster].[CRate]"
            ' Doubling apostrophes keeps a quote inside the SQL literal, so O'Neil becomes
            ' O''Neil.
            Dim txt As String = txtItem.Text.Replace("'", "''")
            Dim sql As String = "SELECT [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblBatch].[BatchCode],[tblBatch].[MRP],[tblBatch].[SRate]" & fld & ",[tblItemMaster].[Rack],SUM([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) AS SOH " _
            & "FROM [tblItemMaster] INNER JOIN [tblBatch] ON [tblItemMaster].[ItemID]=[tblBatch].[ItemID] LEFT JOIN [tblStockHistory] ON [tblBatch].[BatchCode]=[tblStockHistory].[BatchCode] WHERE [tblItemMaster].[Active]='True' AND [tblItemMaster].[ItemCode] LIKE '" & txt & "%'  " _
            & "GROUP BY [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblBatch].[BatchCode],[tblBatch].[MRP],[tblBatch].[SRate],[tblItemMaster].[Rack]" & fld & " " _
            & "UNION ALL SELECT [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblBatch].[BatchCode],[tblBatch].[MRP],[tblBatch].[SRate]" & fld & ",[tblItemMaster].[Rack],SUM([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) AS SOH " _
            & "FROM [tblItemMaster] INNER JOIN [tblBatch] ON [tblItemMaster].[ItemID]=[tblBatch].[ItemID] LEFT JOIN [tblStockHistory] ON [tblBatch].[BatchCode]=[tblStockHistory].[BatchCode] WHERE [tblItemMaster].[Active]='True' AND [tblItemMaster].[ItemCode] LIKE '%" & txt & "%' AND NOT [tblItemMaster].[ItemCode] LIKE '" & txt & "%' " _
            & "GROUP BY [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblBatch].[BatchCode],[tblBatch].[MRP],[tblBatch].[SRate],[tblItemMaster].[Rack]" & fld
            dt = obj.GetDataTable(sql)
            If dt.Rows.Count > 0 Then
                Avg = True
            End If
            ' Only when no item code matched does the search fall back to batch codes that start
            ' with the text.
            If Avg = False Then
                sql = "SELECT [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblBatch].[BatchCode],[tblBatch].[MRP],[tblBatch].[SRate]" & fld & ",[tblItemMaster].[Rack],SUM([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) AS SOH " _
                & "FROM [tblItemMaster] INNER JOIN [tblBatch] ON [tblItemMaster].[ItemID]=[tblBatch].[ItemID] LEFT JOIN [tblStockHistory] ON [tblBatch].[BatchCode]=[tblStockHistory].[BatchCode] WHERE [tblItemMaster].[Active]='True' AND [tblBatch].[BatchCode] LIKE '" & txt & "%' " _
                & "GROUP BY [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblBatch].[BatchCode],[tblBatch].[MRP],[tblBatch].[SRate],[tblItemMaster].[Rack]" & fld
                Application.DoEvents()
                Dim dt1 As DataTable
                dt1 = obj.GetDataTable(sql)
                For Each dr1 As DataRow In dt1.Rows
                    ' Fallback rows are copied into dt by column name, so dt must already hold
                    ' these columns from the first query's result.
                    Dim dr As DataRow = dt.NewRow
                    dr("ItemID") = dr1("ItemID")
                    dr("ItemCode") = dr1("ItemCode")
                    dr("ItemName") = dr1("ItemName")
                    dr("SRate") = dr1("SRate")
                    dr("CRate") = dr1("CRate")
                    dr("PRate") = dr1("PRate")
                    dr("MRP") = dr1("MRP")
                    dr("Rack") = dr1("Rack")
                    dr("BatchCode") = dr1("BatchCode")
                    dr("SOH") = dr1("SOH")
                    dt.Rows.Add(dr)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the text box's KeyUp handler, this method queues no rerun when the worker is busy; it
    ''' only starts the worker if it is idle.
    ''' </summary>
    Public Sub Search(ByVal c As Char, ByVal _frm As Object, Optional ByVal _Window As String = "")
        txtItem.Focus()
        txtItem.SelectionStart = txtItem.Text.Length
        Window = _Window
        If Window = "FullPOS" Then
            frmFPO = _frm
        End If
        If Window = "Sales" Then
            frmS = _frm
        End If
        If Window = "Purchase" Then
            frmP = _frm
        End If
        If Window = "StockJournal" Then
            frmSJ = _frm
        End If
        If Window = "Production" Then
            frmPR = _frm
        End If
        If Window = "StockTransfer" Then
            frmST = _frm
        End If
        Me.Activate()
        Try
            If bw.IsBusy Then
            Else
                bw.RunWorkerAsync()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the search on the UI thread and binds the result straight away, without using the
    ''' worker.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        BatchSearch()
        dgv.DataSource = dt
    End Sub

    Private Sub dgv_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Centres the form on frmMain's size rather than its position, shifted 7 left and 100 up; with
    ''' frmMain at 1000x800 and this form at 400x300, Left = 500-200-7 = 293 and Top = 400-150-100 =
    ''' 150.
    ''' </summary>
    Private Sub frmItemSearch_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 100
    End Sub

    Private Sub frmItemSearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes without setting NormalClosing, so FormClosing puts focus back in the
        ' caller's grid.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then
            If e.KeyCode = Keys.Down Then
                ' Down moves focus from the text box into the grid, but only when the grid has
                ' rows.
                If dgv.Focused = False Then
                    If dgv.RowCount > 0 Then
                        dgv.Focus()
                    End If
                End If
            End If
            Me.Activate()
            If e.KeyCode = Keys.Enter Then
                ' Enter in the text box runs the search on this thread, or waits for the running
                ' one, and takes the first row.
                If Me.ActiveControl.Name = txtItem.Name Then
                    If bw.IsBusy Then
                        SubmitPending = True
                    Else
                        BatchSearch()
                        dgv.DataSource = dt
                        Application.DoEvents()
                        If dgv.Rows.Count > 0 Then
                            Submit(0)
                        End If
                    End If
                Else
                    ' Uses the last selected row, so with rows 2 and 4 selected, row 4 is
                    ' submitted; if no row is selected, the first row is used.
                    Try
                        Dim c As Boolean
                        Dim index As Integer
                        For i As Integer = 0 To dgv.Rows.Count - 1
                            If dgv.Rows(i).Selected = True Then
                                c = True
                                index = i
                            End If
                        Next
                        If c = True Then
                            Submit(index)
                        Else
                            If dgv.Rows.Count > 0 Then
                                Submit(0)
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                End If
            End If
        Else
            ' Any key other than Down, Up, Tab or Enter sends focus back to the text box, so
            ' typing always lands there.
            If txtItem.Focused = False Then
                txtItem.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Errors are swallowed and the form stays open; for example, a header click passes row index
    ''' -1.
    ''' </summary>
    Public Sub Submit(ByVal index As Integer)
        Try
            Dim BatchCode As String = CStr(dgv.Rows(index).Cells("BatchCode").Value)
            If Window = "FullPOS" Then
                frmFPO.BatchSearchLoad(BatchCode)
            End If
            If Window = "Sales" Then
                frmS.BatchSearchLoad(BatchCode)
            End If
            If Window = "Purchase" Then
                frmP.BatchSearchLoad(BatchCode)
            End If
            If Window = "StockJournal" Then
                frmSJ.BatchSearchLoad(BatchCode)
            End If
            If Window = "Production" Then
                frmPR.BatchSearchLoad(BatchCode)
            End If
            If Window = "StockTransfer" Then
                frmST.BatchSearchLoad(BatchCode)
            End If
            ' Set before Close so that FormClosing skips restoring focus in the caller.
            NormalClosing = True
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmItemSearch_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        txtItem.Focus()
        ' Only the grid's predefined columns are shown.
        dgv.AutoGenerateColumns = False
        ' Sets SOH's decimal places from GQtyRound; a value of 3 gives "N3", which shows
        ' 1,234.500.
        Me.dgv.Columns("SOH").DefaultCellStyle.Format = "N" & GQtyRound.ToString
    End Sub

    Private Sub frmItemSearch_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        txtItem.Focus()
        txtItem.SelectionStart = txtItem.Text.Length
    End Sub

    ''' <summary>
    ''' A single click on a cell submits that row.
    ''' </summary>
    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        Submit(e.RowIndex)
    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        Me.Activate()
    End Sub

    Private Sub frmBatchSearch_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' On a cancel, focus returns to column 2 of the caller's active grid row, only for Sales,
        ' Purchase and StockJournal; failures such as a missing active cell are ignored.
        If NormalClosing = False Then
            Try
                If Window = "Sales" Then
                    frmS.grd.Cell(frmS.grd.ActiveCell.Row, 2).SetFocus()
                End If
                If Window = "Purchase" Then
                    frmP.grd.Cell(frmP.grd.ActiveCell.Row, 2).SetFocus()
                End If
                If Window = "StockJournal" Then
                    frmSJ.grd.Cell(frmSJ.grd.ActiveCell.Row, 2).SetFocus()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub txtItem_Enter(sender As Object, e As System.EventArgs) Handles txtItem.Enter
        txtItem.SelectionStart = txtItem.Text.Length
    End Sub

    Private Sub txtItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItem.KeyUp
        ' Arrow keys are skipped so that moving around does not run a new query.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
        Else
            Try
                If bw.IsBusy Then
                    SearchPending = True
                Else
                    bw.RunWorkerAsync()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub bw_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        Try
            BatchSearch()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A pending search takes priority: the worker reruns and nothing is bound, so stale results
    ''' never appear. A pending submit then binds the results and submits the first row, falling
    ''' through if there are no rows.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        Try
            If SearchPending Then
                SearchPending = False
                bw.RunWorkerAsync()
                Return
            End If
            If SubmitPending Then
                SubmitPending = False
                dgv.DataSource = dt
                If dgv.Rows.Count > 0 Then
                    Submit(0)
                    Return
                End If
            End If
            ' Binds only when rows exist, so an empty result leaves the previous list on screen.
            If dt.Rows.Count > 0 Then
                dgv.DataSource = dt
            End If
            Dim s As String
            s = e.Error.Message
        Catch ex As Exception
        End Try
        ' Focus always returns to the text box after a run, ready for more typing.
        Me.Activate()
        txtItem.Focus()
    End Sub

End Class
