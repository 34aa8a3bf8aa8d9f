' Draws one printed page of a tabular document by reading the layout designed on the form and the
' data held in the grid of frm. The PrintDocument calls pd_PrintPage once per page. Each call
' draws the checked header labels and pictures from panel pl, the visible column headings of dgv,
' and then as many grid rows as fit above the footer area. The fields PageNo, LineCount, Lines and
' Y keep their values between calls, so setting HasMorePages to True lets the next call continue
' at the following grid row. Column totals, the closing lines and the footer items are drawn only
' by the call that runs out of rows.
Imports BarcodeLib.Barcode
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class frmLaserPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one page. Tree view tv chooses which designer items print: a panel control is drawn
    ''' only if a node with the same name under "Header" or "Footer" is checked. Column order,
    ''' widths, visibility and alignment all come from dgv; cell values come from frm.grd through
    ''' the column index fields of frm.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' This one black pen draws the border, every horizontal rule and the vertical column
        ' lines. It is disposed both on the page-break path and at the end.
        Dim NewPen As New Pen(Brushes.Black)

        ' PageNo is a field, so it counts calls across the whole print job rather than restarting
        ' on each page.
        PageNo = PageNo + 1
        ' The margin rectangle is drawn on every page, so each page gets the same frame.
        e.Graphics.DrawRectangle(NewPen, e.MarginBounds)

        ' YPosition is the 5-unit gap used above and below each rule and after every row. It is
        ' part of the row pitch (Font.Height + YPosition) that the page-break test and the
        ' fixed-length layout both use.
        Dim YPosition As Integer = 5
        Dim SolidBrush As New SolidBrush(Color.Black)
        Dim Font As Font
        Dim Point As Point
        Dim NewX As Integer = 0
        Dim y2 As Integer
        Dim TempX As Integer
        Dim Newy2 As Integer
        ' Header pass: each control's Location inside pl is used directly as its position on the
        ' page, so the designer panel is drawn at page scale.
        For Each ctrl As Control In pl.Controls
            If TypeOf ctrl Is Label Then
                ' Only labels with TabIndex 0 belong to the header. Footer labels use TabIndex 4
                ' and are drawn in the matching loop at the end.
                If ctrl.TabIndex = 0 Then
                    Dim ss As Boolean
                    ' The label's name is searched for among the children of the "Header" node,
                    ' and that node's Checked state decides whether the label prints.
                    For Each tnode As TreeNode In tv.Nodes("Header").Nodes
                        If ctrl.Name = tnode.Name Then
                            ss = tnode.Checked
                        End If
                    Next
                    If ss = True Then
                        Point = New Point(ctrl.Location.X, ctrl.Location.Y)
                        ' Only the family, the size and the bold flag are taken from the label's
                        ' font; any other style on the label is not reproduced on paper.
                        Font = New Font(ctrl.Font.Name, ctrl.Font.Size, FontStyle.Regular)
                        If ctrl.Font.Bold = True Then
                            Font.Dispose()
                            Font = New Font(ctrl.Font.Name, ctrl.Font.Size, FontStyle.Bold)
                        End If
                        ' Each label font is disposed as soon as its text is drawn, because a new
                        ' one is made for every label.
                        e.Graphics.DrawString(ctrl.Text, Font, SolidBrush, Point)
                        Font.Dispose()
                    End If
                End If
            End If
            ' PictureBoxes are not filtered by TabIndex; a PictureBox is drawn if its name is a
            ' checked child of "Header".
            If TypeOf ctrl Is PictureBox Then
                Dim IsChecked As Boolean
                For Each tnode As TreeNode In tv.Nodes("Header").Nodes
                    If ctrl.Name = tnode.Name Then
                        IsChecked = tnode.Checked
                    End If
                Next
                If IsChecked = True Then
                    ' Only the control named CompanyLogo prints an image: its BackgroundImage is
                    ' stretched to the control's size. If it has no background image, nothing is
                    ' drawn for it.
                    If ctrl.Name = "CompanyLogo" Then
                        If CompanyLogo.BackgroundImage IsNot Nothing Then
                            e.Graphics.DrawImage(CompanyLogo.BackgroundImage, CompanyLogo.Location.X, CompanyLogo.Location.Y, CompanyLogo.Width, CompanyLogo.Height)
                        End If
                    Else
                        ' Every other checked PictureBox prints only as an outline of its bounds,
                        ' reserving the area without any content.
                        e.Graphics.DrawRectangle(Pens.Black, ctrl.Location.X, ctrl.Location.Y, ctrl.Width, ctrl.Height)
                    End If
                End If
            End If
        Next

        ' The header height typed by the user is the absolute Y of the rule under the header.
        ' Non-numeric text makes Convert.ToInt32 throw, which stops the page.
        Y = Convert.ToInt32(txtHeaderHeight.Text)
        e.Graphics.DrawLine(NewPen, e.MarginBounds.Left, Y, e.MarginBounds.Right, Y)

        ' y2 remembers the top of the table on this page. It is where the vertical column lines
        ' start and the base of the page-break and fixed-length calculations.
        y2 = Y
        Y = Y + YPosition
        ' TempX walks right across the page, one visible column width at a time, so each column's
        ' left edge is the sum of the widths of the visible columns before it.
        TempX = e.MarginBounds.Left
        NewX = e.MarginBounds.Left
        ' All grid text on the page (headings, rows and totals) uses this font, built from dgv's
        ' default cell font in regular style.
        Font = New Font(dgv.DefaultCellStyle.Font.Name, dgv.DefaultCellStyle.Font.Size, FontStyle.Regular)
        Newy2 = Convert.ToInt32(UD.Value)

        ' Heading row: visible columns are laid out in dgv column index order; hidden columns take
        ' up no width.
        Dim i3 As Integer = 0
        While (i3 < dgv.ColumnCount)
            If dgv.Columns(i3).Visible Then
                Dim str As String = dgv.Columns(i3).HeaderText
                ' The text is measured once so the fit test below can check that it ends inside
                ' the right margin.
                Dim strSize As SizeF = e.Graphics.MeasureString(str, Font)
                Dim strAlignment As String = "Left"
                Dim strXStart As Integer = 0
                Dim strXFinish As Integer = 0
                ' Only the three Middle* alignments are recognised; any other header alignment
                ' prints left-aligned.
                If dgv.Columns(i3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft Then
                    strAlignment = "Left"
                End If
                If dgv.Columns(i3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                    strAlignment = "Center"
                End If
                If dgv.Columns(i3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight Then
                    strAlignment = "Right"
                End If
                ' The column spans TempX to TempX plus the column width in dgv. For example, with
                ' a left margin of 50 and widths of 40 and 200, the second visible column spans 90
                ' to 290.
                strXStart = TempX
                strXFinish = TempX + dgv.Columns(i3).Width
                ' A heading is skipped if its measured text would end past the right margin. TempX
                ' still advances, so the columns that follow keep their positions.
                If e.MarginBounds.Right >= TempX + strSize.Width Then
                    If strAlignment = "Right" Then
                        strSize = e.Graphics.MeasureString(str, Font)
                        ' Right alignment ends the text at the column's right edge. With a finish
                        ' of 290 and a text width of 37.5, the Single result 252.5 is narrowed to
                        ' an Integer for the Point.
                        Point = New Point(strXFinish - strSize.Width, Y)
                        e.Graphics.DrawString(str, Font, Brushes.Black, Point)
                    ElseIf strAlignment = "Center" Then
                        ' Center alignment uses a rectangle as wide as the column and one line
                        ' high, and lets StringFormat centre the text both ways inside it.
                        Dim newRectangle As New RectangleF(strXStart, Y, strXFinish - strXStart, Font.Height)
                        Dim format As New StringFormat
                        format.Alignment = StringAlignment.Center
                        format.LineAlignment = StringAlignment.Center
                        e.Graphics.DrawString(str, Font, Brushes.Black, newRectangle, format)
                        format.Dispose()
                    Else
                        Point = New Point(strXStart, Y)
                        e.Graphics.DrawString(str, Font, Brushes.Black, Point)
                    End If
                End If
                ' The column width is added only for visible columns, which keeps TempX in step
                ' with the positions used by the row and total loops.
                TempX = TempX + dgv.Columns(i3).Width
            End If
            ' This statement moves i3 on by one; the value returned by Math.Max is discarded.
            System.Math.Max(System.Threading.Interlocked.Increment(i3), i3 - 1)
        End While
        ' After the heading row: one line of height, a gap, a rule, and another gap before the
        ' first data row.
        Y = Y + Font.Height

        Y = Y + YPosition
        e.Graphics.DrawLine(NewPen, e.MarginBounds.Left, Y, e.MarginBounds.Right, Y)
        Y = Y + YPosition

        Dim i1 As Integer = Y
        ' LineCount is a field and is not reset here, so a later page resumes at the next grid
        ' row. If it starts at 0 and frm.grd.Rows is 12, rows 1 to 10 are printed.
        While LineCount < frm.grd.Rows - 2
            ' Lines counts the rows placed on the current page and drives the page-break test.
            ' LineCount is also the grid row index that is read.
            Lines += 1
            LineCount += 1

            TempX = e.MarginBounds.Left
            ' Each row walks the same visible columns in the same order as the headings, so every
            ' value sits under its heading.
            Dim para1 As Integer = dgv.ColumnCount - 1
            Dim i2 As Integer = 0
            While (i2 <= para1)
                If dgv.Columns(i2).Visible Then
                    Dim strAlignment As String = "Left"
                    Dim strXStart As Integer = 0
                    Dim strXFinish As Integer = 0
                    ' Row values follow the column's header alignment, not its cell style, so a
                    ' value always lines up with its heading.
                    If dgv.Columns(i2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft Then
                        strAlignment = "Left"
                    End If
                    If dgv.Columns(i2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                        strAlignment = "Center"
                    End If
                    If dgv.Columns(i2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight Then
                        strAlignment = "Right"
                    End If
                    strXStart = TempX
                    strXFinish = TempX + dgv.Columns(i2).Width
                    ' The rectangle and StringFormat are used only by the Center branches. They
                    ' are made for every visible column and disposed after it.
                    Dim newRectangle As New RectangleF(strXStart, Y, strXFinish - strXStart, Font.Height)
                    Dim format As New StringFormat
                    format.Alignment = StringAlignment.Center
                    format.LineAlignment = StringAlignment.Center


                    ' The SlNo column shows the running row number, not a grid cell. LineCount 7
                    ' prints as " 07", and numbers keep counting across pages.
                    If dgv.Columns(i2).Name = "SlNo" Then
                        Point = New Point(strXStart, Y)
                        e.Graphics.DrawString(" " & LineCount.ToString("00"), Font, Brushes.Black, Point)
                    End If

                    ' Each named column below reads the cell at row LineCount and at the grid
                    ' column index held in the matching field of frm, then applies the same
                    ' three-way alignment used for the headings.
                    If dgv.Columns(i2).Name = "ItemName" Then
                        Dim strItemName As String
                        strItemName = frm.grd.Cell(LineCount, frm.INa).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strItemName, Font)
                            ' Unlike the headings, row values are drawn without the right-margin
                            ' fit test, so a value in a column that crosses the margin can print
                            ' past it.
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strItemName, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strItemName, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strItemName, Font, Brushes.Black, Point)
                        End If
                    End If


                    ' Each later block has the same shape; only the dgv column name and the index
                    ' field of frm change. A column whose name matches none of these blocks gets
                    ' no text, but still takes up its width.
                    If dgv.Columns(i2).Name = "Qty" Then
                        Dim strQty As String
                        strQty = frm.grd.Cell(LineCount, frm.Qty).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF = e.Graphics.MeasureString(strQty, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strQty, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strQty, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strQty, Font, Brushes.Black, Point)
                        End If
                    End If
                    If dgv.Columns(i2).Name = "Free" Then
                        Dim strFree As String
                        strFree = frm.grd.Cell(LineCount, frm.Free).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strFree, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strFree, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strFree, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strFree, Font, Brushes.Black, Point)
                        End If
                    End If
                    If dgv.Columns(i2).Name = "Rate" Then
                        Dim strRat As String
                        strRat = frm.grd.Cell(LineCount, frm.Rat).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strRat, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strRat, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strRat, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strRat, Font, Brushes.Black, Point)
                        End If
                    End If
                    If dgv.Columns(i2).Name = "GrossAmt" Then
                        Dim strgroAmt As String
                        strgroAmt = frm.grd.Cell(LineCount, frm.groAmt).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strgroAmt, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strgroAmt, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strgroAmt, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strgroAmt, Font, Brushes.Black, Point)
                        End If
                    End If
                    If dgv.Columns(i2).Name = "DisPer" Then
                        Dim strDisPer As String
                        strDisPer = frm.grd.Cell(LineCount, frm.DisPer).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strDisPer, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strDisPer, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strDisPer, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strDisPer, Font, Brushes.Black, Point)
                        End If
                    End If
                    If dgv.Columns(i2).Name = "DisAmt" Then
                        Dim strDisAmt As String
                        strDisAmt = frm.grd.Cell(LineCount, frm.DisAmt).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strDisAmt, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strDisAmt, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strDisAmt, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strDisAmt, Font, Brushes.Black, Point)
                        End If
                    End If

                    If dgv.Columns(i2).Name = "Amount" Then
                        Dim strAmt As String
                        strAmt = frm.grd.Cell(LineCount, frm.Amt).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strAmt, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strAmt, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strAmt, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strAmt, Font, Brushes.Black, Point)
                        End If
                    End If

                    If dgv.Columns(i2).Name = "TaxableAmt" Then
                        Dim strTxbl As String
                        strTxbl = frm.grd.Cell(LineCount, frm.txbl).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strTxbl, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strTxbl, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strTxbl, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strTxbl, Font, Brushes.Black, Point)
                        End If
                    End If

                    If dgv.Columns(i2).Name = "NonTaxable" Then
                        Dim strNTxbl As String
                        strNTxbl = frm.grd.Cell(LineCount, frm.Ntxbl).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strNTxbl, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strNTxbl, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strNTxbl, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strNTxbl, Font, Brushes.Black, Point)
                        End If
                    End If


                    ' The tax percentage and amount columns (CGST, SGST, IGST and Cess) each read
                    ' their own index field of frm, so columns can be hidden or reordered in dgv
                    ' without changing this code.
                    If dgv.Columns(i2).Name = "CGSTPer" Then
                        Dim strCGSTPer As String
                        strCGSTPer = frm.grd.Cell(LineCount, frm.CPer).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strCGSTPer, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strCGSTPer, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strCGSTPer, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strCGSTPer, Font, Brushes.Black, Point)
                        End If
                    End If

                    If dgv.Columns(i2).Name = "CGSTAmt" Then
                        Dim strCGSTAMt As String
                        strCGSTAMt = frm.grd.Cell(LineCount, frm.CAmt).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strCGSTAMt, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strCGSTAMt, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strCGSTAMt, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strCGSTAMt, Font, Brushes.Black, Point)
                        End If
                    End If


                    If dgv.Columns(i2).Name = "SGSTPer" Then
                        Dim strSGSTPer As String
                        strSGSTPer = frm.grd.Cell(LineCount, frm.SPer).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strSGSTPer, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strSGSTPer, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strSGSTPer, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strSGSTPer, Font, Brushes.Black, Point)
                        End If
                    End If

                    If dgv.Columns(i2).Name = "SGSTAmt" Then
                        Dim strSGSTAMt As String
                        strSGSTAMt = frm.grd.Cell(LineCount, frm.SAmt).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strSGSTAMt, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strSGSTAMt, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strSGSTAMt, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strSGSTAMt, Font, Brushes.Black, Point)
                        End If
                    End If


                    If dgv.Columns(i2).Name = "IGSTPer" Then
                        Dim strIGSTPer As String
                        strIGSTPer = frm.grd.Cell(LineCount, frm.IPer).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strIGSTPer, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strIGSTPer, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strIGSTPer, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strIGSTPer, Font, Brushes.Black, Point)
                        End If
                    End If

                    If dgv.Columns(i2).Name = "IGSTAmt" Then
                        Dim strIGSTAMt As String
                        strIGSTAMt = frm.grd.Cell(LineCount, frm.IAmt).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strIGSTAMt, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strIGSTAMt, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strIGSTAMt, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strIGSTAMt, Font, Brushes.Black, Point)
                        End If
                    End If


                    If dgv.Columns(i2).Name = "CessPer" Then
                        Dim strCessPer As String
                        strCessPer = frm.grd.Cell(LineCount, frm.CSPer).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strCessPer, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strCessPer, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strCessPer, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strCessPer, Font, Brushes.Black, Point)
                        End If
                    End If

                    If dgv.Columns(i2).Name = "CessAmt" Then
                        Dim strCSAMt As String
                        strCSAMt = frm.grd.Cell(LineCount, frm.CSAmt).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strCSAMt, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strCSAMt, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strCSAMt, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strCSAMt, Font, Brushes.Black, Point)
                        End If
                    End If

                    If dgv.Columns(i2).Name = "TaxAmt" Then
                        Dim strTaxAmt As String
                        strTaxAmt = frm.grd.Cell(LineCount, frm.TaxAmt).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strTaxAmt, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strTaxAmt, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strTaxAmt, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strTaxAmt, Font, Brushes.Black, Point)
                        End If
                    End If

                    If dgv.Columns(i2).Name = "NetAmt" Then
                        Dim strNetAmt As String
                        strNetAmt = frm.grd.Cell(LineCount, frm.NetAmt).Text
                        If strAlignment = "Right" Then
                            Dim strSize As SizeF
                            strSize = e.Graphics.MeasureString(strNetAmt, Font)
                            Point = New Point(strXFinish - strSize.Width, Y)
                            e.Graphics.DrawString(strNetAmt, Font, Brushes.Black, Point)
                        ElseIf strAlignment = "Center" Then
                            e.Graphics.DrawString(strNetAmt, Font, Brushes.Black, newRectangle, format)
                        Else
                            Point = New Point(strXStart, Y)
                            e.Graphics.DrawString(strNetAmt, Font, Brushes.Black, Point)
                        End If
                    End If

                    ' The per-column StringFormat is released here, after whichever branch used
                    ' it.
                    format.Dispose()
                    TempX = TempX + dgv.Columns(i2).Width
                End If
                i2 += 1
            End While

            ' The row pitch is Font.Height + YPosition. With a 15-unit font, each row moves Y down
            ' by 20.
            Y = Y + Font.Height + YPosition

            ' Page-break test: the table top plus Lines row pitches is compared with the
            ' margin-box height minus the footer height. With y2 150, a pitch of 20, a height of
            ' 900 and a footer of 100, the limit is 800: 32 rows give 790 and go on, while 33 give
            ' 810 and break.
            If y2 + ((Lines) * (Font.Height + YPosition)) >= e.MarginBounds.Height - Convert.ToInt32(txtFooterHeight.Text) Then

                ' Lines restarts at 1, not 0, so the next page's first row makes it 2. This keeps
                ' the same threshold on every page.
                Lines = 1
                TempX = e.MarginBounds.Left

                Dim y3, x3 As Integer
                Dim para2 As Integer = dgv.ColumnCount - 1
                Dim i As Integer = 0
                ' Closing this page: a vertical rule is drawn at the left edge of each visible
                ' column from y2 to the current Y, but only while that edge is inside the right
                ' margin. No line is drawn at the right end of the last column; the margin frame
                ' closes the table.
                While (i <= para2)
                    If dgv.Columns(i).Visible Then
                        y3 = 0
                        x3 = 0

                        If e.MarginBounds.Right >= TempX Then
                            y3 = -(x3 = TempX)
                            ' chkVerticalLine only turns the drawing on or off; TempX advances
                            ' either way, so it stays at column positions.
                            If chkVerticalLine.Checked = True Then
                                'Header
                                e.Graphics.DrawLine(NewPen, TempX, y2, TempX, Y)
                            End If
                            TempX = TempX + dgv.Columns(i).Width
                        End If
                    End If
                    i += 1
                End While

                'Totalline
                e.Graphics.DrawLine(NewPen, e.MarginBounds.Left, Y, e.MarginBounds.Right, Y)

                ' On a break the font, pen and brush are released here because the method returns
                ' before reaching the disposals at the end.
                Font.Dispose()
                NewPen.Dispose()
                SolidBrush.Dispose()
                ' HasMorePages makes the PrintDocument raise PrintPage again. The next call
                ' redraws the header and headings, then continues from LineCount. Totals are never
                ' drawn on a page that breaks.
                e.HasMorePages = True
                Return
            End If
        End While

        ' With rdoFix checked, the totals are pushed down to a fixed spot on short tables: for UD
        ' 15 and a row pitch of 20, the rule goes at y2 + 17 × 20 = y2 + 340. If LineCount has
        ' reached UD, Y stays where the last row left it.
        If rdoFix.Checked = True Then

            If LineCount < Convert.ToInt32(UD.Value) Then
                Y = y2 + ((Convert.ToInt32(UD.Value) + 2) * (Font.Height + YPosition))
            Else
            End If
        End If

        ' The rule above the totals row, followed by a gap.
        e.Graphics.DrawLine(NewPen, e.MarginBounds.Left, Y, e.MarginBounds.Right, Y)
        Y = Y + YPosition
        Dim SummationNode As TreeNodeCollection
        ' Each checked child of "Summation" asks for one total. All totals are drawn at the same
        ' Y, so they form a single row, each under its own column.
        SummationNode = tv.Nodes("Summation").Nodes
        For Each tnode As TreeNode In SummationNode
            Dim IsChecked As Boolean = tnode.Checked
            If IsChecked = True Then
                ' The node name after its first five characters must be a dgv column name, so a
                ' node name shorter than five characters makes Substring throw.
                Dim vFielName As String = tnode.Name.Substring(5)
                ' The summation node uses the name NonTaxableAmt, while the grid column is
                ' NonTaxable, so the name is changed to find the column.
                If vFielName = "NonTaxableAmt" Then vFielName = "NonTaxable"
                ' A total is printed only if its column is visible, because hidden columns have no
                ' place on the page.
                Dim IsVisible As Boolean = dgv.Columns(vFielName).Visible
                If IsVisible = True Then
                    Dim Tot As Double = 0
                    TempX = e.MarginBounds.Left
                    Dim para1 As Integer = dgv.ColumnCount - 1
                    Dim i2 As Integer = 0
                    ' Walks all visible columns only to work out the x position of the one column
                    ' that matches vFielName; the other columns just advance TempX.
                    While (i2 <= para1)
                        If dgv.Columns(i2).Visible Then
                            Dim FitemName As String = dgv.Columns(i2).HeaderText
                            Dim ftemSize As SizeF = e.Graphics.MeasureString(FitemName, Font)
                            Dim FitemAlignment As String = "Left"
                            Dim FitemXStart As Integer = 0
                            Dim FitemXStartWidth As Integer = 0
                            Dim str As String
                            If dgv.Columns(i2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft Then
                                FitemAlignment = "Left"
                            End If
                            If dgv.Columns(i2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                                FitemAlignment = "Center"
                            End If
                            If dgv.Columns(i2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight Then
                                FitemAlignment = "Right"
                            End If
                            FitemXStart = TempX
                            FitemXStartWidth = TempX + dgv.Columns(i2).Width

                            If dgv.Columns(i2).Name = vFielName Then
                                ' The total text comes from a label on frm. A summation column
                                ' with no label mapped here, such as a percentage or rate column,
                                ' prints "0.00".
                                str = "0.00"
                                If vFielName = "Qty" Then
                                    str = frm.lblQty.Text
                                End If
                                If vFielName = "Free" Then
                                    str = frm.lblFree.Text
                                End If
                                If vFielName = "GrossAmt" Then
                                    str = frm.lblGrossAmt.Text
                                End If
                                If vFielName = "DisAmt" Then
                                    str = frm.lblItemDiscount.Text
                                End If
                                If vFielName = "Amount" Then
                                    str = frm.lblAmount.Text
                                End If
                                If vFielName = "TaxableAmt" Then
                                    str = frm.lblTaxableAmt.Text
                                End If
                                If vFielName = "NonTaxable" Then
                                    str = frm.lblNonTaxAmt.Text
                                End If
                                If vFielName = "CGSTAmt" Then
                                    str = frm.lblCGSTAmt.Text
                                End If
                                If vFielName = "SGSTAmt" Then
                                    str = frm.lblSGSTAmt.Text
                                End If
                                If vFielName = "IGSTAmt" Then
                                    str = frm.lblIGSTAmt.Text
                                End If
                                If vFielName = "CessAmt" Then
                                    str = frm.lblCessAmt.Text
                                End If
                                If vFielName = "TaxAmt" Then
                                    str = frm.lblTaxAmt.Text
                                End If
                                If vFielName = "NetAmt" Then
                                    str = frm.lblNetAmt.Text
                                End If

                                ' Totals use the column's header alignment, so each total lines up
                                ' with its column's values and heading.
                                If FitemAlignment = "Right" Then
                                    ftemSize = e.Graphics.MeasureString(str, Font)
                                    ' The total text is measured again here, replacing the heading
                                    ' measurement made above, so its right end sits on the column
                                    ' edge.
                                    Point = New Point(FitemXStartWidth - ftemSize.Width, Y)
                                    e.Graphics.DrawString(str, Font, Brushes.Black, Point)
                                ElseIf FitemAlignment = "Center" Then
                                    Dim newRectangle As New RectangleF(FitemXStart, Y, FitemXStartWidth - FitemXStart, Font.Height)
                                    Dim format As New StringFormat
                                    format.Alignment = StringAlignment.Center
                                    format.LineAlignment = StringAlignment.Center
                                    e.Graphics.DrawString(str, Font, Brushes.Black, newRectangle, format)
                                    format.Dispose()
                                Else
                                    Point = New Point(FitemXStart, Y)
                                    e.Graphics.DrawString(str, Font, Brushes.Black, Point)
                                End If
                            End If
                            ' TempX advances for every visible column, matching or not, so the
                            ' next total starts from the correct position.
                            TempX = TempX + dgv.Columns(i2).Width
                        End If
                        i2 += 1
                    End While
                End If
            End If
        Next

        ' One line of height for the totals row, then the rule that closes the table on the last
        ' page.
        Y = Y + Font.Height + YPosition
        e.Graphics.DrawLine(NewPen, e.MarginBounds.Left, Y, e.MarginBounds.Right, Y)


        ' Vertical column lines for the last page run from y2 down to the bottom rule, so they
        ' span the headings, rows and totals. The same margin clip and chkVerticalLine setting
        ' apply as on a page break.
        TempX = e.MarginBounds.Left
        Dim yTotalLine As Integer
        Dim xTotalLine As Integer

        Dim Totalpara1 As Integer = dgv.ColumnCount - 1
        Dim j As Integer = 0
        While (j <= Totalpara1)
            If dgv.Columns(j).Visible Then
                yTotalLine = 0
                xTotalLine = 0
                If e.MarginBounds.Right >= TempX Then
                    yTotalLine = -(xTotalLine = TempX)
                    If chkVerticalLine.Checked = True Then
                        'Totalline
                        e.Graphics.DrawLine(NewPen, TempX, y2, TempX, Y)
                    End If
                    TempX = TempX + dgv.Columns(j).Width
                End If
            End If
            j += 1
        End While

        ' The table font is released here; the Font variable is then reused for each footer label.
        Font.Dispose()
        ' Footer height is the same field used in the page-break test. Its rule is placed that far
        ' above the bottom margin, so a footer height of 100 with a bottom margin of 1000 puts the
        ' rule at 900.
        Dim pHeight As Integer = Convert.ToInt32(txtFooterHeight.Text)

        If chkFooterLine.Checked = True Then
            ' The footer rule is drawn only on the last page, because earlier pages return before
            ' reaching this point.
            e.Graphics.DrawLine(NewPen, e.MarginBounds.Left, e.MarginBounds.Bottom - pHeight, e.MarginBounds.Right, e.MarginBounds.Bottom - pHeight)
        End If

        ' Footer pass: the same matching as in the header pass, but against children of "Footer",
        ' and labels must have TabIndex 4.
        For Each ctrl As Control In pl.Controls
            If TypeOf ctrl Is Label Then
                ' Labels print at their designer location, so footer labels must already sit low
                ' enough in pl to fall inside the footer area.
                If ctrl.TabIndex = 4 Then
                    Dim ss As Boolean
                    For Each tnode As TreeNode In tv.Nodes("Footer").Nodes
                        If ctrl.Name = tnode.Name Then
                            ss = tnode.Checked
                        End If
                    Next
                    If ss = True Then
                        Point = New Point(ctrl.Location.X, ctrl.Location.Y)
                        Font = New Font(ctrl.Font.Name, ctrl.Font.Size, FontStyle.Regular)
                        If ctrl.Font.Bold = True Then
                            Font.Dispose()
                            Font = New Font(ctrl.Font.Name, ctrl.Font.Size, FontStyle.Bold)
                        End If
                        e.Graphics.DrawString(ctrl.Text, Font, SolidBrush, Point)
                        Font.Dispose()
                    End If
                End If
            End If
            ' Footer PictureBoxes print only as outlines, even one named CompanyLogo; the logo
            ' image is drawn only by the header pass.
            If TypeOf ctrl Is PictureBox Then
                Dim IsChecked As Boolean
                For Each tnode As TreeNode In tv.Nodes("Footer").Nodes
                    If ctrl.Name = tnode.Name Then
                        IsChecked = tnode.Checked
                    End If
                Next
                If IsChecked = True Then
                    e.Graphics.DrawRectangle(Pens.Black, ctrl.Location.X, ctrl.Location.Y, ctrl.Width, ctrl.Height)
                End If
            End If
        Next

        ' The pen and brush are released at the end of the last page. The page-break path releases
        ' its own copies before returning.
        NewPen.Dispose()
        SolidBrush.Dispose()

        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
