' Builds and runs the touch-button panels of the point-of-sale form. On load it gives each combo
' box a default entry and creates one button per category, table, modifier and delivery-service
' row read from the database, each wired to a click handler. A category click refills the item
' panel with that category's item buttons, and an item click passes the item id to ItemLoad.
' Table, floor and delivery-service clicks copy the button caption into the matching combo box and
' mark the clicked button brown. Floor buttons rebuild the table panel, and TableOccupancy then
' colours tables that have open orders, while Bind lists recent POS invoices as buttons that
' reopen a sale in edit mode.
Imports System.Data.SqlClient
Imports FlexCell
Imports QRCoder
Imports System.Drawing.Imaging
Imports System.Data.OleDb

Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    Private Sub frmSales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboMOP.SelectedIndex = 0
        ' VchType must be set before ErrorCheck, which clears rows only when it equals POS, and
        ' before the thermal scheme file name below is built from it.
        VchType = "POS"

        ' dtKOT starts empty here; columns added by name alone are of type String, so quantities
        ' and amounts are held as text.
        dtKOT = New DataTable
        dtKOT.Columns.Add("SlNo")
        dtKOT.Columns.Add("ItemId")
        dtKOT.Columns.Add("ItemCode")
        dtKOT.Columns.Add("ItemName")
        dtKOT.Columns.Add("Qty")
        dtKOT.Columns.Add("Rate")
        dtKOT.Columns.Add("Amount")
        dtKOT.Columns.Add("Description")

        cboCopy.SelectedIndex = 0
        cboKOTCopy.SelectedIndex = 0

        If GST = False Then TaxType = "<NONE>" Else TaxType = "GST"

        ' RunWorkerAsync throws if the worker is already busy, so this start must happen only once
        ' per form load.
        bw.RunWorkerAsync()
        FillItemData(cboCostCenter, "SELECT [CostCenterId],[CostCenter] FROM [tblCostCenter] ORDER BY [CostCenterId]", True)
        ' Each combo box gets one default ValueDescriptionPair and index 0, so it never starts
        ' without a selection; the button handlers later overwrite its Text with a button caption.
        cboFDS.Items.Add(New ValueDescriptionPair("1", "DINE IN"))
        cboFDS.SelectedIndex = 0

        cboSalesMan.Items.Add(New ValueDescriptionPair("2", "<WAITER>"))
        cboSalesMan.SelectedIndex = 0

        cboCounter.Items.Add(New ValueDescriptionPair("1", "<COUNTER>"))
        cboCounter.SelectedIndex = 0

        SetWindow()

        cboTable.Items.Add(New ValueDescriptionPair("1", "<NONE>"))
        cboTable.SelectedIndex = 0

        cboKOT.Items.Add(New ValueDescriptionPair("0", "<NONE>"))
        cboKOT.SelectedIndex = 0

        Dim dTable As DataTable
        ' Only active sales categories are shown and the <NONE> placeholder is left out;
        ' CategoryID is stored in Tag so btn_Click can filter items by it.
        dTable = obj.GetDataTable("SELECT [CategoryID],[Category],[Active] FROM [tblCategories] WHERE [Category]<>'<NONE>' AND [SalesItem]='True' ORDER BY [Category]")
        For Each row As DataRow In dTable.Rows
            Dim btn As New Button
            btn.Text = row("Category").ToString
            btn.Tag = row("CategoryID").ToString
            btn.Width = 100
            btn.Height = 40
            btn.BackgroundImage = My.Resources.DarkBlueBtn
            btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            btn.ForeColor = Color.White
            btn.FlatStyle = FlatStyle.Flat
            btn.FlatAppearance.BorderSize = 0
            btn.Margin = New System.Windows.Forms.Padding(1)
            btn.Font = New Drawing.Font("Helvetica", 9, Drawing.FontStyle.Regular)
            AddHandler btn.Click, AddressOf btn_Click
            flpCategory.Controls.Add(btn)
        Next

        ' Every table is listed at load, regardless of floor; isTable becomes True only if at
        ' least one table row exists.
        dTable = obj.GetDataTable("SELECT [TableId],[Table] FROM [tblTable] WHERE [Table]<>'<NONE>' ORDER BY [TableId]")
        For Each row As DataRow In dTable.Rows
            Dim btn As New Button
            btn.Text = row("Table").ToString
            btn.Tag = row("TableId").ToString
            btn.Width = 110
            btn.Height = 30
            btn.BackgroundImage = My.Resources.Goldenebtn
            btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            btn.ForeColor = Color.White
            btn.FlatStyle = FlatStyle.Flat
            btn.FlatAppearance.BorderSize = 0
            btn.Margin = New System.Windows.Forms.Padding(2)
            AddHandler btn.Click, AddressOf btnTable_Click
            flpTable.Controls.Add(btn)
            isTable = True
        Next

        ' The four floor buttons are fixed, not read from the database; their Tag is the value
        ' btnFloor_Click matches against the Floor column.
        If GFloor Then
            FloorButton("<Floor>", "<Floor>")
            FloorButton("Floor1", "Floor 1")
            FloorButton("Floor2", "Floor 2")
            FloorButton("Floor3", "Floor 3")
        End If

        cboPriceList.Items.Add(New ValueDescriptionPair(0, "<NONE>"))
        cboPriceList.SelectedIndex = 0

        If GModifiers Then
            ' Modifier buttons carry no Tag, because btnMod_Click only copies their caption into
            ' the grid.
            dTable = obj.GetDataTable("SELECT [Modifier] FROM [tblModifier] WHERE [Active]='True' ORDER BY [ModifierId]")
            For Each row As DataRow In dTable.Rows
                Dim btn As New Button
                btn.Text = row("Modifier").ToString
                btn.Width = 100
                btn.Height = 30
                btn.BackgroundImage = My.Resources.DarkBlueBtn
                btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                btn.ForeColor = Color.White
                btn.FlatStyle = FlatStyle.Flat
                btn.FlatAppearance.BorderSize = 0
                btn.Margin = New System.Windows.Forms.Padding(1)
                btn.Font = New Drawing.Font("Helvetica", 9, Drawing.FontStyle.Regular)
                AddHandler btn.Click, AddressOf btnMod_Click
                flpModifier.Controls.Add(btn)
            Next
        End If

        If GFoodDeliveryService Then
            ' Delivery-service buttons also carry no Tag; btnFDS_Click only uses their caption.
            dTable = obj.GetDataTable("SELECT [FDS] FROM [tblFDS] WHERE [Active]='True' ORDER BY [FdsId]")
            For Each row As DataRow In dTable.Rows
                Dim btn As New Button
                btn.Text = row("FDS").ToString
                btn.Width = 90
                btn.Height = 30
                btn.BackgroundImage = My.Resources.DarkGreybtn
                btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
                btn.ForeColor = Color.White
                btn.FlatStyle = FlatStyle.Flat
                btn.FlatAppearance.BorderSize = 0
                btn.Margin = New System.Windows.Forms.Padding(1)
                btn.Font = New Drawing.Font("Helvetica", 9, Drawing.FontStyle.Regular)
                AddHandler btn.Click, AddressOf btnFDS_Click
                flpFDS.Controls.Add(btn)
            Next
        End If

        ' Bind and NewEntry run before LoadData, so in edit mode the saved sale is loaded after
        ' both.
        Bind()
        NewEntry()
        If EditMode Then LoadData(RefId)

        cboPrintScheme.SelectedIndex = 0
        cboKOTPrintScheme.SelectedIndex = 0
        cboPKPrintScheme.SelectedIndex = 0
        ' ErrorCheck reads EditMode, so it sees the same mode that decided whether LoadData ran
        ' above.
        ErrorCheck()
        ' A saved scheme is applied only when it matches one of the listed names; anything else
        ' keeps index 0 set above.
        Dim scheme As String = GetSettings("POS_CURRENT PRINTSCHEME")
        If scheme <> "" Then
            If scheme = "A4 PRINT" Or scheme = "Thermal Print" Or scheme = "Line Print" Then
                cboPrintScheme.Text = scheme
            End If
        End If
        scheme = GetSettings("KOT_KOT_CURRENT PRINTSCHEME")
        If scheme <> "" Then
            If scheme = "Thermal Print" Or scheme = "Order Print" Then
                cboKOTPrintScheme.Text = scheme
            End If
        End If

        ' For thermal printing the stored scheme is written once to <company
        ' folder>\POS_ThermalWSPrint.xml; an existing file is never overwritten here.
        If cboPrintScheme.Text = "Thermal Print" Then
            Dim ImagePath As String = Application.StartupPath & "\Resources\" & GCompanyCode
            If Not System.IO.Directory.Exists(ImagePath) Then
                System.IO.Directory.CreateDirectory(ImagePath)
            End If
            Dim ImgLocation As String = ImagePath & "\" & VchType & "_ThermalWSPrint.xml"
            If Not IO.File.Exists(ImgLocation) Then
                Dim bytes As Object = GetPrintScheme(VchType, cboPrintScheme.Text)
                If Not bytes Is Nothing Then
                    ' The scheme is returned as an Object, cast to a byte array and decompressed
                    ' into UTF-8 text before being written.
                    Dim b() As Byte = bytes
                    Dim prints As String = DecompressString(New IO.MemoryStream(b), System.Text.Encoding.UTF8)
                    Dim sw As New IO.StreamWriter(ImgLocation)
                    sw.Write(prints)
                    sw.Close()
                End If
            End If
        End If

        If GPoleDisplay Then
            ' Padding with spaces before each Substring lets a short company name still be cut to
            ' length; when the cuts succeed the text sent to the pole display is 40 characters.
            Dim CompanyName As String = GCompanyName & "                         "
            CompanyName = CompanyName.Substring(0, taxInc)
            CompanyName = CompanyName & "                         "
            CompanyName = CompanyName.Substring(0, 40)
            PoleDisplay(CompanyName)
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Old item buttons are disposed with their images, counting down because disposing a control
    ''' removes it from the collection being walked.
    ''' </summary>
    Private Sub btn_Click(sender As Object, e As EventArgs)
        For i As Integer = flpItem.Controls.Count - 1 To 0 Step -1
            Dim old As Control = flpItem.Controls(i)
            If old.BackgroundImage IsNot Nothing Then old.BackgroundImage.Dispose()
            old.Dispose()
        Next
        flpItem.Controls.Clear()
        Dim btn As Button
        btn = CType(sender, Button)
        ' Tag holds the CategoryID; with BarCode on, only items whose BarCodeType is MNF are
        ' shown.
        Dim query As String = "SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [Active]='True' AND [CategoryID]=" & btn.Tag & " ORDER BY [ItemName]"
        If BarCode Then
            query = "SELECT [ItemID],[ItemCode],[ItemName] FROM [tblItemMaster] WHERE [Active]='True' AND [BarCodeType]='MNF' AND [CategoryID]=" & btn.Tag & " ORDER BY [ItemName]"
        End If
        Dim dTable As DataTable = obj.GetDataTable(query)
        For Each row As DataRow In dTable.Rows
            Dim btn1 As New Button
            btn1.Text = row("ItemName").ToString
            btn1.Tag = row("ItemID").ToString
            btn1.Width = 110
            btn1.Height = 50
            btn1.BackgroundImage = My.Resources.DarkGreybtn
            btn1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            btn1.ForeColor = Color.White
            btn1.FlatStyle = FlatStyle.Flat
            btn1.FlatAppearance.BorderSize = 0
            btn1.Margin = New System.Windows.Forms.Padding(1)
            ' An item picture img<ItemID>.jpg replaces the grey background when it exists;
            ' Image.FromFile keeps the file open until the image is disposed, which the loop above
            ' does on the next category click.
            Dim ImgLocation As String = Application.StartupPath & "/Resources/" & GCompanyCode & "/ItemImage/img" & row("ItemID").ToString & ".jpg"
            If IO.File.Exists(ImgLocation) Then btn1.BackgroundImage = System.Drawing.Image.FromFile(ImgLocation)
            AddHandler btn1.Click, AddressOf btnItem_Click
            flpItem.Controls.Add(btn1)
        Next
        ' All category buttons go back to regular weight and the clicked one is set bold to mark
        ' the current category.
        For Each c As Control In flpCategory.Controls
            c.Font = New Drawing.Font("Helvetica", 9, Drawing.FontStyle.Regular)
        Next
        btn.Font = New Drawing.Font("Helvetica", 9, Drawing.FontStyle.Bold)

        If BarCode Then txtBatchCode.Focus()
        Try
            ' Sound errors are swallowed, so a missing or unplayable key.wav never stops the
            ' click.
            If GKeypadSound = True Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnTable_Click(sender As Object, e As EventArgs)
        Dim btn As Button
        btn = CType(sender, Button)
        ' Setting <NONE> first makes the next assignment always a change of Text, so clicking the
        ' same table twice still updates the combo box.
        cboTable.Text = "<NONE>"
        cboTable.Text = btn.Text
        For Each c As Control In flpTable.Controls
            c.ForeColor = Color.White
        Next
        btn.ForeColor = Color.Brown
        If BarCode Then txtBatchCode.Focus()
        Try
            If GKeypadSound = True Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception
        End Try
        ' Without POS KOT, txtTableList keeps a comma list of chosen tables: the clicked table and
        ' empty entries are filtered out, then the table is appended, so it appears once and last.
        ' Example: "T1,T2" and a click on T1 gives "T2,T1"; an empty list and a click on T3 gives
        ' "T3".
        If Not GPOSKOT Then
            txtTableList.Text = String.Join(",", Array.FindAll(txtTableList.Text.Split(","c), Function(s) s <> cboTable.Text AndAlso s <> ""))
            If txtTableList.Text.Trim = "" Then
                txtTableList.Text = txtTableList.Text & cboTable.Text
            Else
                txtTableList.Text = txtTableList.Text & "," & cboTable.Text
            End If
        End If

    End Sub

    Private Sub btnFloor_Click(sender As Object, e As EventArgs)
        Dim btn As Button
        btn = CType(sender, Button)
        cboTable.Text = "<NONE>"
        cboTable.Text = btn.Text
        For Each c As Control In flpFloor.Controls
            c.ForeColor = Color.White
        Next
        btn.ForeColor = Color.Brown
        ' The table panel is replaced with tables whose Floor equals the button Tag, for example
        ' Floor1; dt is shared with Bind and is overwritten here.
        flpTable.Controls.Clear()
        dt = obj.GetDataTable("SELECT [TableId],[Table] FROM [tblTable] WHERE [Table]<>'<NONE>' AND [Floor]='" & btn.Tag & "' ORDER BY [TableId]")
        For Each row As DataRow In dt.Rows
            Dim btn1 As New Button
            btn1.Text = row("Table").ToString
            btn1.Tag = row("TableId").ToString
            btn1.Width = 110
            btn1.Height = 30
            btn1.BackgroundImage = My.Resources.Goldenebtn
            btn1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
            btn1.ForeColor = Color.White
            btn1.FlatStyle = FlatStyle.Flat
            btn1.FlatAppearance.BorderSize = 0
            btn1.Margin = New System.Windows.Forms.Padding(2)
            AddHandler btn1.Click, AddressOf btnTable_Click
            flpTable.Controls.Add(btn1)
            isTable = True
        Next
        ' Occupancy is recoloured after the rebuild so the new buttons show open orders.
        TableOccupancy()
        Try
            If GKeypadSound = True Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnFDS_Click(sender As Object, e As EventArgs)
        Dim btn As Button
        btn = CType(sender, Button)
        ' The same reset-then-set pattern as the table buttons, with DINE IN as the reset value.
        cboFDS.Text = "DINE IN"
        cboFDS.Text = btn.Text
        For Each c As Control In flpFDS.Controls
            c.ForeColor = Color.White
        Next
        btn.ForeColor = Color.Brown
    End Sub
    ''' <summary>
    ''' Name goes into Tag and is the Floor value queried by btnFloor_Click; Text is only the
    ''' caption.
    ''' </summary>
    Sub FloorButton(Name As String, Text As String)
        Dim btn As New Button
        btn.Width = 110
        btn.Height = 30
        btn.BackgroundImage = My.Resources.Goldenebtn
        btn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btn.ForeColor = Color.White
        btn.FlatStyle = FlatStyle.Flat
        btn.FlatAppearance.BorderSize = 0
        btn.Margin = New System.Windows.Forms.Padding(2)
        AddHandler btn.Click, AddressOf btnFloor_Click
        btn.Text = Text
        btn.Tag = Name
        flpFloor.Controls.Add(btn)
    End Sub
    Sub TableOccupancy()
        ' Each table button is reset to gold, then turned orange when any unprocessed, uncancelled
        ' order has its TableId, compared as text with the button Tag.
        Dim dTable As DataTable = obj.GetDataTable("SELECT [OrderId],[TableId],[Table] FROM [tblOrder] WHERE [Processed]='False' AND [Cancelled]='False'")
        For Each c As Control In flpTable.Controls
            c.BackgroundImage = My.Resources.Goldenebtn
            For Each row As DataRow In dTable.Rows
                If row("TableId").ToString = c.Tag.ToString Then
                    c.BackgroundImage = My.Resources.Orangebtn
                End If
            Next
        Next
    End Sub
    Private Sub btnItem_Click(sender As Object, e As EventArgs)
        Dim btn As Button
        btn = CType(sender, Button)
        ' Tag holds the ItemID text set in btn_Click; CInt converts it for ItemLoad.
        ItemLoad(CInt(btn.Tag))

        Try
            If GKeypadSound = True Then My.Computer.Audio.Play(Application.StartupPath & "\Audio\key.wav", AudioPlayMode.Background)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnMod_Click(sender As Object, e As EventArgs)
        Dim btn As Button
        btn = CType(sender, Button)
        ' The modifier text goes into the description cell of whichever grid is visible: column
        ' Des of grd or column 8 of grdKOT. A stored row index of 0 means none was picked, so row
        ' Rows - 2 is used, for example row 3 when Rows is 5; the index is then reset to 0, and
        ' grids with 2 or fewer rows are left unchanged.
        If grd.Visible Then
            If grd.Rows > 2 Then
                If rIndex = 0 Then rIndex = grd.Rows - 2
                grd.Cell(rIndex, Des).Text = btn.Text
                rIndex = 0
            End If
        Else
            If grdKOT.Rows > 2 Then
                If rKIndex = 0 Then rKIndex = grdKOT.Rows - 2
                grdKOT.Cell(rKIndex, 8).Text = btn.Text
                rKIndex = 0
            End If
        End If
    End Sub


    Sub Bind()
        Dim strQuery As String
        ' The 50 newest POS invoices by InvId, newest first, become buttons with InvId in Tag; the
        ' panel is cleared first so repeated calls do not stack buttons.
        strQuery = "SELECT TOP 50 [InvId],[InvNo] FROM [tblSales] WHERE [VchType]='POS' ORDER BY [InvId] DESC"
        dt = obj.GetDataTable(strQuery)
        flp.Controls.Clear()
        For Each row As DataRow In dt.Rows
            Dim btn As New Button
            btn.Text = row("InvNo").ToString
            btn.Tag = row("InvId").ToString
            btn.Width = 75
            btn.Height = 30
            btn.BackColor = Color.Gray
            btn.ForeColor = Color.White
            btn.FlatStyle = FlatStyle.Flat
            btn.FlatAppearance.BorderSize = 1
            btn.FlatAppearance.BorderColor = Color.DarkGray
            btn.Margin = New System.Windows.Forms.Padding(1)
            AddHandler btn.Click, AddressOf btnList_Click
            flp.Controls.Add(btn)
        Next
    End Sub

    Sub ErrorCheck()
        Try
            ' For a new POS entry, detail, stock-history and account rows whose id is above the
            ' highest InvId in tblSales are deleted. Example: with a last InvId of 120, detail
            ' rows with InvId 121 and up are removed. Any exception is ignored, so a failed delete
            ' leaves the form loading normally.
            If EditMode = False And VchType = "POS" Then
                Dim Max As Integer = obj.GetLastID("InvId", "tblSales")
                obj.Execute("DELETE FROM [tblSalesDetails] WHERE [InvId]>" & Max, True)
                obj.Execute("DELETE FROM [tblStockHistory] WHERE [RefId]>" & Max & " AND [VchType]='POS'", True)
                obj.Execute("DELETE FROM [tblAccounts] WHERE [VchId]>" & Max & " AND [TrType]='POS'", True)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnList_Click(sender As Object, e As EventArgs)
        Dim btn As Button
        btn = CType(sender, Button)
        ' Val gives 0 for a non-numeric Tag and a 0 id is ignored; otherwise the form switches to
        ' edit mode before LoadData reads the sale.
        RefId = Val(btn.Tag)
        If RefId = 0 Then Exit Sub
        EditMode = True
        LoadData(RefId)
    End Sub

#Region "Designer"
#End Region
End Class
