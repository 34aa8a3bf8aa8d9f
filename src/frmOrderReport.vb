' Builds order reports. On load, the filter combo boxes are filled and both date pickers are
' limited to FyStartDate through FyEndDate. Choosing a tree node shows the filter that fits it,
' and the Show button (or F5) builds a SQL string for that node and order type and passes it to
' frmReports. The tree node name is the shared key: trvMain_AfterSelect and btnShow_Click switch
' on the same five names, so a node added to one must also be handled in the other. "SalesOrder"
' reads tblSales and tblSalesDetails, and any other order type reads tblPurchase and
' tblPurchaseDetails.
Imports System.Data.OleDb
Public Class frmOrderReport

    ''' <summary>
    ''' Each filter is an " AND ..." fragment appended to a fixed WHERE clause, so an empty fragment
    ''' adds nothing. The Item, Category and Mnf views stop with a message when their combo text is
    ''' empty. Any exception raised while building or loading is shown as a message, and in that
    ''' case the report window is not shown.
    ''' </summary>
    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Dim strSql As String

        ' This runs first, so when the check returns False no dates are read and no query or
        ' window is touched.
        If CheckPermission("OrderReport", 0, True) = False Then Exit Sub

        Dim strTitle As String
        Dim dtfDate As Date
        Dim dtfLastDate As Date
        Dim strCondition As String
        Dim strCondition2 As String
        Dim strCondition3 As String

        ' Taking .Date drops the time of day, so the range starts at midnight of the From day.
        dtfDate = dtpFrom.Value.Date
        dtfLastDate = dtpTo.Value.Date
        ' This stretches the end to 23:59:59 so BETWEEN also takes orders timed during the last
        ' day. For example, To = 5 March becomes 5 March 23:59:59, which keeps an order entered at
        ' 5 March 18:00 that a plain midnight bound would drop.
        dtfLastDate = dtfLastDate.AddHours(23)
        dtfLastDate = dtfLastDate.AddMinutes(59)
        dtfLastDate = dtfLastDate.AddSeconds(59)
        ' The tax type picked for the Party and SalesMan views; "<ALL>" adds nothing.
        strCondition3 = ""
        ' Only the PartyWise and SalesMan queries use this fragment. The Item branch overwrites it
        ' with its item filter, and Category and Mnf never add it. "GST" and "<NONE>" are compared
        ' literally against [TaxType].
        If cboTaxType.Text <> "<ALL>" Then strCondition3 = " AND [TaxType]='" & cboTaxType.Text & "'"

        Try
            ' Every report starts with this call using empty arguments. Item, Category and Mnf
            ' never call SetWindow again, while Party and SalesMan call it once more with "Order"
            ' and the order type.
            frmReports.SetWindow("", "")
            ' The node is set to Nodes(0) on load, so SelectedNode is set from the start. A node
            ' whose name matches no Case loads no query here, but the window is still shown below.
            Select Case trvMain.SelectedNode.Name
                Case "PartyWise"
                    ' "<ALL>" is the plain text item inserted at index 0 on load, not a
                    ' ValueDescriptionPair, so it is tested by text before any cast is tried.
                    If cboParty.Text = "<ALL>" Then
                        strCondition = ""
                        strTitle = "Order Report - Party Wise [<ALL>]" & " From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    Else
                        ' Any other choice is a ValueDescriptionPair, and its Value is placed
                        ' unquoted into the SQL as a LedgerID number.
                        strCondition = " AND LedgerID=" & CType(cboParty.SelectedItem, ValueDescriptionPair).Value
                        strTitle = "Order Report - Party Wise" & " From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    End If
                    ' A sales order reads tblSales, skips cancelled rows and sorts newest first. A
                    ' purchase order reads tblPurchase with no cancellation filter and no ORDER
                    ' BY.
                    If cboOrderType.Text = "SalesOrder" Then
                        ' The combo text itself becomes the VchType value, so the stored values
                        ' must read exactly "SalesOrder" or "PurchaseOrder".
                        strCondition2 = " AND [VchType]='" & cboOrderType.Text & "' "
                        ' The dates are turned into text by concatenation and wrapped in quotes,
                        ' so the database must be able to read that text form as a date.
                        strSql = "SELECT [InvId],[InvDate] AS [Date],[InvNo],[MOP],[Party] AS [Customer],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[SalesMan],[Discount],[OtherExpense] AS [Other Expense],[RoundOff],[BillAmt] AS [Bill Amount] " & " FROM  [tblSales] " & "WHERE [Cancelled]='False' AND [InvDate] BETWEEN '" & dtfDate & "' AND '" & dtfLastDate & "' " & strCondition & strCondition2 & strCondition3 & " ORDER BY  [InvDate] DESC,[InvNo] DESC"
                    Else
                        strCondition2 = " AND [VchType]='" & cboOrderType.Text & "' "
                        strSql = "SELECT [VchId],[VchDate] AS [Date],[VchNo],[MOP],[Party] AS [Supplier],[TaxType],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] as [Tax Amount],[NetAmt] AS [Net Amount],[OtherExp] AS [Other Expense],[Discount],[RoundOff],[BillAmount] AS [Bill Amount] FROM  [tblPurchase] WHERE [VchDate] BETWEEN '" & dtfDate & "' AND '" & dtfLastDate & "'" & strCondition2 & strCondition & strCondition3
                    End If
                    frmReports.grd.Column(1).Visible = False            'Hiding VchId Column
                    frmReports.SetWindow("Order", cboOrderType.Text)
                    ' The third argument differs by view: "5" for Party and SalesMan, "1" for
                    ' Category and Mnf, and "" for Item.
                    frmReports.LoadWindow(strSql, strTitle, "5", "")

                ' This view has the same shape as PartyWise but filters on SalesManID. The
                ' purchase query gets that filter too.
                Case "SalesMan"
                    If cboSalesMan.Text = "<ALL>" Then
                        strCondition = ""
                        strTitle = "Order Report - SalesMan Wise [<ALL>]" & " From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    Else
                        strCondition = " and SalesManID=" & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value
                        strTitle = "Order Report - SalesMan Wise" & " From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    End If
                    If cboOrderType.Text = "SalesOrder" Then
                        strCondition2 = " AND [VchType]='" & cboOrderType.Text & "' "
                        ' Unlike the PartyWise sales query, TaxAmt, NetAmt and OtherExpense keep
                        ' their raw column names here instead of display aliases.
                        strSql = "SELECT [InvId],[InvDate] AS [Date],[InvNo],[MOP],[Party] AS [Customer],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt],[NetAmt],[SalesMan],[Discount],[OtherExpense],[RoundOff],[BillAmt] AS [Bill Amount] " & " FROM [tblSales] WHERE [Cancelled]='False' AND InvDate between '" & dtfDate & "' and '" & dtfLastDate & "' " & strCondition & strCondition2 & strCondition3 & " ORDER BY  [InvDate] DESC,[InvNo] DESC"
                    Else
                        strCondition2 = " AND [VchType]='" & cboOrderType.Text & "' "
                        strSql = "SELECT [VchId],[VchDate] AS [Date],[VchNo],[MOP],[Party] AS [Supplier],[TaxType],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[OtherExp] as [Other Expense],[Discount],[RoundOff],[BillAmount] as [Bill Amount] FROM  [tblPurchase] WHERE [VchDate] BETWEEN '" & dtfDate & "' AND '" & dtfLastDate & "'" & strCondition2 & strCondition & strCondition3
                    End If
                    frmReports.grd.Column(1).Visible = False            'Hiding VchId Column
                    frmReports.SetWindow("Order", cboOrderType.Text)
                    frmReports.LoadWindow(strSql, strTitle, "5", "")
                ' Rows are grouped per invoice or voucher: Qty is summed, Rate is averaged and
                ' Amount is their product. For example, two lines of the item on one invoice, 2 at
                ' 10 and 3 at 20, give Qty 5, Rate 15 and Amount 5 × 15 = 75.
                Case "Item"
                    If cboItem.Text = "" Then
                        MsgBox("Please enter Item", MsgBoxStyle.Information)
                        Exit Sub
                    Else
                        strTitle = "Order Report - Item [" & cboItem.Text & "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                        If cboOrderType.Text = "SalesOrder" Then
                            strCondition2 = " AND [tblSales].[Cancelled]='False' AND [tblSales].[VchType]='" & cboOrderType.Text & "' "
                            ' The item filter reuses strCondition3, replacing the tax-type
                            ' fragment built above, so the tax type has no effect in this view.
                            strCondition3 = " AND [tblSalesDetails].[ItemId]=" & CType(cboItem.SelectedItem, ValueDescriptionPair).Value
                            strSql = "SELECT [tblSales].[InvNo],[tblSales].[InvDate] AS [Date],SUM([tblSalesDetails].[Qty]) as Qty,AVG([tblSalesDetails].[Rate]) as Rate,(sum([tblSalesDetails].[Qty]) * avg([tblSalesDetails].[Rate])) as Amount FROM [tblSales],[tblSalesDetails] WHERE [tblSales].[InvID]=[tblSalesDetails].[InvID] and [tblSales].[InvDate] between '" & dtfDate & "' and '" & dtfLastDate & "' " & strCondition3 & strCondition2 & " group by [tblSales].[InvNo],[tblSales].[InvDate] ORDER BY  [tblSales].[InvDate] DESC,[tblSales].[InvNo] DESC"
                        Else
                            strCondition2 = " AND [tblPurchase].[VchType]='" & cboOrderType.Text & "' "
                            ' The purchase version also groups by Party, has no ORDER BY and
                            ' applies no cancellation filter.
                            strSql = "SELECT [tblPurchase].[VchNo],[tblPurchase].[VchDate] AS [Date],sum([tblPurchaseDetails].[Qty]) as Qty,avg([tblPurchaseDetails].[PRate]) as Rate,(sum([tblPurchaseDetails].[Qty]) * avg([tblPurchaseDetails].[PRate]))as Amount FROM [tblPurchase],[tblPurchaseDetails] WHERE [tblPurchase].[VchId]=[tblPurchaseDetails].[VchId] AND [tblPurchase].[VchDate] BETWEEN '" & dtfDate & "' AND '" & dtfLastDate & "'" & strCondition2 & " AND [tblPurchaseDetails].[ItemID]=" & CType(cboItem.SelectedItem, ValueDescriptionPair).Value & " group by [tblPurchase].[VchDate],[tblPurchase].[VchNo],[tblPurchase].[Party]"
                        End If
                        ' Unlike Party and SalesMan, this view neither calls SetWindow("Order",
                        ' ...) nor changes grid column visibility before loading.
                        frmReports.LoadWindow(strSql, strTitle, "", "")
                    End If
                ' The query yields one row for the chosen category. Detail lines are linked to it
                ' through tblItemMaster.CategoryId; Qty is summed, Rate is averaged, and Amount is
                ' their product, as in the Item view.
                Case "Category"
                    If cboCategory.Text = "" Then
                        MsgBox("Please enter Category", MsgBoxStyle.Information)
                        Exit Sub
                    Else
                        ' This title formats the dates with ToShortDateString, while the other
                        ' titles use the pickers' own Text.
                        strTitle = "Order Report - Category [" & cboCategory.Text & "] From [" & dtpFrom.Value.Date.ToShortDateString() & "] To [" & dtpTo.Value.Date.ToShortDateString() & "]"
                        If cboOrderType.Text = "SalesOrder" Then
                            strCondition2 = " AND [tblSales].[Cancelled]='False' AND [tblSales].[VchType]='" & cboOrderType.Text & "' "
                            strSql = "SELECT [tblCategories].[Category],SUM([tblSalesDetails].[Qty]) AS Qty,avg([tblSalesDetails].[Rate]) AS Rate,(SUM([tblSalesDetails].[Qty]) * AVG([tblSalesDetails].[Rate])) AS Amount FROM [tblSales],[tblSalesDetails],[tblItemMaster],[tblCategories] WHERE [tblSales].[InvID]=[tblSalesDetails].[InvID] and [tblSalesDetails].[ItemId]=[tblItemMaster].[ItemId] and [tblItemMaster].CategoryId=tblCategories.CategoryId and [tblSales].[InvDate] between '" & dtfDate & "' and '" & dtfLastDate & "' and  [tblCategories].[CategoryID]=" & CType(cboCategory.SelectedItem, ValueDescriptionPair).Value & strCondition2 & " group by tblCategories.Category"
                        Else
                            strCondition2 = " AND [tblPurchase].[VchType]='" & cboOrderType.Text & "' "
                            strSql = "SELECT [tblCategories].[Category],SUM([tblPurchaseDetails].[Qty]) AS Qty,avg([tblPurchaseDetails].[PRate]) AS Rate,(SUM([tblPurchaseDetails].[Qty]) * AVG([tblPurchaseDetails].[PRate])) AS Amount FROM [tblPurchase],[tblPurchaseDetails],[tblItemMaster],[tblCategories] WHERE [tblPurchase].[VchID]=[tblPurchaseDetails].[VchID] and [tblPurchaseDetails].[ItemId]=[tblItemMaster].[ItemId] and [tblItemMaster].CategoryId=tblCategories.CategoryId and [tblPurchase].[VchDate] BETWEEN '" & dtfDate & "' AND '" & dtfLastDate & "'" & strCondition2 & " AND [tblCategories].[CategoryID]=" & CType(cboCategory.SelectedItem, ValueDescriptionPair).Value & " group by tblCategories.Category"
                        End If
                        frmReports.LoadWindow(strSql, strTitle, "1", "")
                    End If
                ' Works the same way as the Category view, but items are linked to the chosen
                ' manufacturer through tblItemMaster.MnfId.
                Case "Mnf"
                    If cboMnf.Text = "" Then
                        MsgBox("Please enter Manufacturer", MsgBoxStyle.Information)
                        Exit Sub
                    Else
                        strTitle = "Order Report - Manufacturer [" & cboMnf.Text & "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                        If cboOrderType.Text = "SalesOrder" Then
                            strCondition2 = " AND [tblSales].[Cancelled]='False' AND [tblSales].[VchType]='" & cboOrderType.Text & "' "
                            strSql = "SELECT [tblMnf].[Mnf] AS [Manufacturer],SUM([tblSalesDetails].[Qty]) AS Qty,avg([tblSalesDetails].[Rate]) AS Rate,(SUM([tblSalesDetails].[Qty]) * AVG([tblSalesDetails].[Rate])) AS Amount FROM [tblSales],[tblSalesDetails],[tblItemMaster],[tblMnf] WHERE [tblSales].[InvID]=[tblSalesDetails].[InvID] and [tblSalesDetails].[ItemId]=[tblItemMaster].[ItemId] and [tblItemMaster].MnfId=tblMnf.MnfId and [tblSales].[InvDate] between '" & dtfDate & "' and '" & dtfLastDate & "' and  [tblMnf].[MnfID]=" & CType(cboMnf.SelectedItem, ValueDescriptionPair).Value & strCondition2 & " " & " group by tblMnf.Mnf"
                        Else
                            strCondition2 = " AND [tblPurchase].[VchType]='" & cboOrderType.Text & "' "
                            strSql = "SELECT [tblMnf].[Mnf] AS [Manufacturer],SUM([tblPurchaseDetails].[Qty]) AS Qty,avg([tblPurchaseDetails].[PRate]) AS Rate,(SUM([tblPurchaseDetails].[Qty]) * AVG([tblPurchaseDetails].[PRate])) AS Amount FROM [tblPurchase],[tblPurchaseDetails],[tblItemMaster],[tblMnf] WHERE [tblPurchase].[VchID]=[tblPurchaseDetails].[VchID] and [tblPurchaseDetails].[ItemId]=[tblItemMaster].[ItemId] and [tblItemMaster].MnfId=tblMnf.MnfId and [tblPurchase].[VchDate] BETWEEN '" & dtfDate & "' AND '" & dtfLastDate & "'" & strCondition2 & " AND [tblMnf].[MnfID]=" & CType(cboMnf.SelectedItem, ValueDescriptionPair).Value & " group by tblMnf.Mnf"
                        End If
                        frmReports.LoadWindow(strSql, strTitle, "1", "")
                    End If
            End Select
            ' These steps run after every Case, including a node that matches none. The report
            ' window becomes an MDI child of frmMain and is brought to the front.
            frmReports.MdiParent = frmMain
            frmReports.Show()
            frmReports.Activate()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' F5 calls btnShow_Click directly, so the permission check and the filter checks still apply.
    ''' Escape closes the form.
    ''' </summary>
    Private Sub frmSalesReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F5 Then btnShow_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Lists are filled first, then the tax and order types, then the date limits. Selecting node 0
    ''' last raises AfterSelect when the selection changes, which sets which filter controls are
    ''' visible.
    ''' </summary>
    Private Sub frmOrderReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Party and SalesMan get "<ALL>" at index 0 as their default, which btnShow_Click tests by
        ' text. Item, Category and Mnf get no "<ALL>" entry, which fits btnShow_Click requiring a
        ' real entry for those views.
        FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER' OR [AccountGroup]='SUPPLIER'", False)
        cboParty.Items.Insert(0, "<ALL>")
        cboParty.SelectedIndex = 0

        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", False)
        cboSalesMan.Items.Insert(0, "<ALL>")
        cboSalesMan.SelectedIndex = 0

        FillItemData(cboItem, "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)

        FillItemData(cboCategory, "SELECT [CategoryID],[Category] FROM [tblCategories]", True)

        FillItemData(cboMnf, "SELECT [MnfID],[Mnf] FROM [tblMnf]", True)

        ' btnShow_Click compares against the "<ALL>" text exactly. The other two entries are sent
        ' as literal TaxType values.
        cboTaxType.Items.Add("<ALL>")
        cboTaxType.Items.Add("GST")
        cboTaxType.Items.Add("<NONE>")
        cboTaxType.SelectedIndex = 0

        ' btnShow_Click tests for the text "SalesOrder" to choose the sales tables, so renaming
        ' this entry would route every report to the purchase tables.
        cboOrderType.Items.Add("SalesOrder")
        cboOrderType.Items.Add("PurchaseOrder")
        cboOrderType.SelectedIndex = 0

        trvMain.ExpandAll()
        ' Both pickers start at FyStartDate and LoginDate and are then limited to FyStartDate
        ' through FyEndDate.
        dtpFrom.Value = FyStartDate
        dtpTo.Value = LoginDate
        dtpFrom.MinDate = FyStartDate
        dtpFrom.MaxDate = FyEndDate
        dtpTo.MinDate = FyStartDate
        dtpTo.MaxDate = FyEndDate
        trvMain.SelectedNode = trvMain.Nodes(0)
    End Sub

    ''' <summary>
    ''' Each named node shows exactly one of the five filter combos, and lblWise is relabelled to
    ''' match it. The tax type controls appear only for PartyWise and SalesMan, the two views whose
    ''' queries use that filter. The order type combo and date pickers are not touched, so they stay
    ''' in place for every view.
    ''' </summary>
    Private Sub trvMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
            Select Case trvMain.SelectedNode.Name
                Case "PartyWise"
                    lblTaxType.Visible = True
                    cboTaxType.Visible = True
                    cboParty.Visible = True
                    cboSalesMan.Visible = False
                    cboCategory.Visible = False
                    cboItem.Visible = False
                    cboMnf.Visible = False
                    lblWise.Visible = True
                    lblWise.Text = "Party :"
                Case "SalesMan"
                    lblTaxType.Visible = True
                    cboTaxType.Visible = True
                    cboParty.Visible = False
                    cboSalesMan.Visible = True
                    cboCategory.Visible = False
                    cboItem.Visible = False
                    cboMnf.Visible = False
                    lblWise.Visible = True
                    lblWise.Text = "SalesMan :"
                Case "Item"
                    lblTaxType.Visible = False
                    cboTaxType.Visible = False
                    cboParty.Visible = False
                    cboSalesMan.Visible = False
                    cboCategory.Visible = False
                    cboItem.Visible = True
                    cboMnf.Visible = False
                    lblWise.Visible = True
                    lblWise.Text = "Item :"
                Case "Category"
                    lblTaxType.Visible = False
                    cboTaxType.Visible = False
                    cboParty.Visible = False
                    cboSalesMan.Visible = False
                    cboCategory.Visible = True
                    cboItem.Visible = False
                    cboMnf.Visible = False
                    lblWise.Visible = True
                    lblWise.Text = "Category :"
                Case "Mnf"
                    lblTaxType.Visible = False
                    cboTaxType.Visible = False
                    cboParty.Visible = False
                    cboSalesMan.Visible = False
                    cboCategory.Visible = False
                    cboItem.Visible = False
                    cboMnf.Visible = True
                    lblWise.Visible = True
                    lblWise.Text = "Manufacturer :"
            End Select
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every resize so the form stays centred on frmMain's size, shifted by fixed offsets
    ''' of 7 and 42.
    ''' </summary>
    Private Sub frmSalesReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    ''' <summary>
    ''' Each control's KeyDown handler passes its event to the shared SetFocus routine, so key
    ''' navigation behaves the same across these controls.
    ''' </summary>
    Private Sub cboCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategory.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboCustomer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboParty.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboItem.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboMnf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMnf.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so no event is bound to it within this class.
    ''' </summary>
    Private Sub cboMOP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        SetFocus(e)
    End Sub

    Private Sub cboSalesMan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboTaxMode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTaxType.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrom.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpTo.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' The tree view passes its keys to SetFocus as well.
    ''' </summary>
    Private Sub trvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvMain.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' The order type combo passes its keys to SetFocus like the other filter controls.
    ''' </summary>
    Private Sub cboVchType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOrderType.KeyDown
        SetFocus(e)
    End Sub
End Class
