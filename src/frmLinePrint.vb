' Edits and prints a plain-text line-printer bill template for the calling form passed to
' LoadWindow. The template sits in a TextBox. It starts as a built-in default and is replaced by
' the saved file Resources\<company code>\<VchType>_LinePrint.txt when that file exists. Tree
' nodes append placeholder tags to it, and Save writes it back. Print walks the template line by
' line, replaces each <Tag> with a value read late-bound from the calling form, expands the line
' after a <TABLE> line once per grid row, writes the result to a temp file and passes it to
' clsLinePrinter. LoadWindow must run before the form loads, because every path and value is read
' through frm.
Imports System.IO

Public Class frmLinePrint
    ''' <summary>
    ''' Calling form, held late-bound. The loaders and Print reach VchType, grd, its column-index
    ''' members, the total labels and the combo boxes by name at run time, so a form passed in needs
    ''' each member that a used tag touches, or that call throws.
    ''' </summary>
    Dim frm As Object
    ''' <summary>
    ''' Evaluated once when this form object is constructed, so it uses GCompanyCode as it stood at
    ''' that moment. Save creates the folder on demand.
    ''' </summary>
    Dim Path As String = Application.StartupPath + "\Resources\" & GCompanyCode

#Region " On Load - frmLinePrint "

    ''' <summary>
    ''' Repeats the load already done by LoadWindow. If frm is still Nothing, frm.VchType throws,
    ''' the empty Catch swallows it, and the tree is left collapsed with nothing selected.
    ''' </summary>
    Private Sub frmLinePrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Default_Template_Load()
            Dim _Path = Path & "\" & frm.VchType & "_LinePrint.txt"
            Template_Load(_Path)

            ' Selecting the first root node raises AfterSelect, but a level-0 node adds no tag, so
            ' loading never changes the text.
            tv.ExpandAll()
            tv.SelectedNode = tv.Nodes(0)

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Save - TemplateSettings "

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Save()
    End Sub

    ''' <summary>
    ''' Overwrites the template file for the current company and VchType with the TextBox lines, one
    ''' WriteLine per line, so Template_Load reads back the same lines. Any IO error is shown in a
    ''' message box instead of being raised to the caller.
    ''' </summary>
    Sub Save()
        Try
            If Not Directory.Exists(Path) Then
                Directory.CreateDirectory(Path)
            End If
            Dim _Path As String = Path & "\" & frm.VchType & "_LinePrint.txt"
            Dim _SW As New System.IO.StreamWriter(_Path)
            For i As Integer = 0 To txt.Lines.Count - 1
                Dim Lin As String = txt.Lines(i)
                _SW.WriteLine(Lin)
            Next

            _SW.Close()
            _SW.Dispose()

            MessageBox.Show("The template has been saved")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the TextBox to the built-in template. Both load paths call this first, so the default
    ''' stays in place when no saved file exists. It uses only tags that Print recognises, with
    ''' &lt;TABLE&gt; ending the line before the row template and &lt;/TABLE&gt; ending the line
    ''' after it.
    ''' </summary>
    Sub Default_Template_Load()

        Try
            txt.Text = ""
            txt.Text += "              <Bold><CompanyName></Bold>" & Environment.NewLine
            txt.Text += "                 Sample City,State" & Environment.NewLine
            txt.Text += "" & Environment.NewLine
            txt.Text += "Invoice No :<InvNo>   <MOP>   Date:<InvDate>" & Environment.NewLine
            txt.Text += "____________________________________________________" & Environment.NewLine
            txt.Text += "SlNo ItemName          Qty    Rate   TaxAmt   NetAmt" & Environment.NewLine
            ' Because this line contains <TABLE>, Print treats the next line as the per-row
            ' template. The tag itself is dropped from the printed rule.
            txt.Text += "____________________________________________________<TABLE>" & Environment.NewLine
            ' Row template: cells are split on |, and each cell's width plus one becomes that
            ' column's printed width.
            txt.Text += "<SN>|<ItemName>       |<Qty>|<Rate>|<TaxAmt>|<NetAmt>" & Environment.NewLine
            txt.Text += "____________________________________________________</TABLE>" & Environment.NewLine
            txt.Text += "                      <TotQty>           <TotNetAmt>" & Environment.NewLine
            txt.Text += "====================================================" & Environment.NewLine
            txt.Text += "SM:<SM>" & Environment.NewLine
            txt.Text += "                  Grand Total : <Bold><BillAmt></Bold>" & Environment.NewLine
            txt.Text += "<InWords>" & Environment.NewLine
            txt.Text += "                                                " & Environment.NewLine
            txt.Text += "        *** THANK YOU VISIT AGAIN ***           " & Environment.NewLine

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the TextBox text with the file's lines only when the file exists; otherwise the
    ''' current text, normally the default template, is kept. Each line is rejoined with NewLine.
    ''' </summary>
    Sub Template_Load(ByVal _FilePath As String)

        Try
            Dim _Lines() As String

            If IO.File.Exists(_FilePath) Then

                _Lines = File.ReadAllLines(_FilePath)

                txt.Text = ""
                For Each l As String In _Lines
                    txt.Text += l & Environment.NewLine
                Next

            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region " TreeView Selection - TemplateSettings "

    ''' <summary>
    ''' Only child nodes at level 1 add a tag, built from the node Name and appended to the end of
    ''' the text rather than at the caret. Root nodes only group them.
    ''' </summary>
    Private Sub tv_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        If e.Node.Level = 1 Then
            txt.Text += "<" & e.Node.Name & ">"
        End If
    End Sub


#End Region

#Region " Print "

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Print()

    End Sub

    ''' <summary>
    ''' Renders the template into C:\TSDATA\Temp\LinePrint.txt, prints that file on the printer
    ''' named in frm.cboPrinter, then sends a cut command. The line right after a &lt;TABLE&gt; line
    ''' goes through the column logic once per grid row. Every other line is scanned character by
    ''' character for tags. Any exception ends the run with a message box, and the Finally disposes
    ''' the writer.
    ''' </summary>
    Sub Print()
        Dim _SW As System.IO.StreamWriter = Nothing
        Try

            If Directory.Exists("C:\TSDATA\Temp") = False Then
                Directory.CreateDirectory("C:\TSDATA\Temp")
            End If

            ' The StreamWriter overwrites the temp file on every print.
            _SW = New System.IO.StreamWriter("C:\TSDATA\Temp\LinePrint.txt")
            ' True only while handling the line directly after one that contains <TABLE>; it is
            ' set at the bottom of the loop.
            Dim _Table As Boolean = False
            For Each FullLin As String In txt.Lines

                '-----------------------------------------------------------------------------------------------------------------

                Dim TagName As String = ""
                ' Tag scanner state: _IN while between < and >, and _OUT for the single > that
                ' closes a tag.
                Dim _IN, _OUT As Boolean
                Dim _TagStart As Integer = 0
                Dim _TagEnd As Integer = 0
                _IN = False : _OUT = False
                Dim C() As Char = FullLin.ToCharArray
                Dim Tag() As String
                Dim _Spaces As Integer
                Dim Lin As String = ""

                If _Table = True Then
                    Dim i As Integer
                    ' Expands the row template for grid rows 1 through Rows-2, so the first and
                    ' last grid rows are never printed. With fewer than three rows, the template
                    ' line produces no output at all.
                    For i = 1 To frm.grd.Rows - 2
                        Lin = ""

                        Tag = FullLin.Split("|")
                        _Spaces = 0
                        For Each _Col In Tag
                            ' Running column end: each cell adds its full untrimmed width plus one
                            ' for its separator. For <SN>|<ItemName>       |..., the cell <SN>
                            ' gives 5, and the 17-character second cell brings the total to 23.
                            _Spaces += _Col.Length + 1
                            Dim _ColumnName As String = ""
                            _ColumnName = _Col.Trim
                            ' Drops the first and last characters, expected to be < and >. A cell
                            ' that trims to fewer than two characters makes Substring throw, and
                            ' Print stops at the Catch.
                            _ColumnName = _ColumnName.Substring(1, _ColumnName.Length - 2)
                            ' These checks are independent. A name that matches none of them adds
                            ' nothing, so that column prints as blank padding.
                            If _ColumnName = "SN" Then
                                Lin += i.ToString
                            End If

                            If _ColumnName = "ItemCode" Then
                                Lin += frm.grd.Cell(i, frm.ICo).Text
                            End If

                            If _ColumnName = "ItemName" Then
                                Lin += frm.grd.Cell(i, frm.INa).Text
                            End If

                            If _ColumnName = "Qty" Then
                                Lin += frm.grd.Cell(i, frm.Qty).Text
                            End If

                            If _ColumnName = "Free" Then
                                Lin += frm.grd.Cell(i, frm.Free).Text
                            End If

                            If _ColumnName = "Rate" Then
                                Lin += frm.grd.Cell(i, frm.Rat).Text
                            End If

                            If _ColumnName = "MRP" Then
                                Lin += frm.grd.Cell(i, frm.MRP).Text
                            End If

                            If _ColumnName = "GrosAmt" Then
                                Lin += frm.grd.Cell(i, frm.groAmt).Text
                            End If

                            If _ColumnName = "DisPer" Then
                                Lin += frm.grd.Cell(i, frm.DisPer).Text
                            End If

                            If _ColumnName = "DisAmt" Then
                                Lin += frm.grd.Cell(i, frm.DisAmt).Text
                            End If

                            If _ColumnName = "HSNCode" Then
                                Lin += frm.grd.Cell(i, frm.HSN).Text
                            End If

                            If _ColumnName = "Description" Then
                                Lin += frm.grd.Cell(i, frm.Des).Text
                            End If

                            If _ColumnName = "Amount" Then
                                Lin += frm.grd.Cell(i, frm.Amt).Text
                            End If

                            If _ColumnName = "Taxable" Then
                                Lin += frm.grd.Cell(i, frm.txbl).Text
                            End If

                            If _ColumnName = "NonTaxable" Then
                                Lin += frm.grd.Cell(i, frm.Ntxbl).Text
                            End If

                            If _ColumnName = "CPer" Then
                                Lin += frm.grd.Cell(i, frm.CPer).Text
                            End If

                            If _ColumnName = "CAmt" Then
                                Lin += frm.grd.Cell(i, frm.CAmt).Text
                            End If

                            If _ColumnName = "SPer" Then
                                Lin += frm.grd.Cell(i, frm.SPer).Text
                            End If

                            If _ColumnName = "SAmt" Then
                                Lin += frm.grd.Cell(i, frm.SAmt).Text
                            End If

                            If _ColumnName = "IPer" Then
                                Lin += frm.grd.Cell(i, frm.IPer).Text
                            End If

                            If _ColumnName = "IAmt" Then
                                Lin += frm.grd.Cell(i, frm.IAmt).Text
                            End If

                            If _ColumnName = "CesPer" Then
                                Lin += frm.grd.Cell(i, frm.CSPer).Text
                            End If

                            ' Both spellings read the same grid column.
                            If _ColumnName = "CesAmt" Or _ColumnName = "CessAmt" Then
                                Lin += frm.grd.Cell(i, frm.CSAmt).Text
                            End If

                            If _ColumnName = "TaxAmt" Then
                                Lin += frm.grd.Cell(i, frm.TaxAmt).Text
                            End If

                            If _ColumnName = "NetAmt" Then
                                Lin += frm.grd.Cell(i, frm.NetAmt).Text
                            End If


                            ' Pads short values and cuts long ones, so the next column starts
                            ' exactly at _Spaces. Row 1 with item Sugar gives "1" padded to 5
                            ' characters, then "Sugar" filling up to column 23.
                            Lin = Lin.PadRight(_Spaces, " ")
                            Lin = Lin.Substring(0, _Spaces)


                        Next

                        _SW.WriteLine(Lin)

                    Next
                    _Table = False
                Else

                    ' K counts columns in the template line, not in the output, so each value is
                    ' anchored at the column where its tag began.
                    Dim K As Integer = 0
                    Dim Lin1 As String = ""
                    For Each ch In C
                        If ch = "<" Then
                            _IN = True
                            _OUT = False
                            _TagStart = K

                        End If
                        If ch = ">" Then
                            _IN = False
                            _OUT = True
                            _TagEnd = K
                        End If
                        ' Characters from < up to, but not including, > collect in TagName, so it
                        ' holds "<InvNo" without the closing bracket. The > itself takes the
                        ' ElseIf branch, and everything else is copied. Text after a < that has no
                        ' matching > is never written.
                        If _IN = True And _OUT = False Then
                            TagName += CStr(ch)
                        ElseIf _IN = False And _OUT = True Then
                            ' Every substitution follows one pattern: pad or cut the output to
                            ' _TagStart+1 characters, then insert the value at _TagStart, which
                            ' leaves one trailing space. For "Invoice No :<InvNo>", _TagStart is
                            ' 12, so invoice A12 gives "Invoice No :A12 ". A value longer than the
                            ' gap before the next tag is cut back when that tag is reached.
                            If TagName = "<CompanyName" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, GCompanyName)
                            End If


                            If TagName = "<MOP" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.cboMOP.Text)
                            End If

                            If TagName = "<InvNo" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.txtInvNo.Text)
                            End If

                            If TagName = "<InvDate" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.dtpDate.Text)
                            End If

                            If TagName = "<PartyName" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.cboParty.Text)
                            End If

                            If TagName = "<Table" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.cboTable.Text)
                            End If

                            If TagName = "<TotQty" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblQty.Text)
                            End If

                            ' Both tag spellings print the same label.
                            If TagName = "<TotFree" Or TagName = "<TotFreeQty" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblFree.Text)
                            End If

                            If TagName = "<TotTaxable" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblTaxableAmt.Text)
                            End If

                            If TagName = "<TotNonTaxable" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblNonTaxAmt.Text)
                            End If

                            If TagName = "<TotCAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblCGSTAmt.Text)
                            End If

                            If TagName = "<TotSAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblSGSTAmt.Text)
                            End If

                            If TagName = "<TotIAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblIGSTAmt.Text)
                            End If

                            If TagName = "<TotCesAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblCessAmt.Text)
                            End If

                            If TagName = "<TotTaxAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblTaxAmt.Text)
                            End If

                            If TagName = "<TotNetAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblNetAmt.Text)
                            End If

                            If TagName = "<SM" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.cboSalesMan.Text)
                            End If

                            If TagName = "<IGSTAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblIGSTAmt.Text)
                            End If
                            If TagName = "<CGSTAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblCGSTAmt.Text)
                            End If
                            If TagName = "<SGSTAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblSGSTAmt.Text)
                            End If
                            If TagName = "<CessAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblCessAmt.Text)
                            End If
                            If TagName = "<FloodCess" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblFloodCessAmt.Text)
                            End If
                            If TagName = "<OtherExpense" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.txtOtherExpense.Text)
                            End If
                            If TagName = "<Discount" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.txtDiscount.Text)
                            End If
                            If TagName = "<Roundoff" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.txtRoundOff.Text)
                            End If
                            If TagName = "<BillAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblTotal.Text)
                            End If
                            ' InWords converts the same total text that <BillAmt> prints.
                            If TagName = "<InWords" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, InWords(frm.lblTotal.Text))
                            End If
                            ' Prints the fixed caption text rather than a value from the form.
                            If TagName = "<AuthorisedSignatory" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, "AuthorisedSignatory")
                            End If


                            If TagName = "<Cash" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblCash.Text)
                            End If

                            If TagName = "<CardAmt" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblCardAmount.Text)
                            End If

                            If TagName = "<Balance" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, frm.lblBalance.Text)
                            End If

                            ' Sums MRP minus Rate over the same grid rows the table prints, per
                            ' row and not multiplied by quantity. Val turns non-numeric cells into
                            ' 0. Rows with MRP 50 and Rate 45, and with MRP 20 and Rate 20, give
                            ' "5.00".
                            If TagName = "<Savings" Then
                                Dim _Savings As Double = 0
                                For i As Integer = 1 To frm.grd.Rows - 2
                                    _Savings += Val(frm.grd.Cell(i, frm.MRP).Text) - Val(frm.grd.Cell(i, frm.Rat).Text)
                                Next

                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Lin1 = Lin1.Insert(_TagStart, _Savings.ToString("0.00"))
                            End If

                            ' These tags only move the output to their column and emit nothing, so
                            ' they disappear from the printed line.
                            If TagName = "<BIGFONT" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)

                            End If

                            If TagName = "</BIGFONT" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)

                            End If

                            ' Inserts a six-character control sequence, the same width as the
                            ' <Bold> tag, so a tag right after it still lands on its template
                            ' column. In the default heading line, <Bold> at 14 and <CompanyName>
                            ' at 20 put the name directly after the sequence.
                            If TagName = "<Bold" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Dim BoldEsc As String = Chr(27) & "!"
                                Dim BOLDON As String = BoldEsc + Chr(16) + BoldEsc + " "
                                Lin1 = Lin1.Insert(_TagStart, BOLDON)

                            End If

                            ' Emits the closing control sequence at the tag column. Its characters
                            ' are written to the file as they are and count as output columns for
                            ' any later tag on the line.
                            If TagName = "</Bold" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                                Dim BoldEsc As String = Chr(27) & "!"
                                Dim BOLDON As String = BoldEsc + Chr(0) + BoldEsc + Chr(0)
                                Lin1 = Lin1.Insert(_TagStart, BOLDON)

                            End If

                            If TagName = "<Condens" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                            End If

                            If TagName = "</Condens" Then
                                Lin1 = Lin1.PadRight(_TagStart + 1, " ")
                                Lin1 = Lin1.Substring(0, _TagStart + 1)
                            End If

                            ' Reset after every closing >, matched or not, so unrecognised tags
                            ' are dropped along with their brackets.
                            TagName = ""
                            _OUT = False
                        Else
                            Lin1 += ch
                        End If

                        K = K + 1
                    Next
                    ' Exactly one output line per non-table template line, even when every
                    ' character was a tag.
                    _SW.WriteLine(Lin1)
                End If

                ' Arms table mode for the next template line. During expansion, FullLin is the row
                ' template, so the flag drops back to False unless that line also contains
                ' <TABLE>.
                _Table = FullLin.Contains("<TABLE>")
            Next
            ' Three blank lines are appended after the bill before the file is closed and printed.
            _SW.WriteLine(" ")
            _SW.WriteLine(" ")
            _SW.WriteLine(" ")
            _SW.Close()
            _SW.Dispose()

            ' Lets pending window messages run before the printer call.
            System.Windows.Forms.Application.DoEvents()

            Dim _clsLinePrinter As New clsLinePrinter

            ' The file is handed over only after Close, so all its contents are already written.
            _clsLinePrinter.BillPrint(frm.cboPrinter.Text, "C:\TSDATA\Temp\LinePrint.txt")

            Dim ESC As String
            Dim strCut As String

            ' The escape character (27) followed by "i", sent separately through AutoCut to the
            ' same printer after the bill.
            ESC = Convert.ToChar(27).ToString
            strCut = ESC + "i"
            _clsLinePrinter.AutoCut(frm.cboPrinter.Text, strCut)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' After a normal Close, this second Dispose has no further effect. It matters when an
            ' exception skipped the Close.
            If _SW IsNot Nothing Then
                _SW.Dispose()
            End If
        End Try
    End Sub

#End Region

#Region " KeyDown "

    ''' <summary>
    ''' F2 saves the template and Escape closes the form.
    ''' </summary>
    Private Sub frmLinePrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F2 Then
            Save()
        End If

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

#End Region

#Region " Resize "

    ''' <summary>
    ''' Centres against frmMain's size, not its position, with fixed offsets. The / operator yields
    ''' a Double that is converted to an integer on assignment. A 1024-wide main window and a
    ''' 600-wide form give Left = 512 - 300 - 7 = 205.
    ''' </summary>
    Private Sub frmLinePrint_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 45
    End Sub

#End Region

#Region " LoadWindow - frmLinePrint "

    ''' <summary>
    ''' Sets the calling form and loads its template. It must run before the form is shown, because
    ''' Load and Print read frm. The Load handler repeats the same two loading steps.
    ''' </summary>
    Sub LoadWindow(ByVal _frm As Object)
        frm = _frm

        Default_Template_Load()
        Dim _Path = Path & "\" & frm.VchType & "_LinePrint.txt"
        Template_Load(_Path)

    End Sub

#End Region

End Class
