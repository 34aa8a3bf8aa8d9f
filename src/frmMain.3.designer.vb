Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents UserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangePasswordToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesmanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaybookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfitLossToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalanceSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EndOfYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpeningStockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarcodeManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditDebitToolStripSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreditNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebitNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeliveryReceiptToolStripSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeliveryNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceiptNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReturnReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhysicalStockRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTrial As System.Windows.Forms.Label
    Friend WithEvents plMenu As System.Windows.Forms.Panel
    Friend WithEvents btnPayment As System.Windows.Forms.Button
    Friend WithEvents btnPurchase As System.Windows.Forms.Button
    Friend WithEvents btnReceipt As System.Windows.Forms.Button
    Friend WithEvents btnItem As System.Windows.Forms.Button
    Friend WithEvents btnCustomer As System.Windows.Forms.Button
    Friend WithEvents btnSupplier As System.Windows.Forms.Button
    Friend WithEvents btnAnalysis As System.Windows.Forms.Button
    Friend WithEvents btnSalesReport As System.Windows.Forms.Button
    Friend WithEvents DataMigrationMenuItem As ToolStripMenuItem
    Friend WithEvents ItemSearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CustomerSearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SupplierSearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents POSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnPOS As Button
    Friend WithEvents ServiceToolStripMenuItem As ToolStripMenuItem
End Class
