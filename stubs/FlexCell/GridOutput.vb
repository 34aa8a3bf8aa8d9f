' Stand-in for the FlexCell grid control, written for running Trader here: printing (through a
' PrintDocument, with the ReportTitles above the cells and the caption row repeated on each page)
' and export of the shown columns to a spreadsheet (SpreadsheetML) or a plain PDF file.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Security
Imports System.Text

Partial Public Class Grid

    Private mPrintRow As Integer
    Private mPrintPage As Integer
    Private mPrinter As Boolean

    ''' <summary>Prints the grid on the default printer.</summary>
    Public Sub Print()
        Using doc As PrintDocument = NewDocument()
            doc.Print()
        End Using
    End Sub

    ''' <summary>Shows the printed pages in a preview window (drawn on bitmaps when the machine has
    ''' no printer, where the PrintPreviewDialog cannot run).</summary>
    Public Sub PrintPreview()
        If PrinterSettings.InstalledPrinters.Count = 0 Then
            PreviewWithoutPrinter()
            Return
        End If
        Using doc As PrintDocument = NewDocument(), dlg As New PrintPreviewDialog
            dlg.Document = doc
            dlg.WindowState = FormWindowState.Maximized
            dlg.ShowDialog(FindForm())
        End Using
    End Sub

    Private Sub PreviewWithoutPrinter()
        EndEdit(True)
        Dim size As PaperSize = If(mPageSetup.PaperSize, New PaperSize("A4", 827, 1169))
        Dim settings As New PageSettings(New PrinterSettings)
        Dim pages As New List(Of Bitmap)
        Dim more As Boolean
        mPrintRow = 1 : mPrintPage = 0
        Do
            Dim bmp As New Bitmap(size.Width, size.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                Dim e As New PrintPageEventArgs(g, New Rectangle(50, 50, size.Width - 100, size.Height - 100), New Rectangle(0, 0, size.Width, size.Height), settings)
                PrintPage(Me, e)
                more = e.HasMorePages
            End Using
            pages.Add(bmp)
        Loop While more AndAlso pages.Count < 500
        Using f As New Form With {.Text = "Print preview", .Size = New Size(size.Width + 60, 700), .StartPosition = FormStartPosition.CenterScreen}
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}
            For Each b As Bitmap In pages
                panel.Controls.Add(New PictureBox With {.Image = b, .Size = b.Size, .Margin = New Padding(10)})
            Next
            f.Controls.Add(panel)
            f.ShowDialog(FindForm())
        End Using
        For Each b As Bitmap In pages : b.Dispose() : Next
    End Sub

    Private Function NewDocument() As PrintDocument
        EndEdit(True)
        Dim doc As New PrintDocument
        doc.DocumentName = If(FindForm() Is Nothing, Name, FindForm().Text)
        If mPageSetup.PaperSize IsNot Nothing Then doc.DefaultPageSettings.PaperSize = mPageSetup.PaperSize
        AddHandler doc.BeginPrint, Sub(s, e)
                                       mPrintRow = 1
                                       mPrintPage = 0
                                   End Sub
        AddHandler doc.PrintPage, AddressOf PrintPage
        Return doc
    End Function

    ''' <summary>The columns that are printed and exported: the shown ones from column 1 on.</summary>
    Private Function OutputCols() As List(Of Integer)
        Dim list As New List(Of Integer)
        For c As Integer = 1 To Cols - 1
            If ColW(c) > 0 Then list.Add(c)
        Next
        Return list
    End Function

    Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
        Dim g As Graphics = e.Graphics
        Dim m As Rectangle = e.MarginBounds
        Dim y As Single = m.Top
        mPrintPage += 1
        mPrinter = TypeOf sender Is PrintDocument AndAlso Not DirectCast(sender, PrintDocument).PrintController.IsPreview
        For Each t As ReportTitle In mTitles.List
            If Not t.EveryPage AndAlso mPrintPage > 1 Then Continue For
            Dim f As Font = If(t.Font, CellFont)
            y += t.Gap
            Using sf As New StringFormat, br As New SolidBrush(t.Color)
                sf.Alignment = If(t.Align = HorizontalAlignment.Center, StringAlignment.Center, If(t.Align = HorizontalAlignment.Right, StringAlignment.Far, StringAlignment.Near))
                Dim th As Single = TextHeight(g, t.Text, f, m.Width, mPrinter) + 2
                DrawString(g, t.Text, f, br, New RectangleF(m.Left, y, m.Width, th), sf, mPrinter)
                y += th
            End Using
        Next
        If mTitles.List.Count > 0 Then y += 8
        Dim cols As List(Of Integer) = OutputCols()
        Dim total As Integer = 0
        For Each c As Integer In cols : total += ColW(c) : Next
        Dim scale As Single = If(total > m.Width, CSng(m.Width / total), 1.0F)
        Dim x0 As Single = m.Left + If(mPageSetup.CenterHorizontally, (m.Width - total * scale) / 2, 0)
        Dim h As Single = mRowHeight * Math.Max(scale, 0.75F)
        ' The cells' font keeps to the columns as on the screen, where a column's pixel is 1/96 inch
        ' and on paper 1/100.
        Using f As New Font(CellFont.FontFamily, CellFont.Size * scale * 0.96F, CellFont.Style)
            If mPageSetup.PrintFixedRow OrElse mPrintPage = 1 Then
                PrintRow(g, 0, cols, x0, y, h, scale, f)
                y += h
            End If
            While mPrintRow < Rows AndAlso y + h <= m.Bottom
                PrintRow(g, mPrintRow, cols, x0, y, h, scale, f)
                y += h
                mPrintRow += 1
            End While
        End Using
        e.HasMorePages = mPrintRow < Rows
    End Sub

    Private Sub PrintRow(g As Graphics, row As Integer, cols As List(Of Integer), x As Single, y As Single, h As Single, scale As Single, f As Font)
        For Each c As Integer In cols
            Dim w As Single = ColW(c) * scale
            Dim rc As New Rectangle(CInt(x), CInt(y), CInt(w), CInt(h))
            Dim d As CellData = mData(row)(c)
            If row = 0 Then g.FillRectangle(Brushes.Gainsboro, rc)
            If mPageSetup.PrintGridLines Then g.DrawRectangle(Pens.Gray, rc)
            Dim align As AlignmentEnum = If(row = 0, AlignmentEnum.CenterAlways, mCols(c).Alignment)
            If d IsNot Nothing AndAlso d.Alignment.HasValue Then align = d.Alignment.Value
            Dim cf As Font = f
            If d IsNot Nothing AndAlso d.FontBold Then cf = New Font(f, FontStyle.Bold)
            Dim text As String = GetText(row, c)
            If row > 0 AndAlso CellType(c) = CellTypeEnum.CheckBox Then text = If(IsChecked(text), "X", "")
            DrawText(g, text, cf, Color.Black, rc, align, mPrinter, scale)
            If cf IsNot f Then cf.Dispose()
            If d IsNot Nothing Then DrawBorders(g, rc, d.Borders)
            x += w
        Next
    End Sub

    ''' <summary>Draws text in a layout rectangle; on a printer (not a preview) through OnPaper.</summary>
    Private Shared Sub DrawString(g As Graphics, text As String, f As Font, br As Brush, r As RectangleF, sf As StringFormat, printer As Boolean)
        If Not printer Then g.DrawString(text, f, br, r, sf) : Return
        Dim state As Drawing2D.GraphicsState = g.Save()
        Using pf As Font = OnPaper(g, f), nf As New StringFormat(sf)
            Dim rc As New RectangleF(r.X * 7.2F, r.Y * 7.2F, r.Width * 7.2F, r.Height * 7.2F)
            g.SetClip(RectangleF.FromLTRB(CSng(Math.Floor(rc.Left / 10) * 10), CSng(Math.Floor(rc.Top / 10) * 10), CSng(Math.Ceiling(rc.Right / 10) * 10), CSng(Math.Ceiling(rc.Bottom / 10) * 10)))
            nf.FormatFlags = nf.FormatFlags Or StringFormatFlags.NoClip
            g.DrawString(text, pf, br, rc, nf)
        End Using
        g.Restore(state)
    End Sub

    ''' <summary>The height that text takes, wrapped at a width, as DrawString draws it.</summary>
    Private Shared Function TextHeight(g As Graphics, text As String, f As Font, width As Single, printer As Boolean) As Single
        If Not printer Then Return g.MeasureString(text, f, CInt(width)).Height
        Dim state As Drawing2D.GraphicsState = g.Save()
        Using pf As Font = OnPaper(g, f)
            TextHeight = g.MeasureString(text, pf, CInt(width * 7.2F)).Height / 7.2F
        End Using
        g.Restore(state)
    End Function

    ''' <summary>Sets a printer's Graphics to tenths of a point, where the Display unit's 1/100 inch is
    ''' 7.2, and gives the font to draw f in there. In the unit Display, Mono's printer Graphics places
    ''' text as if its coordinates were points but clips it where the lines go; it draws a font of n
    ''' points n × 96/72 units high, and lays text out at whole units, which in points spaces small
    ''' letters unevenly.</summary>
    Private Shared Function OnPaper(g As Graphics, f As Font) As Font
        g.PageUnit = GraphicsUnit.Point
        g.ScaleTransform(0.1F, 0.1F)
        Return New Font(f.FontFamily, f.Size * 7.5F, f.Style)
    End Function

    ''' <summary>Writes the shown columns as an Excel spreadsheet (SpreadsheetML, which Excel and
    ''' LibreOffice open); exportFixedRow includes the caption row, exportFixedCol column 0.</summary>
    Public Sub ExportToExcel(fileName As String, exportFixedRow As Boolean, exportFixedCol As Boolean)
        EndEdit(True)
        Dim cols As List(Of Integer) = OutputCols()
        If exportFixedCol Then cols.Insert(0, 0)
        Dim sb As New StringBuilder
        sb.AppendLine("<?xml version=""1.0""?>")
        sb.AppendLine("<?mso-application progid=""Excel.Sheet""?>")
        sb.AppendLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        sb.AppendLine("<Styles><Style ss:ID=""h""><Font ss:Bold=""1""/></Style></Styles>")
        sb.AppendLine("<Worksheet ss:Name=""Sheet1""><Table>")
        For Each c As Integer In cols
            sb.AppendFormat("<Column ss:Width=""{0}""/>", Math.Max(20, ColW(c) * 3 \ 4)).AppendLine()
        Next
        For r As Integer = If(exportFixedRow, 0, 1) To Rows - 1
            sb.Append("<Row>")
            For Each c As Integer In cols
                Dim t As String = GetText(r, c)
                If c = 0 AndAlso r > 0 AndAlso t = "" AndAlso mRowNumber Then t = r.ToString(Globalization.CultureInfo.InvariantCulture)
                Dim d As CellData = mData(r)(c)
                Dim bold As Boolean = r = 0 OrElse (d IsNot Nothing AndAlso d.FontBold)
                Dim num As Decimal
                Dim isNum As Boolean = r > 0 AndAlso t.Trim() <> "" AndAlso Decimal.TryParse(t, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, num)
                sb.Append("<Cell").Append(If(bold, " ss:StyleID=""h""", "")).Append("><Data ss:Type=""")
                sb.Append(If(isNum, "Number", "String")).Append(""">").Append(SecurityElement.Escape(If(isNum, num.ToString(Globalization.CultureInfo.InvariantCulture), t)))
                sb.Append("</Data></Cell>")
            Next
            sb.AppendLine("</Row>")
        Next
        sb.AppendLine("</Table></Worksheet></Workbook>")
        File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(False))
    End Sub

    ''' <summary>Writes the titles and the shown cells as lines of text in a PDF file (A4, Courier).</summary>
    Public Sub ExportToPDF(fileName As String)
        EndEdit(True)
        Dim cols As List(Of Integer) = OutputCols()
        Dim widths As New List(Of Integer)
        Dim lineLen As Integer = 0
        For Each c As Integer In cols
            Dim w As Integer = 3
            For r As Integer = 0 To Rows - 1 : w = Math.Max(w, GetText(r, c).Length) : Next
            widths.Add(Math.Min(40, w))
            lineLen += widths(widths.Count - 1) + 1
        Next
        Dim landscape As Boolean = lineLen > 130
        Dim pageW As Integer = If(landscape, 842, 595), pageH As Integer = If(landscape, 595, 842)
        Dim fontSize As Double = Math.Min(9.0, (pageW - 60) / (Math.Max(lineLen, 1) * 0.6))
        Dim lines As New List(Of String)
        For Each t As ReportTitle In mTitles.List
            lines.Add(New String(" "c, Math.Max(0, (lineLen - t.Text.Length) \ 2)) & t.Text)
        Next
        If lines.Count > 0 Then lines.Add("")
        For r As Integer = 0 To Rows - 1
            Dim sb As New StringBuilder
            For i As Integer = 0 To cols.Count - 1
                Dim t As String = GetText(r, cols(i)).Replace(vbCr, " ").Replace(vbLf, " ")
                If t.Length > widths(i) Then t = t.Substring(0, widths(i))
                Dim right As Boolean = r > 0 AndAlso mCols(cols(i)).Alignment <> AlignmentEnum.LeftCenter
                sb.Append(If(right, t.PadLeft(widths(i)), t.PadRight(widths(i)))).Append(" "c)
            Next
            lines.Add(sb.ToString().TrimEnd())
            If r = 0 Then lines.Add(New String("-"c, Math.Max(0, lineLen - 1)))
        Next
        Dim perPage As Integer = Math.Max(1, CInt(Math.Floor((pageH - 60) / (fontSize * 1.25))))
        Dim pages As New List(Of String)
        For start As Integer = 0 To Math.Max(0, lines.Count - 1) Step perPage
            Dim s As New StringBuilder
            s.AppendFormat(Globalization.CultureInfo.InvariantCulture, "BT /F1 {0:0.##} Tf {1:0.##} TL 30 {2} Td", fontSize, fontSize * 1.25, pageH - 30 - CInt(fontSize)).Append(vbLf)
            For i As Integer = start To Math.Min(lines.Count, start + perPage) - 1
                s.Append("(").Append(PdfText(lines(i))).Append(") Tj T*").Append(vbLf)
            Next
            s.Append("ET")
            pages.Add(s.ToString())
        Next
        Dim objs As New List(Of String)
        objs.Add("<< /Type /Catalog /Pages 2 0 R >>")
        Dim kids As New StringBuilder
        For i As Integer = 0 To pages.Count - 1 : kids.AppendFormat("{0} 0 R ", 4 + i * 2) : Next
        objs.Add("<< /Type /Pages /Kids [" & kids.ToString() & "] /Count " & pages.Count & " >>")
        objs.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
        For Each content As String In pages
            objs.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & pageW & " " & pageH & "] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (objs.Count + 2) & " 0 R >>")
            objs.Add("<< /Length " & Encoding.GetEncoding(1252).GetByteCount(content) & " >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream")
        Next
        Dim enc As Encoding = Encoding.GetEncoding(1252)
        Using fs As New FileStream(fileName, FileMode.Create), w As New BinaryWriter(fs)
            Dim offsets As New List(Of Long)
            w.Write(enc.GetBytes("%PDF-1.4" & vbLf))
            For i As Integer = 0 To objs.Count - 1
                w.Flush() : offsets.Add(fs.Position)
                w.Write(enc.GetBytes((i + 1) & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf))
            Next
            w.Flush()
            Dim xref As Long = fs.Position
            Dim sb As New StringBuilder
            sb.Append("xref" & vbLf & "0 " & (objs.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each o As Long In offsets : sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf) : Next
            sb.Append("trailer" & vbLf & "<< /Size " & (objs.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            w.Write(enc.GetBytes(sb.ToString()))
        End Using
    End Sub

    Private Shared Function PdfText(s As String) As String
        Return s.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
    End Function
End Class
