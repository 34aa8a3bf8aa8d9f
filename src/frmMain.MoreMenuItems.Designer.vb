Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ProductInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BatchCodeSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MigrationReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StockHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTable As System.Windows.Forms.Button
    Friend WithEvents CounterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents PrinterCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnItemMenu As System.Windows.Forms.Button
    Friend WithEvents RecipeManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnStockReport As System.Windows.Forms.Button
    Friend WithEvents bwItem As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmMain As System.Windows.Forms.Timer
    Friend WithEvents btnKOTManager As System.Windows.Forms.Button
    Friend WithEvents btnAccountReport As System.Windows.Forms.Button
    Friend WithEvents btnLedger As System.Windows.Forms.Button
    Friend WithEvents AnyDeskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusProduct As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PrintManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueryAnalyserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCalculator As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseAllFormsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCloseAll As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CounterManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSales As System.Windows.Forms.Button
    Friend WithEvents PettySalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KOTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiveAppToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnKeyboard As System.Windows.Forms.Button
    Friend WithEvents VATReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoucherReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CostCenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StockTransferToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubcategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bwReg As System.ComponentModel.BackgroundWorker
End Class
