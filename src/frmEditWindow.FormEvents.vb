' Handles the events of an edit window that lists records for the tree node the user picks.
' Selecting a node, pressing F5 or clicking Show all refresh the grid through FillGrid, and
' pressing Enter or double-clicking the grid opens the current entry through ShowWindow. On load,
' the tree is pruned by global feature flags and the date pickers are limited to the financial
' year. Resizing sizes the form from the screen width and centres it over frmMain.
Partial Public Class frmEditWindow
    Inherits System.Windows.Forms.Form

    Private Sub trvMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
        ' Hides the picture box and the search controls and clears the search text before
        ' refilling, so each node starts with no filter.
        pbx.SendToBack()
        txtItem.Visible = False
        lblItem.Visible = False
        btnSearch.Visible = False
        txtItem.Text = ""

        FillGrid()
    End Sub

    Private Sub frmEditWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
        If e.KeyCode = Keys.F5 Then FillGrid()
    End Sub

    Private Sub frmEditWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        trvMain.ExpandAll()
        ' Nodes are looked up by key under their parent. Every flag that is False removes its
        ' node, so only enabled modules can be browsed.
        If GRecipeManager = False Then trvMain.Nodes("Masters").Nodes("RecipeManager").Remove()
        If GCounter = False Then trvMain.Nodes("Masters").Nodes("Counter").Remove()
        If GFoodDeliveryService = False Then trvMain.Nodes("Masters").Nodes("FoodDeliveryService").Remove()


        If GPurchaseSalesOrder = False Then trvMain.Nodes("Transactions").Nodes("PurchaseOrder").Remove()
        If GPurchaseSalesOrder = False Then trvMain.Nodes("Transactions").Nodes("SalesOrder").Remove()
        If GDeliveryReceiptNote = False Then trvMain.Nodes("Transactions").Nodes("DeliveryNote").Remove()
        If GDeliveryReceiptNote = False Then trvMain.Nodes("Transactions").Nodes("ReceiptNote").Remove()
        If GQuotation = False Then trvMain.Nodes("Transactions").Nodes("Quotation").Remove()
        If GDebitCreditNote = False Then trvMain.Nodes("Transactions").Nodes("DebitNote").Remove()
        If GDebitCreditNote = False Then trvMain.Nodes("Transactions").Nodes("CreditNote").Remove()
        If GJournalContra = False Then trvMain.Nodes("Transactions").Nodes("Journal").Remove()
        If GJournalContra = False Then trvMain.Nodes("Transactions").Nodes("Contra").Remove()
        If GPhysicalStock = False Then trvMain.Nodes("Transactions").Nodes("PhysicalStock").Remove()

        If GOpeningStock = False Then trvMain.Nodes("Transactions").Nodes("OpeningStock").Remove()


        If GProduction = False Then
            trvMain.Nodes("Transactions").Nodes("Production").Remove()

        End If

        ' Exactly one of Sales and POS stays in the tree, depending on GSales.
        If GSales = True Then trvMain.Nodes("Transactions").Nodes("POS").Remove()
        If GSales = False Then trvMain.Nodes("Transactions").Nodes("Sales").Remove()
        If GPettySales = False Then trvMain.Nodes("Transactions").Nodes("PettySales").Remove()
        If GKOT = False Then trvMain.Nodes("Transactions").Nodes("KOT").Remove()
        If GModifiers = False Then trvMain.Nodes("Masters").Nodes("Modifiers").Remove()


        ' Any exception is swallowed, which can leave the pickers partly set. A Value outside the
        ' new range throws, so LoginDate must fall between FyStartDate and FyEndDate.
        Try
            dtpFrom.MinDate = FyStartDate
            dtpFrom.MaxDate = FyEndDate
            dtpTo.MinDate = FyStartDate
            dtpTo.MaxDate = FyEndDate
            dtpFrom.Value = FyStartDate
            dtpTo.Value = LoginDate
        Catch ex As Exception

        End Try

        pbx.BringToFront()

    End Sub

    Private Sub frmEditWindow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not WindowState = FormWindowState.Minimized Then
            ' For example, on a 1366-pixel screen the width becomes 1366 - 130 = 1236. At 1024
            ' pixels or less it becomes the screen width minus 10.
            If My.Computer.Screen.Bounds.Width > 1024 Then
                Size = New Size(My.Computer.Screen.Bounds.Width - 30 - 100, Height)

            Else
                Size = New Size(My.Computer.Screen.Bounds.Width - 10, Height)
            End If
            ' Stretches the grid to the form's right edge, leaving a 10-pixel margin.
            grd.Size = New Size(Width - grd.Location.X - 10, grd.Size.Height)

            If My.Computer.Screen.Bounds.Width > 1024 Then
                ' Centres the form horizontally over frmMain, shifted left by 60 or 10 pixels to
                ' match the width rule above.
                Left = frmMain.Size.Width / 2 - Size.Width / 2 - 60
            Else
                Left = frmMain.Size.Width / 2 - Size.Width / 2 - 10
            End If
            Top = frmMain.Size.Height / 2 - Size.Height / 2 - 45
        End If
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        FillGrid()
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        ' The Left arrow moves focus back to the tree.
        If e.KeyCode = Keys.Left Then
            trvMain.Select()
        End If
        If e.KeyCode = Keys.Enter Then ShowWindow()
    End Sub

    Private Sub grd_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        ShowWindow()
    End Sub

End Class
