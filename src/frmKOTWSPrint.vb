Imports System.Drawing.Printing
''' <summary>
''' The KOT "Windows print": the kitchen order on the POS (frm.grdKOT with its order number, table,
''' waiter and totals) drawn through a PrintDocument for the KOT printer, previewed or printed.
''' </summary>
Public Class frmKOTWSPrint
    ''' <summary>
    ''' Late-bound POS form. It must expose grdKOT, KINa, KQty, KDes, cboKOTPrinter, txtInvNoK,
    ''' dtpDate, cboTable, cboSalesMan, cboFDS, lblQty and txtNarration, and LoadWindow must set it
    ''' before any preview or print.
    ''' </summary>
    Dim frm As Object

    Public Sub LoadWindow(ByVal _frm As Object)
        frm = _frm
    End Sub

    Private Function PreparePrintDocument() As PrintDocument
        Dim pd As New PrintDocument
        Dim ps As New PageSettings
        ' CInt throws on text that is not numeric. The callers' Try shows the message instead of
        ' printing.
        Dim m As Integer = CInt(txtMargin.Text)
        ps.Margins = New Margins(m, m, m, m)
        ' One page long enough for the heading, every line with a description line, and the total.
        Dim RowHeight As Integer = New Font(txtFont.Text, CSng(txtFontSize.Text)).Height
        ' With m = 10, grdKOT.Rows = 5 and a RowHeight of 20, the page height is 2*10 + (2*5 +
        ' 10)*20 = 420.
        ps.PaperSize = New PaperSize("Custom", CInt(txtPaperWidth.Text), 2 * m + (2 * frm.grdKOT.Rows + 10) * RowHeight)
        pd.DefaultPageSettings = ps
        ' A blank printer name keeps the default printer from PrinterSettings.
        If frm.cboKOTPrinter.Text <> "" Then pd.PrinterSettings.PrinterName = frm.cboKOTPrinter.Text
        ' Each new document gets its own handler, so pd_PrintPage reads the form's current values
        ' when printing happens.
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        Return pd
    End Function

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim f As New Font(txtFont.Text, CSng(txtFontSize.Text))
        Dim fb As New Font(f, FontStyle.Bold)
        Dim L As Integer = e.MarginBounds.Left, R As Integer = e.MarginBounds.Right, Y As Integer = e.MarginBounds.Top
        Dim sfC As New StringFormat With {.Alignment = StringAlignment.Center}
        Dim sfR As New StringFormat With {.Alignment = StringAlignment.Far}
        ' With the Center format, x is the middle of the margin bounds. Each heading line moves Y
        ' down by the bold font's height.
        e.Graphics.DrawString(GCompanyName, fb, Brushes.Black, (L + R) / 2, Y, sfC) : Y += fb.Height
        e.Graphics.DrawString("KOT", fb, Brushes.Black, (L + R) / 2, Y, sfC) : Y += fb.Height
        e.Graphics.DrawString("KOT No : " & frm.txtInvNoK.Text, fb, Brushes.Black, L, Y)
        ' The date comes from the form, but the time is the moment of printing.
        e.Graphics.DrawString(CDate(frm.dtpDate.Value).ToString("dd-MMM-yyyy") & " " & Date.Now.ToString("hh:mm tt"), f, Brushes.Black, R, Y, sfR) : Y += fb.Height
        e.Graphics.DrawString("Table : " & frm.cboTable.Text, fb, Brushes.Black, L, Y)
        e.Graphics.DrawString("Waiter : " & frm.cboSalesMan.Text, f, Brushes.Black, R, Y, sfR) : Y += fb.Height
        ' The order type line is printed only when it is not "DINE IN".
        If frm.cboFDS.Text <> "DINE IN" Then e.Graphics.DrawString(frm.cboFDS.Text, fb, Brushes.Black, L, Y) : Y += fb.Height
        e.Graphics.DrawLine(Pens.Black, L, Y, R, Y) : Y += 2
        e.Graphics.DrawString("Item", fb, Brushes.Black, L, Y)
        e.Graphics.DrawString("Qty", fb, Brushes.Black, R, Y, sfR) : Y += fb.Height
        e.Graphics.DrawLine(Pens.Black, L, Y, R, Y) : Y += 2
        ' The loop skips header row 0 and the grid's last row.
        For i As Integer = 1 To frm.grdKOT.Rows - 2
            e.Graphics.DrawString(frm.grdKOT.Cell(i, frm.KINa).Text, f, Brushes.Black, L, Y)
            ' Item lines move down by the regular font's height. A description, when present,
            ' takes an extra indented line.
            e.Graphics.DrawString(frm.grdKOT.Cell(i, frm.KQty).Text, fb, Brushes.Black, R, Y, sfR) : Y += f.Height
            If frm.grdKOT.Cell(i, frm.KDes).Text <> "" Then e.Graphics.DrawString("   " & frm.grdKOT.Cell(i, frm.KDes).Text, f, Brushes.Black, L, Y) : Y += f.Height
        Next
        e.Graphics.DrawLine(Pens.Black, L, Y, R, Y) : Y += 2
        e.Graphics.DrawString("Total Qty : " & frm.lblQty.Text, fb, Brushes.Black, R, Y, sfR) : Y += fb.Height
        ' Narration is the last item drawn, so Y is not moved after it.
        If frm.txtNarration.Text <> "" Then e.Graphics.DrawString(frm.txtNarration.Text, f, Brushes.Black, L, Y)
    End Sub

    Public Sub PrintPreview()
        Try
            Dim d As New PrintPreviewDialog()
            d.PrintPreviewControl.Zoom = 1.0
            d.Width = 600
            d.Height = 700
            Dim pd As PrintDocument = PreparePrintDocument()
            d.Document = pd
            d.ShowDialog()
            ' Both objects are disposed only after the modal dialog closes.
            pd.Dispose()
            d.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub Print()
        Try
            Dim pd As PrintDocument = PreparePrintDocument()
            pd.Print()
            pd.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        PrintPreview()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Print()
    End Sub

    Private Sub frmKOTWSPrint_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
