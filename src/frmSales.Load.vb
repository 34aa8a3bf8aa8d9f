' Sets up and tears down the sales entry form. On load it sets default selections, lists the
' installed printers and fills the lookup combos. It then prepares a new voucher through Bind and
' NewEntry, loads the record RefId when editing, and picks the print scheme. ErrorCheck then
' deletes detail, stock and account rows whose ids are above the last saved invoice. Closing asks
' for confirmation on an unsaved entry before SaveWindow runs.
Imports System.Runtime.CompilerServices
Imports System.Drawing.Printing


Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    Public WithEvents lblPrinter As Label
    Public WithEvents cboPrinter As ComboBox
    Public WithEvents cboPriceList As ComboBox
    Public WithEvents cboCounter As ComboBox
    Public WithEvents cboTaxType As ComboBox
    Public WithEvents txtMobileNo As TextBox
    Public WithEvents lblTokenNo As Label
    Public WithEvents cboTable As ComboBox
    Public WithEvents txtPartyGSTIN As TextBox
    Public WithEvents txtOrderList As TextBox
    Public WithEvents txtAddress As TextBox
    Public WithEvents txtTableList As TextBox
    Public WithEvents lblPayMethod As Label
    Public WithEvents lblUPIAmount As Label
    Public WithEvents lblCardAmount As Label
    Public WithEvents lblBalance As Label
    Public WithEvents lblCash As Label
    Public WithEvents lblBankLedger As Label
    Public WithEvents cboState As ComboBox
    Public WithEvents Label3 As Label
    Public WithEvents cboCostCenter As ComboBox


#Region "SaleLoad"
    ''' <summary>
    ''' In barcode mode, focus returns to column 2 of the last grid row so scanning can continue
    ''' after switching windows.
    ''' </summary>
    Private Sub frmSales_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If BarCode = True Then
            grd.Cell(grd.Rows - 1, 2).SetFocus()
        End If
    End Sub
    Private Sub frmSales_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A new entry with more than two grid rows prompts first; answering No cancels the close
        ' and also skips SaveWindow.
        If grd.Rows > 2 And EditMode = False Then
            If MessageBox.Show("Are you sure want to close window", "Sales", MessageBoxButtons.YesNo) = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        SaveWindow()
    End Sub
    Private Sub frmSales_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then
            Save(sender, e)
        End If

        ' Close raises FormClosing, so Escape goes through the same confirmation.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmSales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strPrintScheme As String

        cboMOP.SelectedIndex = 0
        cboTaxType.SelectedIndex = 1
        cboSalesOrder.SelectedIndex = 0

        Try
            ' Printer enumeration errors are swallowed, leaving cboPrinter empty or partial.
            For Each strPrinter As String In PrinterSettings.InstalledPrinters
                cboPrinter.Items.Add(strPrinter)
            Next
        Catch ex As Exception

        End Try
        SetWindow()

        ' The item code combo in grid column 4 is only filled when neither barcode entry nor
        ' advanced search is on.
        If BarCode = False Then
            If AdvancedSearch = False Then
                FillItemData(grd.ComboBox(4), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)
            End If
        End If
        FillItemData(cboParty, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER'", False)
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='WAITER'", True)
        FillItemData(cboTable, "SELECT [TableId],[Table] FROM [tblTable]", True)
        FillItemData(cboCounter, "SELECT [CounterId],[Counter] FROM [tblCounter]", True)
        FillItemData(cboCostCenter, "SELECT [CostCenterId],[CostCenter] FROM [tblCostCenter] ORDER BY [CostCenterId]", True)
        If GPriceList = True Then
            FillItemData(cboPriceList, "SELECT [PriceListID],[PriceList] FROM [tblPriceList] WHERE [Active]='True'", True)
        End If
        ' "<NONE>" is inserted at index 0 even when no price lists were loaded, so the
        ' SelectedIndex of 0 below always has an item.
        cboPriceList.Items.Insert(0, "<NONE>")
        cboPriceList.SelectedIndex = 0
        ' This relies on cboTable having a selected ValueDescriptionPair after its fill; its Value
        ' becomes the TableId filter for unprocessed orders.
        FillItemData(clbKOT, "SELECT [OrderId],[OrderNo] FROM [tblOrder] WHERE [Processed]='False' AND [TableId]=" & CType(cboTable.SelectedItem, ValueDescriptionPair).Value, True)
        Bind()
        NewEntry()

        If EditMode = True Then
            LoadData(RefId)
        End If

        ' Index 0 is the default scheme, and a valid saved setting below overrides it; an empty or
        ' unrecognised setting keeps the default.
        cboPrintScheme.SelectedIndex = 0
        PrintScheme = cboPrintScheme.Text
        ErrorCheck()
        strPrintScheme = GetSettings(VchType & "_CURRENT PRINTSCHEME")
        If strPrintScheme = "" Then
        ElseIf strPrintScheme = "A4 PRINT" Or strPrintScheme = "Thermal Print" Or strPrintScheme = "Line Print" Then
            PrintScheme = strPrintScheme
            cboPrintScheme.Text = strPrintScheme
        End If
    End Sub

#End Region
#Region "SQLCommands"
    ''' <summary>
    ''' Loads saved invoices of this VchType and appends an unsaved row with the next InvId and
    ''' voucher number. For example, with 3 saved invoices the new row sits at index 3, and
    ''' RowIndex, txt.Text and txt.Tag all point at it.
    ''' </summary>
    Public Sub Bind()
        Dim strSQL As String
        ' Quotes in VchType are doubled so the string literal stays intact.
        strSQL = "SELECT [InvId],[InvNo] FROM [tblSales] WHERE [VchType]='" & Replace(VchType, "'", "''") & "' ORDER BY [InvId]"
        dt = obj.GetDataTable(strSQL)
        Dim row As DataRow = dt.NewRow
        row("InvId") = obj.GetMaxID("InvId", "tblSales")
        row("InvNo") = obj.GetVchID("AN", "tblSales", VchType)
        dt.Rows.Add(row)
        txt.Text = dt.Rows(dt.Rows.Count - 1)(1).ToString
        txt.Tag = dt.Rows(dt.Rows.Count - 1)(0).ToString
        RowIndex = dt.Rows.Count - 1
    End Sub
#End Region

    Public Sub ErrorCheck()
        Try
            ' Runs only for new entries of these three voucher types.
            If EditMode = False And (VchType = "Sales" Or VchType = "PettySales" Or VchType = "DeliveryNote") Then
                Dim LastId As Integer
                ' Rows with ids above the last saved InvId have no saved invoice header and are
                ' removed; any failure is silently ignored.
                LastId = obj.GetLastID("InvId", "tblSales")
                obj.Execute("DELETE FROM [tblSalesDetails] WHERE [InvId]>" & LastId, True)
                obj.Execute("DELETE FROM [tblStockHistory] WHERE [RefId]>" & LastId & " AND ([VchType]='Sales' OR [VchType]='PettySales' OR [VchType]='DeliveryNote')", True)
                obj.Execute("DELETE FROM [tblAccounts] WHERE [VchId]>" & LastId & " AND ([TrType]='Sales' OR [TrType]='PettySales')", True)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
