''' <summary>
''' Builds a VAT report query from the filter controls and opens the result in a new frmReports
''' child window. On Load the combo boxes are filled and set to their first entry, and both date
''' pickers are limited to FyStartDate through FyEndDate. btnShow_Click runs from the Show button or
''' from F5. It reads the current control values, picks one source table by voucher type, and passes
''' the SQL text and a title to frmReports.LoadWindow. Nothing is cached between clicks, so each run
''' rebuilds the query from whatever the controls show at that moment.
''' </summary>
Public Class frmVATReport
    ''' <summary>
    ''' Continues only when CheckPermission returns True for "VATReport"; otherwise it exits before
    ''' any report form is created.
    ''' </summary>
    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        If CheckPermission("VATReport", 0, True) = False Then Exit Sub
        Dim strExtra, strExtraX, strDbQry, strDbQry2, strDr, strCr, strTitle As String
        Dim dtmSDate As Date = dtpFrom.Value.Date
        Dim dtmEDate As Date = dtpTo.Value.Date
        dtmEDate = dtmEDate.AddHours(23)
        dtmEDate = dtmEDate.AddMinutes(59)
        dtmEDate = dtmEDate.AddSeconds(59)
        ' Any exception raised while building, loading or showing the report ends up in the
        ' message box below, and the new frmReports is then not shown.
        Try
            Dim frmR As New frmReports
            ' Only a node named "VATReports" builds a report; any other name skips straight to
            ' showing frmReports.
            Select Case trvMain.SelectedNode.Name
                Case "VATReports"
                    ' blnFlag records whether one of the voucher-type branches below built
                    ' strDbQry. LoadWindow is called only when it is True, so "<ALL>" sets just
                    ' the title.
                    Dim blnFlag As Boolean = False
                    strTitle = ""
                    strDbQry = ""
                    If cboVchType.Text = "<ALL>" Then

                        Dim strExtraDbQry As String = ""
                        If Not cboTaxType.Text = "<ALL>" Then _
                            strExtraDbQry = "[TaxType]='" & cboTaxType.Text & "' "
                        If Not cboVchType.Text = "<ALL>" Then _
                            strExtra = "[VchType]='" & cboVchType.Text & "' "
                        If Not cboMOP.Text = "<ALL>" Then _
                            strExtraX = "[MOP]='" & cboMOP.Text & "' "
                        strTitle = "VAT Report" & " - " & "TaxType [" & cboTaxType.Text & _
                            "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    End If
                    ' A filter string left unset because its combo shows "<ALL>" stays Nothing,
                    ' and VB's & joins Nothing as empty text, so that filter adds no clause. For
                    ' example, with POS, VAT and MOP "<ALL>" the query ends with "AND
                    ' [tblSales].[TaxType]='VAT'  AND [tblSales].[VchType]='POS' " before ORDER
                    ' BY.
                    If cboVchType.Text = "Sales" Or cboVchType.Text = "POS" Then
                        blnFlag = True

                        Dim strExtraDbQry As String = ""
                        If Not cboTaxType.Text = "<ALL>" Then _
                            strExtraDbQry = " AND [tblSales].[TaxType]='" & cboTaxType.Text & "' "
                        If Not cboVchType.Text = "<ALL>" Then _
                            strExtra = " AND [tblSales].[VchType]='" & cboVchType.Text & "' "
                        If Not cboMOP.Text = "<ALL>" Then _
                            strExtraX = " AND [tblSales].[MOP]='" & cboMOP.Text & "' "

                        strTitle = "VAT Report" & " - " & "TaxType [" & cboTaxType.Text & _
                            "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                        ' Dates are joined into the SQL text in a fixed ISO 8601 layout, so their
                        ' layout does not follow the current culture.
                        strDbQry = "SELECT [tblSales].[InvNo],[tblSales].[InvDate] AS [Date],[tblSales].[Party]," & _
                            "[tblLedger].[TRN] AS [Tax Reg.No]," & _
                            "[tblSales].[TaxableAmt] as [Taxable Amt],[tblSales].[TaxAmt] as [VAT]," & _
                            "[tblSales].[BillAmt] as [Bill Amount] " & _
                            "  FROM [tblSales],[tblLedger] WHERE [tblSales].[LedgerId]=[tblLedger].[LedgerId] " & _
                            "AND [tblSales].[InvDate] BETWEEN '" & dtmSDate.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dtmEDate.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" & _
                            strExtraDbQry & strExtra & strExtraX & " ORDER BY [tblSales].[InvDate],[tblSales].[InvNo]"

                    End If
                    ' Purchases come from tblPurchase, and here the VchType clause is the fixed
                    ' text 'Purchase' rather than the combo value.
                    If cboVchType.Text = "Purchase" Then
                        blnFlag = True

                        Dim strExtraDbQry As String = ""
                        If Not cboTaxType.Text = "<ALL>" Then _
                            strExtraDbQry = " AND [TaxType]='" & cboTaxType.Text & "' "
                        If Not cboVchType.Text = "<ALL>" Then _
                            strExtra = " AND [tblPurchase].[VchType]='Purchase'"
                        If Not cboMOP.Text = "<ALL>" Then _
                            strExtraX = " AND [tblPurchase].[MOP]='" & cboMOP.Text & "'"


                        ' The column aliases match the sales and return queries, so those reports
                        ' share column names. Putting strExtra before the date test does not
                        ' change the result because every clause is joined with AND.
                        strDbQry = "SELECT [tblPurchase].[VchNo],[tblPurchase].[VchDate] AS [Date],[tblPurchase].[Party]," & _
                            "[tblLedger].[TRN] AS [Tax Reg.No],[tblPurchase].[TaxableAmt] as [Taxable Amt],[tblPurchase].[TaxAmt] as [VAT]," & _
                            "[tblPurchase].[BillAmount] as [Bill Amount] " & _
                            " FROM [tblPurchase],[tblLedger] WHERE [tblPurchase].[LedgerID]=[tblLedger].[LedgerID] " & _
                            strExtra & " AND [tblPurchase].[VchDate] BETWEEN '" & dtmSDate.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dtmEDate.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' " & _
                            strExtraDbQry & strExtraX & " ORDER BY [tblPurchase].[VchDate],[tblPurchase].[VchNo]"
                        ' Only this branch gives the report a "Purchase Tax Report" title.
                        strTitle = "Purchase Tax Report" & " - " & "TaxType [" & cboTaxType.Text & _
                                 "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                    End If
                    ' Sales returns and purchase returns both come from tblStockJournal and are
                    ' split by its VchType column.
                    If cboVchType.Text = "SalesReturn" Or cboVchType.Text = "PurchaseReturn" Then
                        blnFlag = True

                        Dim strExtraDbQry As String = ""
                        If Not cboTaxType.Text = "<ALL>" Then _
                            strExtraDbQry = " AND [tblStockJournal].[TaxType]='" & cboTaxType.Text & "' "
                        If Not cboVchType.Text = "<ALL>" Then _
                            strExtra = " AND [tblStockJournal].[VchType]='" & cboVchType.Text & "'"
                        If Not cboMOP.Text = "<ALL>" Then _
                            strExtraX = " AND [tblStockJournal].[MOP]='" & cboMOP.Text & "'"
                        strTitle = "VAT Report" & " - " & "TaxType [" & cboTaxType.Text & _
                            "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                        strDbQry = "SELECT [tblStockJournal].[VchNo],[tblStockJournal].[VchDate] AS [Date],[tblStockJournal].[Party]," & _
                            "[tblLedger].[TRN] AS [Tax Reg.No],[tblStockJournal].[TaxableAmt] as [Taxable Amt],[tblStockJournal].[TaxAmt] as [VAT]," & _
                            "[tblStockJournal].[BillAmount] as [Bill Amount] " & _
                            " FROM [tblStockJournal],[tblLedger] WHERE [tblStockJournal].[LedgerId]=[tblLedger].[LedgerId] " & _
                            "AND [tblStockJournal].[VchDate] BETWEEN '" & dtmSDate.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dtmEDate.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" & _
                             strExtraDbQry & strExtra & strExtraX & " ORDER BY [tblStockJournal].[VchDate],[tblStockJournal].[VchNo]"
                    End If
                    ' Payments have no MOP filter, and the tax type is matched against the TaxMode
                    ' column instead of TaxType.
                    If cboVchType.Text = "Payment" Then
                        blnFlag = True

                        Dim strExtraDbQry As String = ""
                        If Not cboTaxType.Text = "<ALL>" Then _
                            strExtraDbQry = " AND [tblAccountsVoucher].[TaxMode]='" & cboTaxType.Text & "' "
                        If Not cboVchType.Text = "<ALL>" Then _
                            strExtra = " AND [tblAccountsVoucher].[VchType]='" & cboVchType.Text & "' "
                        strTitle = "VAT Report" & " - " & "TaxType [" & cboTaxType.Text & _
                            "] From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                        ' Produces one row per voucher detail line, matched to the ledger through
                        ' DrLId, so a voucher with several detail lines appears several times. Its
                        ' TRN is read from the voucher rather than from the ledger, and rows are
                        ' ordered by date only.
                        strDbQry = "SELECT [tblAccountsVoucher].[VchNo],[tblAccountsVoucher].[Vchdate] AS [Date],[tblAccountsVoucher].[Party]," & _
                        "[tblAccountsVoucher].[TRN] AS [Tax Reg.No],[tblAccountsVoucherDetails].[Amount],[tblAccountsVoucherDetails].[TaxAmt] AS [VAT],[tblAccountsVoucherDetails].[NetAmt] " & _
                            "  FROM [tblAccountsVoucher],[tblAccountsVoucherDetails],[tblLedger] WHERE [tblAccountsVoucher].[VchID]=[tblAccountsVoucherDetails].[VchID] " & _
                            "AND [tblAccountsVoucherDetails].[DrLId]=[tblLedger].[LedgerId] " & _
                            " AND [tblAccountsVoucher].[VchDate] BETWEEN '" & dtmSDate.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dtmEDate.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" & _
                            strExtraDbQry & strExtra & " ORDER BY [tblAccountsVoucher].[VchDate]"
                    End If
                    If blnFlag = True Then frmR.LoadWindow(strDbQry, strTitle, "3", "")
            End Select

            ' The report opens as an MDI child of frmMain and is brought to the front.
            frmR.MdiParent = frmMain
            frmR.Show()
            frmR.Activate()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form. F5 runs the same code as the Show button and passes the key
    ''' arguments on as its EventArgs.
    ''' </summary>
    Private Sub frmSalesReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.F5 Then btnShow_Click(sender, e)
    End Sub

    Private Sub frmVATReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cboMOP.Items.Add("Cash")
        cboMOP.Items.Add("Credit")
        ' "<ALL>" is inserted at index 0 after the two modes are added, so it comes first and is
        ' the one selected.
        cboMOP.Items.Insert(0, "<ALL>")
        cboMOP.SelectedIndex = 0

        cboTaxType.Items.Add("<ALL>")
        cboTaxType.Items.Add("VAT")
        cboTaxType.Items.Add("<NONE>")

        cboTaxType.SelectedIndex = 0

        cboVchType.SelectedIndex = 0
        trvMain.ExpandAll()
        ' From defaults to the financial year start and To to LoginDate. Both pickers are then
        ' bounded to FyStartDate through FyEndDate.
        dtpFrom.Value = FyStartDate
        dtpTo.Value = LoginDate
        dtpFrom.MinDate = FyStartDate
        dtpFrom.MaxDate = FyEndDate
        dtpTo.MinDate = FyStartDate
        dtpTo.MaxDate = FyEndDate
        ' Selecting the first node gives btnShow_Click a SelectedNode to read when the user first
        ' asks for a report.
        trvMain.SelectedNode = trvMain.Nodes(0)
    End Sub

    ''' <summary>
    ''' The "VATReports" case runs no code, so selecting a node changes no other control.
    ''' </summary>
    Private Sub trvMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
        Select Case trvMain.SelectedNode.Name
            Case "VATReports"

        End Select
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Centres the form using frmMain's outer size, shifted by fixed pixel offsets. For example, a
    ''' main width of 1000 and a form width of 400 give 500 - 200 - 7 = 293, and the Double result
    ''' is converted to Integer for Left.
    ''' </summary>
    Private Sub frmVATReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    ''' <summary>
    ''' This handler and the three below only pass the key event to SetFocus, so every filter
    ''' control shares one key-handling routine.
    ''' </summary>
    Private Sub cboMOP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMOP.KeyDown, cboTaxType.KeyDown
        SetFocus(e)
    End Sub


    Private Sub dtpFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrom.KeyDown, dtpTo.KeyDown
        SetFocus(e)
    End Sub

    Private Sub trvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvMain.KeyDown
        SetFocus(e)
    End Sub


    Private Sub cboVchType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVchType.KeyDown
        SetFocus(e)
    End Sub

End Class
