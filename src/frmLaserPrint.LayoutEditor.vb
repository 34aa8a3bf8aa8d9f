' Partial class code for a layout editor that restores saved visibility settings from an XML file,
' sizes the detail grid from margin and band heights, and edits grid columns and the logo.
' TreeLoad maps each label, picture box and grid column to a tree node of the same name and sets
' its check box from the matching XML element. Click handlers show one group box and fill its
' fields from the clicked control. The update buttons then read those fields back and apply them,
' so a click normally comes before its update. btnBrowse only fills txtPath, which btnUpdate2
' later consumes.
Imports System.IO
Imports System.Xml
Imports System.Drawing.Printing

Partial Public Class frmLaserPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in three passes (header, detail, footer), each matching the Name of a control or
    ''' column to an XML child element and to a tree node, then copying the element's Visible text
    ''' into that node's Checked state.
    ''' </summary>
    Sub TreeLoad()
        ' The file name comes from frm.VchType, so a VchType of Sales reads Sales_A4Print.xml
        ' under Path.
        Dim FilePath As String = Path & "\" & frm.VchType & "_A4Print.xml"

        ' With no saved file, every tree check box keeps its current state.
        If IO.File.Exists(FilePath) Then
            Dim XD As New XmlDocument
            XD.Load(FilePath)

            'Header Selection
            Dim Hselect As XmlNodeList = XD.DocumentElement.SelectNodes("/WindowsPrint/Header")
            Dim Hnode As TreeNodeCollection = tv.Nodes("Header").Nodes
            For Each ctrl As Control In pl.Controls
                If TypeOf ctrl Is Label Then
                    Dim lbl As Label = ctrl
                    ' Header labels are picked out by TabIndex 0; the footer pass below uses
                    ' TabIndex 4 instead.
                    If lbl.TabIndex = 0 Then
                        For Each xN As XmlNode In Hselect
                            Try
                                ' SelectSingleNode returns Nothing when the header has no element
                                ' named after this label, so reading ChildNodes throws and the
                                ' catch skips that label.
                                Dim nl As XmlNodeList = xN.SelectSingleNode(lbl.Name).ChildNodes
                                For Each n1 As XmlNode In nl
                                    If n1.Name = "Visible" Then
                                        For Each No As TreeNode In Hnode
                                            ' Convert.ToBoolean accepts True or False in any
                                            ' letter case, and other text throws FormatException.
                                            If No.Name = ctrl.Name Then No.Checked = Convert.ToBoolean(n1.InnerText)
                                        Next
                                    End If
                                Next
                            Catch ex As NullReferenceException
                            End Try
                        Next
                    End If
                End If
                If TypeOf ctrl Is PictureBox Then
                    ' Only these five picture boxes belong to the header band.
                    If ctrl.Name = "CompanyLogo" Or ctrl.Name = "Box1" Or ctrl.Name = "Box2" Or ctrl.Name = "Box3" Or ctrl.Name = "Box4" Then
                        For Each xN As XmlNode In Hselect
                            Dim nl As XmlNodeList = xN.SelectSingleNode(ctrl.Name).ChildNodes
                            Dim X, Y As Integer
                            X = ctrl.Location.X
                            Y = ctrl.Location.Y
                            For Each n1 As XmlNode In nl
                                If n1.Name = "Visible" Then
                                    For Each No As TreeNode In Hnode
                                        If No.Name = ctrl.Name Then No.Checked = Convert.ToBoolean(n1.InnerText)
                                    Next
                                End If
                            Next
                        Next
                    End If
                End If
            Next
            'Detail Selection 
            Dim Dselect As XmlNodeList = XD.DocumentElement.SelectNodes("/WindowsPrint/Detail/Items")
            Dim Dnode As TreeNodeCollection = tv.Nodes("Detail").Nodes
            For Each xN As XmlNode In Dselect
                ' Each grid column is looked up by its Name inside every Items element, and the
                ' tree node with that same name is updated.
                For i As Integer = 0 To dgv.Columns.Count - 1
                    Dim nl As XmlNodeList = xN.SelectSingleNode(dgv.Columns(i).Name).ChildNodes
                    For Each n1 As XmlNode In nl
                        If n1.Name = "Visible" Then
                            For Each No As TreeNode In Dnode
                                If No.Name = dgv.Columns(i).Name Then No.Checked = Convert.ToBoolean(n1.InnerText)
                            Next
                        End If
                    Next
                Next
            Next
            'Detail Selection 
            'Footer Selection
            Dim FSelect As XmlNodeList = XD.DocumentElement.SelectNodes("/WindowsPrint/Footer")
            Dim FNode As TreeNodeCollection = tv.Nodes("Footer").Nodes
            For Each ctrl As Control In pl.Controls
                If TypeOf ctrl Is Label Then
                    Dim lbl As Label = ctrl
                    ' Footer labels carry TabIndex 4, mirroring the header pass.
                    If lbl.TabIndex = 4 Then
                        For Each xN As XmlNode In FSelect
                            Try
                                Dim nl As XmlNodeList = xN.SelectSingleNode(lbl.Name).ChildNodes
                                For Each n1 As XmlNode In nl
                                    If n1.Name = "Visible" Then
                                        For Each No As TreeNode In FNode
                                            If No.Name = ctrl.Name Then No.Checked = Convert.ToBoolean(n1.InnerText)
                                        Next
                                    End If
                                Next
                            Catch ex As NullReferenceException
                            End Try
                        Next
                    End If
                End If
                If TypeOf ctrl Is PictureBox Then
                    ' Box5 to Box7 make up the footer band's picture boxes.
                    If ctrl.Name = "Box5" Or ctrl.Name = "Box6" Or ctrl.Name = "Box7" Then
                        For Each xN As XmlNode In FSelect
                            Dim nl As XmlNodeList = xN.SelectSingleNode(ctrl.Name).ChildNodes
                            Dim X, Y As Integer
                            X = ctrl.Location.X
                            Y = ctrl.Location.Y
                            For Each n1 As XmlNode In nl
                                If n1.Name = "Visible" Then
                                    For Each No As TreeNode In FNode
                                        If No.Name = ctrl.Name Then No.Checked = Convert.ToBoolean(n1.InnerText)
                                    Next
                                End If
                            Next
                        Next
                    End If
                End If
            Next
            'Footer Selection
        End If
    End Sub
    ''' <summary>
    ''' Writes caption, width and alignment to the column at Index. If the width text fails to
    ''' parse, the caption is already changed and alignment is left as it was.
    ''' </summary>
    Private Sub btnUpdate1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate1.Click
        Try
            dgv.Columns(Index).HeaderText = txtCaption1.Text
            dgv.Columns(Index).Width = Convert.ToInt32(txtWidth1.Text)
            ' Text other than Left, Center or Right leaves the header alignment unchanged.
            If cboAlignment.Text = "Left" Then dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            If cboAlignment.Text = "Center" Then dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            If cboAlignment.Text = "Right" Then dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Switches the editor to the column group box and loads the grid's font name and size into its
    ''' fields.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv.Click
        Try

            gbControl.Visible = True
            gbDetail.Visible = False
            gbLogo.Visible = False
            gbBox.Visible = False

            cboFont.Text = dgv.Font.Name
            txtSize.Text = dgv.Font.Size.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lays out the detail grid from the margin and band heights, then fills the font list. Any
    ''' parse failure is rethrown to the caller.
    ''' </summary>
    Private Sub Ctrl_Settings()
        Try
            Dim M As Integer = Convert.ToInt32(txtMargin.Text)
            Dim P = New Point(M, M)
            ' The usable width is the panel width minus a margin on each side; a margin of 20 on a
            ' width of 800 gives 760.
            Dim w As Integer = (pl.Width - (2 * M))
            Dim h As Integer = (pl.Height - (2 * M))
            Dim Hh As Integer = Convert.ToInt32(txtHeaderHeight.Text)
            Dim Fh As Integer = Convert.ToInt32(txtFooterHeight.Text)

            'Detail Grid Settings
            P = New Point(M, Hh)
            dgv.Location = P
            dgv.Width = w + 1
            ' The grid fills the space left between the header and footer bands; with Hh 200, Fh
            ' 150 and M 20 this gives 1169 - 200 - 150 - 20 + 1 = 800.
            dgv.Height = 1169 - Hh - Fh - M + 1
            'Row Height
            Dim dr As DataGridViewRow = dgv.Rows(0)
            'Column Header Height
            Using f As New Font(dgv.DefaultCellStyle.Font.Name, dgv.DefaultCellStyle.Font.Size, FontStyle.Regular)
                ' The column header is sized to the regular-style cell font plus 10 pixels of
                ' padding.
                dgv.ColumnHeadersHeight = f.Height + 10
            End Using
            ' The row fills the grid's client area below the column header.
            dr.Height = dgv.ClientSize.Height - dgv.ColumnHeadersHeight
            'Detail Grid Settings

            'cboFont
            For Each a In FontFamily.Families
                cboFont.Items.Add(a.Name)
            Next
            ' Selecting index 0 needs at least one installed font family in the list.
            cboFont.SelectedIndex = 0
            cboAlignment.SelectedIndex = 0
            'cboFont
            tv.ExpandAll()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        pl.Refresh()
    End Sub
    ''' <summary>
    ''' Only stores the chosen file name in txtPath; the image is loaded when btnUpdate2 is clicked.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            Dim ofd As New OpenFileDialog
            ofd.Filter = "JPG Files (*.jpg)|*.jpg|JPEG Files (*.jpeg)|*.jpeg|PNG Files (*.png)|*.png|GIF Files (*.gif)|*.gif"
            ofd.FilterIndex = 1
            ofd.Multiselect = False

            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then txtPath.Text = ofd.FileName
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnUpdate2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate2.Click
        Try
            ' With an empty path the logo image stays as it is, and only its position and size are
            ' applied.
            If txtPath.Text <> "" Then
                Dim img As String = System.IO.Path.GetFileName(txtPath.Text)
                ' Whatever the source extension, the file is copied to the fixed name Logo.jpg
                ' beside the executable, overwriting any earlier copy.
                File.Copy(txtPath.Text, Application.StartupPath & "//" & "Logo" & ".jpg", True)
                ' Image.FromFile keeps its file open until disposed, so a copy is made into a new
                ' Bitmap and the loaded image is disposed, leaving Logo.jpg free to be overwritten
                ' next time.
                Using tmp As Image = System.Drawing.Bitmap.FromFile(Application.StartupPath & "//" & "Logo" & ".jpg")
                    CompanyLogo.BackgroundImage = New Bitmap(tmp)
                End Using
            End If
            ' The image is already replaced at this point, so an unparsable coordinate or size
            ' stops only the geometry update.
            Dim P = New Point(Convert.ToInt32(txtLX.Text), Convert.ToInt32(txtLY.Text))
            CompanyLogo.Location = P
            CompanyLogo.Width = Convert.ToInt32(txtLWidth.Text)
            CompanyLogo.Height = Convert.ToInt32(txtLHeight.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the logo fields with the current geometry so that btnUpdate2 re-applies these values
    ''' unless they are edited, then shows only the logo group box.
    ''' </summary>
    Private Sub CompanyLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyLogo.Click
        Try
            txtLX.Text = CompanyLogo.Location.X.ToString
            txtLY.Text = CompanyLogo.Location.Y.ToString
            txtLWidth.Text = CompanyLogo.Width.ToString
            txtLHeight.Text = CompanyLogo.Height.ToString
            gbLogo.Visible = True
            gbControl.Visible = False
            gbDetail.Visible = False
            gbBox.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
