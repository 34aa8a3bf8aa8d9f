Imports FlexCell
Public Class frmKOT
    Public Const KSNo As Integer = 0
    Public Const KIId As Integer = 1
    Public Const KICo As Integer = 2
    Public Const KINa As Integer = 3
    Public Const KQty As Integer = 4
    Public Const KRat As Integer = 5
    Public Const KAmt As Integer = 6
    Public Const KPrn As Integer = 7
    Public Const KDes As Integer = 8
    ''' <summary>
    ''' The column indexes 0 to 9 of grdKOT. Row 0 of the grid is the header row, rows 1 to Rows-2
    ''' hold order lines, and the last row is always a blank row for entering the next item.
    ''' </summary>
    Public Const KCId As Integer = 9

    Dim obj As New clsdbConnect("")
    Dim RowCount As Integer
    Public VchType As String
    ''' <summary>
    ''' True when the form shows an existing order (RefId) rather than a new one. Save uses it to
    ''' choose between UPDATE and INSERT, and closing uses it to decide whether to ask first.
    ''' </summary>
    Dim EditMode As Boolean
    Dim RefId As Integer
    Dim PrintScheme As String
    Dim bs As New BindingSource
    ''' <summary>
    ''' The order list for the current VchType, loaded by Bind. Its last row is always a placeholder
    ''' for the next new order, so RowIndex pointing at that row means "new entry".
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' The position of the shown order in dt. The Prev and Next buttons and the order-number lookup
    ''' move it.
    ''' </summary>
    Dim RowIndex As Integer
    Dim PartyGSTIN As String = ""
    Dim rIndex, cIndex As Integer

    ''' <summary>
    ''' Save builds the whole batch of SQL statements in this field, one per line, before sending
    ''' them together.
    ''' </summary>
    Dim strSql As String
    Public Printer As String
    Public dtKOT As DataTable
    ''' <summary>
    ''' Fires when an entry is picked in the item-code combo column. Each entry is a
    ''' ValueDescriptionPair whose Value is the ItemID. Any error, such as no selected entry
    ''' (SelectedIndex -1), is swallowed, so the row stays unchanged.
    ''' </summary>
    Private Sub grd_ComboClick(ByVal Sender As Object, ByVal e As FlexCell.Grid.ComboClickEventArgs) Handles grdKOT.ComboClick
        Try
            Dim ItemID As Integer
            ' The ItemID passed to ItemLoad is the combo entry's Value, not the item code text
            ' shown in the cell.
            ItemID = CType(CType(grdKOT.ComboBox(KICo).Items(grdKOT.ComboBox(KICo).SelectedIndex), ValueDescriptionPair).Value, Integer)
            ItemLoad(ItemID)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' VchType, EditMode and RefId must already be set through LoadWindow before the form is shown,
    ''' because Bind, NewEntry and the edit check below all read them here.
    ''' </summary>
    Private Sub frmKOT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboPrintScheme.SelectedIndex = 0
        ' One printer's rows of the order, filled on save when KOTs print by category.
        dtKOT = New DataTable
        For Each Column As String In {"SlNo", "ItemId", "ItemCode", "ItemName", "Qty", "Rate", "Amount"}
            dtKOT.Columns.Add(Column)
        Next
        ' Bind loads the order list before NewEntry, and the combos are filled before NewEntry
        ' selects the first table.
        Bind()
        SetWindow()
        mdlMain.FillItemData(grdKOT.ComboBox(KICo), "SELECT [ItemID],[ItemCode] FROM [tblItemMaster] WHERE [Active]='True'", True)
        mdlMain.FillItemData(cboWaiter, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='WAITER'", True)
        mdlMain.FillItemData(cboTable, "SELECT [TableId],[Table] FROM [tblTable] ORDER BY [TableId]", True)
        NewEntry()
        ' NewEntry always runs first, so an order opened for editing is loaded over a cleared
        ' form.
        If EditMode = True Then
            LoadData(RefId)
        End If
        Try

            ' The printer list is filled after SetWindow, which has already restored the saved
            ' printer name into cboKOTPrinter.Text.
            For Each pkInstalledPrinters As String In Printing.PrinterSettings.InstalledPrinters
                cboKOTPrinter.Items.Add(pkInstalledPrinters)
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clears the form, then fills the header fields from tblOrder and the grid from
    ''' tblOrderDetails for order ID. The stored totals are shown as saved; Summation is not run,
    ''' and the SlNo cells are left empty.
    ''' </summary>
    Public Sub LoadData(ByVal ID As Integer)
        NewEntry()
        Dim strSql As String
        Dim ds As DataSet
        strSql = "SELECT [OrderId],[OrderNo],[AN],[OrderDate],[VchType],[LedgerId],[Party],[Table],[Qty],[Amount],[WaiterId],[Waiter],[Total],[Narration],[UserId],[Date],[Processed] FROM [tblOrder] WHERE [OrderId]=" & ID
        ds = obj.ExcuteSelectQuery(strSql)
        For Each dr As DataRow In ds.Tables(0).Rows
            dtpDate.Value = CType(dr("OrderDate").ToString, Date)
            txtInvNo.Text = dr("OrderNo").ToString
            cboTable.Text = dr("Table").ToString
            lblQty.Text = Val(dr("Qty")).ToString("0.00")
            lblAmount.Text = Val(dr("Amount")).ToString("0.00")
            txtNarration.Text = dr("Narration").ToString
            cboWaiter.Text = dr("Waiter").ToString
            lblTotal.Text = Val(dr("Total")).ToString("0.00")
        Next
        ' The two LEFT JOINs bring in each line's category printer. A line whose item or category
        ' no longer exists still loads, with an empty printer cell.
        strSql = "SELECT [tblOrderDetails].[SlNo],[tblOrderDetails].[ItemId],[tblOrderDetails].[ItemCode],[tblOrderDetails].[ItemName],[tblOrderDetails].[Qty],[tblOrderDetails].[Rate],[tblOrderDetails].[Amount],[tblCategories].[Printer] FROM [tblOrderDetails] LEFT JOIN [tblItemMaster] ON [tblItemMaster].[ItemID]=[tblOrderDetails].[ItemId] LEFT JOIN [tblCategories] ON [tblCategories].[CategoryID]=[tblItemMaster].[CategoryID] WHERE [tblOrderDetails].[OrderId]=" & ID & " ORDER BY [tblOrderDetails].[SlNo]"
        ds = obj.ExcuteSelectQuery(strSql)
        ' Lines start at grid row 1, because row 0 is the header. NewEntry left Rows at 2, so
        ' writing row n and then growing the grid keeps one blank row after the last loaded line.
        Dim rIndex As Integer = 1
        For Each dr As DataRow In ds.Tables(0).Rows
            With grdKOT
                .Cell(rIndex, KIId).Text = dr("ItemId").ToString
                .Cell(rIndex, KICo).Text = dr("ItemCode").ToString
                .Cell(rIndex, KINa).Text = dr("ItemName").ToString
                .Cell(rIndex, KQty).Text = dr("Qty").ToString
                .Cell(rIndex, KRat).Text = dr("Rate").ToString
                ' The amount is rounded to mdlMain.GCurrencyRound places, so it matches what
                ' Calculation would produce for the line.
                .Cell(rIndex, KAmt).Text = Math.Round(dr("Amount"), mdlMain.GCurrencyRound)
                .Cell(rIndex, KPrn).Text = dr("Printer").ToString
                grdKOT.Rows += 1
                rIndex += 1
            End With
        Next
    End Sub
    Private Sub frmKOT_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub

    ''' <summary>
    ''' F2 saves the order the same way as the Save button, and Escape closes the form, which runs
    ''' the FormClosing prompt.
    ''' </summary>
    Private Sub frmKOT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveToolStripButton_Click(sender, e)
        End If

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills the active grid row from tblItemMaster for ItemID: the hidden id, the name, the SRate,
    ''' and the category printer that category KOT printing uses. Focus then moves to the quantity
    ''' cell. The item code is only overwritten when mdlMain.AdvancedSearch is on; otherwise the
    ''' code typed or picked in the combo stays.
    ''' </summary>
    Public Sub ItemLoad(ByVal ItemID As Integer)
        Try
            Dim strSql As String
            Dim dt As DataTable
            strSql = "SELECT [ItemCode],[ItemName],[SRate],[tblCategories].[Printer] FROM [tblItemMaster] LEFT JOIN [tblCategories] ON [tblCategories].[CategoryID]=[tblItemMaster].[CategoryID] WHERE [tblItemMaster].[ItemID]=" & ItemID
            dt = obj.GetDataTable(strSql)
            For Each dr As DataRow In dt.Rows
                grdKOT.Cell(grdKOT.ActiveCell.Row, KIId).Text = ItemID.ToString
                If mdlMain.AdvancedSearch = True Then
                    grdKOT.Cell(grdKOT.ActiveCell.Row, KICo).Text = dr("ItemCode").ToString
                End If
                grdKOT.Cell(grdKOT.ActiveCell.Row, KINa).Text = dr("ItemName").ToString
                grdKOT.Cell(grdKOT.ActiveCell.Row, KRat).Text = dr("SRate").ToString
                grdKOT.Cell(grdKOT.ActiveCell.Row, KPrn).Text = dr("Printer").ToString
                grdKOT.Cell(grdKOT.ActiveCell.Row, KQty).SetFocus()
                ' Picking an item on the trailing blank row adds a new blank row, keeping the "one
                ' empty row at the end" layout. Re-picking on an earlier row does not grow the
                ' grid.
                If grdKOT.ActiveCell.Row = grdKOT.Rows - 1 Then
                    grdKOT.Rows += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmKOT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Rows > 2 means at least one order line exists. Only unsaved new orders with lines ask
        ' for confirmation. Cancelling skips SaveWindow, so settings are stored only when the form
        ' actually closes.
        If grdKOT.Rows > 2 And EditMode = False Then
            If MessageBox.Show("Are you sure want to close window", "KOT", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        SaveWindow()
    End Sub

    Private Sub btnPrintDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintDesign.Click
        ' Only the "Order Print" scheme has a design form. Any other scheme text does nothing
        ' here, and Print also does nothing for it.
        If cboPrintScheme.Text = "Order Print" Then
            frmOrderPrint.MdiParent = frmMain
            frmOrderPrint.LoadWindow(Me)
            frmOrderPrint.Show()
            frmOrderPrint.Activate()
        End If
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        Print()
    End Sub

    ''' <summary>
    ''' Recomputes the line amount for grid row e as quantity times rate, rounded to GCurrencyRound
    ''' places and shown with two decimals. For example, qty 2 and rate 12.5 give 25.00. It then
    ''' refreshes the totals.
    ''' </summary>
    Public Sub Calculation(ByVal e As Integer)
        grdKOT.Cell(e, KAmt).Text = Math.Round(Val(grdKOT.Cell(e, KQty).Text) * Val(grdKOT.Cell(e, KRat).Text), mdlMain.GCurrencyRound).ToString("0.00")
        Summation()
    End Sub
    ''' <summary>
    ''' Rebuilds the three totals from scratch over rows 1 to Rows-2, skipping the header and the
    ''' trailing blank row. Amount and Total both sum the amount column, so they always match. Each
    ''' is rounded to two decimals away from zero, so a sum of 10.005 shows as 10.01. With no lines,
    ''' all three show 0.00.
    ''' </summary>
    Public Sub Summation()
        lblQty.Text = 0
        lblAmount.Text = 0
        lblTotal.Text = 0
        For I As Integer = 1 To grdKOT.Rows - 2
            lblQty.Text = Val(lblQty.Text) + Val(grdKOT.Cell(I, KQty).Text)
            lblAmount.Text = Val(lblAmount.Text) + Val(grdKOT.Cell(I, KAmt).Text)
            lblTotal.Text = Val(lblTotal.Text) + Val(grdKOT.Cell(I, KAmt).Text)
        Next
        lblQty.Text = Math.Round(Val(lblQty.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblAmount.Text = Math.Round(Val(lblAmount.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
        lblTotal.Text = Math.Round(Val(lblTotal.Text), 2, MidpointRounding.AwayFromZero).ToString("0.00")
    End Sub
    Public Sub SetWindow()
        Try
            With grdKOT
                .Cell(0, KSNo).Text = "SlNo"
                .Cell(0, KICo).Text = "Item Code"
                .Cell(0, KINa).Text = "Item Name"
                .Cell(0, KQty).Text = "Qty"
                .Cell(0, KRat).Text = "Rate"
                .Cell(0, KAmt).Text = "Amount"
                .Cell(0, KPrn).Text = "Printer"
                .Cell(0, KDes).Text = "Description"
            End With
            With grdKOT
                .Column(KICo).Width = 200
                .Column(KINa).Width = 150
                .Column(KAmt).Width = 100
                .Column(KDes).Width = 200
                ' The item id, amount and printer cells stay hidden but still hold the values that
                ' Save writes and that category printing groups by. The rate column is shown only
                ' when GEditKOTRate is on.
                .Column(KIId).Visible = False
                .Column(KAmt).Visible = False
                .Column(KPrn).Visible = False
                .Column(KRat).Visible = GEditKOTRate
                .Column(KCId).Visible = False
                .Column(KINa).Locked = True
                .Column(KAmt).Locked = True
                .Column(KICo).CellType = CellTypeEnum.ComboBox
                .ComboBox(KICo).AutoComplete = True
                ' Quantity and rate accept up to 10 decimal characters, with their decimal places
                ' taken from GQtyRound and GPriceRound.
                .Column(KQty).MaxLength = 10
                .Column(KQty).Mask = MaskEnum.Decimal
                .Column(KQty).DecimalLength = GQtyRound
                .Column(KRat).MaxLength = 10
                .Column(KRat).Mask = MaskEnum.Decimal
                .Column(KRat).DecimalLength = GPriceRound
                .Column(KQty).Alignment = AlignmentEnum.RightCenter
                .Column(KRat).Alignment = AlignmentEnum.RightCenter
                .Column(KAmt).Alignment = AlignmentEnum.RightCenter
            End With
            ' The date picker is limited to mdlMain.FyStartDate through FyEndDate. If today falls
            ' outside that range, setting Value throws. The message is shown, and setup continues
            ' on to GetWindow.
            Try
                dtpDate.MinDate = mdlMain.FyStartDate
                dtpDate.MaxDate = mdlMain.FyEndDate
                dtpDate.Value = Date.Now
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            GetWindow()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub txt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim ID, I As Integer
            ID = 0 : I = 0
            For Each dr As DataRow In dt.Rows
                If dr("OrderNo").ToString.ToUpper = txt.Text.ToUpper Then
                    ID = CType(dr("OrderId"), Integer)
                    Exit For
                End If
                I += 1
            Next
            If ID <> 0 Then
                RowIndex = I
                EditMode = True
                RefId = ID
                LoadData(ID)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any key released while in the quantity or rate column recomputes that row, so amounts and
    ''' totals follow typing as it happens.
    ''' </summary>
    Private Sub grd_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdKOT.KeyUp
        If grdKOT.ActiveCell.Col = KQty Or grdKOT.ActiveCell.Col = KRat Then
            Calculation(grdKOT.ActiveCell.Row)
        End If
    End Sub
    ''' <summary>
    ''' Restores the auto-print flag and KOT printer from the user's VB application settings
    ''' (GetSetting). An empty value means "never saved", and the control then keeps its designer
    ''' state. The flag is stored as "True" or "False" text and converted back with CType.
    ''' </summary>
    Public Sub GetWindow()
        Dim Value As String = ""
        Try
            Value = GetSetting(AppName:="TALDEVO", Section:="SalesWindow", Key:="AutoPrint", [Default]:="")
            If Value <> "" Then
                chkAutoPrint.Checked = CType(Value, Boolean)
            End If
            Value = GetSetting(AppName:="TALDEVO", Section:="SalesWindow", Key:="Printer", [Default]:="")
            If Value <> "" Then
                cboKOTPrinter.Text = Value
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The counterpart of GetWindow. It writes under the same AppName, Section and Key, so the next
    ''' form load restores these values. Errors are ignored.
    ''' </summary>
    Public Sub SaveWindow()
        Try
            SaveSetting(AppName:="TALDEVO", Section:="SalesWindow", Key:="AutoPrint", Setting:=chkAutoPrint.Checked)
            SaveSetting(AppName:="TALDEVO", Section:="SalesWindow", Key:="Printer", Setting:=cboKOTPrinter.Text)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Saves the current order, then prints and resets. Saving needs the CheckPermission check (2
    ''' when editing, 1 when creating), a non-zero number in txtInvNo, at least one line, a quantity
    ''' on every line and an item id on every line.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        Dim LedgerId As Integer
        Dim Party As String = ""
        If EditMode = True Then
            If CheckPermission(VchType, 2, True) = False Then Exit Sub
        Else
            If CheckPermission(VchType, 1, True) = False Then Exit Sub
        End If
        If Val(txtInvNo.Text) = 0 Then
            MsgBox("Please enter a valid Invoice No", MsgBoxStyle.Information)
            Exit Sub
        End If
        If grdKOT.Rows < 3 Then
            MsgBox("Please Enter Items to Save", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Qty is set if any line has a zero or blank quantity. Price is set if any line has no
        ' item id. The quantity message wins when both are set.
        Dim Qty, Price As Boolean
        For I As Integer = 1 To grdKOT.Rows - 2
            If Val(grdKOT.Cell(I, KQty).Text) = 0 Then
                Qty = True
            End If
            If Val(grdKOT.Cell(I, KIId).Text) = 0 Then
                Price = True
            End If
        Next
        If Qty = True Then
            MsgBox("Qty should be greater than zero")
            Exit Sub
        ElseIf Price = True Then
            MsgBox("Select Items Propertly")
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor
            Dim Sql As String
            Dim ID, VchID As Integer
            Dim bRes As Boolean
            ' Every statement is added to strSql and sent in one SQLBulkQuery call. If that call
            ' returns False, the method leaves without logging, printing or clearing the form, so
            ' the entry can be saved again.
            strSql = ""
            If EditMode = True Then
                ID = RefId
                ' LedgerId and Party are never assigned in this method, so they are always written
                ' as 0 and an empty string.
                Sql = "UPDATE [tblOrder] SET [OrderDate] ='" & dtpDate.Value.Date & "',[LedgerId] =" & LedgerId & ",[Party] ='" & Party & "',[TableId]=" & CType(cboTable.SelectedItem, ValueDescriptionPair).Value & ",[Table]='" & cboTable.Text.Replace("'", "''") & "',[Qty]=" & Val(lblQty.Text) & ",[Amount] =" & Val(lblAmount.Text) & ",[Total] =" & Val(lblTotal.Text) & ",[Waiter] ='" & cboWaiter.Text.Replace("'", "''") & "',[WaiterId] =" & CType(cboWaiter.SelectedItem, ValueDescriptionPair).Value & ",[Narration] ='" & txtNarration.Text.Replace("'", "''") & "' WHERE [OrderId]=" & ID
                strSql = strSql & Sql & vbCrLf
            Else
                ' A new order takes the next OrderId and next AN voucher number for VchType.
                ' txtInvNo is overwritten with that number before it is used as OrderNo, so any
                ' number shown earlier is replaced.
                ID = obj.GetMaxID("OrderId", "tblOrder")
                VchID = obj.GetVchID("AN", "tblOrder", VchType)
                txtInvNo.Text = VchID.ToString
                Sql = "INSERT INTO [tblOrder] ([OrderId],[OrderNo],[AN],[OrderDate],[VchType],[LedgerId],[Party],[TableId],[Table],[Qty],[Amount],[Total],[WaiterId],[Waiter],[Narration],[UserId],[Date],[Priority],[Ready],[Processed],[Cancelled]) VALUES (" & ID & ",'" & Val(txtInvNo.Text) & "'," & VchID & ",'" & dtpDate.Value.Date & "','" & VchType & "'," & LedgerId & ",'" & Party & "'," & CType(cboTable.SelectedItem, ValueDescriptionPair).Value & ",'" & cboTable.Text.Replace("'", "''") & "'," & Val(lblQty.Text) & "," & Val(lblAmount.Text) & "," & Val(lblTotal.Text) & "," & CType(cboWaiter.SelectedItem, ValueDescriptionPair).Value & ",'" & cboWaiter.Text.Replace("'", "''") & "','" & txtNarration.Text.Replace("'", "''") & "'," & UserID & ",'" & Date.Now & "',0,'False','False','False')"
                strSql = strSql & Sql & vbCrLf
            End If
            If EditMode = True Then
                ' Editing replaces all detail lines. The old ones are deleted and the grid lines
                ' are reinserted with SlNo renumbered 1, 2, 3 in grid order.
                Sql = "DELETE FROM [tblOrderDetails] WHERE [OrderId]=" & ID
                strSql = strSql & Sql & vbCrLf
            End If
            For I As Integer = 1 To grdKOT.Rows - 2
                Sql = "INSERT INTO [tblOrderDetails]([OrderId],[SlNo],[ItemId],[ItemCode],[ItemName],[Qty],[Rate],[Amount]) VALUES(" & ID & "," & I & "," & Val(grdKOT.Cell(I, KIId).Text) & ",'" & grdKOT.Cell(I, KICo).Text.Replace("'", "''") & "','" & grdKOT.Cell(I, KINa).Text.Replace("'", "''") & "'," & Val(grdKOT.Cell(I, KQty).Text) & "," & Val(grdKOT.Cell(I, KRat).Text) & "," & Val(grdKOT.Cell(I, KAmt).Text) & ")"
                strSql = strSql & Sql & vbCrLf
            Next
            bRes = obj.SQLBulkQuery(strSql)
            If bRes = False Then Cursor = Cursors.Default : Exit Sub
            If EditMode = True Then
                obj.Log("EDIT", VchType & " VchNo : " & txtInvNo.Text)
            Else
                obj.Log("CREATE", VchType & " VchNo : " & txtInvNo.Text)
            End If
            Try
                ' With category KOT printing on, the order is split by printer. For each distinct
                ' printer in tblCategories, dtKOT is refilled with the grid lines whose hidden
                ' printer cell equals that printer's text exactly. Printer is set, and one print
                ' is made per non-empty batch when auto print is checked. A line whose printer
                ' text matches no category printer is not printed in this mode.
                If GCategoryKOTPrint = True Then
                    Dim dt As DataTable
                    dt = obj.GetDataTable("SELECT DISTINCT [Printer] FROM [tblCategories]")
                    For Each dr As DataRow In dt.Rows
                        ' dtKOT is cleared per printer, so each print sees only that printer's
                        ' lines.
                        dtKOT.Rows.Clear()
                        For Row As Integer = 1 To grdKOT.Rows - 2
                            If grdKOT.Cell(Row, KPrn).Text = dr("Printer").ToString Then
                                Dim drKOT As DataRow = dtKOT.NewRow
                                drKOT("SlNo") = grdKOT.Cell(Row, KSNo).Text
                                drKOT("ItemId") = grdKOT.Cell(Row, KIId).Text
                                drKOT("ItemCode") = grdKOT.Cell(Row, KICo).Text
                                drKOT("ItemName") = grdKOT.Cell(Row, KINa).Text
                                drKOT("Qty") = grdKOT.Cell(Row, KQty).Text
                                drKOT("Rate") = grdKOT.Cell(Row, KRat).Text
                                drKOT("Amount") = grdKOT.Cell(Row, KAmt).Text
                                dtKOT.Rows.Add(drKOT)
                            End If
                        Next
                        If dtKOT.Rows.Count > 0 Then
                            Printer = dr("Printer").ToString
                            If chkAutoPrint.Checked = True Then
                                Print()
                            End If
                        End If
                    Next
                Else
                    If chkAutoPrint.Checked = True Then
                        Print()
                    End If
                End If
            Catch ex As Exception
                ' A print error is shown but does not undo the save. The form is still cleared
                ' afterwards.
                MsgBox(ex.Message, MsgBoxStyle.Information)
            End Try
            ' After a successful save, the form returns to a blank new entry, and Bind reloads the
            ' list so the new order and the next placeholder number are included.
            EditMode = False
            NewEntry()
            Bind()
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a throwaway print form for the "Order Print" scheme, hands it this form through
    ''' LoadWindow, prints, then lets pending window messages run before disposing it. Printer and
    ''' dtKOT are set just before each call when printing by category.
    ''' </summary>
    Public Sub Print()
        If cboPrintScheme.Text = "Order Print" Then
            Dim frmPrint As New frmOrderPrint
            frmPrint.LoadWindow(Me)
            frmPrint.Print()
            Application.DoEvents()
            frmPrint.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the OrderId and OrderNo list for VchType and appends a placeholder row holding the
    ''' next OrderId and next voucher number. The lookup box shows that placeholder, and RowIndex
    ''' points at it, so navigation starts from "new".
    ''' </summary>
    Public Sub Bind()
        Dim strSql As String
        strSql = "SELECT [OrderId],[OrderNo] FROM [tblOrder] WHERE [VchType]='" & VchType & "' ORDER BY [OrderId]"
        dt = obj.GetDataTable(strSql)
        Dim dr As DataRow = dt.NewRow
        dr.Item("OrderId") = obj.GetMaxID("OrderId", "tblOrder")
        dr.Item("OrderNo") = obj.GetVchID("AN", "tblOrder", VchType)
        dt.Rows.Add(dr)
        txt.Text = dt.Rows(dt.Rows.Count - 1).Item(1).ToString
        txt.Tag = dt.Rows(dt.Rows.Count - 1).Item(0).ToString
        RowIndex = dt.Rows.Count - 1
    End Sub
    ''' <summary>
    ''' EditMode is recomputed after moving. Reaching the last row (the placeholder) means a new
    ''' entry, and any earlier row means an existing order. At row 0, nothing moves.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
        If RowIndex > 0 Then
            RowIndex -= 1
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefId = Val(txt.Tag)
            LoadData(txt.Tag)
        End If
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub
    ''' <summary>
    ''' Stepping onto the placeholder row calls LoadData with an id that has no saved rows yet. The
    ''' form is therefore cleared and shows the next voucher number, and EditMode ends False.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If RowIndex < dt.Rows.Count - 1 Then
            RowIndex += 1
            txt.Text = dt.Rows(RowIndex).Item(1).ToString
            txt.Tag = dt.Rows(RowIndex).Item(0).ToString
            RefId = Val(txt.Tag)
            LoadData(txt.Tag)
        End If
        If RowIndex = dt.Rows.Count - 1 Then
            EditMode = False
        Else
            EditMode = True
        End If
    End Sub
    ''' <summary>
    ''' Setting Rows to 1 and then 2 drops every order line, leaving only the header and one blank
    ''' entry row. The waiter selection is not cleared. The invoice box shows the next voucher
    ''' number for VchType.
    ''' </summary>
    Public Sub NewEntry()
        grdKOT.Rows = 1
        grdKOT.Rows = 2
        lblQty.Text = "0.00"
        cboTable.SelectedIndex = 0
        lblAmount.Text = "0.00"
        lblTotal.Text = "0.00"
        txtNarration.Text = ""
        txtInvNo.Text = obj.GetVchID("AN", "tblOrder", VchType)
        dtpDate.Focus()
        strSql = ""
    End Sub
    ''' <summary>
    ''' Must be called before the form is shown, because Load reads these values. An omitted _RefId
    ''' arrives as 0.
    ''' </summary>
    Public Sub LoadWindow(ByVal _VchType As String, Optional ByVal _EditMode As Boolean = False, Optional ByVal _RefId As Integer = Nothing)
        VchType = _VchType
        EditMode = _EditMode
        RefId = _RefId
    End Sub
End Class
