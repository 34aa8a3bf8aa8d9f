Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows.Forms.VisualStyles
Imports QRCoder
Imports System.Drawing.Imaging

Partial Public Class frmRollPrint
    Inherits System.Windows.Forms.Form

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
                Dim sDrawer As String = Chr(27) & Chr(64) & Chr(27) & Chr(112) & Chr(0) & Chr(46) & Chr(125)
                ' The drawer is opened through the main printer, even after a KOT print.
                Lp.CashDrawer(frm.cboPrinter.Text, sDrawer)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Sub PrintPreview()
        Try
            Dim d As New PrintPreviewDialog()
            d.PrintPreviewControl.Zoom = 1.0
            d.Width = 1000
            d.Height = 700

            'to avoid replacing we can only removing and adding the needed button
            Dim btn As New ToolStripButton()

            ' The dialog's own print button image is read before that button is removed, so the
            ' replacement looks the same.
            btn.Image = CType(d.Controls(1), ToolStrip).ImageList.Images(0)
            btn.ToolTipText = "Print"
            btn.DisplayStyle = ToolStripItemDisplayStyle.Image
            AddHandler btn.Click, New EventHandler(AddressOf PrintPreview_PrintClick)
            ' Removing index 0 and inserting at 0 keeps the new button first. Its click runs
            ' Print(), which builds a fresh document and can open the cash drawer.
            CType(d.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(d.Controls(1), ToolStrip).Items.Insert(0, btn)

            Dim pd As New PrintDocument
            pd = PreparePrintDocument()

            d.Document = pd
            d.ShowDialog()
            pd.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PrintPreview_PrintClick(sender As Object, e As EventArgs)
        ' KOTPrint stays False here, so preview prints always go to the main printer.
        Print()
    End Sub
    Private Sub Ctrl_Settings()
        Try
            ' CInt throws on non-numeric text, and the Catch passes it on to the caller.
            Dim nMargin As Integer = CInt(txtMargin.Text)
            Dim nHeaderHeight As Integer = CInt(txtHeaderHeight.Text)
            Dim nFooterHeight As Integer = CInt(txtFooterHeight.Text)
            Dim nPaperWidth As Integer = CInt(txtPaperWidth.Text)

            ' 200 is fixed space for the grid. For example, margin 10, header 80 and footer 40
            ' give 10+80+200+40+10 = 340.
            Dim nPaperHeight As Integer = nMargin + nHeaderHeight + 200 + nFooterHeight + nMargin
            pl.Size = New Size(nPaperWidth, nPaperHeight)
            Dim p As New Point(0, nMargin + nHeaderHeight)
            dgv.Location = p
            dgv.Width = Me.Right - 3

            dgv.ColumnHeadersDefaultCellStyle.Font = New Font(cboItemFont.Text, Val(txtItemSize.Text))
            dgv.ColumnHeadersHeight = 25
            If chkDoubleHeaderHeight.Checked = True Then
                dgv.ColumnHeadersHeight = 50
            End If

        Catch
            Throw
        End Try
    End Sub

End Class
