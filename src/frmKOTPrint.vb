' This form assigns categories to printers and keeps those assignments in tblPrinterCategory. On
' load it fills the printer list with NONE plus the installed printers, sets up the grid, and
' loads the grid and the category checklist from the database. The grid shows every saved pairing
' for all printers. The checklist shows all categories, checked where the selected printer already
' has one. Save adds rows for newly checked categories and Reset removes every row, and both
' reread the data afterward.
Imports System.Data.SqlTypes
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Public Class frmKOTPrint
    ''' <summary>
    ''' Column indexes into grd, with row 0 as the header row; the SNo column is not filled here.
    ''' </summary>
    Public Const SNo = 0, CId = 1, CNa = 2, Pnt = 3

    Dim obj As New clsdbConnect("")
    Dim EditMode As Boolean
    Dim tp As Boolean
    Dim RefId As Integer
    Dim objItem = Nothing

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. Chef's
    ''' becomes Chef''s.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim objQry As String
        Dim count As Integer
        Dim RdExs As Boolean

        Try
            count = clbCategory.Items.Count - 1
            For i As Integer = 0 To count
                ' Only checked categories are handled, and unchecking an item never deletes an
                ' existing row.
                If clbCategory.GetItemChecked(i) Then
                    ' A pairing is matched on category name and printer text, not on CategoryID,
                    ' so a duplicate insert is skipped.
                    If obj.isExist("SELECT [CategoryID] FROM [tblPrinterCategory] WHERE [Category]='" & SqlText(DirectCast(clbCategory.Items.Item(i), ValueDescriptionPair).Description) & "' AND [Printer]='" & SqlText(cboPrinter.[Text]) & "'") = False Then
                        objQry = " INSERT INTO [tblPrinterCategory] ([Printer],[CategoryID],[Category]) " & _
                               " VALUES " & _
                               " ('" + SqlText(cboPrinter.Text) + "'," & DirectCast(clbCategory.Items.Item(i), ValueDescriptionPair).Value & ",'" & SqlText(DirectCast(clbCategory.Items.Item(i), ValueDescriptionPair).Description) & "')"
                        ' If any insert returns 0, RdExs stays set and the refresh below is
                        ' skipped for this save.
                        If obj.ExecuteQuery(objQry) = 0 Then
                            RdExs = True
                        End If
                    End If

                End If
            Next
            If RdExs = False Then
                PrintCategoryLoad()
                CategoryLoad()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmKOTPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cboPrinter.Items.Add("NONE")
            Try
                ' Enumerating printers can throw, and that is ignored so the form still opens with
                ' at least NONE.
                For Each Printer As String In PrinterSettings.InstalledPrinters
                    cboPrinter.Items.Add(Printer)
                Next
            Catch ex As Exception

            End Try
            ' Selecting index 0 raises SelectedIndexChanged, which already calls CategoryLoad
            ' before the call below.
            cboPrinter.SelectedIndex = 0

            grd.Cell(0, CId).Text = "CategoryId"
            grd.Cell(0, CNa).Text = "Category"
            grd.Cell(0, Pnt).Text = "Printer"
            grd.Column(CId).Visible = False
            grd.Column(CNa).Width = 150
            grd.Column(Pnt).Width = 120

            PrintCategoryLoad()
            CategoryLoad()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cboPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        CategoryLoad()
    End Sub
    Sub PrintCategoryLoad()
        Dim ds As DataSet
        Dim i As Integer
        Dim objRow As DataRow

        ' Deletes from the bottom up so the remaining indexes stay valid, and row 0 (the header)
        ' is kept.
        For i = grd.Rows - 1 To 1 Step -1
            grd.Row(i).Delete()
        Next
        ' Each record fills row i and then adds a row, so a blank row always stays last, e.g. 3
        ' records give Rows = 5.
        grd.Rows = 2
        ds = obj.ExcuteSelectQuery("SELECT [Printer],[CategoryID],[Category] FROM [tblPrinterCategory]")
        i = 1
        For Each objRow In ds.Tables(0).Rows
            With grd
                .Cell(i, CId).Text = objRow.Item("CategoryId").ToString()
                .Cell(i, CNa).Text = objRow.Item("Category").ToString()
                .Cell(i, Pnt).Text = objRow.Item("Printer").ToString()
                grd.Rows = grd.Rows + 1
                i = i + 1
            End With
        Next
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim str As String
        ' Clears the pairings of every printer, not just the selected one, and the checklist is
        ' not reloaded.
        str = "DELETE FROM [tblPrinterCategory]"
        obj.ExecuteQuery(str)
        PrintCategoryLoad()
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim c As Integer
        c = clbCategory.Items.Count - 1
        For i As Integer = 0 To c
            clbCategory.SetItemChecked(i, chkAll.Checked)
        Next
    End Sub
    Sub CategoryLoad()
        Dim CatExists As Boolean
        Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [CategoryId],[Category] FROM [tblCategories]")
        clbCategory.Items.Clear()
        For Each rowItem As DataRow In ds.Tables(0).Rows
            ' Runs one existence query per category, and the result becomes the item's checked
            ' state.
            CatExists = obj.isExist("SELECT [CategoryID] FROM [tblPrinterCategory] WHERE [Category]='" & SqlText(rowItem("Category").ToString()) & "' AND [Printer]='" + SqlText(cboPrinter.Text) + "'")
            clbCategory.Items.Add(New ValueDescriptionPair(rowItem("CategoryId"), CStr(rowItem("Category"))), CatExists)
        Next
    End Sub
    Private Sub frmKOTPrint_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centering uses frmMain's size but not its position, with fixed offsets of 7 and 100
        ' pixels.
        Me.Left = CInt(frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7)
        Me.Top = CInt(frmMain.Size.Height / 2 - Me.Size.Height / 2 - 100)
    End Sub
    Private Sub frmKOTPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then
            ' F2 runs the same save path as the Save button.
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

End Class
