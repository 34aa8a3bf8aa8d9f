''' <summary>
''' Lets the user edit a plain-text order-slip template, save it under the company folder and print
''' it through clsLinePrinter. Angle-bracket tags in the template stand for values on another form.
''' LoadWindow must run first: it stores that source form in frm, which every later step reads by
''' late binding, and it loads either the default text or the saved file chosen by the form's
''' VchType (or the POS file for frmFullPOS). Print and CategoryPrint fill in each tag where it
''' sits, repeat the line after a &lt;TABLE&gt; marker once per item, write the result to a temp
''' file and send that file to the printer. Save writes the box back to the file that loading reads.
''' </summary>
Public Class frmOrderPrint
    ''' <summary>
    ''' Source form set by LoadWindow. It is declared Object, so VchType, Name, dtKOT, grdKOT and
    ''' the combo boxes and labels are all looked up at run time, and a form without one of them
    ''' fails only when that member is reached.
    ''' </summary>
    Dim frm As Object
    ''' <summary>
    ''' Evaluated when the instance is created, so the company folder is fixed to GCompanyCode as it
    ''' stood then. Save, LoadWindow and the Load handler all build their file names under this
    ''' folder.
    ''' </summary>
    Dim Path As String = Application.StartupPath & "\Resources\" & GCompanyCode
    ''' <summary>
    ''' Runs when the form is first shown, normally after LoadWindow has set frm. It loads the
    ''' template again, so the box shows the default text or the stored file at that point.
    ''' </summary>
    Private Sub frmLinePrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The default template goes in first, so a missing file or a failed lookup on frm
            ' leaves it in the box. Errors in this handler are ignored. The file name here follows
            ' the same POS rule as LoadWindow and Save.
            Default_Template_Load()
            Dim Name As String = Path & "\" & CType(frm, Object).VchType & "_OrderPrint.txt"
            If CType(frm, Object).Name = frmFullPOS.Name Then
                Name = Path & "\POS_OrderPrint.txt"
            End If
            Template_Load(Name)
            ' Selecting a root node, which is level 0, adds no tag in tv_AfterSelect, so the text
            ' just loaded is left as it is.
            tv.ExpandAll()
            tv.SelectedNode = tv.Nodes(0)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Save()
    End Sub
    ''' <summary>
    ''' Overwrites the template file for the current source form with the box's lines and creates
    ''' the company folder first if needed. Any I/O or late-binding error is shown in a message box
    ''' and is not raised.
    ''' </summary>
    Sub Save()
        Try
            If IO.Directory.Exists(Path) = False Then
                IO.Directory.CreateDirectory(Path)
            End If
            ' Same naming rule as LoadWindow. If VchType is "KOT" the file is KOT_OrderPrint.txt,
            ' and frmFullPOS always uses POS_OrderPrint.txt, so what is saved here is what the
            ' next load reads.
            Dim File As String = Path & "\" & CType(frm, Object).VchType & "_OrderPrint.txt"
            If CType(frm, Object).Name = frmFullPOS.Name Then
                File = Path & "\" & "POS_OrderPrint.txt"
            End If
            ' A StreamWriter opened with only a path replaces any existing file instead of
            ' appending to it.
            Dim vWriter As New IO.StreamWriter(File)
            For i As Integer = 0 To txt.Lines.Count - 1
                Dim vStr As String = txt.Lines(i)
                vWriter.WriteLine(vStr)
            Next
            vWriter.Close()
            vWriter.Dispose()
            MessageBox.Show("The template has been saved")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Puts the built-in template in the box, replacing its text. It shows the syntax the print
    ''' methods expect: a tag in angle brackets marks where a value goes, and the line holding
    ''' &lt;TABLE&gt; marks the next line as the per-item row. That row names its columns as
    ''' pipe-separated tags whose widths set the printed column widths.
    ''' </summary>
    Public Sub Default_Template_Load()
        Try
            txt.Text = ""
            txt.Text &= "         <Bold><CompanyName></Bold>" & Environment.NewLine
            txt.Text &= "             <Bold>KOT</Bold>" & Environment.NewLine
            txt.Text &= Environment.NewLine
            txt.Text &= "Order No :<VchNo>       Date:<VchDate>" & Environment.NewLine
            txt.Text &= "_____________________________________________" & Environment.NewLine
            txt.Text &= "SlNo ItemName             Qty    Desc  " & Environment.NewLine
            txt.Text &= "_____________________________________________<TABLE>" & Environment.NewLine
            ' Counting each pipe, the cells are 5, 21, 6 and 7 characters wide, so the printed
            ' columns end at 5, 26, 32 and 39.
            txt.Text &= "<SN>|<ItemName>          |<Qty>|<Desc>" & Environment.NewLine
            txt.Text &= "_____________________________________________</TABLE>" & Environment.NewLine
            txt.Text &= "                      <TotQty>" & Environment.NewLine
            txt.Text &= "=============================================" & Environment.NewLine
            txt.Text &= "Waiter:<Waiter>" & Environment.NewLine
            txt.Text &= "                   Total : <Bold><Total></Bold>" & Environment.NewLine
            txt.Text &= "     " & Environment.NewLine
            txt.Text &= "                                           " & Environment.NewLine
            txt.Text &= "                                           " & Environment.NewLine

        Catch ex As Exception
            ' Rethrowing passes any failure to the caller; the Load handler swallows it.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Replaces the box with the file's lines, adding a newline after each one. A missing file does
    ''' nothing, so whatever the box held, normally the default template, stays.
    ''' </summary>
    Public Sub Template_Load(ByVal _FilePath As String)
        Try
            If IO.File.Exists(_FilePath) Then
                Dim vLines() As String
                vLines = IO.File.ReadAllLines(_FilePath)
                txt.Text = ""
                For Each vStr As String In vLines
                    txt.Text &= vStr & Environment.NewLine
                Next
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Only second-level nodes insert a tag. The node's Name, not its caption, is wrapped as
    ''' &lt;Name&gt; and added to the end of the text rather than at the caret. AfterSelect fires
    ''' only when the selection changes, so inserting the same tag twice needs another node selected
    ''' in between.
    ''' </summary>
    Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        If e.Node.Level = 1 Then
            txt.Text &= "<" & e.Node.Name & ">"
        End If
    End Sub

    ''' <summary>
    ''' Prints from the grid-based source through Print. CategoryPrint is the DataTable-based
    ''' variant, and it takes the printer name as an argument.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Print()
    End Sub


    ''' <summary>
    ''' Renders the template the same way as Print, but item data comes from frm.dtKOT, a DataTable
    ''' read by the column names ItemCode, ItemName, Qty, Rate, Amount and Description. The printer
    ''' is given by the caller. Totals are summed from the table instead of read from labels, and
    ''' there is no &lt;TotFree&gt; tag.
    ''' </summary>
    Sub CategoryPrint(ByVal Printer As String)
        Dim vTextWriter As IO.StreamWriter = Nothing
        Try
            ' Every print writes the slip to the same fixed temp file, replacing it, and the
            ' printer then reads that file by path.
            If Not IO.Directory.Exists("C:\TSDATA\Temp") Then
                IO.Directory.CreateDirectory("C:\TSDATA\Temp")
            End If
            vTextWriter = New IO.StreamWriter("C:\TSDATA\Temp\OrderPrint.txt")
            ' Detail is true only for the one line right after a line containing <TABLE>. That
            ' line is used as the item row template.
            Dim Detail As Boolean = False
            For Each vLine As String In txt.Lines
                Dim tag As String = ""
                Dim vIsTag As Boolean = False
                Dim vIsEndTag As Boolean = False
                Dim vChars() As Char = vLine.ToCharArray()
                Dim vStartIndex As Integer = 0
                Dim vEndIndex As Integer = 0
                Dim vSplitedString As String = ""
                ' The row template is written once per table row, so an empty table gives no item
                ' lines at all.
                If Detail Then
                    For rowCount As Integer = 0 To frm.dtKOT.Rows.count - 1
                        vSplitedString = ""
                        ' Each cell must trim to at least two characters, because its first and
                        ' last characters are stripped to get the column name. A shorter cell
                        ' makes Substring throw, and the catch below ends the print.
                        Dim vStrArr As String() = vLine.Split("|")
                        Dim vPos As Integer = 0
                        For Each vStr As String In vStrArr
                            ' vPos is the running end column: each cell's untrimmed width plus one
                            ' for its pipe. For the default row the ends are 5, 26, 32 and 39.
                            vPos = vPos + vStr.Length + 1
                            Dim vTemp As String = vStr.Trim()
                            vTemp = vTemp.Substring(1, vTemp.Length - 2)
                            If vTemp = "SN" Then
                                vSplitedString += (rowCount + 1).ToString
                            End If
                            If vTemp = "ItemCode" Then
                                vSplitedString += frm.dtKOT.Rows(rowCount)("ItemCode").ToString
                            End If
                            If vTemp = "ItemName" Then
                                vSplitedString += frm.dtKOT.Rows(rowCount)("ItemName").ToString
                            End If
                            If vTemp = "Qty" Then
                                vSplitedString += frm.dtKOT.Rows(rowCount)("Qty").ToString
                            End If
                            If vTemp = "Rate" Then
                                vSplitedString += frm.dtKOT.Rows(rowCount)("Rate").ToString
                            End If
                            If vTemp = "Amt" Then
                                vSplitedString += frm.dtKOT.Rows(rowCount)("Amount").ToString
                            End If
                            If vTemp = "Desc" Then
                                vSplitedString += frm.dtKOT.Rows(rowCount)("Description").ToString
                            End If
                            ' Padding and then cutting to vPos fixes each column's right edge. A
                            ' 30-character item name after SN "1    " makes 35 characters, cut to
                            ' 26, so only its first 21 characters print. An unknown column name
                            ' adds nothing and leaves that column blank.
                            vSplitedString = vSplitedString.PadRight(vPos, " ")
                            vSplitedString = vSplitedString.Substring(0, vPos)
                        Next
                        vTextWriter.WriteLine(vSplitedString)
                    Next
                    Detail = False
                Else
                    ' vc counts columns in the template line, not in the output. A tag's start
                    ' column is kept so its value lands at that column even though the tag text
                    ' itself is never copied.
                    Dim vc As Integer = 0
                    Dim vFinalLine As String = ""
                    For Each vChar As Char In vChars
                        If vChar = "<" Then
                            vIsTag = True
                            vIsEndTag = False
                            vStartIndex = vc
                        End If
                        If vChar = ">" Then
                            vIsTag = False
                            vIsEndTag = True
                            vEndIndex = vc
                        End If
                        ' Inside a tag, each character, including the opening <, is added to tag.
                        ' The closing > ends the tag and takes the replacement branch without
                        ' being copied. Tags not listed below, such as <TABLE>, are simply
                        ' dropped.
                        If vIsTag AndAlso vIsEndTag = False Then
                            tag &= vChar
                        ElseIf vIsTag = False AndAlso vIsEndTag Then
                            If tag = "<CompanyName" Then
                                ' Each tag uses the same pattern: pad the output to vStartIndex+1,
                                ' cut it to that length, then insert the value at vStartIndex. For
                                ' "Order No :<VchNo>       Date:<VchDate>", VchNo "25" goes in at
                                ' column 10 and the date at column 29, as in the template. A
                                ' 15-character VchNo would already run past column 29, so the cut
                                ' drops "Date:" and the date starts at column 29.
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, GCompanyName)
                            End If
                            If tag = "<VchNo" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.txtInvNoK, Object).Text)
                            End If
                            If tag = "<VchDate" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                ' The fixed format gives a two-digit day, the abbreviated month
                                ' name from the current culture and a four-digit year.
                                vFinalLine = vFinalLine.Insert(vStartIndex, Convert.ToDateTime(CType(frm.dtpDate, Object).Value).ToString("dd-MMM-yyyy"))
                            End If
                            If tag = "<Time" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                ' <Time> takes the clock at print time, not a value from the
                                ' source form, in 12-hour form with an AM/PM marker.
                                vFinalLine = vFinalLine.Insert(vStartIndex, Date.Now.ToString("hh:mm tt"))
                            End If
                            If tag = "<PartyName" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.cboParty, Object).Text)
                            End If
                            If tag = "<MobileNo" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.txtMobileNo, Object).Text)
                            End If
                            If tag = "<Table" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.cboTable, Object).Text)
                            End If
                            If tag = "<Waiter" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.cboSalesMan, Object).Text)
                            End If
                            If tag = "<FDS" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.cboFDS, Object).Text)
                            End If

                            If tag = "<TotQty" Then
                                Dim vQty As Double = 0
                                ' Val reads the leading number of each value, treats only a period
                                ' as the decimal separator and gives 0 for text that is not a
                                ' number. Quantities 2 and 1.5 print "3.5", while 2 and 1 print
                                ' "3".
                                For Each vRow As DataRow In CType(frm.dtKOT, Object).Rows
                                    vQty += Val(vRow("Qty"))
                                Next
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, vQty.ToString)
                            End If
                            If tag = "<TotAmt" Then
                                Dim vAmount As Double = 0
                                ' Amounts 120 and 45.5 sum to 165.5 and print as "165.50".
                                For Each vRow As DataRow In CType(frm.dtKOT, Object).Rows
                                    vAmount += Val(vRow("Amount"))
                                Next
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, vAmount.ToString("0.00"))
                            End If
                            ' Same sum and format as <TotAmt>. Tags are compared as whole strings,
                            ' so <Total> never matches <TotAmt> or <TotQty>.
                            If tag = "<Total" Then
                                Dim vAmount As Double = 0
                                For Each vRow As DataRow In CType(frm.dtKOT, Object).Rows
                                    vAmount += Val(vRow("Amount"))
                                Next
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, vAmount.ToString("0.00"))
                            End If

                            If tag = "<Narration" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.txtNarration, Object).Text)
                            End If
                            ' Formatting tags with no control string still pad or cut the output
                            ' to one column past the tag's start, but they add no text.
                            If tag = "<BIGFONT" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                            End If
                            If tag = "</BIGFONT" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                            End If
                            If tag = "<Bold" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                ' The inserted string is six characters long, the same as
                                ' "<Bold>". In the default "<Bold><CompanyName>" the name
                                ' therefore starts right after these characters: the <CompanyName>
                                ' start column 15 equals the output length at that point.
                                Dim vc3 As String = Chr(27) & Chr(33)
                                Dim vBold As String = vc3 & Chr(16) & vc3 & Chr(32)
                                vFinalLine = vFinalLine.Insert(vStartIndex, vBold)
                            End If
                            If tag = "</Bold" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                Dim vc3 As String = Chr(27) & Chr(33)
                                Dim vNormal As String = vc3 & Chr(0) & vc3 & Chr(0)
                                vFinalLine = vFinalLine.Insert(vStartIndex, vNormal)
                            End If
                            If tag = "<Condens" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                            End If
                            If tag = "</Condens" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                            End If

                            ' Clearing tag and vIsEndTag returns the scanner to plain text, so
                            ' characters after > are copied again.
                            tag = ""
                            vIsEndTag = False
                        Else
                            vFinalLine &= vChar
                        End If
                        vc = vc + 1
                    Next
                    vTextWriter.WriteLine(vFinalLine)
                End If
                ' Set after the line is handled, so the <TABLE> line itself prints as ordinary
                ' text and only the next line becomes the row template. "</TABLE>" does not
                ' contain "<TABLE>", so it never starts a row template.
                Detail = vLine.Contains("<TABLE>")
            Next
            ' Three lines holding a single space are added after the slip before the file is
            ' closed.
            vTextWriter.WriteLine(" ")
            vTextWriter.WriteLine(" ")
            vTextWriter.WriteLine(" ")
            vTextWriter.Close()
            vTextWriter.Dispose()
            ' The writer is closed before BillPrint reads the file by path. DoEvents lets pending
            ' window messages be processed before printing starts.
            Application.DoEvents()

            Dim vPrint As New clsLinePrinter
            vPrint.BillPrint(Printer, "C:\TSDATA\Temp\OrderPrint.txt")
            ' A command string made of character 27 followed by "i" is passed through AutoCut to
            ' the same printer after the slip.
            Dim vCmd As String = Convert.ToChar(27).ToString & "i"
            vPrint.AutoCut(Printer, vCmd)

        Catch ex As Exception
            ' On failure the writer is disposed, so the temp file is not left open, and the
            ' message is shown. If the failure comes before BillPrint, nothing reaches the
            ' printer.
            If vTextWriter IsNot Nothing Then vTextWriter.Dispose()
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Renders the template from the source form's grid and labels and prints it on the printer
    ''' named in frm.cboKOTPrinter. Tag scanning and column layout match CategoryPrint; only the
    ''' sources of the values differ.
    ''' </summary>
    Sub Print()
        Dim vTextWriter As IO.StreamWriter = Nothing
        Try
            If Not IO.Directory.Exists("C:\TSDATA\Temp") Then
                IO.Directory.CreateDirectory("C:\TSDATA\Temp")
            End If
            vTextWriter = New IO.StreamWriter("C:\TSDATA\Temp\OrderPrint.txt")
            Dim Detail As Boolean = False
            For Each vLine As String In txt.Lines
                Dim tag As String = ""
                Dim vIsTag As Boolean = False
                Dim vIsEndTag As Boolean = False
                Dim vChars() As Char = vLine.ToCharArray()
                Dim vStrArr() As String
                Dim vStartIndex As Integer = 0
                Dim vEndIndex As Integer = 0
                Dim vSplitedString As String = ""
                If Detail Then
                    ' Rows 1 to Rows-2 are printed, so the grid's first and last rows are skipped.
                    ' SN is the grid row number itself, so the first printed row is numbered 1.
                    ' Column indexes come from frm's KICo, KINa, KQty, KRat, KAmt and KDes.
                    For rowCount As Integer = 1 To CType(frm.grdKOT, Object).Rows - 2
                        vSplitedString = ""
                        vStrArr = vLine.Split("|")
                        Dim vPos As Integer = 0
                        For Each vStr As String In vStrArr
                            vPos = vPos + vStr.Length + 1
                            Dim vTemp As String = vStr.Trim()
                            vTemp = vTemp.Substring(1, vTemp.Length - 2)
                            If vTemp = "SN" Then
                                vSplitedString += (rowCount).ToString
                            End If
                            If vTemp = "ItemCode" Then
                                vSplitedString += CType(frm.grdKOT, Object).Cell(rowCount, CType(frm, Object).KICo).Text
                            End If
                            If vTemp = "ItemName" Then
                                vSplitedString += CType(frm.grdKOT, Object).Cell(rowCount, CType(frm, Object).KINa).Text
                            End If
                            If vTemp = "Qty" Then
                                vSplitedString += CType(frm.grdKOT, Object).Cell(rowCount, CType(frm, Object).KQty).Text
                            End If
                            If vTemp = "Rate" Then
                                vSplitedString += CType(frm.grdKOT, Object).Cell(rowCount, CType(frm, Object).KRat).Text
                            End If
                            If vTemp = "Amt" Then
                                vSplitedString += CType(frm.grdKOT, Object).Cell(rowCount, CType(frm, Object).KAmt).Text
                            End If
                            If vTemp = "Desc" Then
                                vSplitedString += CType(frm.grdKOT, Object).Cell(rowCount, CType(frm, Object).KDes).Text
                            End If
                            vSplitedString = vSplitedString.PadRight(vPos, " ")
                            vSplitedString = vSplitedString.Substring(0, vPos)
                        Next
                        vTextWriter.WriteLine(vSplitedString)
                    Next
                    Detail = False
                Else
                    Dim vc As Integer = 0
                    Dim vFinalLine As String = ""
                    For Each vChar As Char In vChars
                        If vChar = "<" Then
                            vIsTag = True
                            vIsEndTag = False
                            vStartIndex = vc
                        End If
                        If vChar = ">" Then
                            vIsTag = False
                            vIsEndTag = True
                            vEndIndex = vc
                        End If
                        If vIsTag AndAlso vIsEndTag = False Then
                            tag &= vChar
                        ElseIf vIsTag = False AndAlso vIsEndTag Then
                            If tag = "<CompanyName" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, GCompanyName)
                            End If
                            If tag = "<VchNo" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                ' Uses the same frmFullPOS test as the file naming, so the POS
                                ' form supplies txtInvNoK and every other form must have txtInvNo.
                                If CType(frm, Object).Name = frmFullPOS.Name Then
                                    vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.txtInvNoK, Object).Text)
                                Else
                                    vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.txtInvNo, Object).Text)
                                End If

                            End If
                            If tag = "<VchDate" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, Convert.ToDateTime(CType(frm.dtpDate, Object).Value).ToString("dd-MMM-yyyy"))
                            End If
                            If tag = "<Time" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, Date.Now.ToString("hh:mm tt"))
                            End If
                            If tag = "<PartyName" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.cboParty, Object).Text)
                            End If
                            If tag = "<MobileNo" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.txtMobileNo, Object).Text)
                            End If
                            If tag = "<Table" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.cboTable, Object).Text)
                            End If
                            If tag = "<Waiter" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                ' The waiter comes from cboWaiter only when the source form's Name
                                ' is exactly "frmKOT". Any other form must have cboSalesMan.
                                If CType(frm, Object).Name = "frmKOT" Then
                                    vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.cboWaiter, Object).Text)
                                Else
                                    vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.cboSalesMan, Object).Text)
                                End If

                            End If
                            If tag = "<FDS" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.cboFDS, Object).Text)
                            End If

                            ' Totals here are the source form's label texts, printed as shown
                            ' rather than summed from the grid, so they match what the form
                            ' displays. <TotFree> exists only in this variant.
                            If tag = "<TotQty" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.lblQty, Object).Text)
                            End If
                            If tag = "<TotFree" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.lblFree, Object).Text)
                            End If
                            If tag = "<TotAmt" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.lblAmount, Object).Text)
                            End If
                            If tag = "<Total" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.lblTotal, Object).Text)
                            End If

                            If tag = "<Narration" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                vFinalLine = vFinalLine.Insert(vStartIndex, CType(frm.txtNarration, Object).Text)
                            End If
                            If tag = "<BIGFONT" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                            End If
                            If tag = "</BIGFONT" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                            End If
                            If tag = "<Bold" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                Dim vc3 As String = Chr(27) & Chr(33)
                                Dim vBold As String = vc3 & Chr(16) & vc3 & Chr(32)
                                vFinalLine = vFinalLine.Insert(vStartIndex, vBold)
                            End If
                            If tag = "</Bold" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                                Dim vc3 As String = Chr(27) & Chr(33)
                                Dim vNormal As String = vc3 & Chr(0) & vc3 & Chr(0)
                                vFinalLine = vFinalLine.Insert(vStartIndex, vNormal)
                            End If
                            If tag = "<Condens" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                            End If
                            If tag = "</Condens" Then
                                vFinalLine = vFinalLine.PadRight(vStartIndex + 1, " ")
                                vFinalLine = vFinalLine.Substring(0, vStartIndex + 1)
                            End If

                            tag = ""
                            vIsEndTag = False
                        Else
                            vFinalLine &= vChar
                        End If
                        vc = vc + 1
                    Next
                    vTextWriter.WriteLine(vFinalLine)
                End If
                ' Same row-template rule as CategoryPrint: only the line right after a <TABLE>
                ' line is repeated per row.
                Detail = vLine.Contains("<TABLE>")
            Next
            vTextWriter.WriteLine(" ")
            vTextWriter.WriteLine(" ")
            vTextWriter.WriteLine(" ")
            vTextWriter.Close()
            vTextWriter.Dispose()
            Application.DoEvents()

            Dim vPrint As New clsLinePrinter
            ' The printer name is read from the source form's cboKOTPrinter at print time, and the
            ' same name is used for the slip and for the AutoCut command.
            vPrint.BillPrint(CType(frm.cboKOTPrinter, Object).Text, "C:\TSDATA\Temp\OrderPrint.txt")
            Dim vCmd As String = Convert.ToChar(27).ToString & "i"
            vPrint.AutoCut(CType(frm.cboKOTPrinter, Object).Text, vCmd)

        Catch ex As Exception
            If vTextWriter IsNot Nothing Then vTextWriter.Dispose()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form without saving, so edits not saved with F2 or the Save button are
    ''' lost.
    ''' </summary>
    Private Sub frmLinePrint_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then Save()
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub


    ''' <summary>
    ''' Centres this form using frmMain's width and height only, not its position, each time this
    ''' form is resized. The Double results of / are rounded when assigned to Left and Top. With
    ''' frmMain 1024 wide and this form 600 wide, Left becomes 512 - 300 - 7 = 205.
    ''' </summary>
    Private Sub frmLinePrint_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 45
    End Sub
    ''' <summary>
    ''' Must be called before the form is used. It stores the source form, shows the default
    ''' template, then replaces it with the saved file if one exists. Unlike the Load handler it has
    ''' no Try, so a source form without Name or VchType raises the error to the caller.
    ''' </summary>
    Public Sub LoadWindow(ByVal _frm As Object)
        frm = _frm
        Default_Template_Load()
        Dim Name As String = Path & "\" & CType(frm, Object).VchType & "_OrderPrint.txt"
        ' Compared by Name, so every frmFullPOS instance shares the single POS file whatever its
        ' VchType.
        If CType(frm, Object).Name = frmFullPOS.Name Then
            Name = Path & "\POS_OrderPrint.txt"
        End If
        Template_Load(Name)
    End Sub
End Class
