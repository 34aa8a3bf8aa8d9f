' Fills the printable invoice layout's caption labels from the sales form held in frm, then builds
' a PrintDocument whose pages are drawn by pd_PrintPage. LoadWindow must run first so that frm is
' set before PreparePrintDocument reads its controls. The panel Paint handler draws the
' design-time border, header line and footer line from the same margin and height text boxes. The
' box handlers let the user pick a box control and move or resize it through the gbBox editor.
Imports System.Drawing.Printing
Imports Microsoft.SqlServer
Imports Microsoft.SqlServer.Management.Common
Imports System.Data.SqlClient
Imports System.Drawing

Partial Public Class frmLaserPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each caption keeps only the text before its first colon and then appends ": " and the
    ''' current value, so repeated previews don't pile up values. For example, "Invoice No: 12"
    ''' splits to "Invoice No" and becomes "Invoice No: 15". A caption with no colon is kept whole
    ''' before the value is added.
    ''' </summary>
    Private Function PreparePrintDocument() As PrintDocument
        Dim cn As New clsdbConnect("")
        Dim ds As DataSet
        Dim d() As String
        d = InvoiceDate.Text.Split(":")
        InvoiceDate.Text = d(0)
        InvoiceDate.Text = InvoiceDate.Text & ": " & frm.dtpDate.Text
        d = InvoiceNo.Text.Split(":")
        InvoiceNo.Text = d(0)
        InvoiceNo.Text = InvoiceNo.Text & ": " & frm.txtInvNo.Text
        d = MOP.Text.Split(":")
        MOP.Text = d(0)
        MOP.Text = MOP.Text & ": " & frm.cboMOP.Text
        d = State.Text.Split(":")
        State.Text = d(0)
        State.Text = State.Text & ": " & frm.cboState.Text
        d = BillType.Text.Split(":")
        BillType.Text = d(0)
        BillType.Text = BillType.Text & ": " & frm.cboBillType.Text
        d = SalesMan.Text.Split(":")
        SalesMan.Text = d(0)
        SalesMan.Text = SalesMan.Text & ": " & frm.cboSalesMan.Text

        d = BillAmount.Text.Split(":")
        BillAmount.Text = d(0)
        BillAmount.Text = BillAmount.Text & ": " & frm.lblTotal.Text

        d = IGST.Text.Split(":")
        IGST.Text = d(0)
        IGST.Text = IGST.Text & ": " & frm.lblIGSTAmt.Text
        d = CGST.Text.Split(":")
        CGST.Text = d(0)
        CGST.Text = CGST.Text & ": " & frm.lblCGSTAmt.Text
        d = SGST.Text.Split(":")
        SGST.Text = d(0)
        SGST.Text = SGST.Text & ": " & frm.lblSGSTAmt.Text
        d = Cess.Text.Split(":")
        Cess.Text = d(0)
        Cess.Text = Cess.Text & ": " & frm.lblCessAmt.Text

        d = FloodCess.Text.Split(":")
        FloodCess.Text = d(0)
        FloodCess.Text = FloodCess.Text & ": " & frm.lblFloodCessAmt.Text

        d = OtherExpense.Text.Split(":")
        OtherExpense.Text = d(0)
        OtherExpense.Text = OtherExpense.Text & ": " & frm.txtOtherExpense.Text
        d = Discount.Text.Split(":")
        Discount.Text = d(0)
        Discount.Text = Discount.Text & ": " & frm.txtDiscount.Text
        d = RoundOff.Text.Split(":")
        RoundOff.Text = d(0)
        RoundOff.Text = RoundOff.Text & ": " & frm.txtRoundOff.Text

        BillAmountInWords.Text = InWords(frm.lblTotal.Text)

        Narration.Text = frm.txtNarration.Text

        ' The ledger lookup runs only when a party is chosen, and it uses the selected
        ' ValueDescriptionPair's Value as the LedgerID. PartyDetails is reassigned on every row,
        ' so if several rows come back the last one wins.
        If frm.cboParty.Text <> "" Then

            ds = cn.ExcuteSelectQuery("SELECT [LedgerName],[Address],[PhoneNo],[MobileNo],[GSTIN] FROM [tblLedger] WHERE [LedgerID]=" & DirectCast(frm.cboParty.SelectedItem, ValueDescriptionPair).Value)

            For Each dr As DataRow In ds.Tables(0).Rows
                PartyDetails.Text = dr.Item("LedgerName").ToString & Environment.NewLine
                PartyDetails.Text = PartyDetails.Text & dr.Item("Address").ToString & Environment.NewLine
                d = PartyGSTIN.Text.Split(":")
                PartyGSTIN.Text = d(0)
                PartyGSTIN.Text = PartyGSTIN.Text & ": " & dr.Item("GSTIN").ToString
            Next
        Else
            PartyDetails.Text = ""
        End If
        ' Both counters are set back to zero so that each prepared document starts counting from
        ' the top.
        Lines = 0
        LineCount = 0
        Dim pd As New Drawing.Printing.PrintDocument
        Dim ps1 As New Drawing.Printing.PageSettings
        ' Convert.ToInt32 throws on non-numeric margin text, and Print's handler then shows the
        ' error. Margins and paper size are in hundredths of an inch, so 827 x 1169 is 8.27 x
        ' 11.69 inches, which is A4.
        Dim m As Int32 = Convert.ToInt32(txtMargin.Text)
        Dim PagePrintArea As New Drawing.Printing.Margins(m, m, m, m)
        ps1.Margins = PagePrintArea
        Dim psize As New Drawing.Printing.PaperSize("Custom", 827, 1169)
        ps1.PaperSize = psize
        pd.DefaultPageSettings = ps1

        ' An empty printer name leaves the PrintDocument on the system default printer.
        If frm.cboPrinter.Text <> "" Then
            pd.PrinterSettings.PrinterName = frm.cboPrinter.Text
        End If

        AddHandler pd.PrintPage, AddressOf pd_PrintPage ' Connect PrintDocument with Event Handler
        Return pd
    End Function
    Private Sub btnPrint_Click(sender As Object, e As EventArgs)
        Print()
    End Sub
    ''' <summary>
    ''' Any exception from preparing or printing, such as a bad margin or an invalid printer, ends
    ''' up in a message box.
    ''' </summary>
    Public Sub Print()
        Try
            Dim pd As New Drawing.Printing.PrintDocument
            pd = PreparePrintDocument()
            pd.Print()
            pd.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The header line sits at an absolute y equal to the header height. The footer line is
    ''' measured up from the bottom: with a panel height of 1169, a margin of 20 and a footer height
    ''' of 100, it is drawn at y = 1049.
    ''' </summary>
    Private Sub pl_Paint(sender As Object, e As PaintEventArgs) Handles pl.Paint
        Dim Margin As Integer = Convert.ToInt32(txtMargin.Text)
        Dim myPen As New Pen(Color.Black)

        e.Graphics.DrawRectangle(myPen, Margin, Margin, pl.Width - (Margin * 2), pl.Height - (Margin * 2)) 'Draw outer Border

        Dim Ht As Integer = Convert.ToInt32(txtHeaderHeight.Text)
        e.Graphics.DrawLine(myPen, Margin, Ht, pl.Width - Margin, Ht) ' draw Row Line

        Dim FHt As Integer = Convert.ToInt32(txtFooterHeight.Text)
        If chkFooterLine.Checked = True Then
            e.Graphics.DrawLine(myPen, Margin, pl.Height - Margin - FHt, pl.Width - Margin, pl.Height - Margin - FHt) ' draw Row Line
        End If
        myPen.Dispose()

    End Sub
    ''' <summary>
    ''' frm is assigned before LoadTemplate and TreeLoad run. If the logo file is missing or
    ''' unreadable, the error is ignored and the logo is left without an image.
    ''' </summary>
    Public Sub LoadWindow(ByVal _frm As Object)
        frm = _frm
        LoadTemplate()

        TreeLoad()

        Try
            CompanyLogo.BackgroundImage = Drawing.Image.FromFile(Application.StartupPath + "//Resources//Logo.jpg")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SaveToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveToolStripButton.Click
        Save(sender, e)
    End Sub
    Private Sub PrintToolStripButton_Click(sender As Object, e As EventArgs) Handles PrintToolStripButton.Click
        Print()
    End Sub
    Private Sub PrintPreviewToolStripButton_Click(sender As Object, e As EventArgs) Handles PrintPreviewToolStripButton.Click
        PrintPreview()
    End Sub
    Private Sub frmLaserPrint_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Centres the form over frmMain, with fixed offsets of 7 and 50 pixels. The Double results
        ' are rounded when they are assigned to the Integer positions.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 50
    End Sub
    Private Sub frmLaserPrint_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then Save(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' The clicked box is remembered in pbBox, and its geometry is copied into the editor. Only
    ''' gbBox is made visible.
    ''' </summary>
    Private Sub Box_Click(sender As Object, e As EventArgs) Handles Box1.Click, Box2.Click, Box4.Click, Box3.Click, Box5.Click, Box7.Click, Box6.Click
        Try
            pbBox = sender
            txtX3.Text = pbBox.Location.X.ToString()
            txtY3.Text = pbBox.Location.Y.ToString()
            txtWidth3.Text = pbBox.Width.ToString()
            txtHeight3.Text = pbBox.Height.ToString()
            gbLogo.Visible = False
            gbControl.Visible = False
            gbDetail.Visible = False
            gbBox.Visible = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Non-numeric input, or clicking before any box has been selected (pbBox unset), raises an
    ''' exception that is shown in a message box.
    ''' </summary>
    Private Sub btnUpdate3_Click(sender As Object, e As EventArgs) Handles btnUpdate3.Click
        Try
            Dim p As New Point(Convert.ToInt32(txtX3.Text), Convert.ToInt32(txtY3.Text))
            pbBox.Location = p
            pbBox.Width = Convert.ToInt32(txtWidth3.Text)
            pbBox.Height = Convert.ToInt32(txtHeight3.Text)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each Align member holds a single distinct bit value.
    ''' </summary>
    Private Enum Align
        Left = &H10
        Center = &H20
        Right = &H40
    End Enum
End Class
