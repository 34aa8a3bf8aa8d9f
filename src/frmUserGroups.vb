' Edits per-group permission settings. A FlexCell grid lists one row per program area, with
' checkbox columns View, New, Edit, Delete, Cancel and Print, and a combo box names the user
' group. SetWindow builds the grid once at load, locking and graying the checkboxes that don't
' apply to an area and setting the rest to 1. Picking a group in the combo runs LoadData, which
' refills the checkboxes from tblUserPermissions. Saving looks the group up by name and creates it
' when absent, then deletes its permission rows and inserts one row per grid row, keyed by the
' text in hidden column 1. That hidden key is the only link between stored rows and grid rows, so
' SetWindow, btnSave_Click and LoadData must all agree on it.
Imports FlexCell
Public Class frmUserGroups

    Public Const ID As Short = 1
    Public Const V As Short = 2
    Public Const N As Short = 3
    Public Const ED As Short = 4
    Public Const D As Short = 5
    Public Const C As Short = 6
    Public Const P As Short = 7

    Public Const se As Short = 1
    Public Const ma As Short = 2
    Public Const tr As Short = 3
    Public Const re As Short = 4
    Public Const us As Short = 5
    Public Const ac As Short = 6
    Public Const ts As Short = 7

    ''' <summary>
    ''' One helper instance serves the name lookups and writes in btnSave_Click and the select in
    ''' LoadData.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    Private Sub frmUserGroups_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F2 runs the same path as the Save button, passing the key event arguments through as the
        ' sender and event arguments.
        If e.KeyCode = Keys.F2 Then
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmUserGroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid rows must exist before the combo is filled: if filling selects an item,
        ' SelectedIndexChanged runs LoadData, which matches stored rows against grid column 1.
        SetWindow()
        ' The group named ADMIN is left out of the list, so its permissions can't be loaded by
        ' picking it here. Typing ADMIN by hand still reaches save's name lookup and takes the
        ' update path.
        FillItemData(cboUserGroup, "SELECT [UserGroupId],[UserGroup] FROM [tblUserGroup] WHERE [UserGroup]<>'ADMIN'", False)
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Only an exactly empty text is rejected. A name made only of spaces goes on to the lookup
        ' and can be created as a group.
        If cboUserGroup.Text = "" Then
            MsgBox("Please Enter UserGroup")
            Exit Sub
        End If
        Try
            Dim iId As Integer
            Dim isUpdate As Boolean
            ' The typed text decides the path, not the selected item. A name already in
            ' tblUserGroup becomes an update under its existing id; any other text creates a new
            ' group. Single quotes are doubled, so a name containing an apostrophe stays one SQL
            ' string literal.
            If obj.isExist("SELECT [UserGroupId] FROM [tblUserGroup] WHERE [UserGroup]='" & Replace(cboUserGroup.Text, "'", "''") & "'") Then
                iId = obj.GetID("SELECT [UserGroupId] FROM [tblUserGroup] WHERE [UserGroup]='" & Replace(cboUserGroup.Text, "'", "''") & "'")
                isUpdate = True
            Else
                ' The value GetMaxID returns is used directly as the new group's key. Active is
                ' written as the text 'True'.
                iId = obj.GetMaxID("UserGroupId", "tblUserGroup")
                obj.ExecuteQuery("INSERT INTO [tblUserGroup] ([UserGroupId],[UserGroup],[Active]) " & _
                    "VALUES(" & iId & ",'" & Replace(cboUserGroup.Text, "'", "''") & "','True')")
            End If
            ' Permissions are replaced wholesale rather than updated row by row. This also drops
            ' stored rows for keys no longer in the grid. For a brand-new group it normally finds
            ' nothing to delete.
            obj.ExecuteQuery("DELETE FROM [tblUserPermissions] WHERE [UserGroupId]=" & iId)
            ' Starts at 1 because row 0 holds the column headers set in SetWindow.
            For i As Integer = 1 To grd.Rows - 1
                ' Asked again on every pass because the previous insert has changed the table, so
                ' each new row gets a key computed after the one before it.
                Dim maxid As Integer = obj.GetMaxID("[PermissionId]", "[tblUserPermissions]")
                ' Hidden column 1 goes to Permission, and grid columns 2 to 7 go to VIEW, CREATE,
                ' UPDATE, DELETE, CANCEL and PRINT in that order. Cell text is stored as it
                ' stands, locked cells included, and LoadData later copies it back into the same
                ' cells.
                Dim sQuery As String = "INSERT INTO [tblUserPermissions] ([PermissionId],[Permission],[UserGroupId],[VIEW],[CREATE],[UPDATE],[DELETE],[CANCEL],[PRINT]) " & _
                    "VALUES (" & maxid & ",'" & grd.Cell(i, 1).Text & "'," & iId & ",'" & grd.Cell(i, 2).Text & "','" & grd.Cell(i, 3).Text & "','" & grd.Cell(i, 4).Text & "','" & grd.Cell(i, 5).Text & "','" & grd.Cell(i, 6).Text & "','" & grd.Cell(i, 7).Text & "')"
                obj.ExecuteQuery(sQuery)
            Next
            ' An update leaves the grid and combo showing the saved group. A create resets the
            ' form for the next new group.
            If isUpdate Then
                MsgBox("UserGroup Updated")
            Else
                ' Restores the same defaults as SetWindow's final loop: every unlocked checkbox
                ' gets 1, and locked cells keep their text.
                For i As Integer = 1 To grd.Rows - 1
                    If Not grd.Cell(i, 2).Locked Then grd.Cell(i, 2).Text = 1
                    If Not grd.Cell(i, 3).Locked Then grd.Cell(i, 3).Text = 1
                    If Not grd.Cell(i, 4).Locked Then grd.Cell(i, 4).Text = 1
                    If Not grd.Cell(i, 5).Locked Then grd.Cell(i, 5).Text = 1
                    If Not grd.Cell(i, 6).Locked Then grd.Cell(i, 6).Text = 1
                    If Not grd.Cell(i, 7).Locked Then grd.Cell(i, 7).Text = 1
                Next
                ' Refilling the combo makes the new group selectable. Clearing the text afterwards
                ' can leave no selected item, which SelectedIndexChanged handles by returning
                ' early.
                FillItemData(cboUserGroup, "SELECT [UserGroupId],[UserGroup] FROM [tblUserGroup] WHERE [UserGroup]<>'ADMIN'", False)
                cboUserGroup.Text = ""
                cboUserGroup.Focus()
                MsgBox("UserGroup Created")
            End If
        Catch ex As Exception
            ' Any exception from the helper calls or the grid is shown as an information box, and
            ' the form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the header texts into row 0, then appends 47 permission rows, one block per program
    ''' area. In each block, column 0 is the visible label, column 1 is the key saved to and matched
    ''' from tblUserPermissions, and every locked cell is also painted gray. It must run before
    ''' LoadData or a save, since both walk these rows.
    ''' </summary>
    Sub SetWindow()
        grd.Cell(0, 1).Text = "ItemID"
        grd.Cell(0, 2).Text = "View"
        grd.Cell(0, 3).Text = "New"
        grd.Cell(0, 4).Text = "Edit"
        grd.Cell(0, 5).Text = "Delete"
        grd.Cell(0, 6).Text = "Cancel"
        grd.Cell(0, 7).Text = "Print"
        ' Column 0 carries the readable area labels, so it is widened and left-aligned. Columns 2
        ' to 7 become checkboxes.
        grd.Column(0).Width = 200
        grd.Column(0).Alignment = AlignmentEnum.LeftCenter
        grd.Column(2).CellType = CellTypeEnum.CheckBox
        grd.Column(3).CellType = CellTypeEnum.CheckBox
        grd.Column(4).CellType = CellTypeEnum.CheckBox
        grd.Column(5).CellType = CellTypeEnum.CheckBox
        grd.Column(6).CellType = CellTypeEnum.CheckBox
        grd.Column(7).CellType = CellTypeEnum.CheckBox
        ' Column 1 is hidden from the user but code still reads its text as the permission key.
        grd.Column(1).Visible = False

        ' Each block grows the grid by one row and then addresses Rows - 1, the row just added.
        ' Company locks Cancel (6) and Print (7), the pattern most master-data rows follow.
        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Company"
        grd.Cell(grd.Rows - 1, 1).Text = "Company"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        ' Application also locks Delete (5), leaving only View, New and Edit open.
        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Application"
        grd.Cell(grd.Rows - 1, 1).Text = "Application"
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Category"
        grd.Cell(grd.Rows - 1, 1).Text = "Category"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray


        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Item"
        grd.Cell(grd.Rows - 1, 1).Text = "Item"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Manufacturer"
        grd.Cell(grd.Rows - 1, 1).Text = "Manufacturer"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Account Group"
        ' Label and key can differ. Here the label has a space and the key doesn't, and only the
        ' key is saved. Renaming a key orphans the rows already stored under the old one.
        grd.Cell(grd.Rows - 1, 1).Text = "AccountGroup"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Ledger"
        grd.Cell(grd.Rows - 1, 1).Text = "Ledger"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Customer"
        grd.Cell(grd.Rows - 1, 1).Text = "Customer"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Supplier"
        grd.Cell(grd.Rows - 1, 1).Text = "Supplier"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Area"
        grd.Cell(grd.Rows - 1, 1).Text = "Area"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Salesman"
        grd.Cell(grd.Rows - 1, 1).Text = "Salesman"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Table"
        grd.Cell(grd.Rows - 1, 1).Text = "Table"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Counter"
        grd.Cell(grd.Rows - 1, 1).Text = "Counter"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Recipe Manager"
        grd.Cell(grd.Rows - 1, 1).Text = "RecipeManager"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Opening Stock"
        grd.Cell(grd.Rows - 1, 1).Text = "OpeningStock"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        ' Rows with no lock lines, such as Sales, Petty Sales, POS, PettyPOS and KOT, keep all six
        ' checkboxes open.
        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Sales"
        grd.Cell(grd.Rows - 1, 1).Text = "Sales"

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Petty Sales"
        grd.Cell(grd.Rows - 1, 1).Text = "PettySales"

        ' Quotation locks only Cancel. Purchase and the voucher and note rows that follow use the
        ' same single lock.
        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Quotation"
        grd.Cell(grd.Rows - 1, 1).Text = "Quotation"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "POS"
        grd.Cell(grd.Rows - 1, 1).Text = "POS"

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "PettyPOS"
        grd.Cell(grd.Rows - 1, 1).Text = "PettyPOS"

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "KOT"
        grd.Cell(grd.Rows - 1, 1).Text = "KOT"

        ' Sales Return locks only Print (7), the one row that leaves Cancel open while closing
        ' Print.
        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Sales Return"
        grd.Cell(grd.Rows - 1, 1).Text = "SalesReturn"
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Purchase"
        grd.Cell(grd.Rows - 1, 1).Text = "Purchase"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Purchase Return"
        grd.Cell(grd.Rows - 1, 1).Text = "PurchaseReturn"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Receipt"
        grd.Cell(grd.Rows - 1, 1).Text = "Receipt"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Payment"
        grd.Cell(grd.Rows - 1, 1).Text = "Payment"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Journal"
        grd.Cell(grd.Rows - 1, 1).Text = "Journal"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Contra"
        grd.Cell(grd.Rows - 1, 1).Text = "Contra"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Debit Note"
        grd.Cell(grd.Rows - 1, 1).Text = "DebitNote"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Credit Note"
        grd.Cell(grd.Rows - 1, 1).Text = "CreditNote"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Delivery Note"
        grd.Cell(grd.Rows - 1, 1).Text = "DeliveryNote"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Receipt Note"
        grd.Cell(grd.Rows - 1, 1).Text = "ReceiptNote"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Physical Stock"
        grd.Cell(grd.Rows - 1, 1).Text = "PhysicalStock"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Production"
        grd.Cell(grd.Rows - 1, 1).Text = "Production"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 7).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 7).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Service Receipt"
        ' The stored key here is the shorter Service, not the label text.
        grd.Cell(grd.Rows - 1, 1).Text = "Service"
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        ' Report rows lock New, Edit, Delete and Cancel (columns 3 to 6), leaving only View and
        ' Print settable.
        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Stock Reports"
        grd.Cell(grd.Rows - 1, 1).Text = "StockReport"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Sales Reports"
        grd.Cell(grd.Rows - 1, 1).Text = "SalesReport"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Purchase Reports"
        grd.Cell(grd.Rows - 1, 1).Text = "PurchaseReport"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Accounts Reports"
        grd.Cell(grd.Rows - 1, 1).Text = "AccountsReport"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Order Reports"
        grd.Cell(grd.Rows - 1, 1).Text = "OrderReport"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Return Reports"
        grd.Cell(grd.Rows - 1, 1).Text = "ReturnReport"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Voucher Reports"
        grd.Cell(grd.Rows - 1, 1).Text = "VoucherReport"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "GST Reports"
        grd.Cell(grd.Rows - 1, 1).Text = "GSTReport"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Daybook"
        grd.Cell(grd.Rows - 1, 1).Text = "Daybook"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Trial Balance"
        grd.Cell(grd.Rows - 1, 1).Text = "TrialBalance"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        ' The label's ampersand and spaces don't appear in the key ProfitLoss.
        grd.Cell(grd.Rows - 1, 0).Text = "Profit & Loss Account"
        grd.Cell(grd.Rows - 1, 1).Text = "ProfitLoss"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        grd.Rows += 1
        grd.Cell(grd.Rows - 1, 0).Text = "Balance Sheet"
        grd.Cell(grd.Rows - 1, 1).Text = "BalanceSheet"
        grd.Cell(grd.Rows - 1, 3).Locked = True
        grd.Cell(grd.Rows - 1, 4).Locked = True
        grd.Cell(grd.Rows - 1, 5).Locked = True
        grd.Cell(grd.Rows - 1, 6).Locked = True
        grd.Cell(grd.Rows - 1, 3).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 4).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 5).BackColor = Color.Gray
        grd.Cell(grd.Rows - 1, 6).BackColor = Color.Gray

        ' Every unlocked checkbox starts at 1 and locked cells are skipped. For example, a report
        ' row gets 1 only in columns 2 and 7.
        For i As Integer = 1 To grd.Rows - 1
            If Not grd.Cell(i, 2).Locked Then grd.Cell(i, 2).Text = 1
            If Not grd.Cell(i, 3).Locked Then grd.Cell(i, 3).Text = 1
            If Not grd.Cell(i, 4).Locked Then grd.Cell(i, 4).Text = 1
            If Not grd.Cell(i, 5).Locked Then grd.Cell(i, 5).Text = 1
            If Not grd.Cell(i, 6).Locked Then grd.Cell(i, 6).Text = 1
            If Not grd.Cell(i, 7).Locked Then grd.Cell(i, 7).Text = 1
        Next
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub frmUserGroups_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Centres the form against frmMain's size, with fixed offsets. For example, frmMain 1000
        ' wide and this form 400 wide give Left = 500 - 200 - 7 = 293.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 50
    End Sub
    ''' <summary>
    ''' Clicking a header cell in columns 2 to 7 sets that whole column to 1. Clicks on data rows
    ''' and on columns 0 and 1 do nothing here.
    ''' </summary>
    Private Sub grd_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grd.Click
        If grd.ActiveCell.Row = 0 Then
            If grd.ActiveCell.Col = 2 Then
                ' Unlike SetWindow's defaults, these loops don't check Locked, so gray cells in
                ' the column get 1 as well. A header click only sets values and never clears them.
                For r As Integer = 1 To grd.Rows - 1
                    grd.Cell(r, 2).Text = 1
                Next
            End If
            If grd.ActiveCell.Col = 3 Then
                For r As Integer = 1 To grd.Rows - 1
                    grd.Cell(r, 3).Text = 1
                Next
            End If
            If grd.ActiveCell.Col = 4 Then
                For r As Integer = 1 To grd.Rows - 1
                    grd.Cell(r, 4).Text = 1
                Next
            End If
            If grd.ActiveCell.Col = 5 Then
                For r As Integer = 1 To grd.Rows - 1
                    grd.Cell(r, 5).Text = 1
                Next
            End If
            If grd.ActiveCell.Col = 6 Then
                For r As Integer = 1 To grd.Rows - 1
                    grd.Cell(r, 6).Text = 1
                Next
            End If
            If grd.ActiveCell.Col = 7 Then
                For r As Integer = 1 To grd.Rows - 1
                    grd.Cell(r, 7).Text = 1
                Next
            End If
        End If
    End Sub
    Private Sub cboUserGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUserGroup.SelectedIndexChanged
        ' SelectedItem is Nothing when the text doesn't correspond to a list entry, for instance
        ' after the combo is cleared on save.
        Dim pair As ValueDescriptionPair = cboUserGroup.SelectedItem
        If pair Is Nothing Then Exit Sub
        ' The item's Value carries the UserGroupId loaded by FillItemData, converted here with
        ' CInt.
        Dim iID As Integer = CInt(pair.Value)
        LoadData(iID)
    End Sub
    ''' <summary>
    ''' Shows one group's stored permissions in the grid by matching each stored Permission value
    ''' against hidden column 1.
    ''' </summary>
    Sub LoadData(ByVal GId As Integer)
        ' Clearing every row first, locked cells included, means an area with no stored row ends
        ' up False rather than keeping the previous group's values.
        For r As Integer = 1 To grd.Rows - 1
            grd.Cell(r, 2).Text = False
            grd.Cell(r, 3).Text = False
            grd.Cell(r, 4).Text = False
            grd.Cell(r, 5).Text = False
            grd.Cell(r, 6).Text = False
            grd.Cell(r, 7).Text = False
        Next

        Dim ds As New DataSet
        Dim sQuery As String = "SELECT [Permission],[VIEW],[CREATE],[UPDATE],[DELETE],[CANCEL],[PRINT] FROM [tblUserPermissions] WHERE [UserGroupId]=" & GId
        ' Only the first table of the returned DataSet is read. An empty result leaves the whole
        ' grid at False.
        ds = obj.ExcuteSelectQuery(sQuery)
        ' Each stored row is compared with every grid row. A stored Permission that matches no key
        ' is ignored, and if two stored rows share a key, the later one's values win.
        For Each Dr As DataRow In ds.Tables(0).Rows
            For r As Integer = 1 To grd.Rows - 1
                If Dr("Permission").ToString = grd.Cell(r, 1).Text Then
                    ' The six stored values are copied back in the same column order btnSave_Click
                    ' used to write them.
                    grd.Cell(r, 2).Text = Dr("VIEW")
                    grd.Cell(r, 3).Text = Dr("CREATE")
                    grd.Cell(r, 4).Text = Dr("UPDATE")
                    grd.Cell(r, 5).Text = Dr("DELETE")
                    grd.Cell(r, 6).Text = Dr("CANCEL")
                    grd.Cell(r, 7).Text = Dr("PRINT")
                End If
            Next
        Next
    End Sub
End Class
