' Handles the purchase form's control events: it keeps window choices in the per-user Visual Basic
' settings store, builds a barcode print file from a text template, spreads charges across grid
' rows, and steps through the loaded purchase list. Column widths, mode of payment and tax type
' are written when the form closes, while the printer and auto-print choices are saved as soon as
' they change and read back by GetWindow. BarcodePrint fills the template once for each grid row,
' writes the text to a file and passes that file to clsLinePrinter. The freight and customs-duty
' boxes share one recalculation that rewrites grid column 9 and the total label.
Imports System.IO
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"
    'FlexCell Column Index
    ''' <summary>
    ''' Mode of payment and tax type are stored as list indexes, and column widths as whole numbers.
    ''' Any failure is ignored, so closing never stops on a settings error.
    ''' </summary>
    Public Sub SaveWindow()
        Try

            SaveSetting("TALDEVO", "PurchaseWindow", "MOP", cboMOP.SelectedIndex)
            SaveSetting("TALDEVO", "PurchaseWindow", "TaxType", cboTaxType.SelectedIndex)
            ' Each width is stored under the column's name as its key, so any code reading these
            ' values back must use the same key strings, including the lower-case "groAmt" and
            ' "txbl".
            SaveSetting("TALDEVO", "PurchaseWindow", "ICo", CInt(grd.Column(ICo).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "INa", CInt(grd.Column(INa).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "Qty", CInt(grd.Column(Qty).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "Free", CInt(grd.Column(Free).Width))

            SaveSetting("TALDEVO", "PurchaseWindow", "MRP", CInt(grd.Column(MRP).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "PRate", CInt(grd.Column(PRate).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "SRate", CInt(grd.Column(SRate).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "groAmt", CInt(grd.Column(GroAmt).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "DisPer", CInt(grd.Column(DisPer).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "DisAmt", CInt(grd.Column(DisAmt).Width))

            SaveSetting("TALDEVO", "PurchaseWindow", "Amt", CInt(grd.Column(Amt).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "txbl", CInt(grd.Column(txbl).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "Ntxbl", CInt(grd.Column(Ntxbl).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "TaxAmt", CInt(grd.Column(TaxAmt).Width))
            SaveSetting("TALDEVO", "PurchaseWindow", "NetAmt", CInt(grd.Column(NetAmt).Width))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores only the printer name and the auto-print flag, and an empty stored value leaves the
    ''' control as designed. AutoPrint is stored as the text of a Boolean ("True" or "False") and
    ''' CBool reads it back; other text throws, and the catch skips the rest.
    ''' </summary>
    Public Sub GetWindow()
        Dim strValue As String = ""
        Try
            strValue = GetSetting("TALDEVO", "PurchaseWindow", "Printer", "")
            If strValue <> "" Then
                cboPrinter.Text = strValue
            End If
            strValue = GetSetting("TALDEVO", "PurchaseWindow", "AutoPrint", "")
            If strValue <> "" Then
                chkAutoPrint.Checked = CBool(strValue)
            End If

        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Saving here records the column widths as the user left them during the session.
    ''' </summary>
    Private Sub frmPurchase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveWindow()
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        BarcodePrint()
    End Sub

    ''' <summary>
    ''' Reads the template line by line and, for each grid row, writes a copy of every line with its
    ''' tags replaced by that row's cell text. The file is then sent to the printer chosen in
    ''' cboPrinter.
    ''' </summary>
    Public Sub BarcodePrint()
        Dim strFileName As String = Application.StartupPath & "\Resources\BarcodeTemplate.ini"

        ' The folder is created first because StreamWriter does not create missing directories.
        If System.IO.Directory.Exists("C:\TELRIZO\Data") = False Then
            System.IO.Directory.CreateDirectory("C:\TELRIZO\Data")
        End If

        ' This constructor overwrites any earlier print file, so each call prints only the current
        ' grid.
        Dim objWriter As New System.IO.StreamWriter("C:\TELRIZO\Data\BarcodePrint.txt")
        Try

        ' With no template file the output stays empty, but it is still passed to the printer
        ' below.
        If System.IO.File.Exists(strFileName) Then
            Dim strLines As String() = File.ReadAllLines(strFileName)
            ' Row 0 and the last grid row are skipped. The output is the whole template repeated
            ' once per row, so 3 template lines and 4 item rows give 12 lines.
            For j As Integer = 1 To grd.Rows - 2
                For Each line As String In strLines
                    Dim sqr As String = ""
                    Dim lftMatch As Boolean = False
                    Dim rtMatch As Boolean = False
                    Dim str As Char() = line.ToCharArray()
                    Dim SalesItem As String = ""
                    Dim uptoleft As Integer = 0
                    Dim uptoright As Integer = 0
                    Dim ichar = 0
                    ' Characters before a '<' are copied as they are. From the '<' onward the
                    ' characters, '<' included, collect in sqr, and uptoleft keeps the template
                    ' column where the tag began.
                    For Each c As Char In str
                        If c = "<" Then
                            lftMatch = True
                            rtMatch = False
                            uptoleft = ichar
                        End If
                        If c = ">" Then
                            lftMatch = False
                            rtMatch = True
                            uptoright = ichar
                        End If
                        If lftMatch = True And rtMatch = False Then
                            sqr = sqr + c
                        Else
                            ' A closing '>' ends the tag. Unknown tags, and any stray '>' outside
                            ' a tag, add nothing to the output, and the '>' itself is never
                            ' copied.
                            If lftMatch = False And rtMatch = True Then
                                If sqr = "<ItemName" Then
                                    ' Worked example: for the template "AB <ItemName>", SalesItem
                                    ' is "AB " and uptoleft is 3. Padding and cutting to 4 gives
                                    ' "AB  ", and inserting "Soap" at 3 gives "AB Soap " with one
                                    ' trailing space. Positions come from the template, not the
                                    ' output, so a longer earlier value is cut back to where the
                                    ' next tag starts.
                                    SalesItem = SalesItem.PadRight(uptoleft + 1, " ")
                                    SalesItem = SalesItem.Substring(0, uptoleft + 1)
                                    ' Values are read from fixed grid column numbers: 3 for the
                                    ' name, 5, 10, 11, 6 and 15 for the other tags.
                                    SalesItem = SalesItem.Insert(uptoleft, Me.grd.Cell(j, 3).Text)
                                End If
                                If sqr = "<BCODE" Then
                                    ' Unlike the other tags, BCODE pads and cuts to uptoleft, so no
                                    ' space follows the inserted value.
                                    SalesItem = SalesItem.PadRight(uptoleft, " ")
                                    SalesItem = SalesItem.Substring(0, uptoleft)
                                    SalesItem = SalesItem.Insert(uptoleft, Me.grd.Cell(j, 5).Text)
                                End If
                                If sqr = "<PRICE" Then
                                    SalesItem = SalesItem.PadRight(uptoleft + 1, " ")
                                    SalesItem = SalesItem.Substring(0, uptoleft + 1)
                                    SalesItem = SalesItem.Insert(uptoleft, Me.grd.Cell(j, 10).Text)
                                End If
                                If sqr = "<MRP" Then
                                    SalesItem = SalesItem.PadRight(uptoleft + 1, " ")
                                    SalesItem = SalesItem.Substring(0, uptoleft + 1)
                                    SalesItem = SalesItem.Insert(uptoleft, Me.grd.Cell(j, 11).Text)
                                End If
                                If sqr = "<N" Then
                                    SalesItem = SalesItem.PadRight(uptoleft + 1, " ")
                                    SalesItem = SalesItem.Substring(0, uptoleft + 1)
                                    SalesItem = SalesItem.Insert(uptoleft, Me.grd.Cell(j, 6).Text)
                                End If
                                If sqr = "<Exp" Then
                                    SalesItem = SalesItem.PadRight(uptoleft + 1, " ")
                                    SalesItem = SalesItem.Substring(0, uptoleft + 1)
                                    SalesItem = SalesItem.Insert(uptoleft, Me.grd.Cell(j, 15).Text)
                                End If
                                ' Clearing the tag state lets text after '>' be copied again and
                                ' lets the next '<' start a fresh tag.
                                sqr = ""
                                rtMatch = False
                            Else
                                SalesItem = SalesItem + c
                            End If
                        End If
                        ichar += 1
                    Next
                    ' Each template line gives exactly one output line, even when it held only
                    ' tags.
                    objWriter.WriteLine(SalesItem)
                Next
            Next
        End If
        Finally
        ' The Finally block releases the file even when filling fails. An exception still leaves
        ' the method, so nothing is printed then.
        objWriter.Close()
        objWriter.Dispose()
        End Try
        ' Printing happens only after the writer is closed, so the whole buffered text is in the
        ' file.
        Dim lp As New clsLinePrinter
        lp.BillPrint(cboPrinter.Text, "C:\TELRIZO\Data\BarcodePrint.txt")
    End Sub
    Private Sub txtFrieghtCharge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFreightCharge.KeyPress
        ' A key is accepted only if the current text with the key added at the end still reads as
        ' numeric, or if it is Backspace (code 8). Text such as "12." passes, but a letter is
        ' rejected.
        If (Not IsNumeric(txtFreightCharge.Text & e.KeyChar) And Not Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustomsDuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustomsDuty.KeyPress
        If (Not IsNumeric(txtCustomsDuty.Text & e.KeyChar) And Not Asc(e.KeyChar) = 8) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Spreads other expense, freight, customs duty and discount over each row in proportion to its
    ''' purchase rate: column 9 = PRate × (1 + (other + freight + duty − discount) / gross). For
    ''' gross 1000, freight 100, nothing else and PRate 50, the result is 50 + 5 = 55.00.
    ''' </summary>
    Private Sub txtFrieghtCharge_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFreightCharge.TextChanged

        Try
            Dim GrossAmt As Double = CDbl(Val(lblGrossAmt.Text))
            For i As Integer = 1 To Me.grd.Rows - 2
                If GrossAmt > 0 Then
                    Dim FOH As Double = (CDbl(Val(txtOtherExpense.Text)) / GrossAmt) * CDbl(Val(Me.grd.Cell(i, PRate).Text))
                    Dim Di As Double = (CDbl(Val(txtDiscount.Text)) / GrossAmt) * CDbl(Val(Me.grd.Cell(i, PRate).Text))
                    Dim fre As Double = (CDbl(Val(txtFreightCharge.Text)) / GrossAmt) * CDbl(Val(Me.grd.Cell(i, PRate).Text))
                    Dim Duty As Double = (CDbl(Val(txtCustomsDuty.Text)) / GrossAmt) * CDbl(Val(Me.grd.Cell(i, PRate).Text))
                    ' The sum is rounded to GPriceRound decimals and then always shown with two
                    ' decimals.
                    Me.grd.Cell(i, 9).Text = Math.Round(CDbl(Val(Me.grd.Cell(i, PRate).Text)) + FOH + fre + Duty - Di, mdlMain.GPriceRound).ToString("0.00")
                Else
                    ' A zero or negative gross amount would make the share meaningless, so column
                    ' 9 is set to 0 and no division happens.
                    Me.grd.Cell(i, 9).Text = 0
                End If
            Next
        Catch ex As Exception
        End Try
        ' This line is outside the Try, so the total is refreshed even if a row calculation
        ' throws.
        Me.lblTotal.Text = Val(Me.lblNetAmt.Text) + Val(Me.txtOtherExpense.Text) + Val(Me.txtFreightCharge.Text) + Val(Me.txtCustomsDuty.Text) - Val(Me.txtDiscount.Text)

    End Sub

    ''' <summary>
    ''' Same calculation as the freight handler. It reads all four charge inputs, so editing either
    ''' box gives the same result.
    ''' </summary>
    Private Sub txtCustomsDuty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomsDuty.TextChanged
        Try
            Dim GrossAmt As Double = CDbl(Val(lblGrossAmt.Text))
            For i As Integer = 1 To Me.grd.Rows - 2
                If GrossAmt > 0 Then
                    Dim FOH As Double = (CDbl(Val(txtOtherExpense.Text)) / GrossAmt) * CDbl(Val(Me.grd.Cell(i, PRate).Text))
                    Dim Di As Double = (CDbl(Val(txtDiscount.Text)) / GrossAmt) * CDbl(Val(Me.grd.Cell(i, PRate).Text))
                    Dim fre As Double = (CDbl(Val(txtFreightCharge.Text)) / GrossAmt) * CDbl(Val(Me.grd.Cell(i, PRate).Text))
                    Dim Duty As Double = (CDbl(Val(txtCustomsDuty.Text)) / GrossAmt) * CDbl(Val(Me.grd.Cell(i, PRate).Text))
                    Me.grd.Cell(i, 9).Text = Math.Round(CDbl(Val(Me.grd.Cell(i, PRate).Text)) + FOH + fre + Duty - Di, mdlMain.GPriceRound).ToString("0.00")
                Else
                    Me.grd.Cell(i, 9).Text = 0
                End If
            Next
        Catch ex As Exception
        End Try
        Me.lblTotal.Text = Val(Me.lblNetAmt.Text) + Val(Me.txtOtherExpense.Text) + Val(Me.txtFreightCharge.Text) + Val(Me.txtCustomsDuty.Text) - Val(Me.txtDiscount.Text)
    End Sub

    Private Sub txtFrieghtCharge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFreightCharge.KeyDown
        SetFocus(e)
    End Sub
    Private Sub txtCustomsDuty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCustomsDuty.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' dt holds the list being browsed: item 1 is shown in txt and item 0, the record ID, goes to
    ''' the Tag and RefID and then to LoadData.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If RowIndex < dt.Rows.Count - 1 Then
            RowIndex = RowIndex + 1
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefID = Val(txt.Tag)
            LoadData(txt.Tag)
            blnBind = True
        End If
        ' EditMode is False only while the last row of dt is shown, and True for every earlier
        ' row.
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
        ' Moving back stops at row 0, and the EditMode rule below is applied again after the move.
        If RowIndex > 0 Then
            RowIndex = RowIndex - 1
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefID = Val(txt.Tag)
            LoadData(txt.Tag)
            blnBind = True
        End If
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub

    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click

    End Sub

    ''' <summary>
    ''' A double-click on the item-name column opens that row's item record, with its ID read from
    ''' grid column 1.
    ''' </summary>
    Private Sub grd_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseDoubleClick
        If grd.ActiveCell.Col = INa Then
            Dim ID As Integer
            ID = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)
            ' An empty or non-numeric ID cell gives 0 through Val, so no item window opens.
            If ID = 0 Then Exit Sub
            frmItem.LoadWindow(True, ID, True, Me)
            frmItem.MdiParent = frmMain
            frmItem.Show()
            frmItem.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Reads the selected ledger and keeps only its TRN value as PartyGSTIN. If no row is returned,
    ''' the earlier PartyGSTIN stays.
    ''' </summary>
    Private Sub cboParty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboParty.SelectedIndexChanged
        Dim StrCommand As String = "SELECT [LedgerName],[AliasName],[AccountGroupID],[AccountGroup],[Type],[OpBalance],[CreditLimit],[CreditDays],[Address],[TRN],[State] " & _
        " FROM [tblLedger] WHERE [LedgerID]=" & CType(cboParty.SelectedItem, ValueDescriptionPair).Value

        Dim myds As DataSet = obj.ExcuteSelectQuery(StrCommand)

        For Each dro As DataRow In myds.Tables(0).Rows
            PartyGSTIN = dro.Item("TRN").ToString
        Next
    End Sub
    Private Sub grd_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        Try
            ' Both search shortcuts run only when AdvancedSearch is on, so the barcode batch
            ' search also needs it.
            If AdvancedSearch = True Then
                If grd.ActiveCell.Col = 2 Then
                    If Char.IsLetterOrDigit(e.KeyChar) = True Then
                        If e.KeyChar <> " " Then
                            frmItemSearch.MdiParent = Me.MdiParent
                            ' The typed character is passed as the start of the search text, and
                            ' "Purchase" tells the search form which caller to fill.
                            frmItemSearch.Search(e.KeyChar, Me, "Purchase")
                            frmItemSearch.Show()
                            frmItemSearch.Activate()
                        End If
                    End If
                End If
                ' When BarCode is on, a space in the item-code column opens the batch search
                ' instead of typing into the cell.
                If BarCode = True Then
                    If Me.grd.ActiveCell.Col = ICo Then
                        If e.KeyChar = " " Then
                            frmBatchSearch.MdiParent = Me.MdiParent
                            frmBatchSearch.Search(e.KeyChar, Me, "Purchase")
                            frmBatchSearch.Show()
                            frmBatchSearch.Activate()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboTaxType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxType.SelectedIndexChanged

    End Sub

    Private Sub grd_ComboDropDown(ByVal Sender As Object, ByVal e As FlexCell.Grid.ComboDropDownEventArgs) Handles grd.ComboDropDown

    End Sub

    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        ' Saved on every change so GetWindow can restore the printer the next time the form opens,
        ' without waiting for the form to close.
        SaveSetting("TALDEVO", "PurchaseWindow", "Printer", cboPrinter.Text)
    End Sub

    Private Sub chkAutoPrint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoPrint.CheckedChanged
        ' Stored as "True" or "False", which GetWindow turns back into a Boolean with CBool.
        SaveSetting("TALDEVO", "PurchaseWindow", "AutoPrint", CStr(Me.chkAutoPrint.Checked))
    End Sub

    Private Sub lblPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPrinter.Click

    End Sub
End Class
