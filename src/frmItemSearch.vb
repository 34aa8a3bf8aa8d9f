''' <summary>
''' Shows a popup item lookup that searches the item master, with stock on hand, on a background
''' worker as the user types, and hands the chosen item back to the voucher form that opened it. A
''' caller passes Search its first typed character and itself. Search records the window kind and
''' voucher type, which ItemSearch then uses to pick the extra rate columns and a service-only
''' filter. Results go into the shared dt table and are bound to the grid when the worker completes.
''' Enter or a row click calls Submit, which passes the item ID to the caller's ItemLoad and closes;
''' closing without a choice returns focus to the caller's grid for some windows.
''' </summary>
Public Class frmItemSearch
    ''' <summary>
    ''' Set to True only by Submit, so FormClosing skips restoring focus on the caller after an item
    ''' was chosen.
    ''' </summary>
    Dim NormalClosing As Boolean
    ''' <summary>
    ''' Set when the user declines to add a duplicate Sales item and focus was already moved to that
    ''' row's column 7, so FormClosing leaves focus alone.
    ''' </summary>
    Dim isQtyFocus As Boolean
    ''' <summary>
    ''' Records a keystroke that arrived while the worker was busy, so RunWorkerCompleted starts one
    ''' more search with the latest text.
    ''' </summary>
    Dim SearchPending As Boolean
    Dim obj As New clsdbConnect("")
    Dim frmPO As frmFullPOS
    Dim frmS As frmSales
    Dim frmP As frmPurchase
    Dim frmSJ As frmStockJournal
    Dim frmPR As frmProduction
    Dim frmST As frmStockTransfer

    ''' <summary>
    ''' Window is set by Search and decides which caller field Submit and FormClosing use; VchType
    ''' is read only from Sales and Purchase callers.
    ''' </summary>
    Dim Window, VchType As String

    ''' <summary>
    ''' Filled by ItemSearch, on the worker thread when started through bw, and bound to dgv
    ''' afterwards.
    ''' </summary>
    Dim dt As New DataTable

#Region "Functions"
    Sub ItemSearch()

        Dim sCond, sColumnName As String

        sCond = "" : sColumnName = ""
        ' Purchase and cost rates are selected unless the caller is Sales and GHidePRate is on;
        ' sColumnName is added to both SELECT lists and both GROUP BY lists so the grouped query
        ' stays valid.
        If Window = "Sales" And GHidePRate Then
        Else
            sColumnName = ",[tblItemMaster].[PRate],[tblItemMaster].[CRate]"
        End If
       
        If VchType = "Service" Then sCond = " AND [tblItemMaster].[ItemType]='SERVICE'"
        Dim SearchCol As String = "ItemCode"
        If rdoItemName.Checked Then SearchCol = "ItemName"

        ' Doubling single quotes keeps a typed apostrophe from ending the SQL literal, e.g. O'Neil
        ' becomes O''Neil.
        Dim sText As String = txtItem.Text.Replace("'", "''")

        ' Two grouped queries joined by UNION ALL. The first takes rows whose column starts with
        ' the text, and the second takes rows containing it elsewhere but not at the start, so no
        ' item appears in both parts. For "ab", "abc" falls in the first part and "xabc" in the
        ' second. SOH adds (QtyIN-QtyOut)+(FreeQtyIn-FreeQtyOut) over the item's stock history;
        ' the LEFT JOIN keeps items with no history.
        Dim s As String = "SELECT DISTINCT [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName]" & sColumnName & ",[tblItemMaster].[SRate],[tblItemMaster].[MRP],[tblItemMaster].[Rack],[tblItemMaster].[Active],SUM(([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) + ([tblStockHistory].[FreeQtyIn]-[tblStockHistory].[FreeQtyOut])) AS SOH " & _
                          " FROM [tblItemMaster] LEFT JOIN [tblStockHistory] ON [tblItemMaster].[ItemID]=[tblStockHistory].[ItemID] WHERE [tblItemMaster].[Active]='True' " & sCond & " AND [tblItemMaster].[" & SearchCol & "] LIKE '" & sText & "%' GROUP BY [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblItemMaster].[SRate],[tblItemMaster].[MRP],[tblItemMaster].[Rack],[tblItemMaster].[Active]" & sColumnName & _
                          " UNION ALL SELECT DISTINCT [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName]" & sColumnName & ",[tblItemMaster].[SRate],[tblItemMaster].[MRP],[tblItemMaster].[Rack],[tblItemMaster].[Active],SUM(([tblStockHistory].[QtyIN]-[tblStockHistory].[QtyOut]) + ([tblStockHistory].[FreeQtyIn]-[tblStockHistory].[FreeQtyOut])) AS SOH " & _
                          " FROM [tblItemMaster] LEFT JOIN [tblStockHistory] ON [tblItemMaster].[ItemID]=[tblStockHistory].[ItemID] WHERE [tblItemMaster].[Active]='True' " & sCond & " AND [tblItemMaster].[" & SearchCol & "] LIKE '%" & sText & "%' AND NOT [tblItemMaster].[" & SearchCol & "] LIKE '" & sText & "%' GROUP BY [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblItemMaster].[SRate],[tblItemMaster].[MRP],[tblItemMaster].[Rack],[tblItemMaster].[Active]" & sColumnName

        dt = obj.GetDataTable(s)
    End Sub

    ''' <summary>
    ''' c becomes the whole search text, replacing any earlier text, and the caret is placed after
    ''' it so typing continues. An unrecognised _Window leaves every caller reference unset and
    ''' VchType unchanged.
    ''' </summary>
    Sub Search(ByVal c As Char, ByVal _frm As Object, Optional ByVal _Window As String = "")
        txtItem.Focus()
        txtItem.Text = c
        txtItem.SelectionStart = txtItem.Text.Length

        Window = _Window
        If Window = "POS" Then frmPO = _frm : VchType = ""
        If Window = "Sales" Then frmS = _frm : VchType = frmS.VchType
        If Window = "Purchase" Then frmP = _frm : VchType = frmP.VchType
        If Window = "StockJournal" Then frmSJ = _frm : VchType = ""
        If Window = "Production" Then frmPR = _frm : VchType = ""
        If Window = "StockTransfer" Then frmST = _frm : VchType = ""

        ' RunWorkerAsync throws if a search is already running; the exception is swallowed, so no
        ' second search starts.
        Try
            bw.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private Sub btnSearch_Click(ByVal sender As System.Object, _
              ByVal e As System.EventArgs) Handles btnSearch.Click

        ' Runs the query on the UI thread and binds at once, without the worker.
        ItemSearch()
        dgv.DataSource = dt
    End Sub

    Private Sub frmItemSearch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Derived from frmMain's size: with frmMain 1000 wide and this form 400 wide, Left = 500 -
        ' 200 - 7 = 293; Top sits 100 pixels above the vertical centre.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 100
    End Sub

    Private Sub frmItemSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Close()

        ' Any other key sends focus back to txtItem, so typing while the grid has focus keeps
        ' editing the search.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then

            If e.KeyCode = Keys.Down Then
                If dgv.Focused = False Then
                    If dgv.RowCount > 0 Then dgv.Rows(0).Selected = True
                End If
            End If

            If e.KeyCode = Keys.Enter Then
              
                Try
                    Dim Index As Integer
                    Dim Selected As Boolean
                    ' Keeps the index of the last selected row; with no selection, Enter takes row
                    ' 0, the top result.
                    For i As Integer = 0 To dgv.Rows.Count - 1
                        If dgv.Rows(i).Selected = True Then Selected = True : Index = i
                    Next
                    If Selected Then
                        Submit(Index)
                    Else
                        If dgv.Rows.Count > 0 Then Submit(0)
                    End If
                Catch ex As Exception

                End Try

            End If

        Else

            If txtItem.Focused = False Then txtItem.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Reads the ItemId cell of the row and gives it to the caller's ItemLoad; for POS it also
    ''' writes the ID to txtItemCode.Tag and the name to its text first.
    ''' </summary>
    Sub Submit(ByVal index As Integer)
        Try
            If Window = "POS" Then
                Dim ItemId As Integer = Val(dgv.Rows(index).Cells("ItemId").Value)
                frmPO.txtItemCode.Tag = ItemId
                frmPO.txtItemCode.Text = dgv.Rows(index).Cells("ItemName").Value
                frmPO.ItemLoad(ItemId)
            End If

            If Window = "Sales" Then
                Dim _ItemId As Integer = Val(dgv.Rows(index).Cells("ItemId").Value)

                isQtyFocus = False
                ' Scans the caller grid's rows 1 through Rows-2, comparing column 3 with the item
                ' ID. Answering No focuses that row's column 7 and exits before Close, so this
                ' form stays open.
                For i As Integer = 1 To frmS.grd.Rows - 2
                    If GWarnItemExist Then
                        If Val(frmS.grd.Cell(i, 3).Text) = _ItemId Then
                            If MsgBox("This Item already exist;do you want add item?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                frmS.grd.Cell(i, 7).SetFocus()
                                isQtyFocus = True
                                Exit Sub
                            End If
                        End If
                    End If
                Next

                frmS.ItemLoad(_ItemId)
            End If

            If Window = "Purchase" Then
                Dim _ItemId As Integer = Val(dgv.Rows(index).Cells("ItemId").Value)
                frmP.ItemLoad(_ItemId)
            End If

            If Window = "StockJournal" Then
                Dim _ItemId As Integer = Val(dgv.Rows(index).Cells("ItemId").Value)
                frmSJ.ItemLoad(_ItemId)
            End If

            If Window = "Production" Then
                Dim _ItemId As Integer = Val(dgv.Rows(index).Cells("ItemId").Value)
                frmPR.ItemLoad(_ItemId)
            End If

            If Window = "StockTransfer" Then
                Dim _ItemId As Integer = Val(dgv.Rows(index).Cells("ItemId").Value)
                frmST.ItemLoad(_ItemId)
            End If

            ' Must be set before Close so FormClosing does not move focus back to the caller grid.
            NormalClosing = True
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmItemSearch_Load(ByVal sender As System.Object, _
             ByVal e As System.EventArgs) Handles MyBase.Load
        txtItem.Focus()
        ' Only the grid's existing columns are shown; the query's other columns are not added.
        dgv.AutoGenerateColumns = False
        ' GQtyRound sets the decimal places of stock on hand, e.g. 2 gives the format "N2".
        dgv.Columns("SOH").DefaultCellStyle.Format = "N" & GQtyRound.ToString

        Dim value As String = GetRegValue("ItemSearch", "ItemName")
        ' The stored registry string is converted to Boolean by this assignment.
        If value <> "" Then rdoItemName.Checked = value
    End Sub

    Private Sub frmItemSearch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtItem.Focus()
        txtItem.SelectionStart = txtItem.Text.Length
    End Sub

    Private Sub txtItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItem.KeyDown

        If e.KeyCode = Keys.Down Then
            dgv.Focus()
            If dgv.Rows.Count > 0 Then dgv.Rows(0).Selected = True
        End If

        Me.Activate()

        ' F3 opens the item master as an MDI child of frmMain, passing this form to LoadWindow.
        If e.KeyCode = Keys.F3 Then
            Dim frmI As New frmItem
            frmI.MdiParent = frmMain
            frmI.LoadWindow(False, 0, True, Me)
            frmI.Show()
            frmI.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the search text only; it does not start a search.
    ''' </summary>
    Public Sub ThirdParty(ByVal DisplayMember As String)
        txtItem.Text = DisplayMember
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        ' A header click gives RowIndex -1, which makes Submit throw inside its Try, so nothing
        ' loads and the form stays open.
        Submit(e.RowIndex)
    End Sub

    Private Sub txtItem_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItem.Enter
        txtItem.SelectionStart = txtItem.Text.Length
    End Sub

    Private Sub frmItemSearch_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only when closed without Submit: focus goes back to the caller's active row, column 4
        ' for Sales and StockJournal and column 2 for Purchase.
        If NormalClosing = False Then
            Try
               
                If Window = "Sales" Then
                    If isQtyFocus = False Then frmS.grd.Cell(frmS.grd.ActiveCell.Row, 4).SetFocus()
                End If
                If Window = "Purchase" Then
                    frmP.grd.Cell(frmP.grd.ActiveCell.Row, 2).SetFocus()
                End If

                If Window = "StockJournal" Then
                    frmSJ.grd.Cell(frmSJ.grd.ActiveCell.Row, 4).SetFocus()
                End If

            Catch ex As Exception

            End Try
        End If

        ' Saved on every close and read back in Load.
        SetRegValue("ItemSearch", "ItemName", rdoItemName.Checked)
    End Sub

    Private Sub txtItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItem.KeyUp
        ' These keys do not change the text, so no search is run.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Tab Then Exit Sub
        Try
            ' While busy, the request is only flagged; the completion handler runs one more
            ' search, so fast typing collapses into at most one queued search.
            If bw.IsBusy Then SearchPending = True : Exit Sub
            bw.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        ' Runs on the worker thread; the result is left in dt for RunWorkerCompleted to bind.
        ItemSearch()
    End Sub

    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        Try
            ' On error the grid keeps its previous results.
            If e.Error IsNot Nothing Then
                MsgBox(e.Error.Message, MsgBoxStyle.Exclamation)
            Else
                dgv.DataSource = dt
            End If
                      
            txtItem.Focus()
            txtItem.SelectionStart = txtItem.Text.Length

            Dim s As String = e.Error.Message
        Catch ex As Exception

        End Try
        Me.Activate()
        ' The flag is cleared before restarting, so each queued request triggers exactly one
        ' further search.
        If SearchPending Then SearchPending = False : bw.RunWorkerAsync()
    End Sub

End Class
