Imports System.Reflection

Public Class MainWindowTests
    ' After login the main window's worker fills the item and ledger caches.
    <Fact>
    Public Sub LoginFillsItemAndLedgerCaches()
        TestApp.Login()
        ' The ledger cache row with id LI.Cash must be named CASH.
        Assert.Equal("CASH", mdlMain.dtLedger.Select("[LedgerID]=" & LI.Cash)(0)("LedgerName"))
        ' The item cache holds SAMOSA exactly once.
        Assert.True(mdlMain.dtIM.Select("[ItemName]='SAMOSA'").Length = 1)
        ' The autocomplete collection is cast to strings so that Contains can look for TEA.
        Assert.Contains("TEA", mdlMain.acsItem.Cast(Of String))
    End Sub

    ' The main window's menu items and side buttons open their windows.
    <Theory>
    <InlineData("SubcategoryToolStripMenuItem", "frmSubcategory")>
    <InlineData("TableToolStripMenuItem", "frmTable")>
    <InlineData("FoodDeliveryServiceToolStripMenuItem", "frmFDS")>
    <InlineData("KOTToolStripMenuItem", "frmKOT")>
    <InlineData("DeliveryNoteToolStripMenuItem", "frmSales")>
    <InlineData("PhysicalStockRegisterToolStripMenuItem", "frmStockJournal")>
    <InlineData("ProductionToolStripMenuItem", "frmProduction")>
    <InlineData("StockTransferToolStripMenuItem", "frmStockTransfer")>
    <InlineData("VATReportsToolStripMenuItem", "frmVATReport")>
    <InlineData("LogWindowToolStripMenuItem", "frmLogWindow")>
    <InlineData("BatchCodeSearchToolStripMenuItem", "frmBatchSearch")>
    <InlineData("PrinterCategoryToolStripMenuItem", "frmKOTPrint")>
    <InlineData("btnKOTManager", "frmOrderList")>
    <InlineData("POSToolStripMenuItem", "frmFullPOS")>
    <InlineData("btnReceipt", "frmAccounts")>
    <InlineData("SalesRepToolStripMenuItem", "frmSalesReport")>
    <InlineData("ProductInfoToolStripMenuItem", "frmAboutBox")>
    <InlineData("WeighingMachineToolStripMenuItem", "frmWeighingMachine")>
    Public Sub MenuOpensItsWindow(ByVal Item As String, ByVal Form As String)
        TestApp.Login()
        Dim Main = TestApp.Forms.frmMain
        Main.Show()
        ' The side panel is made visible so that its buttons as well as the menu items can be
        ' clicked.
        Main.plMenu.Visible = True
        ' The control is read by reflection from the private field named with an underscore before
        ' Item. The call is late-bound, so PerformClick works the same for menu items and buttons.
        Dim Control = GetType(frmMain).GetField("_" & Item, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main)
        Control.PerformClick()
        ' Only visible forms whose type name equals Form count as opened.
        Dim Opened = Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = Form AndAlso f.Visible).ToList
        Assert.Empty(TestApp.Messages)
        Assert.NotEmpty(Opened)
        For Each f In Opened
            ' A window whose worker still loads it would show that worker's error in a later test.
            Dim Worker = TryCast(f.GetType.GetProperty("bw", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f), ComponentModel.BackgroundWorker)
            Dim Until As Date = Now.AddSeconds(15)
            ' The loop waits at most 15 seconds, pumping the message queue every 20 ms.
            While Worker IsNot Nothing AndAlso Worker.IsBusy And Now < Until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            f.Close()
        Next
    End Sub
End Class
