Imports System.IO
Public Class frmItem
    ''' <summary>
    ''' EditMode picks the UPDATE path (True) or the INSERT path (False) in btnSave_Click. tp marks
    ''' that a calling window should get the item code back after a save. LoadWindow sets both
    ''' before the form loads.
    ''' </summary>
    Dim EditMode, tp As Boolean
    ''' <summary>
    ''' One connection object is shared by every query, existence check and ID lookup on this form.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' In edit mode this is the ItemID being edited. In add mode it is 0 until btnSave_Click
    ''' replaces it with the GetMaxID result, which the batch row and the image file name then use.
    ''' </summary>
    Dim RefId As Integer
    ''' <summary>
    ''' This is late-bound so any caller form can be passed. btnSave_Click calls its ThirdParty
    ''' method only when tp is True.
    ''' </summary>
    Dim objWindow As Object = Nothing
    ''' <summary>
    ''' Tracks whether the form is currently at its wide size, so btnExpand_Click knows which width
    ''' to switch to.
    ''' </summary>
    Dim Expand As Boolean
    Private Sub frmItem_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 saves through the same handler as the Save button, so the same permission and
        ' validation checks apply.
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal. For example,
    ''' Men's becomes Men''s and is stored as Men's.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Resets the fields and fills both lookup combos before any edit-mode loading. As a result,
    ''' values read from the database overwrite the NewEntry defaults and can match a combo entry.
    ''' </summary>
    Private Sub frmItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' When upper-casing is off, the name and code boxes keep what the user types.
            ' Otherwise they keep their designer casing.
            If GUpperCasing = False Then
                txtItemName.CharacterCasing = CharacterCasing.Normal
                txtItemCode.CharacterCasing = CharacterCasing.Normal
            End If
            NewEntry()
            chkExpiry.Visible = GExpiry
            FillItemData(cboCategory, "SELECT [CategoryID],[Category] FROM [tblCategories]", True)
            FillItemData(cboMnf, "SELECT [MnfID],[Mnf] FROM [tblMnf]", True)
            ' Images are saved as img<RefId>.jpg. In add mode RefId is still 0, so the image group
            ' is only usable when editing an existing item.
            gbImage.Enabled = EditMode
            cboBarcodeType.SelectedIndex = 0
            ' With barcodes on, opening stock cannot be typed. With barcodes off, the batch fields
            ' are disabled instead.
            If BarCode = True Then
                txtOpStock.Enabled = False
            Else
                gbBatch.Enabled = False
            End If
            ' Loads the item row by RefId. If no row matches, the loop below does nothing and the
            ' fields keep their NewEntry defaults.
            If (EditMode = True) Then
                Dim s As String
                s = " SELECT [ItemCode],[ItemName],[CategoryID],[Category],[Description],[MRP]," & _
                    "[SRate],[PRate],[VAT],[PVAT],[ItemType],[Unit],[Rack],[RawMaterial],[Expiry]," & _
                    "[ROL],[MnfID],[Mnf],[BarcodeType],[BatchCode],[SIncl],[PIncl],[Active] FROM [tblItemMaster]" & _
                    " WHERE [ItemID] =" & RefId
                Dim md As DataTable = obj.GetDataTable(s)
                For Each Item In md.Rows
                    txtItemName.Text = Item("ItemName").ToString
                    txtItemCode.Text = Item("ItemCode").ToString
                    cboCategory.Text = Item("Category").ToString
                    txtDescription.Text = Item("Description").ToString
                    txtMRP.Text = Item("MRP").ToString
                    txtSRate.Text = Item("SRate").ToString
                    txtPRate.Text = Item("PRate").ToString
                    txtPVAT.Text = Item("PVAT").ToString
                    txtVAT.Text = Item("VAT").ToString
                    cboItemType.Text = Item("ItemType").ToString
                    cboUnit.Text = Item("Unit").ToString
                    txtRack.Text = Item("Rack").ToString
                    txtROL.Text = Item("ROL").ToString
                    cboMnf.Text = Item("Mnf").ToString
                    ' Assigning a string to Checked relies on VB converting "True"/"False" to
                    ' Boolean. Any other stored text throws and ends up in the message box in the
                    ' Catch.
                    chkSales.Checked = Item("SIncl").ToString
                    chkPurchase.Checked = Item("PIncl").ToString
                    chkRawMaterial.Checked = Item("RawMaterial").ToString
                    chkExpiry.Checked = Item("Expiry").ToString
                    cboBarcodeType.Text = Item("BarcodeType").ToString
                    txtBatchCode.Text = Item("BatchCode").ToString
                    chkStatus.Checked = Item("Active").ToString
                Next
                ' Opening stock is the sum of QtyIN over this item's 'Opening' history rows. With
                ' no such rows, SUM gives DBNull, ToString gives "", and Val turns that into 0.
                Dim DS As DataSet = obj.ExcuteSelectQuery("SELECT SUM([QtyIN]) AS [Opening] FROM [tblStockHistory] WHERE [VchType]='Opening' AND [RefId]=" & RefId)
                For Each Item In DS.Tables(0).Rows
                    txtOpStock.Text = Val(Item("Opening").ToString)
                Next


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Save runs in this order: permission, required fields, batch-code check, duplicate item-code
    ''' check, creating a missing category or manufacturer, the item INSERT or UPDATE, rewriting
    ''' opening stock, the batch row, and finally closing or resetting the form. Each Exit Sub stops
    ''' everything after it.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If EditMode = True Then
                If Not CheckPermission("Item", Access.Edit, True) Then Exit Sub
            Else
                If Not CheckPermission("Item", Access.Add, True) Then Exit Sub
            End If
            If txtItemName.Text = "" Then : MsgBox("Please Enter Item Name", MsgBoxStyle.Information) : Exit Sub : End If
            If txtItemCode.Text = "" Then : MsgBox("Please Enter Item Code", MsgBoxStyle.Information) : Exit Sub : End If
            If cboCategory.Text = "" Then : MsgBox("Please Select Any Category", MsgBoxStyle.Information) : Exit Sub : End If
            If cboMnf.Text = "" Then : MsgBox("Please Select Any Manufacturer", MsgBoxStyle.Information) : Exit Sub : End If
            Dim Query As String
            ' Batch codes are checked only for new items, and only when barcodes are on and the
            ' type is not "Normal". A nonzero result from isBatchExist blocks the save.
            If EditMode = False Then
                If BarCode = True Then
                    If cboBarcodeType.Text <> "Normal" Then
                        If (txtBatchCode.Text = "") Then MessageBox.Show("Please Enter Batch Code") : Exit Sub
                        Dim IsBatchExist As Integer = obj.isBatchExist(txtBatchCode.Text)
                        If IsBatchExist <> 0 Then MessageBox.Show("BatchCode already Exist") : Exit Sub
                    End If
                End If
            End If
            If EditMode = True Then
                ' When editing, the item's own row is excluded, so re-saving with an unchanged
                ' code is not reported as a duplicate.
                If obj.isExist("SELECT [ItemCode] FROM [tblItemMaster] WHERE [ItemCode] ='" & SqlText(txtItemCode.Text) & "' AND [ItemID] <> " & RefId) Then
                    MsgBox("ItemCode already Exist")
                    Exit Sub
                End If
            Else
                If obj.isExist("SELECT [ItemCode] FROM [tblItemMaster] WHERE [ItemCode] ='" & SqlText(txtItemCode.Text) & "'") Then
                    MsgBox("ItemCode already Exist")
                    Exit Sub
                End If
            End If
            Dim CategoryId As Integer
            ' A category typed but not found is inserted in upper case. The combo is then refilled
            ' and the typed text restored in upper case, so the SelectedItem lookup below can find
            ' it.
            If obj.isExist("SELECT [Category] FROM [tblCategories] WHERE [Category] ='" & SqlText(cboCategory.Text) & "'") = False Then
                CategoryId = obj.GetMaxID("[CategoryID]", "[tblCategories]")
                Query = "INSERT INTO [tblCategories] ([CategoryID],[Category],[Description]," & _
                        "[Printer],[SalesItem],[Active]) VALUES(" & CategoryId & ",'" & SqlText(cboCategory.Text.ToUpper) & "','','NONE','True','True')"
                ' The typed text is captured before the combo is refilled, so it can be put back
                ' afterwards.
                Dim Category As String = cboCategory.Text
                If obj.ExecuteQuery(Query) Then
                    FillItemData(cboCategory, "SELECT [CategoryID],[Category] FROM [tblCategories]", True)
                    cboCategory.Text = Category.ToUpper
                End If
            End If
            Dim MnfId As Integer
            ' Manufacturers follow the same create-if-missing steps as categories, against tblMnf.
            If obj.isExist("SELECT [Mnf] FROM [tblMnf] WHERE [Mnf] ='" & SqlText(cboMnf.Text) & "'") = False Then
                MnfId = obj.GetMaxID("[MnfId]", "[tblMnf]")
                Query = "INSERT INTO [tblMnf]([MnfId],[Mnf],[Description],[Active])" & _
                        " VALUES(" & MnfId & ",'" & SqlText(cboMnf.Text.ToUpper) & "','','True')"
                Dim Mnf As String = cboMnf.Text
                If obj.ExecuteQuery(Query) Then
                    FillItemData(cboMnf, "SELECT [MnfID],[Mnf] FROM [tblMnf]", True)
                    cboMnf.Text = Mnf.ToUpper
                End If
            End If
            ' The casts to ValueDescriptionPair below need a selected item. If typed text left the
            ' category unselected, this selects the exact text match.
            If cboCategory.SelectedItem Is Nothing Then cboCategory.SelectedIndex = cboCategory.FindStringExact(cboCategory.Text)
            If EditMode = True Then
                ' Numeric fields go through Val, which reads leading digits and gives 0 for
                ' non-numbers; for example "12abc" gives 12. Check boxes concatenate as "True" or
                ' "False".
                Query = "UPDATE [tblItemMaster] SET [ItemCode] = N'" & SqlText(txtItemCode.Text) & "',[ItemName] =N'" & SqlText(txtItemName.Text) & _
                                                   "',[CategoryID] = " & CType(cboCategory.SelectedItem, ValueDescriptionPair).Value & ",[Category]='" & _
                                                   SqlText(cboCategory.Text) & "'" & ",[Description] = N'" & SqlText(txtDescription.Text) & "',[MRP] =" & _
                                                   Val(txtMRP.Text) & ",[SRate] = " & Val(txtSRate.Text) & ",[PRate] =" & _
                                                   Val(txtPRate.Text) & ",[MnfID] =" & CType(cboMnf.SelectedItem, ValueDescriptionPair).Value & ",[Mnf]='" & SqlText(cboMnf.Text) & "'" & ",[VAT]=" & _
                                                    Val(txtVAT.Text) & ",[PVAT]=" & Val(txtPVAT.Text) & ",[BarCodeType]='" & SqlText(cboBarcodeType.Text) & "',[BatchCode]='" & _
                                                   SqlText(txtBatchCode.Text) & "',[PLUNo]='" & SqlText(txtPLUNo.Text) & "',[ItemType]='" & SqlText(cboItemType.Text) & "',[Unit]='" & SqlText(cboUnit.Text) & "',[Rack]='" & _
                                                   SqlText(txtRack.Text) & "'" & ",[ROL] =" & Val(txtROL.Text) & ",[SIncl] ='" & chkSales.Checked & _
                                                   "',[Expiry]='" & chkExpiry.Checked & "'" & ",[PIncl] ='" & chkPurchase.Checked & _
                                                   "',[RawMaterial]='" & chkRawMaterial.Checked & "',[Active]='" & _
                                                   chkStatus.Checked & "' WHERE ItemID=" & RefId
            Else
                ' The new ItemID is stored in RefId so the batch row and image name below refer to
                ' the item just inserted.
                RefId = obj.GetMaxID("[ItemID]", "[tblItemMaster]")
                ' CRate receives the purchase rate, since txtPRate is written twice in the VALUES
                ' list.
                Query = "INSERT INTO [tblItemMaster] ([ItemID],[ItemCode],[ItemName],[CategoryID],[Category]," & _
                  "[Description],[MRP],[SRate],[PRate],[CRate],[VAT],[PVAT],[MnfID],[Mnf],[ROL],[SIncl],[PIncl],[ItemType],[Unit],[Rack],[RawMaterial],[Expiry]," & _
                  "[BarCodeType],[BatchCode],[PLUNo],[Active])" & _
                  " VALUES (" & RefId & ",N'" & SqlText(txtItemCode.Text) & "',N'" & SqlText(txtItemName.Text) & "'," & _
                  CType(cboCategory.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(cboCategory.Text) & "'" & ",N'" & SqlText(txtDescription.Text) & "'" & "," & _
                  Val(txtMRP.Text) & "," & Val(txtSRate.Text) & "," & Val(txtPRate.Text) & "," & Val(txtPRate.Text) & "," & Val(txtVAT.Text) & "," & Val(txtPVAT.Text) & _
                   "," & CType(cboMnf.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(cboMnf.Text) & "'" & "," & Val(txtROL.Text) & ",'" & chkSales.Checked & "','" & _
                   chkPurchase.Checked & "','" & SqlText(cboItemType.Text) & "','" & SqlText(cboUnit.Text) & "','" & SqlText(txtRack.Text) & "'" & ",'" & _
                   chkRawMaterial.Checked & "','" & chkExpiry.Checked & "','" & SqlText(cboBarcodeType.Text) & "','" & SqlText(txtBatchCode.Text) & "','" & SqlText(txtPLUNo.Text) & "','" & _
                   chkStatus.Checked & "')"
            End If
            ' If the item row is not written, opening stock and batch rows are skipped as well.
            If obj.ExecuteQuery(Query) = False Then Exit Sub
            ' The item's ID is looked up by its code. The opening-stock row below uses this value
            ' for both RefId and ItemID.
            Dim ItemId As Integer = obj.getItemID(txtItemCode.Text)
            If EditMode Then
                ' Existing opening rows are removed first, so a re-save replaces the opening
                ' quantity instead of adding to it. For example, opening 10 re-saved as 15 leaves
                ' one row of 15, and Load then shows 15.
                Query = "DELETE FROM [tblStockHistory] WHERE  [VchType]='Opening' AND [RefId]=" & RefId
                obj.ExecuteQuery(Query)
            End If
            ' Only a positive quantity writes a row. A quantity of 0 or a blank leaves none, and
            ' Load later shows 0.
            If Val(txtOpStock.Text) > 0 Then
                Dim StockHisId As Integer = obj.GetMaxID("[StockHisId]", "[tblStockHistory]")
                ' The opening entry is dated at the financial-year start and stores the item's
                ' current rates alongside the quantity.
                Query = "INSERT INTO [tblStockHistory]([StockHisId],[VchType],[VchDate],[RefId],[ItemID],[QtyIN],[PRate],[SRate],[CRate],[MRP])" & _
                        " VALUES (" & StockHisId & ",'Opening','" & FyStartDate.Date & "'," & ItemId & "," & ItemId & "," & Val(txtOpStock.Text) & "," & Val(txtPRate.Text) & "," & Val(txtSRate.Text) & "," & Val(txtPRate.Text) & "," & Val(txtMRP.Text) & ")"
                obj.ExecuteQuery(Query)
            End If
            ' A batch row is written only for new items whose barcode type is not "Normal".
            ' Editing an item never changes tblBatch.
            If (BarCode = True) Then
                If cboBarcodeType.Text = "Normal" Then
                Else
                    If (EditMode = True) Then
                    Else
                        Dim BatchId As Integer = _
                        obj.GetMaxID("BatchId", "tblBatch")
                        Dim AN As Integer = _
                        obj.GetBatchID("AN", "tblBatch", cboBarcodeType.Text)
                        Query = "INSERT INTO [tblBatch] ([BatchId],[BatchType],[AN],[BatchCode],[ItemID]," & _
                                "[PRate],[CRate],[SRate],[MRP],[PLUNo],[Active])" & _
                                " VALUES (" & BatchId & ",'" & SqlText(cboBarcodeType.Text) & "'," & AN & ",'" & _
                                SqlText(txtBatchCode.Text) & "'," & RefId & "," & Val(txtPRate.Text) & "," & Val(txtPRate.Text) & "," & _
                                Val(txtSRate.Text) & "," & Val(txtMRP.Text) & ",'" & SqlText(txtPLUNo.Text) & "','True')"
                        obj.ExecuteQuery(Query)
                    End If
                End If
            End If
            ' After an edit, or after an add opened by another window, the form closes. A plain
            ' add stays open for the next item.
            If EditMode = True Then
                If tp = True Then
                    ' A caller that has already been closed is skipped, so ThirdParty is called
                    ' only on a live window.
                    If objWindow.IsDisposed = False Then
                        objWindow.ThirdParty(txtItemCode.Text)
                    End If
                End If
                Me.Close()
            Else
                If tp = True Then
                    If objWindow.IsDisposed = False Then
                        objWindow.ThirdParty(txtItemCode.Text)
                    End If
                    Me.Close()
                Else
                    ' With chkReset checked, every NewEntry default is restored. Otherwise only
                    ' code, name and opening stock are cleared, so a similar item can be entered
                    ' quickly with the other values kept.
                    If chkReset.Checked Then
                        NewEntry()
                    Else
                        txtItemCode.Text = "" : txtItemName.Text = "" : txtOpStock.Text = "0"
                        txtItemName.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets text fields and the first entries of the type and unit combos, with both VAT boxes
    ''' taken from GVATPer. Category, manufacturer, check boxes and barcode type keep their current
    ''' values.
    ''' </summary>
    Sub NewEntry()
        txtItemCode.Text = ""
        txtItemName.Text = ""
        txtMRP.Text = "0.00"
        txtOpStock.Text = "0"
        txtVAT.Text = GVATPer
        txtPVAT.Text = GVATPer
        txtPRate.Text = "0.00"
        txtSRate.Text = "0.00"
        txtROL.Text = 0
        txtDescription.Text = ""
        cboItemType.SelectedIndex = 0
        txtBatchCode.Text = ""
        txtPLUNo.Text = ""
        txtRack.Text = "0"
        cboUnit.SelectedIndex = 0
        txtItemName.Focus()
    End Sub

    Private Sub txtPRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPRate.KeyPress
        ' The key is appended to the current text and accepted only if the result is numeric, or
        ' if the key is Backspace. The caret position is not considered. For example, "12" plus
        ' "." gives "12." and is accepted, while "12" plus "a" is rejected.
        If Not (IsNumeric(txtPRate.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSRate.KeyPress
        If Not (IsNumeric(txtSRate.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtMRP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMRP.KeyPress
        If Not (IsNumeric(txtMRP.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub cboCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategory.KeyDown
        ' F3 opens the category form as an MDI child and passes this form as its last argument.
        If e.KeyCode = Keys.F3 Then
            Dim fm As New frmCategory
            fm.MdiParent = frmMain
            fm.LoadWindow(False, 0, True, Me)
            fm.Show()
            fm.Activate()
        End If
        SetFocus(e)
    End Sub

    Private Sub cboMnf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMnf.KeyDown
        If e.KeyCode = Keys.F3 Then
            Dim frm As New frmManufacturer
            frm.MdiParent = frmMain
            frm.LoadWindow(False, 0, True, Me)
            frm.Show()
            frm.Activate()
        End If
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Enter-style navigation for these text boxes and check boxes is handed to SetFocus with the
    ''' key event.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemCode.KeyDown, txtItemName.KeyDown, txtDescription.KeyDown, txtSRate.KeyDown, txtMRP.KeyDown, txtPRate.KeyDown, txtRack.KeyDown, txtROL.KeyDown, txtPLUNo.KeyDown, txtBatchCode.KeyDown, txtOpStock.KeyDown, chkSales.KeyDown, chkPurchase.KeyDown, chkStatus.KeyDown, chkRawMaterial.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Combo boxes share the same SetFocus navigation as the text boxes.
    ''' </summary>
    Private Sub SF1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategory.KeyDown, cboUnit.KeyDown, cboMnf.KeyDown, cboItemType.KeyDown, cboBarcodeType.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' The reorder level uses the same append-and-test numeric filter as the rate boxes.
    ''' </summary>
    Private Sub txtROL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtROL.KeyPress
        If Not (IsNumeric(txtROL.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Recenters the form on frmMain after every resize, including the width change from btnExpand.
    ''' For example, with a main width of 1000 and a form width of 385, Left = 500 − 192.5 − 7 =
    ''' 300.5, which rounds to 300 when assigned.
    ''' </summary>
    Private Sub frmItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 42
    End Sub

    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Must be called before Show so that frmItem_Load sees the mode and ID. With no optional
    ''' arguments, the form opens in add mode with no calling window.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objWindow As Object = Nothing)
        Me.EditMode = _EditMode
        Me.RefId = _RefId
        Me.tp = _tp
        Me.objWindow = _objWindow
    End Sub

    Private Sub txtItemCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemCode.GotFocus
        ' An empty code box takes the item name on focus, so the code defaults to the name unless
        ' the user changes it.
        If txtItemCode.Text = "" Then txtItemCode.Text = txtItemName.Text
    End Sub

    Private Sub cboBarcodeType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBarcodeType.SelectedIndexChanged
        ' "Normal" locks and clears both batch code and PLU. "MNF" allows a batch code but locks
        ' and clears PLU. Any other type allows both.
        If cboBarcodeType.Text = "Normal" Then
            txtBatchCode.ReadOnly = True
            txtPLUNo.ReadOnly = True
            txtBatchCode.Text = ""
            txtPLUNo.Text = ""
        ElseIf cboBarcodeType.Text = "MNF" Then
            txtBatchCode.ReadOnly = False
            txtPLUNo.ReadOnly = True
            txtPLUNo.Text = ""
        Else
            txtBatchCode.ReadOnly = False
            txtPLUNo.ReadOnly = False
        End If
    End Sub

    Private Sub frmItem_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus returns to the item name each time the form is activated.
        txtItemName.Focus()
    End Sub

    Private Sub txtSRatePer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSRatePer.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtSRatePer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSRatePer.KeyPress
        ' The percentage boxes use the same append-and-test numeric filter as the rate boxes.
        If Not (IsNumeric(txtSRatePer.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtMRPPer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMRPPer.KeyPress
        If Not (IsNumeric(txtMRPPer.Text & e.KeyChar) Or Asc(e.KeyChar) = Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSRatePer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSRatePer.TextChanged
        ' The sales rate is the purchase rate raised by the percentage. For example, PRate 100
        ' with 20 gives 120.
        txtSRate.Text = Val(txtPRate.Text) + (Val(txtPRate.Text) * (Val(txtSRatePer.Text) / 100))
    End Sub

    Private Sub txtMRPPer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMRPPer.TextChanged
        ' MRP is the current sales rate raised by the percentage. For example, SRate 120 with 10
        ' gives 132. Setting the sales percentage first therefore carries through into MRP.
        txtMRP.Text = Val(txtSRate.Text) + (Val(txtSRate.Text) * (Val(txtMRPPer.Text) / 100))
    End Sub

    Private Sub btnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        ' Switches between widths 385 and 745 while keeping the height. The button shows ">" when
        ' narrow and "<" when wide.
        If (Expand = True) Then
            btnExpand.Text = ">"
            Me.Size = New System.Drawing.Size(385, Me.Height)
        Else
            btnExpand.Text = "<"
            Me.Size = New System.Drawing.Size(745, Me.Height)
        End If
        If (Expand = True) Then
            Expand = False
        Else
            Expand = True
        End If
    End Sub

    Private Sub chkReset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReset.CheckedChanged

    End Sub
    Private Sub txtMRPPer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMRPPer.KeyDown
        SetFocus(e)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim d As New OpenFileDialog
        d.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        d.Filter = "Image Files (*.jpg)|*.jpg"
        If d.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtImagePath.Text = d.FileName
            Dim OldImage As System.Drawing.Image = pbItemImage.BackgroundImage
            ' The image is copied into a new Bitmap so the file is released when the Using block
            ' ends. Image.FromFile otherwise keeps the file locked while the image exists.
            Using img As System.Drawing.Image = System.Drawing.Image.FromFile(txtImagePath.Text)
                pbItemImage.BackgroundImage = New System.Drawing.Bitmap(img)
            End Using
            ' The previous picture is disposed only after the new one is shown, so the PictureBox
            ' never refers to a disposed image.
            If OldImage IsNot Nothing Then OldImage.Dispose()
        End If
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Try
            ' Images go under Resources/<company code>/ItemImage in the application folder. The
            ' folder is created on first use.
            Dim FolderPath As String = Application.StartupPath & "/Resources/" & GCompanyCode & "/ItemImage"
            If Not Directory.Exists(FolderPath) Then
                Directory.CreateDirectory(FolderPath)
            End If
            ' The chosen file is copied to img<RefId>.jpg, overwriting any earlier image; for
            ' example, RefId 42 gives img42.jpg. An empty path makes File.Copy throw, and the
            ' Catch shows the message.
            File.Copy(txtImagePath.Text, FolderPath & "/img" & RefId & ".jpg", True)
            MsgBox("Image Saved")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
