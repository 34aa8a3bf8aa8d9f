' Builds a bill printout from the sales form `frm`, then prints it or shows a preview.
' `PreparePrintDocument` copies the bill into the layout labels and sizes a custom page. It is
' called again on every print, preview and preview-print click, so the labels always show the
' current bill. `Print` can redirect output to the kitchen printer and can then send a drawer
' string. `Ctrl_Settings` lays out the panel and grid from the same margin, height and width
' boxes.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows.Forms.VisualStyles
Imports QRCoder
Imports System.Drawing.Imaging

Partial Public Class frmRollPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With `KOTPrint` left False, the document keeps the printer chosen in `PreparePrintDocument`.
    ''' Any failure is shown in a message box rather than raised to the caller.
    ''' </summary>
    Sub Print(Optional KOTPrint As Boolean = False)
        Try
            Dim pd As New PrintDocument
            pd = PreparePrintDocument()

            If KOTPrint = True Then
                'For KOT printing to Kichen Printer and it is selected from the controls
                pd.PrinterSettings.PrinterName = frm.cboKOTPrinter.Text
            End If

            pd.Print()
            pd.Dispose()

            'Open Cash Drawer Here
            If chkCashDrawer.Checked Then
                Dim Lp As New clsLinePrinter
                ' This character sequence goes, together with the receipt printer name (not the
                ' kitchen printer), to `clsLinePrinter.CashDrawer`.
                Dim sDrawer As String = Chr(27) & Chr(64) & Chr(27) & Chr(112) & Chr(0) & Chr(46) & Chr(125)
                Lp.CashDrawer(frm.cboPrinter.Text, sDrawer)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Sub PrintPreview()
        Try
            Dim d As New PrintPreviewDialog()
            ' A zoom of 1.0 shows the page at actual size inside a 1000 by 700 pixel dialog.
            d.PrintPreviewControl.Zoom = 1.0
            d.Width = 1000
            d.Height = 700

            'to avoid replacing we can only removing and adding the needed button
            Dim btn As New ToolStripButton()

            ' The dialog's own print button image is read before that button is removed, so the
            ' replacement looks the same.
            ' Under Mono the dialog has a ToolBar, not a ToolStrip, and keeps its own print button.
            If TypeOf d.Controls(1) Is ToolStrip Then
            btn.Image = CType(d.Controls(1), ToolStrip).ImageList.Images(0)
            btn.ToolTipText = "Print"
            btn.DisplayStyle = ToolStripItemDisplayStyle.Image
            AddHandler btn.Click, New EventHandler(AddressOf PrintPreview_PrintClick)
            ' The preview's first toolbar item is taken out and this button is put in its place,
            ' so clicking Print runs our handler.
            CType(d.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(d.Controls(1), ToolStrip).Items.Insert(0, btn)
            End If

            Dim pd As New PrintDocument
            pd = PreparePrintDocument()

            d.Document = pd
            d.ShowDialog()
            pd.Dispose()
            d.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PrintPreview_PrintClick(sender As Object, e As EventArgs)
        ' The bill is printed from a freshly prepared document with `KOTPrint` False, so a preview
        ' always prints to the normal printer.
        Print()
    End Sub
    Private Sub Ctrl_Settings()
        Try
            ' `CInt` throws on non-numeric text, and the `Catch` below rethrows it to the caller.
            Dim nMargin As Integer = CInt(txtMargin.Text)
            Dim nHeaderHeight As Integer = CInt(txtHeaderHeight.Text)
            Dim nFooterHeight As Integer = CInt(txtFooterHeight.Text)
            Dim nPaperWidth As Integer = CInt(txtPaperWidth.Text)

            ' The panel height is the header and footer plus 200 for the grid plus a margin on
            ' each side. For example, margin 5, header 100 and footer 80 give 390.
            Dim nPaperHeight As Integer = nMargin + nHeaderHeight + 200 + nFooterHeight + nMargin
            pl.Size = New Size(nPaperWidth, nPaperHeight)
            ' The grid starts just under the top margin and the header.
            Dim p As New Point(0, nMargin + nHeaderHeight)
            dgv.Location = p
            dgv.Width = pl.Width - 3

            dgv.ColumnHeadersDefaultCellStyle.Font = New Font(cboItemFont.Text, Val(txtItemSize.Text))
            dgv.ColumnHeadersHeight = 25
            If chkDoubleHeaderHeight.Checked = True Then
                dgv.ColumnHeadersHeight = 50
            End If

        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes the bill on frm into the layout's labels ("Caption : value") and returns a one-page
    ''' document as wide as the layout and long enough for every line (pd_PrintPage draws one page).
    ''' </summary>
    Function PreparePrintDocument() As PrintDocument
        SetCaption(InvoiceNo, frm.txtInvNo.Text)
        SetCaption(InvoiceDate, CDate(frm.dtpDate.Value).ToString("dd-MMM-yyyy"))
        SetCaption(Time, Date.Now.ToString("hh:mm tt"))
        MOP.Text = frm.cboMOP.Text
        SetCaption(PartyName, frm.cboParty.Text)
        PartyAddress.Text = frm.txtAddress.Text
        PartyMobileNo.Text = frm.txtMobileNo.Text
        SetCaption(PartyGSTIN, frm.txtPartyGSTIN.Text)
        SetCaption(TableList1, frm.cboTable.Text)
        SetCaption(TableList, frm.txtTableList.Text)
        SetCaption(SalesMan1, frm.cboSalesMan.Text)
        SetCaption(SalesMan, frm.cboSalesMan.Text)
        SetCaption(FDS, frm.cboFDS.Text)
        PriceList.Text = frm.cboPriceList.Text
        SetCaption(TokenNo, frm.lblTokenNo.Text)
        SetCaption(OrderList, frm.txtOrderList.Text)
        SetCaption(Narration, frm.txtNarration.Text)
        SetCaption(ExtraCharge, frm.txtExtraCharge.Text)
        SetCaption(DeliveryCharge, frm.txtDeliveryCharge.Text)
        SetCaption(ServiceCharge, frm.txtServiceCharge.Text)
        SetCaption(OtherExpense, frm.txtOtherExpense.Text)
        SetCaption(Discount, frm.txtDiscount.Text)
        SetCaption(Roundoff, frm.txtRoundOff.Text)
        SetCaption(Cash, frm.lblCash.Text)
        SetCaption(CardAmt, frm.lblCardAmount.Text)
        SetCaption(Balance, frm.lblBalance.Text)
        SetCaption(Taxable, frm.lblTaxableAmt.Text)
        SetCaption(FTaxAmt, frm.lblTaxAmt.Text)
        ' `Val` reads non-numeric text as 0, so a blank non-tax amount still yields the taxable
        ' total, such as "120.00".
        SetCaption(AAmtTotal, (Val(frm.lblTaxableAmt.Text) + Val(frm.lblNonTaxAmt.Text)).ToString("0.00"))
        SetCaption(BillAmount, frm.lblTotal.Text)
        BillAmountInWords.Text = InWords(frm.lblTotal.Text)
        Dim Saved As Double = 0
        ' Only rows 1 through `Rows` - 2 are summed. For a row with MRP 50, rate 45 and quantity
        ' 2, the savings are 10.
        For i As Integer = 1 To frm.grd.Rows - 2
            Saved = Saved + (Val(frm.grd.Cell(i, frm.MRP).Text) - Val(frm.grd.Cell(i, frm.Rat).Text)) * Val(frm.grd.Cell(i, frm.Qty).Text)
        Next
        SetCaption(Savings, Saved.ToString("0.00"))

        ' These counters are zeroed each time a document is prepared, so each print or preview
        ' starts them fresh.
        Lines = 0
        LineCount = 0
        Dim pd As New PrintDocument
        Dim ps As New PageSettings
        Dim m As Integer = CInt(txtMargin.Text)
        ps.Margins = New Margins(m, m, m, m)
        Dim RowHeight As Integer = New Font(cboItemFont.Text, CSng(txtItemSize.Text)).Height + 5
        ' The page length allows twice the row height for each grid row. For example, panel height
        ' 390, 10 rows and a 15-unit font (row height 20) give 390 + 400 = 790.
        ps.PaperSize = New PaperSize("Custom", CInt(txtPaperWidth.Text), pl.Height + frm.grd.Rows * RowHeight * 2)
        pd.DefaultPageSettings = ps
        ' The `Printer` field wins over `frm.cboPrinter`. If both are empty, the system default
        ' printer is used.
        If Printer <> "" Then
            pd.PrinterSettings.PrinterName = Printer
        ElseIf frm.cboPrinter.Text <> "" Then
            pd.PrinterSettings.PrinterName = frm.cboPrinter.Text
        End If
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        Return pd
    End Function

    Private Sub SetCaption(ByVal lbl As Label, ByVal Value As String)
        ' Only the text before the first colon is kept, so repeated calls replace the value
        ' instead of appending to it. For example, "Invoice No : 12" becomes "Invoice No : 13".
        lbl.Text = lbl.Text.Split(":")(0) & ": " & Value
    End Sub

End Class
