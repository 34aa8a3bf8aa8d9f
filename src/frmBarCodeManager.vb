''' <summary>
''' Manages product batches and prints barcode labels through three item selectors, each feeding its
''' own area: cboItemCode with cboBatchCode creates a batch and prints its label, cboItemCode1 with
''' cboBatchCode1 renames a batch or rewrites its rates, and cboItemCode2 fills the list view lv so
''' checked batches can be deleted. Every combo holds ValueDescriptionPair entries behind a
''' "&lt;Item Code&gt;" or "&lt;Batch Code&gt;" placeholder at index 0, and the handlers compare
''' Text with that placeholder before casting SelectedItem. All database access goes through the
''' shared obj helper. Printing reads the saved template file, replaces its tags with the form's
''' values, writes the result to a text file and passes that file to clsLinePrinter.
''' </summary>
Public Class frmBarCodeManager
    ''' <summary>
    ''' Single database helper shared by every handler, so all queries and updates on this form go
    ''' through the same instance.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    Private Sub frmBarCodeManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Only active items are offered; the same result set fills all three item combos, so
            ' each tab picks from an identical list.
            Dim strsql As String = "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'"
            Dim dt As DataTable = obj.GetDataTable(strsql)
            ' The placeholder goes in first so it sits at index 0, ahead of the real items added
            ' in the loop.
            cboItemCode.Items.Add("<Item Code>")
            cboItemCode1.Items.Add("<Item Code>")
            cboItemCode2.Items.Add("<Item Code>")
            For Each dr As DataRow In dt.Rows
                cboItemCode.Items.Add(New ValueDescriptionPair(dr("ItemID").ToString, dr("ItemCode").ToString))
                cboItemCode1.Items.Add(New ValueDescriptionPair(dr("ItemID").ToString, dr("ItemCode").ToString))
                cboItemCode2.Items.Add(New ValueDescriptionPair(dr("ItemID").ToString, dr("ItemCode").ToString))
            Next
            ' Setting index 0 raises each combo's SelectedIndexChanged: the first handler exits on
            ' the placeholder, the second clears its name and loads batches for ItemId 0, and the
            ' third loads the list for ItemId 0.
            cboItemCode.SelectedIndex = 0
            cboItemCode1.SelectedIndex = 0
            cboItemCode2.SelectedIndex = 0
            lv.Items.Clear()

            ' Printer enumeration has its own empty catch, so a failure here leaves the printer
            ' list incomplete but still lets the template load below run.
            Try
                For Each printer As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    cboPrinter.Items.Add(printer)
                Next
                ' Restores the printer last saved by cboPrinter_SelectedIndexChanged through the
                ' VB registry settings; the empty default leaves the box blank on first run.
                cboPrinter.Text = GetSetting("TALDEVO", "BarcodeManager", "Printer", "")
            Catch ex As Exception

            End Try

            ' Same path that BarcodePrint reads and btnSaveTemplate_Click writes; when the file is
            ' absent the editor simply stays empty.
            Dim templateFile As String = Application.StartupPath + "\Resources\BarcodeTemplate.ini"
            If IO.File.Exists(templateFile) Then
                txtTemplate.Text = IO.File.ReadAllText(templateFile)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cboItemCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItemCode.SelectedIndexChanged
        If cboItemCode.Text = "<Item Code>" Then Exit Sub

        Dim ItemId As Integer
        If cboItemCode.Text = "<Item Code>" Then
            ItemId = 0
            txtItemName.Text = ""
        Else
            ' Value holds the ItemID string from the load query and is converted to Integer by the
            ' assignment.
            ItemId = (CType(cboItemCode.SelectedItem, ValueDescriptionPair)).Value
        End If


        ' The loop leaves txtItemName with the name from the last returned row; with no matching
        ' row the previous text stays.
        Dim dt As DataTable = obj.GetDataTable("SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [Active]='True' AND [ItemID]=" & ItemId)
        For Each dr As DataRow In dt.Rows
            txtItemName.Text = dr("ItemName").ToString
        Next

        ' The batch list is reloaded for the chosen item, then the placeholder is put back at
        ' index 0 and selected, which makes cboBatchCode_SelectedIndexChanged return without
        ' touching the rate fields.
        FillItemData(cboBatchCode, "SELECT [BatchId],[BatchCode] FROM [tblBatch] WHERE [ItemID]=" & ItemId, False)
        cboBatchCode.Items.Insert(0, "<Batch Code>")
        cboBatchCode.SelectedIndex = 0
    End Sub

    Private Sub cboItemCode1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItemCode1.SelectedIndexChanged

        Dim ItemId As Integer
        ' Unlike the first tab, the placeholder is not skipped here: it maps to ItemId 0, clears
        ' the name and still reloads cboBatchCode1 for that id.
        If cboItemCode1.Text = "<Item Code>" Then
            ItemId = 0
            txtItemName1.Text = ""
        Else
            ItemId = (CType(cboItemCode1.SelectedItem, ValueDescriptionPair)).Value
        End If
        Dim dt As DataTable = obj.GetDataTable("SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [Active]='True' AND [ItemID]=" & ItemId)
        For Each dr As DataRow In dt.Rows
            txtItemName1.Text = dr("ItemName").ToString
        Next

        FillItemData(cboBatchCode1, "SELECT [BatchId],[BatchCode]  FROM [tblBatch] WHERE [ItemID]=" & ItemId, False)
        cboBatchCode1.Items.Insert(0, "<Batch Code>")
        cboBatchCode1.SelectedIndex = 0
    End Sub

    Private Sub cboItemCode2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboItemCode2.SelectedIndexChanged
        Dim ItemId As Integer
        If cboItemCode2.Text = "<Item Code>" Then
            ItemId = 0
        Else
            ItemId = (CType(cboItemCode2.SelectedItem, ValueDescriptionPair)).Value
        End If
        ' The third tab only drives the delete list, so choosing the placeholder loads the batches
        ' stored under ItemId 0.
        LoadBatchList(ItemId)
    End Sub

    ''' <summary>
    ''' Clears the create-batch inputs after a save, putting the three rates back to "0.00" text.
    ''' </summary>
    Public Sub Reset()
        txtNewBatchCode.Text = ""
        txtPRate.Text = "0.00"
        txtSRate.Text = "0.00"
        txtMRP.Text = "0.00"
    End Sub

    ''' <summary>
    ''' Shared key handler for the create-batch fields; SetFocus is given the key event to move
    ''' between inputs.
    ''' </summary>
    Private Sub SF_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMRP.KeyDown, txtSRate.KeyDown, txtNewBatchCode.KeyDown, txtPRate.KeyDown
        SetFocus(e)
    End Sub

    Private Sub frmBarCodeManager_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Positions the form from frmMain's size every time it is resized, using the fixed offsets
        ' as they stand.
        Me.Left = ((frmMain.Size.Width / 2) - (Me.Size.Width / 2)) - 7
        Me.Top = ((frmMain.Size.Height / 2) - (Me.Size.Height / 2)) - 42
    End Sub

    Private Sub frmBarCodeManager_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If Me.cboItemCode.Text = "<Item Code>" Then
                MessageBox.Show("Please Select an Item")
                Exit Sub
            End If
            If Me.txtNewBatchCode.Text = "" Then
                MessageBox.Show("Please enter new BatchCode")
                Exit Sub
            End If
            ' New batch id comes from obj.GetMaxID on tblBatch's BatchId column.
            Dim BatchId As Integer = obj.GetMaxID("BatchId", "tblBatch")
            Dim BatchType As Integer = 0
            ' Val parses the leading number of each rate box, so "12.5x" gives 12.5 and an empty
            ' box gives 0; CRate receives the same value as PRate, and quotes in the batch code
            ' are doubled before it is embedded in the SQL text.
            Dim str As String = "INSERT INTO [tblBatch] ([BatchId],[BatchType],[AN],[BatchCode],[ItemID],[PRate],[CRate],[SRate],[MRP],[Active]) " & _
                            "VALUES (" & BatchId & ",'MNF'," & BatchType & ",'" & Me.txtNewBatchCode.Text.Replace("'", "''") & "'," & _
                            CType(cboItemCode.SelectedItem, ValueDescriptionPair).Value & "," & Val(Me.txtPRate.Text) & "," & _
                            Val(Me.txtPRate.Text) & "," & Val(Me.txtSRate.Text) & "," & Val(Me.txtMRP.Text) & ",'True')"
            obj.ExecuteQuery(str)
            ' After the insert the batch combo is rebuilt so the new code appears, and the
            ' placeholder is reinserted and selected so the rate fields are not overwritten before
            ' Reset clears them.
            FillItemData(Me.cboBatchCode, "SELECT [BatchId],[BatchCode]  FROM [tblBatch] WHERE [ItemID]=" & CType(cboItemCode.SelectedItem, ValueDescriptionPair).Value, True)
            cboBatchCode.Items.Insert(0, "<Batch Code>")
            cboBatchCode.SelectedIndex = 0
            Me.Reset()
            MsgBox("BatchCode Created")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim flag As Boolean
        Dim msgDisp As Boolean
        Try
            ' Walks every row of lv; only checked rows are acted on, and each is handled on its
            ' own, so one batch in stock does not stop others from being deleted.
            For i As Integer = 0 To lv.Items.Count - 1

                If lv.Items.Item(i).Checked = True Then
                    ' BatchCode is read from the second column that LoadBatchList fills; a batch
                    ' is kept when obj.isDuplicate reports true for this count of stock history
                    ' rows.
                    Dim query As String = "SELECT COUNT(*) FROM [tblStockHistory] WHERE [BatchCode]='" & lv.Items(i).SubItems(1).Text.Replace("'", "''") & "'"
                    If obj.isDuplicate(query) = True Then
                        MsgBox("This Batch '" & lv.Items(i).SubItems(1).Text & "' in stock; so it does not delete")
                    Else
                        ' The BatchId comes from the row's first column, read through Val.
                        Dim query1 As String = "DELETE FROM [tblBatch] WHERE [BatchId]=" & Val(lv.Items(i).Text)
                        ' A result of 0 from obj.Execute sets flag, which later suppresses both
                        ' the success message and the list reload.
                        If obj.Execute(query1, True) = 0 Then
                            flag = True
                        End If
                        msgDisp = True
                    End If
                End If
            Next
            ' With nothing checked, msgDisp stays False, so no message appears, but the list is
            ' still reloaded for the item in cboItemCode2.
            If (Not flag) Then
                If (msgDisp) Then
                    MsgBox("Batch Successfully Deleted", MsgBoxStyle.Information)
                End If
                Me.LoadBatchList((CType(cboItemCode2.SelectedItem, ValueDescriptionPair)).Value)
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        Try
            If Me.cboItemCode1.Text = "<Item Code>" Then
                MessageBox.Show("Please Select an Item")
                Exit Sub
            End If
            If Me.cboBatchCode1.Text = "<Batch Code>" Then
                MessageBox.Show("Please Select a Batch Code")
                Exit Sub
            End If
            If Me.txtNewBatchCode1.Text = "" Then
                MessageBox.Show("Please enter new Batch Code")
                Exit Sub
            End If
            Dim BatchId As Integer = obj.GetMaxID("BatchId", "tblBatch")
            Dim BatchType As Integer = 0
            ' The rename is limited by both ItemID and BatchId, so only the batch selected under
            ' the selected item changes.
            Dim str As String = "UPDATE [tblBatch] SET [BatchCode] = '" & Me.txtNewBatchCode1.Text.Replace("'", "''") & "' WHERE [ItemID] = " & CType(cboItemCode1.SelectedItem, ValueDescriptionPair).Value & " AND [BatchId] = " & CType(cboBatchCode1.SelectedItem, ValueDescriptionPair).Value
            obj.ExecuteQuery(str)

            ' Rebuilding cboBatchCode1 and selecting the placeholder makes its handler exit early,
            ' leaving the rate boxes holding the last loaded values.
            FillItemData(Me.cboBatchCode1, "SELECT [BatchId],[BatchCode] FROM [tblBatch] WHERE [ItemID]=" & CType(cboItemCode1.SelectedItem, ValueDescriptionPair).Value, True)
            cboBatchCode1.Items.Insert(0, "<Batch Code>")
            cboBatchCode1.SelectedIndex = 0
            Me.txtNewBatchCode1.Text = ""
            MsgBox("BatchCode Changed")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills lv with one row per batch of the given item: Text is the BatchId and the first
    ''' sub-item is the BatchCode, the two columns btnDelete_Click reads back.
    ''' </summary>
    Public Sub LoadBatchList(ByVal ItemId As Integer)
        Try
            Dim ds As DataSet
            ds = obj.ExcuteSelectQuery("SELECT [BatchId],[BatchCode] FROM [tblBatch] WHERE [ItemId]=" & ItemId)
            ' The list is cleared first, so the counter i always equals the index of the item just
            ' added and SubItems is attached to the right row.
            lv.Items.Clear()
            Dim i As Integer
            For Each dr As DataRow In ds.Tables(0).Rows
                lv.Items.Add(dr("BatchId").ToString)
                lv.Items.Item(i).SubItems.Add(dr("BatchCode").ToString)
                i += 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            If Me.cboItemCode1.Text = "<Item Code>" Then
                MessageBox.Show("Please Select an Item")
                Exit Sub
            End If
            If Me.cboBatchCode1.Text = "<Batch Code>" Then
                MessageBox.Show("Please Select a Batch Code")
                Exit Sub
            End If
            ' Writes all rates of the selected batch in one statement; as when creating, CRate is
            ' set from the purchase rate box and each value goes through Val.
            Dim str As String = "UPDATE [tblBatch]" & _
                                " SET [PRate] = " & Val(txtPRate1.Text) & "," & _
                                "[CRate] = " & Val(txtPRate1.Text) & "," & _
                                "[SRate] = " & Val(txtSRate1.Text) & "," & _
                                "[MRP] = " & Val(txtMRP1.Text) & _
                                " WHERE [ItemID] = " & CType(cboItemCode1.SelectedItem, ValueDescriptionPair).Value & _
                                " AND [BatchId] = " & CType(cboBatchCode1.SelectedItem, ValueDescriptionPair).Value
            obj.ExecuteQuery(str)
            MsgBox("Rate Updated")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BarcodePrint()
    End Sub

    Public Sub BarcodePrint()
        Dim templateFile As String = Application.StartupPath + "\Resources\BarcodeTemplate.ini"
        ' The output folder is created on demand, so the first print on a machine does not fail on
        ' a missing directory.
        If Not IO.Directory.Exists("C:\TSDATA\Data") Then
            IO.Directory.CreateDirectory("C:\TSDATA\Data")
        End If

        ' The writer replaces any earlier output file; when the template file is missing the file
        ' is still written empty and sent to the printer.
        Dim number As New IO.StreamWriter("C:\TSDATA\Data\BarcodePrint.txt")
        If IO.File.Exists(templateFile) Then
            Dim lines() As String = IO.File.ReadAllLines(templateFile)


            '// Lines loop
            For Each line As String In lines

                Dim replace As String = ""
                Dim isTag As Boolean = False
                Dim isTagEnd As Boolean = False
                ' Each template line is scanned one character at a time; text outside a tag is
                ' copied to lnOut, while a tag from "<" up to ">" is collected in replace and
                ' swapped for a form value when ">" is reached.
                Dim lineChr = line.ToCharArray()

                Dim lnOut As String = ""
                Dim itagStart As Integer = 0
                Dim itagEnd As Integer = 0
                Dim i As Integer = 0
                For Each c In lineChr
                    ' A "<" starts collecting a tag and records its column; if no ">" follows on
                    ' the same line, the rest of that line is taken as tag text and never written.
                    If CStr(c) = "<" Then
                        isTag = True
                        isTagEnd = False
                        itagStart = i
                    End If
                    ' The ">" itself is neither copied nor collected; it only triggers the
                    ' replacement below.
                    If CStr(c) = ">" Then
                        isTag = False
                        isTagEnd = True
                        itagEnd = i
                    End If

                    'Get string to replace into report
                    If isTag = True And isTagEnd = False Then
                        ' replace keeps the leading "<" but not the ">", which is why the
                        ' comparisons below test strings such as "<ItemName".
                        replace = replace & CStr(c)
                    ElseIf isTag = False And isTagEnd = True Then
                        'End of tag we can do replace.
                        If replace = "<ItemName" Then
                            ' For the tags that pad to itagStart + 1, an extra space is kept after
                            ' the column, so the value ends up followed by one space: with lnOut
                            ' "Name:" and the tag at column 5, padding gives "Name: " and the
                            ' insert at 5 gives "Name:" + value + " ".
                            lnOut = lnOut.PadRight(itagStart + 1, " ")
                            lnOut = lnOut.Substring(0, itagStart + 1)
                            lnOut = lnOut.Insert(itagStart, txtItemName.Text)
                        End If

                        If replace = "<BCODE" Then
                            ' lnOut is padded to the tag's column, then cut to it, so the value
                            ' starts at the column with no trailing space.
                            lnOut = lnOut.PadRight(itagStart, " ")
                            lnOut = lnOut.Substring(0, itagStart)
                            lnOut = lnOut.Insert(itagStart, txtNewBatchCode.Text)
                        End If

                        If replace = "<PRICE" Then
                            lnOut = lnOut.PadRight(itagStart + 1, " ")
                            lnOut = lnOut.Substring(0, itagStart + 1)
                            lnOut = lnOut.Insert(itagStart, txtSRate.Text)
                        End If

                        ' The quantity is run through Val before it is inserted, so "3 pcs" prints
                        ' as 3 and an empty box prints as 0.
                        If replace = "<N" Then
                            lnOut = lnOut.PadRight(itagStart, " ")
                            lnOut = lnOut.Substring(0, itagStart)
                            lnOut = lnOut.Insert(itagStart, Val(txtQty.Text))
                        End If

                        If replace = "<PKD" Then
                            lnOut = lnOut.PadRight(itagStart + 1, " ")
                            lnOut = lnOut.Substring(0, itagStart + 1)
                            lnOut = lnOut.Insert(itagStart, txtPackedDate.Text)
                        End If

                        If replace = "<Exp" Then
                            lnOut = lnOut.PadRight(itagStart + 1, " ")
                            lnOut = lnOut.Substring(0, itagStart + 1)
                            lnOut = lnOut.Insert(itagStart, txtExpDate.Text)
                        End If


                        ' Clearing the tag state after each ">" lets several tags sit on one line;
                        ' a tag that matches none of the names above is dropped from the output
                        ' with no replacement.
                        replace = ""
                        isTagEnd = False
                    Else
                        lnOut &= c
                    End If
                    i += 1
                Next

                ' Each template line produces one output line, so the label keeps the template's
                ' line count.
                number.WriteLine(lnOut)

            Next
        End If
        ' The writer is closed before printing so all text is flushed to the file that
        ' clsLinePrinter reads.
        number.Close()
        number.Dispose()
        Dim linePrinter As New clsLinePrinter
        ' Printing goes to whatever printer name is in cboPrinter's text, which may be the
        ' restored setting rather than a choice made in this session.
        linePrinter.BillPrint(cboPrinter.Text, "C:\TSDATA\Data\BarcodePrint.txt")
    End Sub

    Private Sub btnPrint_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Printing needs an item and a batch code because the template tags pull txtItemName and
        ' txtNewBatchCode from the create tab.
        If Me.cboItemCode.Text = "<Item Code>" Then
            MessageBox.Show("Please Select an Item")
        ElseIf Me.txtNewBatchCode.Text = "" Then
            MessageBox.Show("Please enter new BatchCode")
        Else
            BarcodePrint()
        End If
    End Sub

    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        ' Each printer change is stored at once, so the next Load restores it.
        SaveSetting("TALDEVO", "BarcodeManager", "Printer", cboPrinter.Text)
    End Sub

    Private Sub cboBatchCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBatchCode.SelectedIndexChanged
        If cboBatchCode.Text = "<Batch Code>" Then Exit Sub
        ' The query runs only for a real batch entry; the returned CRate is not shown, and when no
        ' row matches, the rate boxes keep their previous values.
        Dim strsql As String = "SELECT [PRate],[CRate],[SRate],[MRP] FROM [tblBatch] WHERE [BatchId]=" & CType(cboBatchCode.SelectedItem, ValueDescriptionPair).Value
        Dim dt As DataTable = obj.GetDataTable(strsql)
        For Each dr As DataRow In dt.Rows
            txtPRate.Text = dr("PRate").ToString
            txtSRate.Text = dr("SRate").ToString
            txtMRP.Text = dr("MRP").ToString
        Next
    End Sub
    Private Sub cboBatchCode1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBatchCode1.SelectedIndexChanged
        If cboBatchCode1.Text = "<Batch Code>" Then Exit Sub
        Dim strsql As String = "SELECT [PRate],[CRate],[SRate],[MRP] FROM [tblBatch] WHERE [BatchId]=" & CType(cboBatchCode1.SelectedItem, ValueDescriptionPair).Value
        Dim dt As DataTable = obj.GetDataTable(strsql)
        For Each dr As DataRow In dt.Rows
            txtPRate1.Text = dr("PRate").ToString
            txtSRate1.Text = dr("SRate").ToString
            txtMRP1.Text = dr("MRP").ToString
        Next
    End Sub

    Private Sub btnSaveTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTemplate.Click
        Try
            Dim templateFile As String = Application.StartupPath + "\Resources\BarcodeTemplate.ini"
            ' The file is overwritten with the editor text; BarcodePrint reads this file rather
            ' than txtTemplate, so template edits affect printing only after they are saved here.
            IO.File.WriteAllText(templateFile, txtTemplate.Text)
            MsgBox("Template Saved")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
