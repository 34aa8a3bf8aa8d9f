''' <summary>
''' A Windows Forms screen for defining price lists and setting a per-item rate for each one. The
''' upper part adds, edits and removes price list headers in tblPriceList, and the dgv list and the
''' cboPriceList combo are reloaded from that table after each change. The FlexCell grid is filled
''' with active items by btnShow, then the Rate column is edited by hand, by Apply All or by
''' Shift+Down copying. btnSave writes the grid rows into tblPriceListDetail for the chosen list. In
''' the grid, row 0 holds headers, rows 1 to Rows-2 hold items, and the last row is always left
''' blank.
''' </summary>
Public Class frmPriceList
    ''' <summary>
    ''' Grid column indexes. Column 1 holds the hidden item ID and column 6 the editable rate, and
    ''' the literal column numbers used elsewhere in this form match these values.
    ''' </summary>
    Public Const SNo As Integer = 0
    Public Const IId As Integer = 1
    Public Const ICo As Integer = 2
    Public Const INa As Integer = 3
    Public Const PRat As Integer = 4
    Public Const SRat As Integer = 5
    Public Const Rat As Integer = 6

    Dim obj As clsdbConnect = New clsdbConnect("")
    Dim EditMode As Boolean
    Private RefId As Integer

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If CheckPermission("PriceList", 2, True) = False Then
                Return
            End If

            ' A header row plus the trailing blank row gives Rows = 2 with no items, so at least
            ' one item row needs Rows of 3 or more.
            If grd.Rows < 3 Then
                MsgBox("Please Load Items", MsgBoxStyle.Information)
                Exit Sub
            End If
            If cboPriceList.Text = "<PRICE LIST>" Then
                MsgBox("Please Select Price List", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim strSQL As String = ""
            ' Each item row first has its existing detail for this list and item deleted and is
            ' then inserted again, so saving the same grid twice leaves one row per item. For
            ' example, three items give Rows = 5, and R runs from 1 to 3.
            For R As Integer = 1 To grd.Rows - 2
                strSQL = "DELETE FROM [tblPriceListDetail] WHERE [PriceListID]=" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value & " AND [ItemId]=" & grd.Cell(R, 1).Text
                obj.ExecuteQuery(strSQL)
                strSQL = "INSERT INTO [tblPriceListDetail]([PriceListId],[ItemId],[ItemCode],[ItemName],[PRate],[SRate],[Rate]) " _
                        & "VALUES (" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value & "," & grd.Cell(R, 1).Text & ",'" & grd.Cell(R, 2).Text.Replace("'", "''") & "','" & grd.Cell(R, 3).Text.Replace("'", "''") & "'" _
                        & "," & Val(grd.Cell(R, 4).Text) & "," & Val(grd.Cell(R, 5).Text) & "," & Val(grd.Cell(R, 6).Text) & ")"
                obj.ExecuteQuery(strSQL)
            Next
            MsgBox("Price Updated")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmPriceList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
    End Sub

    Private Sub frmPriceList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres this form over frmMain's size, shifted 30 left and 50 up. For example, a main
        ' width of 1000 and a form width of 600 give a Left of 500 - 300 - 30 = 170.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 30
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 50
    End Sub

    Private Sub frmPriceList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 runs the same save path as the button, including its permission and selection checks.
        If e.KeyCode = Keys.F2 Then
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmPriceList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The placeholder entries are inserted at index 0 after filling, and btnSave and btnShow
        ' compare against their exact text to detect that nothing is chosen.
        cboBase.SelectedIndex = 0
        FillItemData(cboPriceList, "SELECT [PriceListID],[PriceList] FROM [tblPriceList] WHERE [Active]='True'", True)
        cboPriceList.Items.Insert(0, "<PRICE LIST>")
        cboPriceList.SelectedIndex = 0
        FillItemData(cboCategory, "SELECT [CategoryID],[Category] FROM [tblCategories] WHERE [Active]='True'", True)
        cboCategory.Items.Insert(0, "<CATEGORY>")
        cboCategory.SelectedIndex = 0
        ' SetWindow runs first so that the grid headers and column settings are in place before
        ' any items are shown.
        SetWindow()
        LoadList()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub rdoVar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPerRate.CheckedChanged
        ' Percentage mode makes the percent value and the base selection editable.
        txtRatePer.ReadOnly = False
        cboBase.Enabled = True
    End Sub

    Private Sub rdoFix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoFix.CheckedChanged
        ' Fixed mode forces the percent to 0, and btnAdd and btnUpdate then store that 0 through
        ' Val.
        txtRatePer.Text = "0"
        txtRatePer.ReadOnly = True
        cboBase.Enabled = False
    End Sub

    Sub SetWindow()
        Try
            With grd

                'Sno
                .Cell(0, SNo).Text = "SlNo"


                .Cell(0, 2).Text = "Item Code"

                .Cell(0, 3).Text = "Item Name"

                .Cell(0, 4).Text = "P.Rate"

                .Cell(0, 5).Text = "S.Rate"

                .Cell(0, 6).Text = "Rate"

            End With
            With grd
                ' Column 1 is hidden because it only carries the item ID used in the save and rate
                ' lookups. Columns 2 to 5 are locked, so Rate is the only column the user can type
                ' into, with at most 10 characters and 2 decimals.
                .Column(2).Width = 200
                .Column(3).Width = 150
                .Column(6).Width = 100
                .Column(1).Visible = False
                .Column(2).Locked = True
                .Column(3).Locked = True
                .Column(4).Locked = True
                .Column(5).Locked = True
                .Column(6).MaxLength = 10
                .Column(6).Mask = FlexCell.MaskEnum.DecimalMask
                .Column(6).DecimalLength = 2
                .Column(4).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(5).Alignment = FlexCell.AlignmentEnum.RightCenter
                .Column(6).Alignment = FlexCell.AlignmentEnum.RightCenter
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If CheckPermission("PriceList", 1, True) = False Then
                Return
            End If
            ' The duplicate-name check runs before the empty check, so an empty name is also
            ' looked up.
            If obj.isExist("SELECT [PriceList] FROM [tblPriceList] WHERE [PriceList] ='" & txtPriceList.Text.Replace("'", "''") & "'") Then
                MsgBox("Price List already Exist")
                Exit Sub
            End If
            If txtPriceList.Text = "" Then
                MsgBox("You please enter Price List", MsgBoxStyle.Information)
                txtPriceList.Focus()
                Exit Sub
            End If

            ' The new ID comes from GetMaxID on the PriceListID column.
            Dim MaxId As Integer = obj.GetMaxID("[PriceListID]", "[tblPriceList]")

            Dim sql As String = "INSERT INTO [tblPriceList] " _
                        & " ([PriceListID],[PriceList],[FixedRate],[RatePercent],[RatePer],[Base],[Active])" _
                        & " VALUES " _
                        & " (" & MaxId & ",'" & txtPriceList.Text.Replace("'", "''") & "','" & rdoFix.Checked & "','" & rdoPerRate.Checked & "'," & Val(txtRatePer.Text) & ",'" & cboBase.Text & "','True')"
            Dim i As Boolean
            ' Reset and LoadList run only when ExecuteQuery returns a value other than 0.
            If obj.ExecuteQuery(sql) = 0 Then i = True

            If Not i Then
                Reset()
                LoadList()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            If CheckPermission("PriceList", 2, True) = False Then
                Return
            End If
            If txtPriceList.Text = "" Then
                MsgBox("You please enter Price List", MsgBoxStyle.Information)
                txtPriceList.Focus()
                Exit Sub
            End If
            Dim sql As String = "UPDATE [tblPriceList] " _
                       & " SET [PriceList] ='" & txtPriceList.Text.Replace("'", "''") & "',[FixedRate] = '" & rdoFix.Checked & "',[RatePercent] = '" & rdoPerRate.Checked & "',[RatePer]=" & Val(txtRatePer.Text) & ",[Base]='" & cboBase.Text & "'" _
                       & " WHERE [PriceListID]=" & Val(txtPriceList.Tag)
            Dim i As Boolean
            If obj.ExecuteQuery(sql) = 0 Then i = True
            If Not i Then
                MsgBox("Price List Updated")
                LoadList()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub LoadList()
        Try
            Dim DS As DataSet
            ' The list shows every price list, while the combo below is refilled with active ones
            ' only.
            DS = obj.ExcuteSelectQuery("SELECT [PriceListId],[PriceList] FROM [tblPriceList]")
            dgv.Rows.Clear()
            For Each r In DS.Tables(0).Rows
                dgv.Rows.Add()
                dgv.Rows(dgv.Rows.Count - 1).Cells("PriceListId").Value = r("PriceListId").ToString
                dgv.Rows(dgv.Rows.Count - 1).Cells("PriceList").Value = r.Item("PriceList").ToString
            Next
            FillItemData(cboPriceList, "SELECT [PriceListID],[PriceList] FROM [tblPriceList] WHERE [Active]='True'", True)
            ' Re-inserting the placeholder puts the combo back on no selection after every add,
            ' update or remove.
            cboPriceList.Items.Insert(0, "<PRICE LIST>")
            cboPriceList.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        Try
            ' A click on the header row gives a RowIndex of -1, which is ignored.
            If e.RowIndex < 0 Then Exit Sub
            Dim DS As DataSet
            DS = obj.ExcuteSelectQuery("SELECT [PriceListID],[PriceList],[FixedRate],[RatePercent],[RatePer],[Base],[Active] FROM [tblPriceList] WHERE [PriceListID]=" & dgv.Rows(e.RowIndex).Cells("PriceListID").Value)
            For Each r In DS.Tables(0).Rows
                ' The Tag keeps the selected ID for btnUpdate and btnRemove, and btnUpdate becomes
                ' available only after a list has been picked here.
                txtPriceList.Tag = r("PriceListID").ToString
                txtPriceList.Text = r.Item("PriceList").ToString
                rdoFix.Checked = r.Item("FixedRate").ToString
                rdoPerRate.Checked = r.Item("RatePercent").ToString
                cboBase.Text = r.Item("Base").ToString
                txtRatePer.Text = r.Item("RatePer").ToString
                btnUpdate.Enabled = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Try
            If CheckPermission("PriceList", 3, True) = False Then
                Return
            End If
            ' An empty Tag, as left by Reset, gives Val a result of 0, which counts as no
            ' selection.
            If Val(txtPriceList.Tag) = 0 Then
                MsgBox("Please select Price List", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim i As Boolean, sqlstr As String
            Dim j As Boolean
            ' A list that tblSales refers to is not deleted. Otherwise the header is deleted first
            ' and then its item rates.
            If obj.isDuplicate("SELECT count(*) FROM [tblSales] WHERE [PriceListId]=" & Val(txtPriceList.Tag)) Then i = True
            If i = False Then
                sqlstr = "DELETE FROM [tblPriceList] WHERE [PriceListID]=" & Val(txtPriceList.Tag)
                If obj.ExecuteQuery(sqlstr) = 0 Then j = True
                sqlstr = "DELETE FROM [tblPriceListDetail] WHERE [PriceListID]=" & Val(txtPriceList.Tag)
                obj.ExecuteQuery(sqlstr)
            Else
                MsgBox("You Can't Delete this Price List,which associated some vouchers", MsgBoxStyle.Information)
            End If
            ' The list is reloaded unless the header delete returned 0, and this also happens when
            ' the delete was refused.
            If Not j Then
                LoadList()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Try
            Dim CategoryId As String = ""
            ' The category filter is appended to the item query only when a real category is
            ' selected.
            If cboCategory.Text <> "<CATEGORY>" Then CategoryId = " AND [CategoryId]=" & CType(cboCategory.SelectedItem, ValueDescriptionPair).Value
            ' Setting Rows to 1 and then 2 clears the old items and leaves one blank row. Each
            ' item is written into the last row and a new blank row is then added, so the trailing
            ' blank row is always there.
            grd.Rows = 1
            grd.Rows = 2
            Dim DT As DataTable, strSQL As String = ""
            DT = obj.GetDataTable("SELECT [tblItemMaster].[ItemID],[tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblItemMaster].[SRate],[tblItemMaster].[PRate],[tblItemMaster].[CRate] FROM [tblItemMaster] WHERE [tblItemMaster].[Active]='True'" & CategoryId)
            For Each r In DT.Rows
                grd.Cell(grd.Rows - 1, 1).Text = r("ItemID").ToString
                grd.Cell(grd.Rows - 1, 2).Text = r.Item("ItemCode").ToString
                grd.Cell(grd.Rows - 1, 3).Text = r.Item("ItemName").ToString
                grd.Cell(grd.Rows - 1, 5).Text = r.Item("SRate").ToString
                grd.Cell(grd.Rows - 1, 4).Text = r.Item("PRate").ToString
                grd.Rows += 1
            Next

            strSQL = ""
            If cboPriceList.Text <> "<PRICE LIST>" Then
                ' The price list filter is built once and appended to the rate lookup done for
                ' each item row.
                strSQL = strSQL & " AND [PriceListID]=" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value
                For R As Integer = 1 To grd.Rows - 2
                    Dim DTS As DataTable = obj.GetDataTable("SELECT [Rate] FROM [tblPriceListDetail] WHERE [ItemID]=" & grd.Cell(R, 1).Text & strSQL)
                    For Each rs In DTS.Rows
                        ' Only non-zero stored rates are shown. Items with no detail row or a rate
                        ' of 0 keep a blank Rate cell.
                        If Val(rs("Rate")) <> 0 Then
                            grd.Cell(R, 6).Text = rs("Rate").ToString
                        End If
                    Next
                Next
            Else
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Setfocus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnSave.KeyDown, btnClose.KeyDown, btnShow.KeyDown, txtPriceList.KeyDown, txtRatePer.KeyDown, cboPriceList.KeyDown, btnRemove.KeyDown, btnAdd.KeyDown, rdoFix.KeyDown, rdoPerRate.KeyDown, cboBase.KeyDown
        ' One handler covers all the listed controls and passes each key event to the shared
        ' SetFocus helper.
        SetFocus(e)
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If e.KeyValue = Keys.Enter Then
            If grd.ActiveCell.Col = Rat Then
                ' Enter in the Rate column moves down to the same column of the next item row. On
                ' the last item row (Rows - 2) the key is left to default handling.
                If grd.ActiveCell.Row < grd.Rows - 2 Then
                    grd.Cell(grd.ActiveCell.Row + 1, Rat).SetFocus()
                    e.SuppressKeyPress = True
                End If
            End If
        End If
        If e.KeyCode = Keys.F8 Then
            ' F8 deletes the active row only if it is an item row, so the header row 0 and the
            ' trailing blank row are never removed.
            If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then
                grd.Row(grd.ActiveCell.Row).Delete()
            End If
        End If
        If e.Shift And e.KeyCode = Keys.Down Then
            If grd.ActiveCell.Col = Rat Then
                ' Shift+Down copies the current rate into the next item row, which allows a rate
                ' to be filled down the list one row at a time.
                If grd.ActiveCell.Row < grd.Rows - 2 Then
                    grd.Cell(grd.ActiveCell.Row + 1, Rat).Text = grd.Cell(grd.ActiveCell.Row, Rat).Text
                End If
            End If
        End If
    End Sub

    Private Sub cboPriceList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPriceList.SelectedIndexChanged
    End Sub

    Sub Reset()
        ' Clearing the Tag means btnUpdate and btnRemove no longer point at the previously
        ' selected list.
        txtPriceList.Tag = ""
        txtPriceList.Text = ""
        txtPriceList.Focus()
        rdoPerRate.Checked = True
        txtRatePer.Text = "0"
        cboBase.SelectedIndex = 0
        EditMode = False
        btnAdd.Text = "Save"
    End Sub

    Private Sub btnApplyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyAll.Click
        For R As Integer = 1 To grd.Rows - 2
            ' Val turns the entered rate into a number before it is written into every item row.
            ' For example, "12.50" is written as 12.5. Nothing is stored until Save is pressed.
            grd.Cell(R, 6).Text = Val(txtRate.Text)
        Next
    End Sub
End Class
