' Draws one printed page of a layout-driven item listing from three sources: the layout panel pl,
' the column setup in dgv and the item grid and total labels on frm. The page is built top to
' bottom. Header labels and pictures come first, then column headings, one row per grid line, then
' a totals line, then optional vertical rules, then footer labels and pictures. A single vertical
' cursor, yPos, is passed from section to section, so each section starts where the previous one
' ended. The tree view tv decides which header, footer and total items appear. The fields
' LineCount and Lines are advanced by the row loop and are not reset here, so they carry over
' between calls.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class frmRollPrint
    Inherits System.Windows.Forms.Form
#Region "Print Preview"
    ''' <summary>
    ''' Handles a PrintPage event by drawing straight onto e.Graphics in page pixels. Control
    ''' positions from pl are used as page coordinates. Column widths and order come from dgv. Cell
    ''' text is read from frm.grd using the column index fields on frm. Any exception ends drawing
    ''' at the point it occurred and is reported in a message box. Whatever was already drawn stays
    ''' on the page.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try

            Dim pen As New Pen(Brushes.Black)
            ' Gap in pixels added after each horizontal rule and after each body row, so text does
            ' not touch the lines.
            Dim spacing As Integer = 5
            Dim printBrush As New SolidBrush(Color.Black)
            Dim printFont As System.Drawing.Font
            Dim printArea As Point
            Dim linesPerPage As Integer = 0
            Dim yPos As Integer
            Dim XPos, i As Integer
            Dim ImageHeight, ImageWidth As Single
            Dim chkoutput As Boolean
            Dim TEXT As String = ""
            Dim CheckX As Integer
            Dim cellValue As Object
            Dim yPos1 As Integer
            Dim k As Integer

            Dim ToPrintString, strDescr, ToPrintString_SRNo, ToPrintString_Desp, ToPrintString_Qty, ToPrintString_Rate1, ToPrintString_MRP, ToPrintString_Rate2, ToPrintString_Amount, ToPrintString_NetAmt As String
            Dim str As String = ""

            Dim width, width2, width3, Y As Integer
            Dim RealselectColumn As String = ""
            Dim CurrentWidth As Integer
            '           Header-------------------------------------------------------------------------------
            For Each c As Control In pl.Controls
                ' TabIndex marks which section a panel label belongs to. Labels with 0 are
                ' page-header labels, and labels with 4 are picked up by the footer pass further
                ' down.
                If TypeOf (c) Is Label Then
                    If c.TabIndex = 0 Then
                        Dim a As Boolean
                        ' A label prints only if a node under "Header" with the same name is
                        ' checked. If no node matches, a stays False and the label is skipped. If
                        ' several nodes share the name, the last one decides.
                        For Each n As TreeNode In tv.Nodes("Header").Nodes
                            If c.Name = n.Name Then
                                a = n.Checked
                            End If
                        Next
                        If a = True Then
                            ' The label's panel location is used unchanged as the page position,
                            ' so the panel is treated as a one-to-one pixel map of the page.
                            printArea = New Point(c.Location.X, c.Location.Y)
                            ' The font is rebuilt from name and size, and only boldness is carried
                            ' over. Italic or underline set on the panel label does not reach the
                            ' page.
                            printFont = New System.Drawing.Font(c.Font.Name, c.Font.Size, System.Drawing.FontStyle.Regular)
                            If c.Font.Bold = True Then
                                printFont = New System.Drawing.Font(c.Font.Name, c.Font.Size, System.Drawing.FontStyle.Bold)
                            End If
                            e.Graphics.DrawString(c.Text, printFont, printBrush, printArea)
                        End If
                    End If
                End If
                ' Picture boxes are not filtered by TabIndex. Every picture box in pl is checked
                ' against the "Header" nodes, including ones that the footer pass later draws.
                If TypeOf (c) Is PictureBox Then
                    Dim a As Boolean
                    For Each n As TreeNode In tv.Nodes("Header").Nodes
                        If c.Name = n.Name Then
                            a = n.Checked
                        End If
                    Next
                    If a = True Then
                        If c.Name = "CompanyLogo" Then
                            If Not CompanyLogo.BackgroundImage Is Nothing Then
                                ' The logo image is stretched to the on-panel size of CompanyLogo.
                                ' When no background image is set, nothing is drawn for it.
                                e.Graphics.DrawImage(CompanyLogo.BackgroundImage, CompanyLogo.Location.X, CompanyLogo.Location.Y, CompanyLogo.Width, CompanyLogo.Height)
                            End If
                        ElseIf c.Name = "Box1" Or c.Name = "Box2" Then
                            ' Box1 and Box2 are printed only as outlines at their panel bounds.
                            ' Any other checked picture box name in this pass draws nothing.
                            e.Graphics.DrawRectangle(System.Drawing.Pens.DarkSlateGray, c.Location.X, c.Location.Y, c.Width, c.Height)
                        End If
                    End If
                End If
            Next

            ' The first rule sits right below the header band. For example, a header height of 150
            ' and a margin of 20 put the rule at y=170 and the column headings at y=175. Text that
            ' is not a whole number makes Convert.ToInt32 throw, which ends the page through the
            ' catch block.
            yPos = Convert.ToInt32(txtHeaderHeight.Text) + Convert.ToInt32(txtMargin.Text)
            e.Graphics.DrawLine(pen, e.MarginBounds.Left, yPos, e.MarginBounds.Right, yPos)
            ' Y keeps the y of this top rule so the optional vertical column lines can start from
            ' it later.
            Y = yPos
            yPos = yPos + spacing
            width = e.MarginBounds.Left
            ' width2 is the running x of the current column's left edge, starting at the left
            ' margin and growing by each visible column's dgv width.
            width2 = e.MarginBounds.Left
            ' column Name-------------------------------------------------------------------------------
            printFont = New System.Drawing.Font(cboItemFont.Text, CSng(txtItemSize.Text), FontStyle.Regular)
            Dim ColName As String = ""
            ' Columns are visited in on-screen order by finding, for each position i, the column
            ' whose DisplayIndex equals i. The same lookup is repeated for body rows, totals and
            ' vertical lines, so all four sections share one column order.
            For i = 0 To dgv.Columns.Count - 1
                For Each Col As DataGridViewColumn In dgv.Columns
                    If i = Col.DisplayIndex Then
                        ColName = Col.Name
                    End If
                Next
                ' Hidden columns are skipped entirely and do not advance width2, so they take up
                ' no horizontal space on the page.
                If dgv.Columns(ColName).Visible = True Then
                    Dim measure As SizeF = (e.Graphics.MeasureString(dgv.Columns(ColName).HeaderText, printFont))
                    Dim ColNameAlignment As String = "Left"
                    Dim Ly1 As Integer = 0
                    Dim Lx2 As Integer = 0
                    ' Only the three Middle alignments are recognised. Any other header alignment,
                    ' including NotSet or the Top and Bottom variants, falls back to Left.
                    If dgv.Columns(ColName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft Then
                        ColNameAlignment = "Left"
                    End If
                    If dgv.Columns(ColName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                        ColNameAlignment = "Center"
                    End If
                    If dgv.Columns(ColName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight Then
                        ColNameAlignment = "Right"
                    End If
                    ' Ly1 is the column's left edge and Lx2 its right edge on the page. Both come
                    ' from width2 plus the dgv column width in pixels.
                    Ly1 = width2
                    Lx2 = width2 + dgv.Columns(ColName).Width
                    ' A heading is drawn only when its measured width fits between the column
                    ' start and the right margin. The column still advances width2 even if its
                    ' heading was skipped.
                    If e.MarginBounds.Right >= width2 + measure.Width Then
                        If ColNameAlignment = "Right" Then
                            measure = (e.Graphics.MeasureString(dgv.Columns(ColName).HeaderText, printFont))
                            ' Right alignment ends the text at the column's right edge. For a
                            ' column starting at 100 that is 80 wide, with text 30 wide, the text
                            ' starts at x=150. The Single result is rounded to a whole pixel for
                            ' the Point.
                            printArea = New Point(Lx2 - measure.Width, yPos)
                            e.Graphics.DrawString(dgv.Columns(ColName).HeaderText, printFont, Brushes.Black, printArea)
                        ElseIf ColNameAlignment = "Center" Then
                            ' Centered headings use a one-line-high rectangle over the column, and
                            ' StringFormat centers the text both across and down inside it.
                            Dim rect As New RectangleF(Ly1, yPos, Lx2 - Ly1, printFont.Height)
                            Dim sf As New StringFormat()
                            sf.Alignment = StringAlignment.Center
                            sf.LineAlignment = StringAlignment.Center
                            e.Graphics.DrawString(dgv.Columns(ColName).HeaderText, printFont, Brushes.Black, rect, sf)
                        Else
                            printArea = New Point(Ly1, yPos)
                            e.Graphics.DrawString(dgv.Columns(ColName).HeaderText, printFont, Brushes.Black, printArea)
                        End If

                    End If
                    width2 = width2 + dgv.Columns(ColName).Width
                End If
            Next
            ' The heading row takes one font height. The double-height option adds a second font
            ' height, which leaves room for headings that wrap or for visual spacing.
            yPos = yPos + printFont.Height
            If chkDoubleHeaderHeight.Checked = True Then
                yPos = yPos + printFont.Height
            End If
            yPos = yPos + spacing
            'Column Name End----------------------------------------------------------------------------
            'Draw Body line First---------------------------------------------------------------------------
            e.Graphics.DrawLine(pen, e.MarginBounds.Left, yPos, e.MarginBounds.Right, yPos)
            yPos1 = yPos
            yPos = yPos + spacing
            'Draw Body line First End----------------------------------------------------------------------------
            'Cell Value-----------------------------------------------------------------------------------
            Do While LineCount < frm.grd.Rows - 2
                ' Lines counts printed text lines, including description second lines. LineCount
                ' counts grid rows. Both are fields, so their values outlive this call.
                Lines = Lines + 1
                LineCount = LineCount + 1
                ' Each row restarts at the left margin. The same display-order walk then places
                ' every cell under its heading.
                width2 = e.MarginBounds.Left
                For i = 0 To dgv.ColumnCount - 1
                    For Each Col As DataGridViewColumn In dgv.Columns
                        If i = Col.DisplayIndex Then
                            ColName = Col.Name
                        End If
                    Next
                    If dgv.Columns(ColName).Visible = True Then
                        Dim measure As SizeF
                        Dim ColNameAlignment As String = "Left"
                        Dim Lx1 As Integer = 0
                        Dim Lx2 As Integer = 0
                        ' Body cells take their alignment from the column's header cell style, not
                        ' from its cell style, so headings and values always line up the same way.
                        If dgv.Columns(ColName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft Then
                            ColNameAlignment = "Left"
                        End If
                        If dgv.Columns(ColName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                            ColNameAlignment = "Center"
                        End If
                        If dgv.Columns(ColName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight Then
                            ColNameAlignment = "Right"
                        End If
                        Lx1 = width2
                        Lx2 = width2 + dgv.Columns(ColName).Width
                        ' The rectangle and format for centered text are built once per cell.
                        ' Every Center branch below reuses them, and the description line moves
                        ' them down first.
                        Dim rect As New RectangleF(Lx1, yPos, Lx2 - Lx1, printFont.Height)
                        Dim sf As New StringFormat()
                        sf.Alignment = StringAlignment.Center
                        sf.LineAlignment = StringAlignment.Center

                        ' The serial number is the grid row index with a leading space, padded to
                        ' two digits. Row 7 prints " 07" and row 123 prints " 123".
                        If dgv.Columns(ColName).Name = "SlNo" Then
                            printArea = New Point(Lx1, yPos)
                            e.Graphics.DrawString(" " & LineCount.ToString("00"), printFont, Brushes.Black, printArea)
                        End If

                        If dgv.Columns(ColName).Name = "ItemCode" Then
                            TEXT = frm.grd.Cell(LineCount, frm.ICo).Text
                            ' Val returns 0 for text that is not numeric, giving an empty code,
                            ' whereas the header sizes use Convert, which throws. A negative width
                            ' makes PadRight throw, and the catch block then stops the page.
                            CheckX = Val(txtItemWidth.Text)
                            ' Padding and then cutting gives exactly CheckX characters. With a
                            ' width of 10, "ABC" becomes "ABC" plus seven spaces and
                            ' "ABCDEFGHIJKL" becomes "ABCDEFGHIJ". Item codes and item names share
                            ' this one width setting.
                            TEXT = TEXT.PadRight(CheckX, " "c)
                            TEXT = TEXT.Substring(0, CheckX)
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If

                        If dgv.Columns(ColName).Name = "ItemName" Then
                            TEXT = frm.grd.Cell(LineCount, frm.INa).Text
                            CheckX = Val(txtItemWidth.Text)

                            ' The description is appended before the width cut, so a long name can
                            ' push the appended description partly or wholly off the printed text.
                            If chkModifierAsItemExtension.Checked = True And frm.grd.Cell(LineCount, frm.Des).Text <> "" Then
                                TEXT = TEXT & " - " & frm.grd.Cell(LineCount, frm.Des).Text
                            End If

                            TEXT = TEXT.PadRight(CheckX, " "c)
                            TEXT = TEXT.Substring(0, CheckX)

                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If

                            ' The description gets a line of its own below the name, and yPos
                            ' moves down for it. Since yPos is shared by the whole row, any column
                            ' that comes after ItemName in display order is drawn on this second
                            ' line. When both description options are on, the description prints
                            ' twice: once appended and once on its own line.
                            If chkDescriptionASLine2.Checked = True Then
                                TEXT = frm.grd.Cell(LineCount, frm.Des).Text
                                If TEXT.Trim <> "" Then
                                    yPos = yPos + printFont.Height + spacing
                                    Lines = Lines + 1
                                    ' The prebuilt center rectangle still holds the row's first y,
                                    ' so it is moved down to match the description line.
                                    rect.Y = yPos
                                    If ColNameAlignment = "Right" Then
                                        measure = (e.Graphics.MeasureString(TEXT, printFont))
                                        printArea = New Point(Lx2 - measure.Width, yPos)
                                        e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                                    ElseIf ColNameAlignment = "Center" Then
                                        e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                                    Else
                                        printArea = New Point(Lx1, yPos)
                                        e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                                    End If
                                End If
                            Else
                                ' This reserves an empty second line under the name. Unlike the
                                ' description case, Lines is not increased here.
                                If chkItemLine2.Checked = True Then
                                    yPos = yPos + printFont.Height + spacing
                                End If
                            End If
                        End If

                        If dgv.Columns(ColName).Name = "Qty" Then
                            ' Qty, Free, Rate, MRP, GrossAmt, DisPer, DisAmt, Amount, NonTaxable,
                            ' TaxPer, TaxAmt and NetAmt all print the grid cell text exactly as
                            ' stored, with no reformatting. Only ARate, AAmt and TaxableAmt are
                            ' computed here.
                            TEXT = frm.grd.Cell(LineCount, frm.Qty).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "Free" Then
                            TEXT = frm.grd.Cell(LineCount, frm.Free).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "Rate" Then
                            TEXT = frm.grd.Cell(LineCount, frm.Rat).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If

                        End If
                        If dgv.Columns(ColName).Name = "MRP" Then
                            TEXT = frm.grd.Cell(LineCount, frm.MRP).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If

                        End If
                        If dgv.Columns(ColName).Name = "ARate" Then
                            ' The average rate is the taxable value divided by the quantity,
                            ' rounded to GPriceRound places and then shown with two decimals. For
                            ' example, 250 over 3 gives 83.333…, which prints as 83.33 when
                            ' GPriceRound is 2. A GPriceRound above 2 still shows only two
                            ' decimals because of the format.
                            TEXT = System.Math.Round(Val(frm.grd.Cell(LineCount, frm.txbl).Text) / Val(frm.grd.Cell(LineCount, frm.Qty).Text), GPriceRound).ToString("0.00")
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "AAmt" Then
                            ' The taxable value is rounded to GCurrencyRound places and always
                            ' shown with two decimals. For example, 1200.456 prints as 1200.46
                            ' when GCurrencyRound is 2.
                            TEXT = System.Math.Round(Val(frm.grd.Cell(LineCount, frm.txbl).Text), GCurrencyRound).ToString("0.00")
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "GrossAmt" Then
                            TEXT = frm.grd.Cell(LineCount, frm.groAmt).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "DisPer" Then
                            TEXT = frm.grd.Cell(LineCount, frm.DisPer).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "DisAmt" Then
                            TEXT = frm.grd.Cell(LineCount, frm.DisAmt).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "Amount" Then
                            TEXT = frm.grd.Cell(LineCount, frm.Amt).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "TaxableAmt" Then
                            ' The taxable amount is the taxable value minus the non-taxable value.
                            ' It has no format string, so trailing zeros are dropped: 1200 minus
                            ' 200 prints 1000, and 100.50 prints as 100.5.
                            TEXT = System.Math.Round(Val(frm.grd.Cell(LineCount, frm.txbl).Text) - Val(frm.grd.Cell(LineCount, frm.Ntxbl).Text), GCurrencyRound).ToString
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "NonTaxable" Then
                            TEXT = frm.grd.Cell(LineCount, frm.Ntxbl).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If

                        If dgv.Columns(ColName).Name = "TaxPer" Then
                            TEXT = frm.grd.Cell(LineCount, frm.TPer).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "TaxAmt" Then
                            TEXT = frm.grd.Cell(LineCount, frm.TaxAmt).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        If dgv.Columns(ColName).Name = "NetAmt" Then
                            TEXT = frm.grd.Cell(LineCount, frm.NetAmt).Text
                            If ColNameAlignment = "Right" Then
                                measure = (e.Graphics.MeasureString(TEXT, printFont))
                                printArea = New Point(Lx2 - measure.Width, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            ElseIf ColNameAlignment = "Center" Then
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, rect, sf)
                            Else
                                printArea = New Point(Lx1, yPos)
                                e.Graphics.DrawString(TEXT, printFont, Brushes.Black, printArea)
                            End If
                        End If
                        ' Every visible column advances the x cursor, whether or not its name
                        ' matched one of the branches above. A column with an unrecognised name
                        ' therefore stays as a blank space.
                        width2 = width2 + dgv.Columns(ColName).Width
                    End If
                Next
                ' A row's height is one font height plus spacing. A description line adds its own
                ' height inside the row, before this step.
                yPos = yPos + printFont.Height + spacing
            Loop
            ' This closing rule under the last row is also the top of the totals line.
            e.Graphics.DrawLine(pen, e.MarginBounds.Left, yPos, e.MarginBounds.Right, yPos)
            yPos = yPos + spacing
            Dim childColName, mystring As String
            ' Each checked node under "Summation" puts one total under the matching column. yPos
            ' is not moved inside this loop, so all totals share a single line.
            Dim NodeCollection As TreeNodeCollection = tv.Nodes("Summation").Nodes
            For Each tn As TreeNode In NodeCollection
                If tn.Checked = True Then
                    ' The first five characters of the node name are dropped to get the dgv column
                    ' name. A node name shorter than five characters throws, and the catch block
                    ' ends the page.
                    childColName = tn.Name.Substring(5)
                    ' The total node for the non-taxable amount uses a longer name than its
                    ' column, so the name is mapped back to the column name before the lookup.
                    If childColName = "NonTaxableAmt" Then childColName = "NonTaxable"
                    If dgv.Columns(childColName).Visible = True Then
                        Dim TotalValue As Double = 0
                        ' The x cursor restarts for each total. The full display-order walk is
                        ' repeated only to find the left and right edges of the one matching
                        ' column.
                        width2 = e.MarginBounds.Left
                        For i = 0 To dgv.ColumnCount - 1
                            For Each Col As DataGridViewColumn In dgv.Columns
                                If i = Col.DisplayIndex Then
                                    ColName = Col.Name
                                End If
                            Next
                            If dgv.Columns(ColName).Visible = True Then
                                Dim measure As SizeF = (e.Graphics.MeasureString(dgv.Columns(ColName).HeaderText, printFont))
                                Dim ColNameAlignment As String = "Left"
                                Dim Ly1 As Integer = 0
                                Dim Lx2 As Integer = 0
                                If dgv.Columns(ColName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft Then
                                    ColNameAlignment = "Left"
                                End If
                                If dgv.Columns(ColName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                                    ColNameAlignment = "Center"
                                End If
                                If dgv.Columns(ColName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight Then
                                    ColNameAlignment = "Right"
                                End If
                                Ly1 = width2
                                Lx2 = width2 + dgv.Columns(ColName).Width
                                If dgv.Columns(ColName).Name = childColName Then
                                    ' Columns with no label mapping below, such as Rate, MRP,
                                    ' DisPer or TaxPer, print a total of "0.00" when their node is
                                    ' checked.
                                    mystring = "0.00"
                                    If childColName = "Qty" Then
                                        mystring = frm.lblQty.Text
                                    End If
                                    If childColName = "Free" Then
                                        mystring = frm.lblFree.Text
                                    End If

                                    If childColName = "AAmt" Then
                                        ' The combined amount total is the taxable plus
                                        ' non-taxable label values. For example, 1000 and 200
                                        ' print as 1200.00.
                                        TotalValue = Val(frm.lblTaxableAmt.Text) + Val(frm.lblNonTaxAmt.Text)
                                        mystring = TotalValue.ToString("0.00")
                                    End If

                                    If childColName = "GrossAmt" Then
                                        mystring = frm.lblGrossAmt.Text
                                    End If
                                    If childColName = "DisAmt" Then
                                        mystring = frm.lblItemDiscount.Text
                                    End If
                                    If childColName = "Amount" Then
                                        mystring = frm.lblAmount.Text
                                    End If
                                    If childColName = "TaxableAmt" Then
                                        mystring = frm.lblTaxableAmt.Text
                                    End If
                                    If childColName = "NonTaxable" Then
                                        mystring = frm.lblNonTaxAmt.Text
                                    End If
                                    If childColName = "TaxAmt" Then
                                        mystring = frm.lblTaxAmt.Text

                                    End If
                                    If childColName = "NetAmt" Then
                                        mystring = frm.lblNetAmt.Text
                                    End If

                                    ' Unlike the column headings, totals are drawn with no check
                                    ' against the right margin.
                                    If ColNameAlignment = "Right" Then
                                        measure = (e.Graphics.MeasureString(mystring, printFont))
                                        printArea = New Point(Lx2 - measure.Width, yPos)
                                        e.Graphics.DrawString(mystring, printFont, Brushes.Black, printArea)
                                    ElseIf ColNameAlignment = "Center" Then
                                        Dim rect As New RectangleF(Ly1, yPos, Lx2 - Ly1, printFont.Height)
                                        Dim sf As New StringFormat()
                                        sf.Alignment = StringAlignment.Center
                                        sf.LineAlignment = StringAlignment.Center
                                        e.Graphics.DrawString(mystring, printFont, Brushes.Black, rect, sf)
                                    Else
                                        printArea = New Point(Ly1, yPos)
                                        e.Graphics.DrawString(mystring, printFont, Brushes.Black, printArea)
                                    End If
                                End If
                                width2 = width2 + dgv.Columns(ColName).Width
                            End If
                        Next
                    End If
                End If
            Next
            ' One line height below the shared totals line comes the bottom rule. This rule is the
            ' lower end of the vertical column lines.
            yPos = yPos + printFont.Height + spacing
            e.Graphics.DrawLine(pen, e.MarginBounds.Left, yPos, e.MarginBounds.Right, yPos)
            yPos1 = yPos
            ' The optional vertical lines run from the top rule (Y) to the bottom rule (yPos), one
            ' at the left edge of each visible column. Only edges that fall within the right
            ' margin are drawn.
            If chkVerticalLine.Checked = True Then
                width2 = e.MarginBounds.Left
                For i = 0 To dgv.ColumnCount - 1
                    For Each Col As DataGridViewColumn In dgv.Columns
                        If i = Col.DisplayIndex Then
                            ColName = Col.Name
                        End If
                    Next
                    If dgv.Columns(ColName).Visible = True Then
                        Dim x1 As Integer = 0
                        Dim x2 As Integer = 0
                        RealselectColumn = ""
                        CurrentWidth = 0
                        If e.MarginBounds.Right >= width2 Then
                            x1 = width2
                            x2 = width2
                            ' x1 and x2 are equal, so each line is strictly vertical at the
                            ' column's left edge.
                            e.Graphics.DrawLine(pen, x1, Y, x2, yPos)
                            width2 = width2 + dgv.Columns(ColName).Width
                        End If
                    End If
                Next
            End If

            'Cell Value End-----------------------------------------------------------------------------------

            Y = Convert.ToInt32(txtFooterHeight.Text) + Convert.ToInt32(txtMargin.Text)

            ' Y now holds the footer band height plus margin. The footer band is treated as the
            ' bottom Y pixels of the panel. Footer labels are those with TabIndex 4 whose names
            ' are checked under "Footer".
            For Each c As Control In pl.Controls
                If TypeOf (c) Is Label Then
                    If c.TabIndex = 4 Then
                        Dim a As Boolean
                        For Each n As TreeNode In tv.Nodes("Footer").Nodes
                            If c.Name = n.Name Then
                                a = n.Checked
                            End If
                        Next
                        If a = True Then
                            ' A footer item keeps its offset within the footer band but is placed
                            ' below the body instead of at the page bottom. For example, with a
                            ' panel 1100 high, a footer of 180 and a margin of 20, the band starts
                            ' at 900, so a label at panel y 930 prints 30 pixels below the bottom
                            ' rule.
                            printArea = New Point(c.Location.X, yPos + (c.Location.Y - (pl.Height - Y)))
                            printFont = New System.Drawing.Font(c.Font.Name, c.Font.Size, System.Drawing.FontStyle.Regular)
                            If c.Font.Bold = True Then
                                printFont = New System.Drawing.Font(c.Font.Name, c.Font.Size, System.Drawing.FontStyle.Bold)
                            End If
                            e.Graphics.DrawString(c.Text, printFont, printBrush, printArea)
                        End If
                    End If
                End If
                If TypeOf (c) Is PictureBox Then
                    Dim a As Boolean
                    For Each n As TreeNode In tv.Nodes("Footer").Nodes
                        If c.Name = n.Name Then
                            a = n.Checked
                        End If
                    Next
                    If a = True Then
                        If c.Name = "Barcode" Or c.Name = "UPIQRCode" Then
                            ' The barcode and UPI QR images use the same band offset and are
                            ' stretched to their panel size. They are drawn only when a background
                            ' image exists.
                            If Not c.BackgroundImage Is Nothing Then
                                printArea = New Point(c.Location.X, yPos + (c.Location.Y - (pl.Height - Y)))
                                e.Graphics.DrawImage(c.BackgroundImage, c.Location.X, yPos + (c.Location.Y - (pl.Height - Y)), c.Width, c.Height)
                            End If
                        ElseIf c.Name = "Box3" Or c.Name = "Box4" Then
                            ' Box3 and Box4 are outlined at the same shifted position. Other
                            ' checked footer picture boxes draw nothing.
                            printArea = New Point(c.Location.X, yPos + (c.Location.Y - (pl.Height - Y)))
                            e.Graphics.DrawRectangle(System.Drawing.Pens.DarkSlateGray, c.Location.X, yPos + (c.Location.Y - (pl.Height - Y)), c.Width, c.Height)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure, including bad numeric text, a missing column or a short node name,
            ' shows only the exception message. The handler then returns normally with whatever
            ' was already drawn on the page.
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region
End Class
