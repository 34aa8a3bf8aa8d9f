''' <summary>
''' Tests the master-data windows: the simple name lists, account groups, items, subcategories,
''' ledgers, customers and suppliers, recipes, delivery services and price lists. Each test logs in,
''' fills a window and clicks save, then checks the tables with Count and TestApp.Scalar. Names
''' carry a time stamp to the millisecond so repeated runs add new rows instead of running into old
''' ones. NewItem, NewLedger and NewParty create records as a user would and return ids looked up
''' afterwards by code or name. OpeningRows counts a ledger's opening balance pair, and BillWith
''' inserts a bare POS row that its test deletes in a Finally block.
''' </summary>
Public Class MasterTests
    Private Shared Function Count(ByVal Table As String, ByVal Where As String) As Integer
        Return CInt(TestApp.Scalar("SELECT COUNT(*) FROM [" & Table & "] WHERE " & Where))
    End Function

    ' The opening balance rows of a ledger: keyed by it and posted against it.
    Private Shared Function OpeningRows(ByVal LedgerId As Integer) As Integer
        ' An opening balance row has TrType OpeningBalance and VchId equal to the ledger id, and
        ' must name the ledger on its debit or credit side; a balance of 100 gives two such rows.
        Return Count("tblAccounts", "[TrType]='OpeningBalance' AND [VchId]=" & LedgerId & " AND ([DrLID]=" & LedgerId & " OR [CrLID]=" & LedgerId & ")")
    End Function

    ' An item saved through the item window, as Masters > Item Master saves it.
    Private Shared Function NewItem(ByVal Code As String, ByVal Category As String, ByVal Mnf As String, ByVal OpStock As Double) As Integer
        Dim f As New frmItem
        f.LoadWindow(False, 0)
        f.Show()
        f.txtItemName.Text = Code
        f.txtItemCode.Text = Code
        f.cboCategory.Text = Category
        f.cboMnf.Text = Mnf
        ' The number is turned into text when it is assigned to the box.
        f.txtOpStock.Text = OpStock
        f.btnSave.PerformClick()
        f.Close()
        Return New clsdbConnect("").getItemID(Code)
    End Function

    ''' <summary>
    ''' Returns the LedgerID found by name after the save, so the name must be unique for the right
    ''' row to be returned.
    ''' </summary>
    Private Shared Function NewLedger(ByVal Name As String, ByVal Opening As Double) As Integer
        Dim f As New frmLedger
        f.LoadWindow(False)
        f.Show()
        f.txtLedger.Text = Name
        f.txtAliasName.Text = Name
        f.txtOpBalance.Text = Opening
        f.btnSave.PerformClick()
        f.Close()
        Return TestApp.Scalar("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & Name & "'")
    End Function

    ' A customer or supplier in an area typed in that does not exist yet.
    Private Shared Function NewParty(ByVal Party As String, ByVal Code As String, ByVal Opening As Double) As Integer
        Dim f As New frmParty
        ' The Party text, Customer or Supplier, decides the kind of record the window creates.
        f.LoadWindow(Party, False, 0)
        f.Show()
        f.txtName.Text = Code
        f.txtCode.Text = Code
        ' The area name is Code plus A, which does not exist yet, so the save must create it.
        f.cboArea.Text = Code & "A"
        f.txtOpBalance.Text = Opening
        f.btnSave.PerformClick()
        f.Close()
        Return TestApp.Scalar("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & Code & "'")
    End Function

    ' Only a POS bill writes a delivery service into tblSales; this row stands for such a bill
    ' (or one on a price list) and is removed by the test that adds it.
    Private Shared Function BillWith(ByVal Column As String, ByVal Value As String) As Integer
        Dim db As New clsdbConnect("")
        ' The id is read with GetMaxID before the row is inserted under that id.
        Dim Id As Integer = db.GetMaxID("InvId", "tblSales")
        ' Only InvId, the POS type, the Cancelled flag and the one given column are written. Value
        ' is pasted in as SQL, so text must arrive already quoted, for example BillWith("FDS",
        ' "'X'"), while a number goes in as it is.
        db.ExecuteQuery("INSERT INTO [tblSales] ([InvId],[VchType],[Cancelled],[" & Column & "]) VALUES (" & Id & ",'POS','True'," & Value & ")")
        Return Id
    End Function

    ' A name saves one row and the window clears for
    ' the next; the same name again and an empty name add no row.
    <Theory>
    <InlineData(GetType(frmCategory), "txtCategory", "", "btnSave", "tblCategories", "Category")>
    <InlineData(GetType(frmManufacturer), "txtMnf", "", "btnSave", "tblMnf", "Mnf")>
    <InlineData(GetType(frmAccountGroup), "txtAccountGroup", "", "btnSave", "tblAccountGroup", "AccountGroup")>
    <InlineData(GetType(frmArea), "txtArea", "", "btnSave", "tblArea", "Area")>
    <InlineData(GetType(frmEmployee), "txtEmpCode", "txtEmpName", "btnSave", "tblEmployeeMaster", "EmpCode")>
    <InlineData(GetType(frmPriceList), "txtPriceList", "", "btnAdd", "tblPriceList", "PriceList")>
    <InlineData(GetType(frmTable), "txtTable", "", "btnSave", "tblTable", "Table")>
    <InlineData(GetType(frmCostCenter), "txtCostCenter", "", "btnSave", "tblCostCenter", "CostCenter")>
    <InlineData(GetType(frmCounter), "txtCounter", "", "btnSave", "tblCounter", "Counter")>
    <InlineData(GetType(frmModifier), "txtModifier", "", "btnSave", "tblModifier", "Modifier")>
    Public Sub NameMasterSavesOnceAndRefusesDuplicateAndEmpty(ByVal FormType As Type, ByVal NameBox As String, ByVal OtherBox As String, ByVal Button As String, ByVal Table As String, ByVal Column As String)
        TestApp.Login()
        Dim Name As String = "N" & Now.ToString("HHmmssfff")
        ' The form is created from its type, and its controls are then reached by name through
        ' TestApp.Ctl.
        Dim f As Form = Activator.CreateInstance(FormType)
        f.Show()
        Dim Box = TestApp.Ctl(f, NameBox)
        ' Each save sets the name box and, for forms with a second required box, fills that box
        ' with Name, then clicks the button named by Button.
        Dim Save = Sub(Text As String)
                       Box.Text = Text
                       If OtherBox <> "" Then TestApp.Ctl(f, OtherBox).Text = Name
                       DirectCast(TestApp.Ctl(f, Button), Button).PerformClick()
                   End Sub
        ' The table's total row count is taken before any save.
        Dim All As Integer = Count(Table, "1=1")
        Save(Name)
        ' After the first save the window has cleared the name box, ready for the next entry.
        Assert.Equal("", Box.Text)
        Save(Name)
        Save("")
        f.Close()
        ' Exactly one row holds the name and the total grew by exactly one, so neither the
        ' duplicate nor the empty name added a row.
        Assert.Equal(1, Count(Table, "[" & Column & "]='" & Name & "'"))
        Assert.Equal(All + 1, Count(Table, "1=1"))
        Assert.Contains(TestApp.Messages, Function(m) m.EndsWith("already Exist"))
    End Sub

    ' A group edited without a new name keeps its name and takes the new base group.
    <Fact>
    Public Sub AccountGroupEditWithoutRenameSaves()
        TestApp.Login()
        Dim Name As String = "G" & Now.ToString("HHmmssfff")
        Dim f As New frmAccountGroup
        f.LoadWindow(False)
        f.Show()
        f.txtAccountGroup.Text = Name
        f.btnSave.PerformClick()
        f.Close()
        Dim Id As Integer = TestApp.Scalar("SELECT [AccountGroupID] FROM [tblAccountGroup] WHERE [AccountGroup]='" & Name & "'")
        f = New frmAccountGroup
        ' LoadWindow(True, Id) opens the saved group for editing.
        f.LoadWindow(True, Id)
        f.Show()
        ' The last base group in the list is picked, and its text is kept to compare after the
        ' save.
        f.cboBaseGroup.SelectedIndex = f.cboBaseGroup.Items.Count - 1
        Dim Base As String = f.cboBaseGroup.Text
        f.btnSave.PerformClick()
        Assert.Equal(Base, TestApp.Scalar("SELECT [BaseGroup] FROM [tblAccountGroup] WHERE [AccountGroupID]=" & Id))
        ' The unchanged name was saved again without creating a second row.
        Assert.Equal(1, Count("tblAccountGroup", "[AccountGroup]='" & Name & "'"))
    End Sub

    ' An item with a new category and maker adds both and its opening stock; an edit
    ' replaces the opening stock row.
    <Fact>
    Public Sub ItemSavesNewCategoryMakerAndOpeningStock()
        TestApp.Login()
        Dim Code As String = "I" & Now.ToString("HHmmssfff")
        Dim Id As Integer = NewItem(Code, Code & "C", Code & "M", 50)
        ' The item's CategoryID must be the id of the category created under the new name, and its
        ' MnfID the id of the new maker.
        Assert.Equal(TestApp.Scalar("SELECT [CategoryID] FROM [tblCategories] WHERE [Category]='" & Code & "C'"), TestApp.Scalar("SELECT [CategoryID] FROM [tblItemMaster] WHERE [ItemID]=" & Id))
        Assert.Equal(TestApp.Scalar("SELECT [MnfID] FROM [tblMnf] WHERE [Mnf]='" & Code & "M'"), TestApp.Scalar("SELECT [MnfID] FROM [tblItemMaster] WHERE [ItemID]=" & Id))
        ' The opening stock is checked as the sum of QtyIN over the item's Opening rows.
        Assert.Equal(50.0, CDbl(TestApp.Scalar("SELECT SUM([QtyIN]) FROM [tblStockHistory] WHERE [VchType]='Opening' AND [ItemID]=" & Id)))
        Dim f As New frmItem
        f.LoadWindow(True, Id)
        f.Show()
        ' Reopening the item shows the saved opening stock.
        Assert.Equal("50", f.txtOpStock.Text)
        f.txtOpStock.Text = "60"
        f.btnSave.PerformClick()
        ' After the edit there is still a single Opening row, and its sum is 60, not 50 + 60 =
        ' 110.
        Assert.Equal(1, Count("tblStockHistory", "[VchType]='Opening' AND [ItemID]=" & Id))
        Assert.Equal(60.0, CDbl(TestApp.Scalar("SELECT SUM([QtyIN]) FROM [tblStockHistory] WHERE [VchType]='Opening' AND [ItemID]=" & Id)))
    End Sub

    ' A subcategory is tied to the item chosen by code; the same name on the same item
    ' is refused.
    <Fact>
    Public Sub SubcategorySavesWithItemOnce()
        TestApp.Login()
        Dim Name As String = "S" & Now.ToString("HHmmssfff")
        Dim f As New frmSubcategory
        f.LoadWindow(False, 0)
        f.Show()
        ' The same subcategory is saved twice for the same item.
        For i As Integer = 1 To 2
            f.txtSubcategory.Text = Name
            f.cboItem.Text = "TEA"
            f.txtRate.Text = "5"
            f.btnSave.PerformClick()
        Next
        f.Close()
        ' The second save was refused, so only one row exists.
        Assert.Equal(1, Count("tblSubcategory", "[Subcategory]='" & Name & "'"))
        Assert.Equal(TestApp.Scalar("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='TEA'"), TestApp.Scalar("SELECT [ItemID] FROM [tblSubcategory] WHERE [Subcategory]='" & Name & "'"))
        Assert.Equal(5.0, CDbl(TestApp.Scalar("SELECT [Rate] FROM [tblSubcategory] WHERE [Subcategory]='" & Name & "'")))
        Assert.Contains("Subcategory already Exist", TestApp.Messages)
    End Sub

    ' A ledger with an opening balance posts it as a Dr/Cr pair keyed by the ledger.
    <Fact>
    Public Sub LedgerPostsOpeningBalance()
        TestApp.Login()
        Dim Id As Integer = NewLedger("L" & Now.ToString("HHmmssfff"), 100)
        ' A balance of 100 gives two rows, with 100 in total on the debit side and 100 on the
        ' credit side.
        Assert.Equal(2, OpeningRows(Id))
        Assert.Equal(100.0, CDbl(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts] WHERE [TrType]='OpeningBalance' AND [VchId]=" & Id)))
        Assert.Equal(100.0, CDbl(TestApp.Scalar("SELECT SUM([AmountC]) FROM [tblAccounts] WHERE [TrType]='OpeningBalance' AND [VchId]=" & Id)))
    End Sub

    ' A customer or supplier lands in its group with its side, its new area and
    ' its opening balance.
    <Theory>
    <InlineData("Customer", "Dr")>
    <InlineData("Supplier", "Cr")>
    Public Sub PartySavesGroupAreaAndOpeningBalance(ByVal Party As String, ByVal Side As String)
        TestApp.Login()
        Dim Code As String = "P" & Now.ToString("HHmmssfff")
        Dim Id As Integer = NewParty(Party, Code, 200)
        ' The ledger's group is the party type in capitals, for example CUSTOMER.
        Assert.Equal(Party.ToUpper, TestApp.Scalar("SELECT [AccountGroup] FROM [tblLedger] WHERE [LedgerID]=" & Id))
        ' The ledger's side must be Dr for a customer and Cr for a supplier.
        Assert.Equal(Side, TestApp.Scalar("SELECT [Type] FROM [tblLedger] WHERE [LedgerID]=" & Id))
        Assert.Equal(TestApp.Scalar("SELECT [AreaID] FROM [tblArea] WHERE [Area]='" & Code & "A'"), TestApp.Scalar("SELECT [AreaID] FROM [tblLedger] WHERE [LedgerID]=" & Id))
        Assert.Equal(2, OpeningRows(Id))
    End Sub

    ' An edit replaces the opening balance pair; a balance of 0 leaves none.
    <Fact>
    Public Sub OpeningBalanceIsReplacedOnEdit()
        TestApp.Login()
        Dim Stamp As String = Now.ToString("HHmmssfff")
        Dim Id As Integer = NewLedger("L" & Stamp, 100)
        ' First 250 and then 0. With 250 there are two rows whose debits sum to 250. With 0 there
        ' are no rows and SUM returns NULL; appending "" turns that into an empty string, and Val
        ' gives 0, which matches Amount.
        For Each Amount In {250, 0}
            Dim f As New frmLedger
            f.LoadWindow(True, Id)
            f.Show()
            f.txtOpBalance.Text = Amount
            f.btnSave.PerformClick()
            Assert.Equal(If(Amount > 0, 2, 0), OpeningRows(Id))
            Assert.Equal(Amount, Val(TestApp.Scalar("SELECT SUM([AmountD]) FROM [tblAccounts] WHERE [TrType]='OpeningBalance' AND [VchId]=" & Id) & ""))
        Next
        Id = NewParty("Customer", "P" & Stamp, 100)
        ' The discount is written directly with SQL before the edit, so the check below shows that
        ' the window kept it.
        Call New clsdbConnect("").ExecuteQuery("UPDATE [tblLedger] SET [DiscountPer]=5 WHERE [LedgerID]=" & Id)
        Dim p As New frmParty
        p.LoadWindow("Customer", True, Id)
        p.Show()
        p.txtOpBalance.Text = "0"
        p.btnSave.PerformClick()
        Assert.Equal(0, OpeningRows(Id))
        ' The edit keeps the party's discount.
        Assert.Equal(5.0, CDbl(TestApp.Scalar("SELECT [DiscountPer] FROM [tblLedger] WHERE [LedgerID]=" & Id)))
    End Sub

    ' An edit cannot rename a ledger to the name of another one.
    <Fact>
    Public Sub LedgerEditRefusesAnotherLedgersName()
        TestApp.Login()
        Dim Stamp As String = Now.ToString("HHmmssfff")
        NewLedger("L" & Stamp, 0)
        Dim f As New frmLedger
        ' The second ledger is created and opened for editing in the same step.
        f.LoadWindow(True, NewLedger("M" & Stamp, 0))
        f.Show()
        ' The second ledger is given the first ledger's name.
        f.txtLedger.Text = "L" & Stamp
        f.btnSave.PerformClick()
        f.Close()
        ' The name still belongs to a single ledger, so the rename was refused.
        Assert.Equal(1, Count("tblLedger", "[LedgerName]='L" & Stamp & "'"))
        Assert.Contains("Ledger already Exist", TestApp.Messages)
    End Sub

    ' A saved recipe reopens with its lines, and saving it again updates it in place.
    <Fact>
    Public Sub RecipeReopensAndUpdatesInPlace()
        TestApp.Login()
        Dim Code As String = "R" & Now.ToString("HHmmssfff")
        Dim Item As Integer = NewItem(Code, "BEVERAGES", "<NONE>", 0)
        Dim f As New frmPack
        f.LoadWindow(False, 0)
        f.Show()
        ' The item is selected by its exact text in the list.
        f.cboItem.SelectedIndex = f.cboItem.FindStringExact(Code)
        f.grd.Cell(1, frmPack.ICo).SetFocus()
        ' ThirdParty is called with TEA while row 1's item cell has focus; the reopened window
        ' later shows TEA in that cell.
        f.ThirdParty("TEA")
        f.grd.Cell(1, frmPack.Qty).Text = "2"
        f.SaveToolStripButton.PerformClick()
        f.Close()
        ' The recipe's id is found through the item it belongs to.
        Dim Pack As Integer = TestApp.Scalar("SELECT [PackId] FROM [tblPack] WHERE [ItemId]=" & Item)
        f = New frmPack
        f.LoadWindow(True, Pack)
        f.Show()
        Assert.Equal("TEA", f.grd.Cell(1, frmPack.ICo).Text)
        Assert.Equal(2.0, Val(f.grd.Cell(1, frmPack.Qty).Text))
        f.grd.Cell(1, frmPack.Qty).Text = "3"
        f.SaveToolStripButton.PerformClick()
        f.Close()
        ' Still one recipe for the item, whose line now holds quantity 3.
        Assert.Equal(1, Count("tblPack", "[ItemId]=" & Item))
        Assert.Equal(3.0, CDbl(TestApp.Scalar("SELECT [Qty] FROM [tblPackDetails] WHERE [PackId]=" & Pack)))
    End Sub

    ' A delivery service saves, and a rename reaches the bills that name it.
    <Fact>
    Public Sub DeliveryServiceRenameReachesBills()
        TestApp.Login()
        Dim Name As String = "F" & Now.ToString("HHmmssfff")
        Dim f As New frmFDS
        f.LoadWindow(False)
        f.Show()
        f.txtFDS.Text = Name
        f.btnSave.PerformClick()
        f.Close()
        Dim Id As Integer = TestApp.Scalar("SELECT [FdsId] FROM [tblFDS] WHERE [FDS]='" & Name & "'")
        ' The bare bill names the service by its original name.
        Dim Bill As Integer = BillWith("FDS", "'" & Name & "'")
        Try
            f = New frmFDS
            f.LoadWindow(True, Id)
            f.Show()
            f.txtFDS.Text = Name & "R"
            f.btnSave.PerformClick()
            Assert.Equal(Name & "R", TestApp.Scalar("SELECT [FDS] FROM [tblFDS] WHERE [FdsId]=" & Id))
            ' The rename must reach the bill as well as the service's own row.
            Assert.Equal(Name & "R", TestApp.Scalar("SELECT [FDS] FROM [tblSales] WHERE [InvId]=" & Bill))
        Finally
            ' The bill is deleted whether the assertions pass or fail.
            Call New clsdbConnect("").ExecuteQuery("DELETE FROM [tblSales] WHERE [InvId]=" & Bill)
        End Try
    End Sub

    ' A category an item uses, and a price list and a delivery service a bill
    ' uses, are not deleted (the category and the service from the Analysis window, the price
    ' list from its own window).
    <Fact>
    Public Sub InUseMastersAreNotDeleted()
        TestApp.Login()
        Dim Code As String = "U" & Now.ToString("HHmmssfff")
        ' The category's id is read through the new item that uses it.
        Dim Category As Integer = TestApp.Scalar("SELECT [CategoryID] FROM [tblItemMaster] WHERE [ItemID]=" & NewItem(Code, Code & "C", "<NONE>", 0))
        Dim s As New frmFDS
        s.LoadWindow(False)
        s.Show()
        s.txtFDS.Text = Code
        s.btnSave.PerformClick()
        s.Close()
        Dim Fds As Integer = TestApp.Scalar("SELECT [FdsId] FROM [tblFDS] WHERE [FDS]='" & Code & "'")
        Dim p As New frmPriceList
        p.Show()
        p.txtPriceList.Text = Code
        p.btnAdd.PerformClick()
        Dim List As Integer = TestApp.Scalar("SELECT [PriceListID] FROM [tblPriceList] WHERE [PriceList]='" & Code & "'")
        ' One bill names the delivery service and the other carries the price list id, so each
        ' master has a bill that uses it.
        Dim Bills = {BillWith("FDS", "'" & Code & "'"), BillWith("PriceListId", List)}
        ' The flag is saved so the Finally block can restore it.
        Dim ShowFds As Boolean = mdlMain.GFoodDeliveryService
        Try
            For Each r As DataGridViewRow In p.dgv.Rows
                ' The price list's row is found by its id, and the grid's protected OnCellClick is
                ' called by reflection as a click on the row's first cell. This selects the row
                ' for Remove.
                If r.Cells("PriceListId").Value = List.ToString Then
                    p.dgv.GetType.GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.dgv, {New DataGridViewCellEventArgs(0, r.Index)})
                End If
            Next
            p.btnRemove.PerformClick()
            p.Close()
            ' The flag is turned on before the edit window opens and restored in Finally.
            mdlMain.GFoodDeliveryService = True
            Dim w As New frmEditWindow
            w.Show()
            ' Anonymous objects pair each node name with the id to find, so the same loop handles
            ' both masters.
            For Each Node In {New With {.Name = "Category", .Id = Category}, New With {.Name = "FoodDeliveryService", .Id = Fds}}
                w.trvMain.SelectedNode = w.trvMain.Nodes("Masters").Nodes(Node.Name)
                For r As Integer = 1 To w.grd.Rows - 1
                    ' The row is found by the id in column 1, and the cell in column 2 of that row
                    ' gets focus before Delete.
                    If w.grd.Cell(r, 1).Text = Node.Id.ToString Then w.grd.Cell(r, 2).SetFocus()
                Next
                w.DeleteToolStripButton.PerformClick()
            Next
            w.Close()
            Assert.Equal(1, Count("tblCategories", "[CategoryID]=" & Category))
            Assert.Equal(1, Count("tblFDS", "[FdsId]=" & Fds))
            Assert.Equal(1, Count("tblPriceList", "[PriceListID]=" & List))
            ' Exactly two "You Can't Delete this Item" messages are expected, one for each node.
            Assert.Equal(2, TestApp.Messages.FindAll(Function(m) m = "You Can't Delete this Item,which associated some vouchers").Count)
            Assert.Contains("You Can't Delete this Price List,which associated some vouchers", TestApp.Messages)
        Finally
            mdlMain.GFoodDeliveryService = ShowFds
            ' Both bills are deleted whether the assertions pass or fail.
            Call New clsdbConnect("").ExecuteQuery("DELETE FROM [tblSales] WHERE [InvId] IN (" & Bills(0) & "," & Bills(1) & ")")
        End Try
    End Sub
End Class
