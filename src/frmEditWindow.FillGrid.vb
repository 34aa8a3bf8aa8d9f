' Fills the form's grid with the records of whichever kind is picked in the tree on the left.
' FillGrid turns the two date pickers into an inclusive text range and picks one SELECT by the
' selected node's name. It runs that query through obj.ExcuteSelectQuery into the shared ds field
' and binds its first table to grd. Each branch then sizes the columns it needs, and the shared
' tail hides the ID column and locks the rest. Master lists ignore the date range, voucher lists
' filter on it, and any failure, including no node being selected, ends in a message box.
Partial Public Class frmEditWindow
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Relies on obj, ds, grd, trvMain and the date pickers already existing on the form. Column
	''' indexes below line up with each branch's SELECT list counted from 1, so column 1 is the ID
	''' that gets hidden at the end. Adding or reordering a selected field shifts every width and
	''' format index after it.
	''' </summary>
	Sub FillGrid()
		'set the date range into variables
		Dim dFrom, dUpTo As Date
		' .Date drops any time part, so the lower bound starts at midnight of the From day.
		dFrom = dtpFrom.Value.Date
		dUpTo = dtpTo.Value.Date
		' Pushes the upper bound to 23:59:59 of the To day, so BETWEEN, which includes both ends,
		' takes in every voucher stamped during that last day. Without this, only vouchers at
		' exactly midnight of the To day would match.
		dUpTo = dUpTo.AddHours(23)
		dUpTo = dUpTo.AddMinutes(59)
		dUpTo = dUpTo.AddSeconds(59)
		' Invariant culture and the fixed yyyyMMdd HH:mm:ss shape keep the text the same whatever
		' the machine's regional settings, since it is pasted into SQL as a string literal. The
		' upper bound comes out as the To day's digits followed by 23:59:59.
		Dim frmDate As String = dFrom.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
		Dim UpTo As String = dUpTo.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
		'add handler if error occurs
		Try
			'1st Select the current node from TreeView on Left and find the name, depending on the name fill the grid
			Select Case trvMain.SelectedNode.Name

				'-------------------Master Vouchers-------------
				'1
				Case "Category" 'category selected
					' Rows named '<NONE>' are left out, and ID DESC puts the newest records first,
					' as most master lists here do.
					ds = obj.ExcuteSelectQuery("SELECT [CategoryID],[Category],[Description] FROM [tblCategories] WHERE [Category]<>'<NONE>' ORDER BY [CategoryID] DESC")
					grd.DataSource = ds.Tables(0)
					' Widens the second and third selected fields, the name and the description.
					grd.Column(2).Width = 200
					grd.Column(3).Width = 200
				'2
				Case "Manufacturer" 'Manufacturer selected
					ds = obj.ExcuteSelectQuery("SELECT [MnfID],[Mnf] AS Manufacturer,[Description] FROM [tblMnf] WHERE [Mnf]<>'<NONE>' ORDER BY [MnfID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					grd.Column(3).Width = 200
				'3
				Case "Item" 'item selected
					'the where clause is used because we can search specific item by their code, there will be a textBox that will help to obtain code
					ds = obj.ExcuteSelectQuery("SELECT [ItemID],[ItemCode] AS [Item Code],[ItemName] AS [Item Name],[Category],[SRate] AS [S.Rate],[VAT] AS [Tax(%)],[Mnf],[Active] FROM [tblItemMaster]  WHERE [ItemCode] LIKE '%" & txtItem.Text.Replace("'", "''") & "%' ORDER BY [ItemID] DESC")
					' The query above doubles each apostrophe in txtItem, so the typed code stays
					' inside the quoted literal. It wraps the text in %, so any item whose code
					' contains it matches, and an empty box lists every item.
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					grd.Column(3).Width = 150
					' Shows the item-code search controls so the user can narrow this list and
					' search again.
					txtItem.Visible = True
					lblItem.Visible = True
					btnSearch.Visible = True
					lblItem.Text = "Item Code :"
					'4
				Case "Subcategory" 'subcategory selected
					ds = obj.ExcuteSelectQuery("SELECT [SubcategoryID],[Subcategory],[ItemCode] AS [Item Code],[Rate] FROM [tblSubcategory] ORDER BY [SubcategoryID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					grd.Column(3).Width = 200
					'5
				Case "AccountGroup" 'Account Group
					' Only groups with an ID above 100 are listed, and no ORDER BY is given, so
					' row order is left to the database.
					ds = obj.ExcuteSelectQuery("SELECT [AccountGroupID],[AccountGroup] AS [Account Group],[BaseGroup] AS [Base Group] FROM [tblAccountGroup] WHERE [AccountGroupID]>100")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					grd.Column(3).Width = 200
					'6
				Case "Ledger" 'Ledger
					' Ledgers with an ID of 101 or below are excluded. The Customer and Supplier
					' branches apply the same cutoff on top of their group filter.
					ds = obj.ExcuteSelectQuery("SELECT [LedgerID],[LedgerName] as [Ledger Name],[AliasName] as [Alias Name],[AccountGroup] AS [Account Group],[Type],[OpBalance] AS [Op.Balance] FROM [tblLedger] WHERE [LedgerID]>101 ORDER BY [LedgerID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					grd.Column(3).Width = 150
					grd.Column(4).Width = 150
					'7
				Case "Customer" 'Customer
					' Customers and suppliers come from the same ledger table, told apart only by
					' AccountGroup; their code and name columns are LedgerName and AliasName
					' renamed.
					ds = obj.ExcuteSelectQuery("SELECT [LedgerID],[LedgerName] AS [Customer Code],[AliasName] AS [Customer Name],[PhoneNo] as [Phone No],[TRN] AS [TRN],[OpBalance] as [Op.Balance],[CreditLimit] as [Credit Limit] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER' AND [LedgerId]>101 ORDER BY [LedgerID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					grd.Column(3).Width = 150
					'8
				Case "Supplier" 'Supplier
					ds = obj.ExcuteSelectQuery("SELECT [LedgerID],[LedgerName] AS [Supplier Code],[AliasName] AS [Supplier Name],[PhoneNo] AS [Phone No],[TRN] AS [TRN],[OpBalance] as [Op.Balance],[CreditLimit] as [Credit Limit] FROM [tblLedger] WHERE [AccountGroup]='SUPPLIER' AND [LedgerId]>101 ORDER BY [LedgerID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					grd.Column(3).Width = 150
					'9
				Case "Table" 'tables for POS
					Dim fString As String = ""
					' When GFloor is set, a Floor column is inserted right after Table, shifting
					' every later column one place right. Only column 2 is sized in this branch,
					' so that shift changes nothing here.
					If GFloor = True Then fString = ",[Floor]"
					ds = obj.ExcuteSelectQuery("SELECT [TableID],[Table]" & fString & ",[ServiceChargePer] AS [S.Charge(%)],[ExtraCharge] AS [Extra Charge] FROM [tblTable] WHERE [Table]<>'<NONE>' ORDER BY [TableID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					'10
				Case "Salesman" 'Salesman
					' Both sales men and waiters are listed, except the codes '<DEFAULT>' and
					' '<WAITER>'.
					ds = obj.ExcuteSelectQuery("SELECT [EmpID],[EmpCode] AS [SalesMan Code],[EmpName] AS [SalesMan Name],[Active]  FROM [tblEmployeeMaster] WHERE ([Designation]='SALES MAN' OR [Designation]='WAITER') AND [EmpCode]<>'<DEFAULT>' AND [EmpCode]<>'<WAITER>' ORDER BY [EmpID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					grd.Column(3).Width = 150
					'11
				Case "CostCenter" 'CostCenter
					ds = obj.ExcuteSelectQuery("SELECT [CostCenterId],[CostCenter],[Description],[Active] FROM [tblCostCenter] WHERE [CostCenter]<>'MAIN'")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					' The ID column is hidden here as well as in the shared tail below.
					grd.Column(1).Visible = False
					'12
				Case "Modifiers" 'modifiers
					ds = obj.ExcuteSelectQuery("SELECT [ModifierId],[Modifier],[Active] FROM [tblModifier] ORDER BY [ModifierId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					'13
				Case "RecipeManager" 'recipe manager
					' No filter or ordering, so every pack row is listed.
					ds = obj.ExcuteSelectQuery("SELECT [PackId],[ItemName] FROM [tblPack]")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					'14
				Case "Counter" 'Counter
					ds = obj.ExcuteSelectQuery("SELECT [CounterID],[Counter],[Active] FROM [tblCounter] WHERE [Counter]<>'<COUNTER>' ORDER BY [CounterID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
				Case "FoodDeliveryService" 'FDS
					ds = obj.ExcuteSelectQuery("SELECT [FdsId],[FDS],[Active] FROM [tblFDS] WHERE [FDS]<>'DINE IN' ORDER BY [FdsId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
				Case "Users" 'users
					Dim uString As String = ""
					' Default list: the user table is joined to its group to show the group name,
					' and the dealer, trader and admin accounts are kept out.
					uString = "SELECT [UserId],[DisplayName] AS [Display Name],[UserName] AS [User Name],[tblUserGroup].[UserGroup] AS [User Group],[tblUser].[Active] FROM [tblUser],[tblUserGroup] WHERE [tblUser].[UserGroupID]=[tblUserGroup].[UserGroupID] AND [UserName]<>'dealer' AND [UserName]<>'trader' AND [UserName]<>'admin' ORDER BY [UserId] DESC"
					' A dealer or trader login gets the same list with admin included; dealer and
					' trader stay out either way.
					If UserName = "dealer" Or UserName = "trader" Then
						uString = "SELECT [UserId],[DisplayName] AS [Display Name],[UserName] AS [User Name],[tblUserGroup].[UserGroup] AS [User Group],[tblUser].[Active] FROM [tblUser],[tblUserGroup] WHERE [tblUser].[UserGroupID]=[tblUserGroup].[UserGroupID] AND [UserName]<>'dealer' AND [UserName]<>'trader' ORDER BY [UserId] DESC"
					End If
					ds = obj.ExcuteSelectQuery(uString)
					grd.DataSource = ds.Tables(0)
					grd.Column(2).Width = 200
					grd.Column(3).Width = 180
					grd.Column(4).Width = 150
					grd.Column(1).Visible = False

					'--------------------------SalesInvoice type vouchers---------------
				Case "SalesOrder" 'Sales Order
					' Sales-type vouchers all live in tblSales and are told apart by VchType,
					' limited to the chosen date range and listed newest invoice first.
					ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate] AS [Date],[Party] AS [Customer],[MOP],[TaxType],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[SalesMan],[OtherExpense] AS [Other Expense],[Discount],[RoundOff],[BillAmt] AS [Bill Amount] FROM [tblSales] WHERE [VchType]='SalesOrder' AND [InvDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [InvId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					' Column 3 is InvDate; the format shows it as day, short month name and year,
					' and Refresh redraws the grid with it.
					grd.Column(3).FormatString = "dd-MMM-yyyy"
					grd.Refresh()
				Case "Sales" 'Sales
					ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate] AS [Date],[Party] AS [Customer],[MOP],[TaxType],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[SalesMan],[OtherExpense] AS [Other Expense],[Discount],[RoundOff],[BillAmt] AS [Bill Amount] FROM [tblSales] WHERE [VchType]='Sales' AND [InvDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [InvId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					grd.Column(3).FormatString = "dd-MMM-yyyy"
					grd.Refresh()
				Case "PettySales" 'PettySales
					ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate] AS [Date],[Party] AS [Customer],[MOP],[TaxType],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[SalesMan],[OtherExpense] AS [Other Expense],[Discount],[RoundOff],[BillAmt] AS [Bill Amount] FROM [tblSales] WHERE [VchType]='PettySales' AND [InvDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [InvId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					grd.Column(3).FormatString = "dd-MMM-yyyy"
					grd.Refresh()
				Case "POS" 'POS
					' POS differs from the other sales lists only in showing ExtraCharge where
					' they show OtherExpense.
					ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate] AS [Date],[Party] AS [Customer],[MOP],[TaxType],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[SalesMan],[ExtraCharge] AS [Extra Charge],[Discount],[RoundOff],[BillAmt] as [Bill Amount] FROM [tblSales] WHERE [VchType]='POS' AND [InvDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [InvId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					grd.Column(3).FormatString = "dd-MMM-yyyy"
					grd.Refresh()
				Case "PettyPOS" 'PettyPOS
					' PettyPOS keeps some raw names (NetAmt, OtherExpense) and labels the taxable
					' amount Taxable Amt, so code that looks columns up by caption sees different
					' names here.
					ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate] AS [Date],[Party] AS [Customer],[MOP],[TaxType],[GrossAmt] as [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] as [Taxable Amt],[TaxAmt] AS [Tax Amount],[NetAmt],[SalesMan],[OtherExpense],[Discount],[RoundOff],[BillAmt] as [Bill Amount] FROM [tblSales] WHERE [VchType]='PettyPOS' AND [InvDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [InvId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					grd.Column(3).FormatString = "dd-MMM-yyyy"
					grd.Refresh()
				Case "KOT"
					' Kitchen order tickets come from tblOrder with their own date field; no
					' widths or date format are set.
					ds = obj.ExcuteSelectQuery("SELECT [OrderId],[OrderNo] AS [Token No],[OrderDate] AS [Date],[Table],[Qty],[Waiter],[Total],[Processed],[Cancelled] FROM [tblOrder] WHERE [VchType]='KOT' AND [OrderDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [OrderId] DESC")
					grd.DataSource = ds.Tables(0)
				Case "Quotation" 'quotation
					ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate] AS [Date],[Party] AS [Customer],[MOP],[TaxType],[GrossAmt] AS [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[SalesMan],[OtherExpense] AS [Other Expense],[Discount],[RoundOff],[BillAmt] AS [Bill Amount] FROM [tblSales] WHERE [VchType]='Quotation' AND [InvDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [InvId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					grd.Column(3).FormatString = "dd-MMM-yyyy"
					grd.Refresh()
					'-------------------------------------------Stock Journal Vouchers------------
				Case "SalesReturn" 'Sales Return
					' Sales and purchase returns, opening stock and physical stock share
					' tblStockJournal, while orders, purchases and receipt notes come from
					' tblPurchase; each is split by VchType over the date range.
					ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate] AS [Date],[Party] AS [Customer],[MOP],[TaxType],[GrossAmt] AS [Gross Amount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[OtherExp] AS [Other Expense],[Discount],[RoundOff],[BillAmount] AS [Bill Amount] FROM [tblStockJournal] WHERE [VchType]='SalesReturn' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
				Case "PurchaseOrder" 'purchase order
					ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate] AS [Date],[Party] AS [Supplier],[MOP],[TaxType],[GrossAmt] AS [Gross Amount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[OtherExp] AS [Other Expense],[Discount],[RoundOff],[BillAmount] FROM [tblPurchase] WHERE [VchType]='PurchaseOrder' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
				Case "Purchase" 'Purchase
					ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate] AS [Date],[Party] AS [Supplier],[MOP],[TaxType],[GrossAmt] AS [Gross Amount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[OtherExp] AS [Other Expense],[Discount],[RoundOff],[BillAmount] FROM [tblPurchase] WHERE [VchType]='Purchase' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
				Case "PurchaseReturn" 'Purchase Return
					ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate] AS [Date],[Party] AS [Supplier],[MOP],[TaxType],[GrossAmt] AS [Gross Amount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[OtherExp] AS [Other Expense],[Discount],[RoundOff],[BillAmount] AS [Bill Amount] FROM [tblStockJournal] WHERE [VchType]='PurchaseReturn' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
				Case "OpeningStock" 'opening stock
					' Opening stock shows quantities and amount only, with no party column and no
					' width changes.
					ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate] AS [Date],[QtyIN],[QtyOut],[FreeIN],[FreeOut],[Amount] FROM [tblStockJournal] WHERE [VchType]='OpeningStock' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchID] DESC")
					grd.DataSource = ds.Tables(0)
				Case "DeliveryNote" 'Delivery Note
					' Delivery notes are read from tblSales like the invoice vouchers, but without
					' the date format and Refresh those branches set.
					ds = obj.ExcuteSelectQuery("SELECT [InvId],[InvNo],[InvDate] AS [Date],[Party] AS [Customer],[MOP],[TaxType],[GrossAmt] as [Gross Amount],[ItemDiscount] AS [Item Discount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[SalesMan],[OtherExpense] AS [Other Expense],[Discount],[RoundOff],[BillAmt] AS [Bill Amount] FROM [tblSales] WHERE [VchType]='DeliveryNote' AND [InvDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [InvId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
				Case "ReceiptNote" 'Receipt Note
					ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate] AS [Date],[Party] AS [Supplier],[MOP],[TaxType],[GrossAmt] as [Gross Amount],[TaxableAmt] AS [Taxable],[TaxAmt] AS [Tax Amount],[NetAmt] AS [Net Amount],[OtherExp] AS [Other Expense],[Discount],[RoundOff],[BillAmount] AS [Bill Amount] FROM [tblPurchase] WHERE [VchType]='ReceiptNote' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					'-------------------------------------------Accounts Vouchers------------
				Case "Receipt" 'Receipt
					' Receipt, Payment, CreditNote and DebitNote share tblAccountsVoucher. Columns
					' 4, 6 and 7 are Ledger, SalesMan and Narration.
					ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[Vchdate] AS [Date],[Ledger],[Amount],[SalesMan],[Narration] FROM [tblAccountsVoucher] WHERE [VchType]='Receipt' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					grd.Column(6).Width = 150
					grd.Column(7).Width = 200
				Case "Payment" 'Payment
					ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[Vchdate] AS [Date],[Ledger],[Amount],[SalesMan],[Narration]  FROM [tblAccountsVoucher] WHERE [VchType]='Payment' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					grd.Column(6).Width = 150
					grd.Column(7).Width = 200
				Case "Journal" 'Journal
					' Journal and Contra share tblJournal; column 6, the last field, is Narration.
					ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[VchDate] AS [Date],[VchType],[Amount],[Narration] FROM [tblJournal] WHERE [VchType]='Journal' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(6).Width = 250
				Case "Contra" 'Contra
					ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[VchDate] AS [Date],[VchType],[Amount],[Narration] FROM [tblJournal] WHERE [VchType]='Contra' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(6).Width = 250
				Case "CreditNote" 'CreditNote
					ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[Vchdate] AS [Date],[Ledger],[Amount],[SalesMan],[Narration] FROM [tblAccountsVoucher] WHERE [VchType]='CreditNote' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					grd.Column(6).Width = 150
					grd.Column(7).Width = 200
				Case "DebitNote" 'DebitNote
					ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[Vchdate] AS [Date],[Ledger],[Amount],[SalesMan],[Narration]  FROM [tblAccountsVoucher] WHERE [VchType]='DebitNote' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchId] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					grd.Column(6).Width = 150
					grd.Column(7).Width = 200
					'---------------------------physicalStock and Production-------------
				Case "PhysicalStock" 'physical stock
					' Columns 8 and 10 are SalesMan and Narration in this ten-field list.
					ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate] AS [Date],[QtyIN],[QtyOut],[FreeIN],[FreeOut],[SalesMan],[Amount],[Narration] FROM [tblStockJournal] WHERE [VchType]='PhysicalStock' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(8).Width = 150
					grd.Column(10).Width = 200
				Case "Production" 'production
					' Production has no VchType filter, so every row of tblProduction in the date
					' range is shown.
					ds = obj.ExcuteSelectQuery("SELECT [VchID],[VchNo],[VchDate] AS [Date],[QtyIN],[QtyOut],[SalesMan],[Amount],[Narration]  FROM [tblProduction] WHERE [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(6).Width = 150
					grd.Column(8).Width = 200
				Case "StockTransfer" 'Stock Transfer
					' The node name itself is used as VchType, which inside this Case is always
					' 'StockTransfer'. Columns 4, 5 and 9 are the two cost centers and Narration.
					ds = obj.ExcuteSelectQuery("SELECT [VchId],[VchNo],[VchDate] AS [Date],[FromCostCenter] AS [Source CostCenter],[ToCostCenter] AS [Destination CostCenter],[Qty],[Amount],[SalesMan],[Narration] FROM [tblStockTransfer] WHERE [VchType]='" & trvMain.SelectedNode.Name & "' AND [VchDate] BETWEEN '" & frmDate & "' AND '" & UpTo & "' ORDER BY [VchID] DESC")
					grd.DataSource = ds.Tables(0)
					grd.Column(4).Width = 150
					grd.Column(5).Width = 150
					grd.Column(9).Width = 200
				' Any other node, such as a group heading, leaves the grid and ds as they were and
				' skips the column setup below.
				Case Else
					Exit Sub

			End Select
			'set some basic property to columns after filling
			grd.Column(1).Visible = False 'hide id
			' Columns 2 to the last are set Locked so the list cannot be edited in place; column 1
			' is already hidden.
			For i = 2 To grd.Cols - 1
				grd.Column(i).Locked = True
			Next
		Catch ex As Exception
			' Any failure in the Try ends here, for example a failed query, or no node selected so
			' that SelectedNode is Nothing. The message is shown as information and FillGrid
			' returns without rethrowing.
			MsgBox(ex.Message, MsgBoxStyle.Information)
		End Try
	End Sub


End Class
