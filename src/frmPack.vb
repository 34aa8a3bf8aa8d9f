' Maintains a pack definition for one sales item: a header row in tblPack and a numbered list of
' component items with quantities in tblPackDetails, edited in a FlexCell grid. Picking an item in
' cboItem checks whether a pack already exists for it and, if so, switches the form into edit mode
' and loads its rows; otherwise the form stays in insert mode. The grid keeps a header at row 0
' and always one blank row at the bottom, which the combo handlers extend and the save loop skips.
' Save writes the header and every detail row inside one transaction, replacing the old details
' when editing. The flgLoad flag suppresses the item lookup while combos are filled or an entry is
' loaded.
Imports FlexCell.Grid
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Public Class frmPack

    ''' <summary>
    ''' Grid column indexes: IId holds the hidden item id, ICo the item code combo (column 2, which
    ''' is why ComboBox(2) is used elsewhere) and INa the locked item name.
    ''' </summary>
    Public Const SNo As Integer = 0
    Public Const IId As Integer = 1
    Public Const ICo As Integer = 2
    Public Const INa As Integer = 3
    Public Const Qty As Integer = 4
    '--
    Dim obj As New clsdbConnect("")
    Dim RowCount As Integer '-- No of Rows of the Grid--
    ''' <summary>
    ''' EditMode and RefId decide whether Save updates the pack RefId or inserts a new one; they are
    ''' set by LoadWindow or by choosing an item that already has a pack.
    ''' </summary>
    Dim EditMode As Boolean
    Dim RefId As Integer
    Dim PackId As Integer
    ''' <summary>
    ''' While True, cboItem_SelectedIndexChanged returns at once, so filling or setting cboItem in
    ''' code does not reload the grid.
    ''' </summary>
    Dim flgLoad As Boolean '-- Variable To Avoid Triggering of For Loop--

    Private Sub frmProduction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F2 Then Save(sender, e)
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmProduction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Order matters: the grid is configured before data arrives, and the item combos are
            ' filled under flgLoad so their change handlers do nothing until NewEntry resets the
            ' screen.
            Cursor = Cursors.WaitCursor


            Call SetWindow()
            FillItemData(grd.ComboBox(2), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)
            flgLoad = True
            FillItemData(cboCategory, "SELECT [CategoryID],[Category] FROM [tblCategories] WHERE [SalesItem]='True'")
            ' Inserting the placeholder at index 0 and selecting it makes the category handler
            ' exit on its placeholder check.
            cboCategory.Items.Insert(0, "-- Category --")
            cboCategory.SelectedIndex = 0
            FillItemData(cboItem, "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'")
            cboItem.Items.Insert(0, "-- Item --")
            cboItem.SelectedIndex = 0
            flgLoad = False
            Call NewEntry()
            '-- if it's in an EditMode Loading a old Entry --
            If EditMode = True Then
                Call LoadData(RefId)
            End If
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Public Sub LoadData(ByVal ID As Integer)

        ' Clears the screen, then sets cboItem's text under flgLoad so the selection does not
        ' trigger a second lookup. Each detail is written into the current blank last row before a
        ' new blank row is added; two details give rows 1 and 2 filled, row 3 blank and Rows = 4.
        Call NewEntry()
        '--
        Dim Query As String
        Query = "SELECT [ItemCode],[ItemName],[Date],[UserId] FROM [tblPack] WHERE [PackId]=" & ID
        Dim DS As Data.DataSet = obj.ExcuteSelectQuery(Query)
        Dim DR As DataRow
        For Each DR In DS.Tables(0).Rows
            flgLoad = True
            cboItem.Text = DR("ItemCode").ToString
            lblItemName.Text = DR("ItemName").ToString

        Next
        ' Ordering by SlNo restores the rows in the order Save numbered them.
        Query = "SELECT [SlNo],[ItemID],[ItemCode],[ItemName],[Qty] FROM [tblPackDetails] WHERE [PackId]=" & ID & " ORDER BY [SlNo]"
        DS = obj.ExcuteSelectQuery(Query)
        For Each DR In DS.Tables(0).Rows
            With grd
                .Cell(grd.Rows - 1, IId).Text = DR("ItemId").ToString
                .Cell(grd.Rows - 1, ICo).Text = DR("ItemCode").ToString
                .Cell(grd.Rows - 1, INa).Text = DR("ItemName").ToString
                .Cell(grd.Rows - 1, Qty).Text = DR("Qty").ToString
                grd.Rows = grd.Rows + 1
            End With
        Next
        flgLoad = False

    End Sub
    Public Sub SetWindow()
        Try
            With grd
                .Cell(0, SNo).Text = "SlNo"
                .Cell(0, ICo).Text = "Item Code"
                .Cell(0, INa).Text = "Item Name"
                .Cell(0, Qty).Text = "Qty"

            End With
            '-- Column Setting --
            With grd
                .Column(ICo).Width = 200
                .Column(INa).Width = 150
                ' The id column is hidden and the name column locked, so both are filled only by
                ' item lookups; Qty decimal places follow mdlMain.GQtyRound.
                .Column(IId).Visible = False
                .Column(ICo).CellType = FlexCell.CellTypeEnum.ComboBox
                .ComboBox(ICo).AutoComplete = True
                .Column(INa).Locked = True
                .Column(Qty).MaxLength = 10
                .Column(Qty).Mask = CType(6, FlexCell.MaskEnum)
                .Column(Qty).DecimalLength = mdlMain.GQtyRound
                .Column(Qty).Alignment = CType(10, FlexCell.AlignmentEnum)

            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    '--Combo Click--
    Public Sub grd_ComboClick(ByVal Sender As Object, ByVal e As FlexCell.Grid.ComboClickEventArgs) Handles grd.ComboClick
        Dim ItemId As Integer
        Try
            ' Reads the id of the chosen code from the column 2 combo list, then fills the hidden
            ' id and item name on the active row. When the active row is the trailing blank row,
            ' one more row is added so a blank row stays at the bottom, and focus moves to Qty for
            ' entry.
            ItemId = CType(grd.ComboBox(2).Items(grd.ComboBox(2).SelectedIndex), ValueDescriptionPair).Value
            Dim Query As String = "SELECT [ItemName],[MRP],[SRate],[SIncl],[PRate],[CRate] FROM [tblItemMaster] WHERE [ItemID]=" & ItemId
            '-- Execute Query--
            Dim DT As DataTable = obj.GetDataTable(Query)


            For Each DR As DataRow In DT.Rows
                grd.Cell(grd.ActiveCell.Row, IId).Text = ItemId.ToString

                grd.Cell(grd.ActiveCell.Row, INa).Text = DR("ItemName").ToString

                If grd.ActiveCell.Row = grd.Rows - 1 Then
                    grd.Rows = grd.Rows + 1

                End If

                grd.Cell(grd.ActiveCell.Row, Qty).SetFocus()
            Next
        Catch ex As Exception
        End Try
    End Sub
    Public Sub Calculation(ByVal e As Integer)

        Call Summation()

    End Sub
    Public Sub Summation()


    End Sub
    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        '--Shortcut Keys--
        If e.KeyCode = Keys.F8 Then
            ' Row 0 is the header, so only rows 1 to Rows-2 can be removed; with Rows = 2 nothing
            ' is deleted.
            If grd.ActiveCell.Row > 0 And grd.ActiveCell.Row < grd.Rows - 1 Then  '-- Prevent Deleting the last row--
                grd.Row(grd.ActiveCell.Row).Delete()
                Call Summation()
            End If
        End If
    End Sub
    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyUp
        '-- Calculate After keyUp --
        If grd.ActiveCell.Col = Qty Then
            Call Calculation(grd.ActiveCell.Row)
        End If
    End Sub
    Public Sub NewEntry()
        '-- Set the Current Row no--
        RowCount = grd.Rows
        ' Deletes from the bottom up so the indexes still to be visited don't shift, then leaves
        ' the header plus one blank row.
        For i As Integer = RowCount - 1 To 1 Step -1
            grd.Row(i).Delete()
        Next
        grd.Rows = 2

        ' Selecting the placeholder makes the cboItem handler exit, so no lookup runs.
        cboItem.SelectedIndex = 0
        lblItemName.Text = ""
        cboItem.Focus()
    End Sub
    Private Sub Save(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        Dim Query As String
        Dim PackId As Integer
        Dim Err As Boolean

        ' Editing needs permission level 2 on RecipeManager and a new pack level 1;
        ' CheckPermission returning False stops the save.
        If EditMode = True Then
            If mdlMain.CheckPermission("RecipeManager", 2, True) = False Then Exit Sub
        Else
            If mdlMain.CheckPermission("RecipeManager", 1, True) = False Then Exit Sub
        End If
        ' Rows < 3 means only the header and the blank row exist, so there are no item rows to
        ' save.
        If cboItem.Text = "-- Item --" Then
            MsgBox("Please select item", MsgBoxStyle.Information)
            Exit Sub
        ElseIf grd.Rows < 3 Then
            MsgBox("Please Enter Items to Save", MsgBoxStyle.Information)
            Exit Sub
        End If

        Try

            Cursor = Cursors.WaitCursor
            ' Every statement below runs in this transaction, so the header and its details are
            ' committed or rolled back together.
            Trans = cn.BeginTransaction
            If EditMode = True Then '--UPDATE--
                PackId = RefId
                ' Only item id, code and name are updated; UserId and Date keep the values written
                ' at insert.
                Query = "UPDATE [tblPack]" & _
                        "SET [ItemId]=" & CType(cboItem.SelectedItem, ValueDescriptionPair).Value & _
                        ",[ItemCode]='" & Replace(cboItem.Text, "'", "''") & "'" & _
                        ",[ItemName]='" & Replace(lblItemName.Text, "'", "''") & "'" & _
                        " WHERE [PackId] = " & RefId

            Else ' INSERT --
                ' A new pack takes its id from obj.GetMaxID on tblPack before the insert, and the
                ' same id keys its detail rows.
                PackId = obj.GetMaxID("PackId", "tblPack")
                Query = "INSERT INTO [tblPack] " & _
                        "([PackId],[ItemId],[ItemCode],[ItemName],[UserId],[Date]) " & _
                        "VALUES  (" & PackId & "," & CType(cboItem.SelectedItem, ValueDescriptionPair).Value & _
                                ",'" & Replace(cboItem.Text, "'", "''") & "'" & _
                                ",'" & Replace(lblItemName.Text, "'", "''") & "'" & _
                                "," & UserID & _
                                ",'" & DateTime.Now & "')"
            End If
            '-- EXCUTION--
            If obj.ExecuteQuery(Query) = 0 Then Err = True ' 0 Means Execution Failed--
            If EditMode = True Then
                ' Old details are removed and every grid row reinserted, so edits, deletions and
                ' reordering in the grid are stored by rewriting the whole set.
                Query = "DELETE FROM [tblPackDetails] WHERE [PackId]=" & PackId
                obj.ExecuteQuery(Query)
            End If
            ' Rows 1 to Rows-2 are item rows and the blank last row is skipped; SlNo is the grid
            ' row index, so with Rows = 4 the details get SlNo 1 and 2. Quantities pass through
            ' Val, so a blank Qty is stored as 0.
            For i As Integer = 1 To grd.Rows - 2
                Query = "INSERT INTO [tblPackDetails] " & _
                        " ([PackId],[SlNo],[ItemId],[ItemCode],[ItemName],[Qty])" & _
                        " VALUES(" & PackId & "," & i & "," & Val(grd.Cell(i, IId).Text) & ",'" & Replace(grd.Cell(i, ICo).Text, "'", "''") & "','" & Replace(grd.Cell(i, INa).Text, "'", "''") & "'," & Val(grd.Cell(i, Qty).Text) & ")"

                If obj.ExecuteQuery(Query) = 0 Then Err = True ' 0 Means Execution Failed--
            Next

            ' Err is set when the header or any detail insert reports 0, so one failed statement
            ' rolls back the whole pack.
            If Err = False Then '-- Execution is successfull --
                '-- clearing As Transaction
                Trans.Commit()
                ' After a commit the form returns to insert mode with a cleared screen.
                EditMode = False
                Call NewEntry()
            Else
                Trans.Rollback()
            End If

            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            ' Rolls back only while the transaction still has a connection, i.e. it has not
            ' already been committed or rolled back.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Must be called before the form loads; frmProduction_Load reads these values to decide
    ''' whether to call LoadData.
    ''' </summary>
    Public Sub LoadWindow(Optional ByVal _EditMode As Boolean = False, Optional ByVal _RefId As Integer = 0)
        EditMode = _EditMode
        RefId = _RefId
    End Sub
    Private Sub frmSales_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> FormWindowState.Minimized Then
            ' Keeps the form near the centre of frmMain, shifted 60 left and 45 up; frmMain 1000
            ' wide and this form 600 wide gives Left = 500 - 300 - 60 = 140.
            Me.Left = CInt((frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 60)
            Me.Top = CInt((frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 45)
        End If
    End Sub
    Public Sub ThirdParty(ByVal DisplayMember As String)
        Dim ItemId As Integer
        Try
            ' Takes an item code from outside the grid combo, looks up its id, adds the pair to
            ' the column 2 combo list and puts the code in the active row, then fills id and name,
            ' grows the blank row and moves focus to Qty as grd_ComboClick does.
            ItemId = obj.GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            grd.ComboBox(2).Items.Add(New ValueDescriptionPair(ItemId, DisplayMember))
            grd.Cell(grd.ActiveCell.Row, ICo).Text = DisplayMember

            Dim Query As String = "SELECT [ItemName],[MRP],[SRate],[SIncl],[PRate],[CRate] FROM [tblItemMaster] WHERE [ItemID]=" & ItemId
            '-- Execute Query--
            Dim DT As DataTable = obj.GetDataTable(Query)


            For Each DR As DataRow In DT.Rows
                grd.Cell(grd.ActiveCell.Row, IId).Text = ItemId.ToString

                grd.Cell(grd.ActiveCell.Row, INa).Text = DR("ItemName").ToString

                If grd.ActiveCell.Row = grd.Rows - 1 Then
                    grd.Rows = grd.Rows + 1

                End If

                grd.Cell(grd.ActiveCell.Row, Qty).SetFocus()
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItem.SelectedIndexChanged
        If flgLoad = True Then Exit Sub
        If cboItem.Text = "-- Item --" Then Exit Sub
        '--Fetching Name--
        Dim DT As DataTable = obj.GetDataTable("SELECT [ItemName] FROM [tblItemMaster] WHERE [ItemId]=" & CType(cboItem.SelectedItem, ValueDescriptionPair).Value)
        For Each dr As DataRow In DT.Rows
            lblItemName.Text = dr("ItemName").ToString
        Next
        '--Check whether Entry is already Existing for Pack --
        Dim Query As String = "SELECT [PackId] FROM [tblPack] WHERE [ItemId]=" & CType(cboItem.SelectedItem, ValueDescriptionPair).Value
        DT = obj.GetDataTable(Query)
        Dim PackId As Integer = 0
        Dim HasPack As Boolean = False
        ' If more than one pack row matches the item, the loop keeps the last PackId.
        For Each dr As DataRow In DT.Rows
            PackId = CType(dr("PackId").ToString, Integer)
            HasPack = True
        Next

        '--Deleting Grid Rows---
        Dim i As Integer
        ' Clears the grid to the header plus one blank row before any existing pack is shown.
        For i = grd.Rows - 1 To 1 Step -1
            grd.Row(i).Delete()
        Next
        grd.Rows = 2

        ' Insert mode is the default; it switches to edit mode only when a pack already exists, so
        ' the next Save updates that pack instead of adding another.
        EditMode = False
        RefId = 0

        If HasPack = True Then
            EditMode = True
            RefId = PackId
            DT = obj.GetDataTable("SELECT [SlNo],[ItemId],[ItemCode],[ItemName],[Qty] " & _
            " FROM [tblPackDetails]" & _
            " WHERE [PackId]=" & PackId & " ORDER BY [SlNo]")
            ' Same append pattern as LoadData: fill the blank last row, then add a new blank one.
            For Each dr As DataRow In DT.Rows
                With grd
                    .Cell(grd.Rows - 1, IId).Text = dr("ItemId").ToString
                    .Cell(grd.Rows - 1, ICo).Text = dr("ItemCode").ToString
                    .Cell(grd.Rows - 1, INa).Text = dr("ItemName").ToString
                    .Cell(grd.Rows - 1, Qty).Text = dr("Qty").ToString
                    grd.Rows = grd.Rows + 1
                End With

            Next
        End If

    End Sub

    Private Sub cboItem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboItem.KeyDown
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Call NewEntry()
    End Sub

    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged
        If cboCategory.Text = "-- Category --" Then Exit Sub
        ' Refills cboItem with active items of the chosen category; selecting the placeholder
        ' afterwards leaves the grid untouched because the item handler exits on it.
        FillItemData(cboItem, "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True' AND [CategoryId]=" & CType(cboCategory.SelectedItem, ValueDescriptionPair).Value)
        cboItem.Items.Insert(0, "-- Item --")
        cboItem.SelectedIndex = 0
    End Sub

    Private Sub cboCategory_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategory.KeyDown
        SetFocus(e)
    End Sub

End Class
