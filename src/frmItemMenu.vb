''' <summary>
''' Lists every item whose category is flagged as a sales item, grouped under bold category headings
''' in a read-only grid, and lets the user print, preview or export that grid. The load handler
''' fills the grid once from a joined query through the form-level clsdbConnect instance. The resize
''' handler keeps the form wide and centred over frmMain. The toolbar handlers pass the filled grid
''' to its own print and export methods, and the form's KeyDown handler closes it on Escape.
''' </summary>
Public Class frmItemMenu
    Dim ds As DataSet
    Dim obj As New clsdbConnect("")
    Private Sub frmEditWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmEditWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        grd.Cell(0, 1).Text = "Category"
        grd.Cell(0, 2).Text = "Item Name"
        grd.Cell(0, 3).Text = "Price"

        grd.Column(1).Width = 200
        grd.Column(2).Width = 250
        grd.Column(3).Width = 100
        grd.Column(3).Alignment = 14
        Dim sql As String
        ' Every column from 1 upward is locked so the listing cannot be edited by typing; column 0
        ' is left as it is.
        For cols = 1 To grd.Cols - 1
            grd.Column(cols).Locked = True
        Next

        ' The ORDER BY on category is what makes the grouping below work: a heading is written
        ' only when the category differs from the previous row's, so rows of one category must
        ' arrive together. Within a category, items appear in whatever order the database returns.
        sql = "SELECT [tblCategories].[Category],[tblItemMaster].[ItemName],[tblItemMaster].[SRate] FROM [tblCategories],[tblItemMaster] WHERE [tblCategories].[CategoryID]=[tblItemMaster].[CategoryID] AND [tblCategories].[SalesItem]='True' ORDER BY [tblCategories].[Category]"
        Dim objData As DataTable = obj.GetDataTable(sql)
        ' grd.Rows is kept one ahead of i, because a row is added each time one is filled, so cell
        ' i exists before it is written. With no rows returned, the grid keeps the caption row and
        ' one blank row.
        grd.Rows = 2
        Dim i As Integer = 1
        Dim PrevCat As String = ""
        For Each objDataRow As DataRow In objData.Rows
            ' Example: rows (Drinks, Tea), (Drinks, Coffee), (Snacks, Chips) give heading Drinks
            ' in row 1, Tea in 2, Coffee in 3, heading Snacks in 4 and Chips in 5, with grd.Rows
            ' ending at 7. PrevCat starts empty, so the first row gets a heading unless its own
            ' category is empty.
            If objDataRow("Category").ToString() <> PrevCat Then
                grd.Cell(i, 1).Text = objDataRow("Category").ToString()
                grd.Cell(i, 1).FontBold = True
                ' A heading row has its borders cleared across columns 1 to 4 so it reads as a
                ' separator rather than as an item row.
                grd.Cell(i, 1).Border(FlexCell.EdgeEnum.AllEdges) = FlexCell.LineStyleEnum.None

                grd.Cell(i, 2).Border(FlexCell.EdgeEnum.AllEdges) = FlexCell.LineStyleEnum.None
                grd.Cell(i, 3).Border(FlexCell.EdgeEnum.AllEdges) = FlexCell.LineStyleEnum.None
                grd.Cell(i, 4).Border(FlexCell.EdgeEnum.AllEdges) = FlexCell.LineStyleEnum.None

                grd.Rows = grd.Rows + 1
                i = i + 1
            End If
            PrevCat = objDataRow("Category").ToString()
            grd.Cell(i, 2).Text = objDataRow("ItemName").ToString()
            grd.Cell(i, 3).Text = objDataRow("SRate").ToString()
            grd.Rows = grd.Rows + 1
            i = i + 1
        Next
    End Sub
    Private Sub frmEditWindow_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Skipped while minimized so that a minimized form is not resized.
        If Me.WindowState <> FormWindowState.Minimized Then
            ' The width follows the screen width less 130 pixels while the height is kept; the
            ' grid is then stretched to 10 pixels short of the form's right edge.
            Me.Size = New Size(My.Computer.Screen.Bounds.Width - 30 - 100, Me.Height)
            Me.grd.Size = New Size(Me.Width - Me.grd.Location.X - 10, Me.grd.Size.Height)
            ' Centring uses frmMain's size rather than its location, then shifts the form left and
            ' up by fixed offsets; the Double result of each division is rounded when assigned.
            Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 60
            Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 45
        End If
    End Sub
    Private Sub grd_KeyDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown


    End Sub
    Private Sub trvMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = System.Windows.Forms.Keys.Right Then
            grd.Select()
        End If
    End Sub
    Private Sub grd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Load

    End Sub
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click

        grd.Print()
    End Sub

    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        grd.PrintPreview()
    End Sub
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
    End Sub
     
    Private Sub ExcelToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStrip.Click
        Try
            'Creating a new instance of SaveFileDialog
            Dim SaveDialog As New SaveFileDialog
            'Type of file can be saved
            SaveDialog.Filter = "Excel files (*.XLS)|*.xls"
            'This is the default file name
            SaveDialog.FileName = "Excel"
            'If the user select the file and press OK button then 'xFilename' will be filled with the new path+filename
            If (SaveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                Dim xFilename As String = SaveDialog.FileName
                'Calling the method ExportToExcel from the Grid. This method have 3 parameters
                'The first one is the path and the file name
                grd.ExportToExcel(xFilename, False, False)

            End If

        Catch ex As Exception
            ' A failure in the dialog or in the export is shown in a message box instead of
            ' propagating, and the form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub PDFToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDFToolStrip.Click
        Try
            'Creating a new instance of SaveFileDialog
            Dim SaveDialog As New SaveFileDialog
            'Type of file can be saved
            SaveDialog.Filter = "PDF files (*.PDF)|*.pdf"
            'This is the default file name
            SaveDialog.FileName = "pdf"
            'If the user select the file and press OK button then 'xFilename' will be filled with the new path+filename
            If (SaveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                Dim xFilename As String = SaveDialog.FileName
                'Calling the method ExportToPDF from the Grid.
                grd.ExportToPDF(xFilename)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
End Class
