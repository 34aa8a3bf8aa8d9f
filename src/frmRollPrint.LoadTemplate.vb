' Applies a saved XML print layout to the controls of a print designer form, and handles the
' designer's edit, logo and save actions. LoadTemplate builds a file path from PrintScheme and
' frm.VchType, then reads the Settings, Header, Detail/Items, Summation and Footer sections in
' turn. Each section entry is matched to a control, grid column or tree node that has the same
' name. Click handlers show one editing group box and fill its fields from the clicked control,
' and the update buttons write those fields back to the control. Saving calls Save(), then reads
' the same XML path, compresses the text and passes it to SavePrintScheme.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Management
Imports BarcodeLib.Barcode
Imports System.Xml
Imports FlexCell
Partial Public Class frmRollPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Example path: with VchType "Sales" and a scheme other than "KOT", the file is
    ''' Path\Sales_ThermalWSPrint.xml. A missing file leaves every control as it is. A malformed
    ''' file makes doc.Load throw, and nothing in this method catches that.
    ''' </summary>
    Private Sub LoadTemplate()
        Dim FName As String = "ThermalWSPrint"
        ' Only the exact text "KOT" selects the KOT file; every other scheme value uses the
        ' ThermalWSPrint file.
        If PrintScheme = "KOT" Then FName = "KOT"
        Dim FPath As String = Path & "\" & frm.VchType & "_" & FName & ".xml"
        If File.Exists(FPath) Then
            Dim doc As XmlDocument = New XmlDocument()
            doc.Load(FPath)
            'Settings
            Dim nodeList As XmlNodeList = doc.DocumentElement.SelectNodes("/WindowsPrint/Settings")
            ' Settings children are matched by element name, and unknown names are ignored. If a
            ' name repeats, the later element wins because it is assigned last.
            For Each node As XmlNode In nodeList
                Dim subNodeList As XmlNodeList = node.ChildNodes
                For Each subnode As XmlNode In subNodeList
                    If subnode.Name = "Margin" Then txtMargin.Text = subnode.InnerText
                    If subnode.Name = "PaperWidth" Then txtPaperWidth.Text = subnode.InnerText
                    If subnode.Name = "HeaderHeight" Then txtHeaderHeight.Text = subnode.InnerText
                    If subnode.Name = "FooterHeight" Then txtFooterHeight.Text = subnode.InnerText
                    ' Checked is set from InnerText through Visual Basic's implicit
                    ' String-to-Boolean conversion. "True" and "False" convert, but text that is
                    ' not Boolean throws, and with no Try here the rest of the load is skipped.
                    If subnode.Name = "VerticalLine" Then chkVerticalLine.Checked = subnode.InnerText
                    If subnode.Name = "ItemLine2" Then chkItemLine2.Checked = subnode.InnerText
                    If subnode.Name = "ItemFont" Then cboItemFont.Text = subnode.InnerText
                    If subnode.Name = "ItemSize" Then txtItemSize.Text = subnode.InnerText
                    If subnode.Name = "ItemWidth" Then txtItemWidth.Text = subnode.InnerText
                    If subnode.Name = "CashDrawer" Then chkCashDrawer.Checked = subnode.InnerText
                    If subnode.Name = "DescriptionAsLine2" Then chkDescriptionASLine2.Checked = subnode.InnerText
                    If subnode.Name = "ModifierAsItemExtension" Then chkModifierAsItemExtension.Checked = subnode.InnerText
                    If subnode.Name = "DoubleHeaderHeight" Then chkDoubleHeaderHeight.Checked = subnode.InnerText
                Next
            Next
            'header
            Dim nodeList1 As XmlNodeList = doc.DocumentElement.SelectNodes("/WindowsPrint/Header")
            ' Header labels are the ones with TabIndex 0; the footer pass further down picks
            ' TabIndex 4. Each label reads the XML element named after the label itself.
            For Each ctl As Control In pl.Controls
                If TypeOf ctl Is Label Then
                    Dim lbl As Label = ctl
                    If lbl.TabIndex = 0 Then
                        For Each node As XmlNode In nodeList1
                            ' If the Header section has no element with this control's name,
                            ' SelectSingleNode returns Nothing and .ChildNodes raises
                            ' NullReferenceException. The catch swallows that, so the control
                            ' keeps its current layout.
                            Try
                                Dim subNodeList As XmlNodeList = node.SelectSingleNode(lbl.Name).ChildNodes
                                ' X and Y start from the current position, so an element that
                                ' omits X or Y keeps that coordinate. Both are applied together
                                ' after the loop as a single Location.
                                Dim X As Integer = lbl.Location.X
                                Dim Y As Integer = lbl.Location.Y
                                ' The font is always rebuilt after the loop from Font and Size, so
                                ' each matched label element needs both children; there is no
                                ' fallback to the label's current font.
                                Dim Font As String = ""
                                Dim Size As Single = 0
                                Dim Bold As Boolean = False
                                For Each subnode As XmlNode In subNodeList
                                    If subnode.Name = "Text" Then
                                        lbl.Text = subnode.InnerText
                                    End If
                                    If subnode.Name = "X" Then
                                        X = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Y" Then
                                        Y = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Width" Then
                                        lbl.Width = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Font" Then
                                        Font = subnode.InnerText
                                    End If
                                    If subnode.Name = "Size" Then
                                        Size = Convert.ToSingle(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Visible" Then
                                        lbl.Visible = Convert.ToBoolean(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Bold" Then
                                        Bold = Convert.ToBoolean(subnode.InnerText)
                                    End If
                                Next
                                Dim lbllocation As Point = New Point(X, Y)
                                lbl.Location = lbllocation
                                ' The style is Regular unless a Bold child converted to True. In
                                ' that case a second Font replaces the first.
                                Dim fnt As Font = New Font(Font, Size, FontStyle.Regular)
                                If Bold Then
                                    fnt = New Font(Font, Size, FontStyle.Bold)
                                End If
                                lbl.Font = fnt
                            Catch ex As NullReferenceException
                            End Try
                        Next
                    End If
                End If
                If TypeOf ctl Is PictureBox Then
                    ' Only these three picture boxes take their layout from the Header section;
                    ' the Barcode, UPIQRCode, Box3 and Box4 picture boxes are read from the
                    ' Footer.
                    If ctl.Name = "CompanyLogo" Or ctl.Name = "Box1" Or ctl.Name = "Box2" Then
                        For Each node As XmlNode In nodeList1
                            Try
                                Dim subNodeList As XmlNodeList = node.SelectSingleNode(ctl.Name).ChildNodes
                                Dim X As Integer = ctl.Location.X
                                Dim Y As Integer = ctl.Location.Y
                                ' Picture boxes take Width and Height, which labels do not.
                                ' Picture boxes have no Text or Font children.
                                For Each subnode As XmlNode In subNodeList
                                    If subnode.Name = "X" Then
                                        X = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Y" Then
                                        Y = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Width" Then
                                        ctl.Width = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Height" Then
                                        ctl.Height = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Visible" Then
                                        ctl.Visible = Convert.ToBoolean(subnode.InnerText)
                                    End If
                                Next
                                Dim ctllocation As Point = New Point(X, Y)
                                ctl.Location = ctllocation
                            Catch ex As NullReferenceException
                            End Try
                        Next
                    End If
                End If
            Next
            'items
            Dim nodeList2 As XmlNodeList = doc.DocumentElement.SelectNodes("/WindowsPrint/Detail/Items")
            ' Each child of Items is named after a dgv column. Columns without a matching element
            ' are skipped through the NullReferenceException catch.
            For Each node As XmlNode In nodeList2
                ' Columns are walked by index and found by Name, so a DisplayIndex loaded earlier
                ' does not affect which XML element a column reads.
                For i = 0 To dgv.Columns.Count - 1
                    Try
                        Dim subNodeList As XmlNodeList = node.SelectSingleNode(dgv.Columns(i).Name).ChildNodes
                        For Each subnode As XmlNode In subNodeList
                            If subnode.Name = "Text" Then
                                dgv.Columns(i).HeaderText = subnode.InnerText
                            End If
                            If subnode.Name = "Width" Then
                                dgv.Columns(i).Width = Convert.ToInt32(subnode.InnerText)
                            End If
                            If subnode.Name = "Visible" Then
                                dgv.Columns(i).Visible = Convert.ToBoolean(subnode.InnerText)
                            End If
                            ' Alignment applies only to the header cell. Text other than Left,
                            ' Center or Right leaves the current alignment unchanged.
                            If subnode.Name = "Alignment" Then
                                If subnode.InnerText = "Left" Then
                                    dgv.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                                End If
                                If subnode.InnerText = "Center" Then
                                    dgv.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                End If
                                If subnode.InnerText = "Right" Then
                                    dgv.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                                End If
                            End If
                            ' Setting DisplayIndex on one column shifts the display indices of
                            ' other columns. Because columns are processed in index order, a later
                            ' assignment can move a column placed earlier.
                            If subnode.Name = "DisplayIndex" Then
                                dgv.Columns(i).DisplayIndex = Convert.ToInt32(subnode.InnerText)
                            End If
                        Next
                    Catch ex As NullReferenceException
                    End Try
                Next
            Next
            'Summation
            Dim nodeList3 As XmlNodeList = doc.DocumentElement.SelectNodes("/WindowsPrint/Summation")
            ' Each child of the tree node keyed "Summation" is looked up by its Name in the
            ' Summation section. Only the Visible child is used, and it sets the node's check
            ' mark.
            For Each node As TreeNode In tv.Nodes("Summation").Nodes
                For Each Items As XmlNode In nodeList3
                    Try
                        Dim subNodeList As XmlNodeList = Items.SelectSingleNode(node.Name).ChildNodes
                        For Each subnode As XmlNode In subNodeList
                            If subnode.Name = "Visible" Then
                                node.Checked = Convert.ToBoolean(subnode.InnerText)
                            End If
                        Next
                    Catch ex As NullReferenceException
                    End Try
                Next
            Next
            'Footer
            Dim nodeList4 As XmlNodeList = doc.DocumentElement.SelectNodes("/WindowsPrint/Footer")
            For Each ctl As Control In pl.Controls
                If TypeOf ctl Is Label Then
                    Dim lbl As Label = ctl
                    ' Footer labels are identified by TabIndex 4 and are read the same way as
                    ' header labels. That includes the requirement to have Font and Size children.
                    If lbl.TabIndex = 4 Then
                        For Each node As XmlNode In nodeList4
                            Try
                                Dim subNodeList As XmlNodeList = node.SelectSingleNode(lbl.Name).ChildNodes
                                Dim X As Integer = lbl.Location.X
                                Dim Y As Integer = lbl.Location.Y
                                Dim Font As String = ""
                                Dim Size As Single = 0
                                Dim Bold As Boolean = False
                                For Each subnode As XmlNode In subNodeList
                                    If subnode.Name = "Text" Then
                                        lbl.Text = subnode.InnerText
                                    End If
                                    If subnode.Name = "X" Then
                                        X = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Y" Then
                                        Y = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Width" Then
                                        lbl.Width = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Font" Then
                                        Font = subnode.InnerText
                                    End If
                                    If subnode.Name = "Size" Then
                                        Size = Convert.ToSingle(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Visible" Then
                                        lbl.Visible = Convert.ToBoolean(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Bold" Then
                                        Bold = Convert.ToBoolean(subnode.InnerText)
                                    End If
                                Next
                                Dim lbllocation As Point = New Point(X, Y)
                                lbl.Location = lbllocation
                                Dim fnt As Font = New Font(Font, Size, FontStyle.Regular)
                                If Bold Then
                                    fnt = New Font(Font, Size, FontStyle.Bold)
                                End If
                                lbl.Font = fnt
                            Catch ex As NullReferenceException
                            End Try
                        Next
                    End If
                End If
                If TypeOf ctl Is PictureBox Then
                    ' The footer picture boxes are read like the header ones. In addition,
                    ' UPIQRCode can carry a Link value.
                    If ctl.Name = "Barcode" Or ctl.Name = "UPIQRCode" Or ctl.Name = "Box3" Or ctl.Name = "Box4" Then

                        For Each node As XmlNode In nodeList4
                            Try
                                Dim subNodeList As XmlNodeList = node.SelectSingleNode(ctl.Name).ChildNodes
                                Dim X As Integer = ctl.Location.X
                                Dim Y As Integer = ctl.Location.Y
                                For Each subnode As XmlNode In subNodeList
                                    ' The Link text is kept in UPIQRCode.Tag and does not change
                                    ' the box's layout. Link elements under other picture boxes
                                    ' are ignored.
                                    If ctl.Name = "UPIQRCode" Then
                                        If subnode.Name = "Link" Then
                                            UPIQRCode.Tag = subnode.InnerText
                                        End If
                                    End If

                                    If subnode.Name = "X" Then
                                        X = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Y" Then
                                        Y = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Width" Then
                                        ctl.Width = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Height" Then
                                        ctl.Height = Convert.ToInt32(subnode.InnerText)
                                    End If
                                    If subnode.Name = "Visible" Then
                                        ctl.Visible = Convert.ToBoolean(subnode.InnerText)
                                    End If
                                Next
                                Dim ctllocation As Point = New Point(X, Y)
                                ctl.Location = ctllocation
                            Catch ex As NullReferenceException
                            End Try
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Applies the editing fields to the grid column at Index. Steps run in order, so if the width
    ''' text is not a whole number, the caption is already changed when the message box reports the
    ''' error.
    ''' </summary>
    Private Sub btnUpdate1_Click(sender As Object, e As EventArgs) Handles btnUpdate1.Click
        Try
            dgv.Columns(Index).HeaderText = txtCaption1.Text
            dgv.Columns(Index).Width = Convert.ToInt32(txtWidth1.Text)
            ' Alignment text other than Left, Center or Right leaves the column's header alignment
            ' as it was.
            If cboAlignment.Text = "Left" Then
                dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            End If
            If cboAlignment.Text = "Center" Then
                dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If
            If cboAlignment.Text = "Right" Then
                dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A grid click shows only gbControl, hiding the other group boxes. It loads the grid's font
    ''' name and size into the font fields.
    ''' </summary>
    Private Sub dgv_Click(sender As Object, e As EventArgs) Handles dgv.Click
        Try
            gbControl.Visible = True
            gbDetail.Visible = False
            gbLogo.Visible = False
            gbQRCode.Visible = False
            gbBox.Visible = False
            cboFont.Text = dgv.Font.Name
            txtSize.Text = dgv.Font.Size.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' No Handles clause is attached here. When this runs, it only repaints pl so the designer
    ''' shows the current layout.
    ''' </summary>
    Private Sub Refresh_Click(sender As Object, e As EventArgs)
        pl.Refresh()
    End Sub
    ''' <summary>
    ''' Only the chosen file path is stored here. The image is copied and shown when btnUpdate2 is
    ''' clicked.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Try
            Dim ofdImage As OpenFileDialog = New OpenFileDialog()
            ofdImage.Filter = "JPG Files (*.jpg)|*.jpg|JPEG Files (*.jpeg)|*.jpeg|PNG Files (*.png)|*.png|GIF Files (*.gif)|*.gif"
            ofdImage.FilterIndex = 1
            ofdImage.Multiselect = False
            If ofdImage.ShowDialog() = DialogResult.OK Then
                txtPath.Text = ofdImage.FileName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' When a path is given, the chosen file is copied over Logo.jpg in the company's Resources
    ''' folder and loaded from there. The logo's position and size are applied whether or not a path
    ''' is given.
    ''' </summary>
    Private Sub btnUpdate2_Click(sender As Object, e As EventArgs) Handles btnUpdate2.Click
        Try
            If txtPath.Text <> "" Then
                ' Image.FromFile keeps its file open until the image is disposed, so the current
                ' logo must be released before File.Copy can overwrite Logo.jpg. The inner catch
                ' covers a logo box that has no image yet.
                Try
                    CompanyLogo.BackgroundImage.Dispose()
                    CompanyLogo.BackgroundImage = Nothing
                Catch ex As Exception
                End Try
                Dim fname As String = System.IO.Path.GetFileName(txtPath.Text)
                ' The copy always targets the name Logo.jpg, whatever the source file's extension.
                ' Overwrite is True, so the existing file is replaced.
                File.Copy(txtPath.Text, Application.StartupPath & "//Resources//" & GCompanyCode & "//Logo.jpg", True)
                CompanyLogo.BackgroundImage = Image.FromFile(Application.StartupPath & "//Resources//" & GCompanyCode & "//Logo.jpg")
            End If

            ' Non-numeric position or size text throws here. The message box then shows the error,
            ' and the logo keeps any image already loaded above.
            Dim lbllocation As Point = New Point(Convert.ToInt32(txtLX.Text), Convert.ToInt32(txtLY.Text))
            CompanyLogo.Location = lbllocation
            CompanyLogo.Width = Convert.ToInt32(txtLWidth.Text)
            CompanyLogo.Height = Convert.ToInt32(txtLHeight.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves all four boxes. pbBox holds the box that was clicked, and its position
    ''' and size fill the box editing fields before gbBox is shown alone.
    ''' </summary>
    Private Sub Box_Click(sender As Object, e As EventArgs) Handles Box3.Click, Box4.Click, Box2.Click, Box1.Click
        Try
            pbBox = sender
            txtX3.Text = pbBox.Location.X.ToString
            txtY3.Text = pbBox.Location.Y.ToString
            txtWidth3.Text = pbBox.Width.ToString
            txtHeight3.Text = pbBox.Height.ToString

            gbLogo.Visible = False
            gbControl.Visible = False
            gbDetail.Visible = False
            gbBox.Visible = True
            gbQRCode.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the logo fields from the current logo layout and shows gbLogo alone. Those same fields
    ''' are the ones btnUpdate2 reads back.
    ''' </summary>
    Private Sub CompanyLogo_Click(sender As Object, e As EventArgs) Handles CompanyLogo.Click
        Try
            txtLX.Text = CompanyLogo.Location.X.ToString
            txtLY.Text = CompanyLogo.Location.Y.ToString
            txtLWidth.Text = CompanyLogo.Width.ToString
            txtLHeight.Text = CompanyLogo.Height.ToString
            gbLogo.Visible = True
            gbControl.Visible = False
            gbDetail.Visible = False
            gbQRCode.Visible = False
            gbBox.Visible = False

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Save() runs first, then the XML is read from the same path LoadTemplate builds. If that file
    ''' does not exist, the StreamReader throws and nothing is stored.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveToolStripButton.Click
        Save()
        Dim FName As String = "ThermalWSPrint"
        If PrintScheme = "KOT" Then FName = "KOT"
        Dim FPath As String = Path & "\" & frm.VchType & "_" & FName & ".xml"
        Dim srr As New StreamReader(FPath)
        Dim strXML As String = srr.ReadToEnd
        srr.Close()
        ' The whole XML text is encoded as UTF-8 and compressed into a byte array. That array is
        ' stored under the current voucher type and print scheme.
        Dim str() As Byte = CompressString(strXML, System.Text.Encoding.UTF8)
        Dim VchType As String = frm.VchType
        SavePrintScheme(VchType, PrintScheme, str)
    End Sub
End Class
