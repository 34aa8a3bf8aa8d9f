' Saves the layout designed on this form to an XML template and lets the user edit the header,
' footer, QR code, box and column controls that make up that layout. Selecting a node in the tree
' calls NodeSelect. It enables dragging and the matching click handler on the one design-surface
' control whose name matches the node, and that handler fills an editor group box. The update
' buttons copy the edited text box values back onto the controls. Save then reads the controls
' themselves, so an edit reaches the file only after it has been applied with its update button.
Imports System.IO
Imports System.Security.AccessControl
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Xml
Imports QRCoder

Partial Public Class frmRollPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Members have the explicit values 16, 32 and 64, so any code that converts them to integers
    ''' gets those numbers and not 0, 1 and 2.
    ''' </summary>
    Private Enum Align
        Left = 16
        Center = 32
        Right = 64
    End Enum

    ''' <summary>
    ''' Stores the template bytes for a voucher type and scheme through the database helper. Any
    ''' exception is shown in a message box and not rethrown, so the caller cannot tell whether the
    ''' save succeeded.
    ''' </summary>
    Sub SavePrintScheme(ByVal VchType As String, ByVal Scheme As String, ByVal Template() As Byte)
        Try
            Dim dbCon As New clsdbConnect("")
            dbCon.SP_PrintScheme(VchType, Scheme, Template)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Sub Save()
        Dim Writer As XmlTextWriter = Nothing
        Try
            ' CreateDirectory also creates any missing parent folders, so a nested Path works on
            ' first use.
            If IO.Directory.Exists(Path) = False Then IO.Directory.CreateDirectory(Path)
            Dim SchemeName As String = "ThermalWSPrint"
            If PrintScheme = "KOT" Then SchemeName = "KOT"
            ' File name example: VchType "Sales" with PrintScheme "KOT" gives Path\Sales_KOT.xml,
            ' and any other PrintScheme gives Path\Sales_ThermalWSPrint.xml, so each voucher type
            ' keeps at most these two templates.
            Dim FileName As String = Path & "\" & frm.VchType & "_" & SchemeName & ".xml"
            ' Opening the writer on an existing file replaces its contents, so each save rewrites
            ' the whole template.
            Writer = New XmlTextWriter(FileName, System.Text.Encoding.UTF8)
            Writer.WriteStartDocument(True)
            Writer.Formatting = Formatting.Indented
            Writer.Indentation = 2
            ' The root holds five sections in this order: Settings, Header, Detail, Summation and
            ' Footer. Every WriteStartElement below must be paired with a WriteEndElement, or
            ' later sections nest in the wrong place.
            Writer.WriteStartElement("WindowsPrint")

            Writer.WriteStartElement("Settings")
            Writer.WriteStartElement("Margin")
            Writer.WriteString(txtMargin.Text)
            Writer.WriteEndElement()
            Writer.WriteStartElement("PaperWidth")
            Writer.WriteString(txtPaperWidth.Text)
            Writer.WriteEndElement()
            Writer.WriteStartElement("HeaderHeight")
            Writer.WriteString(txtHeaderHeight.Text)
            Writer.WriteEndElement()
            Writer.WriteStartElement("FooterHeight")
            Writer.WriteString(txtFooterHeight.Text)
            Writer.WriteEndElement()
            Writer.WriteStartElement("VerticalLine")
            ' Check box states are stored as the strings "True" or "False". Where Checked is
            ' passed without ToString, the implicit Boolean-to-String conversion gives the same
            ' text.
            Writer.WriteString(chkVerticalLine.Checked.ToString)
            Writer.WriteEndElement()
            Writer.WriteStartElement("ItemLine2")
            Writer.WriteString(chkItemLine2.Checked.ToString)
            Writer.WriteEndElement()
            Writer.WriteStartElement("ItemFont")
            Writer.WriteString(cboItemFont.Text)
            Writer.WriteEndElement()
            Writer.WriteStartElement("ItemSize")
            Writer.WriteString(txtItemSize.Text)
            Writer.WriteEndElement()
            Writer.WriteStartElement("ItemWidth")
            Writer.WriteString(txtItemWidth.Text)
            Writer.WriteEndElement()
            Writer.WriteStartElement("CashDrawer")
            Writer.WriteString(chkCashDrawer.Checked)
            Writer.WriteEndElement()
            Writer.WriteStartElement("DescriptionAsLine2")
            Writer.WriteString(chkDescriptionASLine2.Checked)
            Writer.WriteEndElement()
            Writer.WriteStartElement("ModifierAsItemExtension")
            Writer.WriteString(chkModifierAsItemExtension.Checked)
            Writer.WriteEndElement()

            Writer.WriteStartElement("DoubleHeaderHeight")
            Writer.WriteString(chkDoubleHeaderHeight.Checked)
            Writer.WriteEndElement()
            Writer.WriteEndElement()

            ' Header and footer entries use each control's Name as the XML element name, so
            ' control names must stay valid XML names.
            Writer.WriteStartElement("Header")
            For Each Ctrl As Control In pl.Controls
                If TypeOf Ctrl Is Label Then
                    Dim l As Label = Ctrl
                    ' TabIndex 0 marks a label as part of the header. The footer loop uses
                    ' TabIndex 4 in the same way.
                    If Ctrl.TabIndex = 0 Then   'Header
                        Writer.WriteStartElement(l.Name)

                        Dim ControlText As String = l.Text
                        ' Only the caption part of a label is saved. "Bill No: 123" is stored as
                        ' "Bill No:". A text starting with ":" has an empty first part and is kept
                        ' whole. Address, GSTIN and declaration labels are kept whole because
                        ' their text is content, not a caption.
                        If Not (l.Name = "CompanyAddress" Or l.Name = "GSTIN" Or l.Name = "TaxDeclaration") Then
                            If ControlText.Contains(":") Then
                                Dim Captions() As String = ControlText.Split(":")
                                If Not String.IsNullOrEmpty(Captions(0)) Then ControlText = Captions(0) & ":"
                            End If
                        End If

                        ' Passes caption, font, position, width, visibility and bold flag as
                        ' strings, plus the open writer, so whatever it writes lands inside the
                        ' element just started.
                        Set_Ctrl_Properties(ControlText, l.Font.Name, l.Font.Size.ToString, l.Location.X.ToString, l.Location.Y.ToString, l.Width.ToString, l.Visible.ToString, l.Font.Bold.ToString, Writer)
                        Writer.WriteEndElement()
                    End If
                End If
                If TypeOf Ctrl Is PictureBox Then
                    ' Only these named picture boxes are saved in the header. Any other picture
                    ' box on the panel is left out of the template.
                    If Ctrl.Name = "CompanyLogo" Or Ctrl.Name = "Box1" Or Ctrl.Name = "Box2" Then
                        Writer.WriteStartElement(Ctrl.Name)
                        Writer.WriteStartElement("X")
                        Writer.WriteString(Ctrl.Location.X.ToString)
                        Writer.WriteEndElement()
                        Writer.WriteStartElement("Y")
                        Writer.WriteString(Ctrl.Location.Y.ToString)
                        Writer.WriteEndElement()
                        Writer.WriteStartElement("Width")
                        Writer.WriteString(Ctrl.Width.ToString)
                        Writer.WriteEndElement()
                        Writer.WriteStartElement("Height")
                        Writer.WriteString(Ctrl.Height.ToString)
                        Writer.WriteEndElement()
                        Writer.WriteStartElement("Visible")
                        Writer.WriteString(Ctrl.Visible.ToString)
                        Writer.WriteEndElement()
                        Writer.WriteEndElement()
                    End If
                End If
            Next
            Writer.WriteEndElement()

            Writer.WriteStartElement("Detail")
            Writer.WriteStartElement("Section")
            Writer.WriteStartElement("Font")
            Writer.WriteString(dgv.Font.Name)
            Writer.WriteEndElement()
            Writer.WriteStartElement("Size")
            Writer.WriteString(dgv.Font.Size.ToString)
            Writer.WriteEndElement()
            Writer.WriteEndElement()

            Writer.WriteStartElement("Items")
            ' Columns are written in collection order. DisplayIndex is stored separately so that
            ' the on-screen order can be restored.
            For Index As Integer = 0 To dgv.Columns.Count - 1
                Writer.WriteStartElement(dgv.Columns(Index).Name)
                'Text
                Writer.WriteStartElement("Text")
                Writer.WriteString(dgv.Columns(Index).HeaderText)
                Writer.WriteEndElement()
                'Width
                Writer.WriteStartElement("Width")
                Writer.WriteString(dgv.Columns(Index).Width.ToString)
                Writer.WriteEndElement()
                'Visible
                Writer.WriteStartElement("Visible")
                Writer.WriteString(dgv.Columns(Index).Visible.ToString)
                Writer.WriteEndElement()
                'Alignment
                Writer.WriteStartElement("Alignment")
                ' Only the three middle alignments are mapped. Any other header alignment is saved
                ' as the literal word "Alignment".
                If dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft Then
                    Writer.WriteString("Left")
                ElseIf dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                    Writer.WriteString("Center")
                ElseIf dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight Then
                    Writer.WriteString("Right")
                Else : Writer.WriteString("Alignment")
                End If
                Writer.WriteEndElement()
                'Displayindex
                Writer.WriteStartElement("DisplayIndex")
                Writer.WriteString(dgv.Columns(Index).DisplayIndex)
                Writer.WriteEndElement()
                Writer.WriteEndElement()
            Next
            Writer.WriteEndElement()
            Writer.WriteEndElement()

            Writer.WriteStartElement("Summation")
            Dim Node As TreeNodeCollection
            ' The Summation node is looked up by key. If it is missing, the lookup returns
            ' Nothing, and the resulting exception ends the save and is shown by the Catch.
            Node = tv.Nodes("Summation").Nodes
            For Each TN As TreeNode In Node
                Writer.WriteStartElement(TN.Name)
                Writer.WriteStartElement("Visible")
                Writer.WriteString(TN.Checked.ToString)
                Writer.WriteEndElement()
                Writer.WriteEndElement()
            Next
            Writer.WriteEndElement()

            Writer.WriteStartElement("Footer")
            For Each Ctrl As Control In pl.Controls
                If TypeOf Ctrl Is Label Then
                    Dim l As Label = Ctrl
                    If l.TabIndex = 4 Then  'Footer
                        Writer.WriteStartElement(l.Name)
                        Dim ControlText As String = l.Text
                        If Not (l.Name = "AuthorisedSignatory" Or l.Name = "Declaration") Then
                            If ControlText.Contains(":") Then
                                Dim Captions() As String = ControlText.Split(":")
                                If Not String.IsNullOrEmpty(Captions(0)) Then ControlText = Captions(0) & ":"
                            End If
                        End If

                        Set_Ctrl_Properties(ControlText, l.Font.Name, l.Font.Size.ToString, l.Location.X.ToString, l.Location.Y.ToString, l.Width.ToString, l.Visible.ToString, l.Font.Bold.ToString, Writer)
                        Writer.WriteEndElement()
                    End If
                End If
                If TypeOf Ctrl Is PictureBox Then
                    ' Footer pictures get the same X, Y, Width, Height and Visible children as the
                    ' header ones. The QR code also gets a Link element, taken from its Tag, which
                    ' btnUpdateQR_Click sets.
                    If Ctrl.Name = "Barcode" Or Ctrl.Name = "UPIQRCode" Or Ctrl.Name = "Box3" Or Ctrl.Name = "Box4" Then
                        Writer.WriteStartElement(Ctrl.Name)
                        If Ctrl.Name = "UPIQRCode" Then
                            Writer.WriteStartElement("Link")
                            Writer.WriteString(Ctrl.Tag)
                            Writer.WriteEndElement()
                        End If
                        Writer.WriteStartElement("X")
                        Writer.WriteString(Ctrl.Location.X.ToString)
                        Writer.WriteEndElement()
                        Writer.WriteStartElement("Y")
                        Writer.WriteString(Ctrl.Location.Y.ToString)
                        Writer.WriteEndElement()
                        Writer.WriteStartElement("Width")
                        Writer.WriteString(Ctrl.Width.ToString)
                        Writer.WriteEndElement()
                        Writer.WriteStartElement("Height")
                        Writer.WriteString(Ctrl.Height.ToString)
                        Writer.WriteEndElement()
                        Writer.WriteStartElement("Visible")
                        Writer.WriteString(Ctrl.Visible.ToString)
                        Writer.WriteEndElement()
                        Writer.WriteEndElement()
                    End If
                End If
            Next
            Writer.WriteEndElement()


            Writer.WriteEndElement()
            Writer.WriteEndDocument()
            ' The success message is shown only after the document has been written and closed.
            ' The Finally block closes the writer again, so the file handle is released even when
            ' an exception skips this line.
            Writer.Close()
            MessageBox.Show("The template has been Saved")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If Writer IsNot Nothing Then Writer.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Applies the editor values to Ctrl, the form-level field for the label being edited, not a
    ''' loop variable. The font is built a second time after the bold check, so only the second Font
    ''' carries the chosen style.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Try
            Dim l As New Point(Convert.ToInt32(txtX.Text), Convert.ToInt32(txtY.Text))
            Dim flag As FontStyle = FontStyle.Regular
            Dim f As New Font(cboFont.Text, Convert.ToSingle(txtSize.Text), flag)
            If chkBold.Checked Then flag = FontStyle.Bold
            f = New Font(cboFont.Text, Convert.ToSingle(txtSize.Text), flag)
            Ctrl.Text = txtCaption.Text
            Ctrl.Location = l
            Ctrl.Font = f
            ' Width is parsed last. A non-numeric width raises its error after the caption,
            ' location and font have already been applied.
            Ctrl.Width = Convert.ToInt32(txtWidth.Text)
            pl.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A mouse click on an already selected node does not raise AfterSelect, so this handler makes
    ''' reselecting a node reopen its editor. Clicking a new node can run NodeSelect twice.
    ''' </summary>
    Private Sub tv_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        NodeSelect(e.Node)
    End Sub

    Private Sub tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tv.AfterSelect
        NodeSelect(e.Node)
    End Sub

    ''' <summary>
    ''' Hides every editor group box first, so that at most one editor is visible after the
    ''' selection.
    ''' </summary>
    Sub NodeSelect(TN As TreeNode)
        gbControl.Visible = False
        gbLogo.Visible = False
        gbDetail.Visible = False
        gbQRCode.Visible = False
        gbBox.Visible = False
        ' Only level-1 nodes, the children of the section nodes, select anything. Level-1 nodes
        ' always have a Parent.
        If TN.Level = 1 Then
            If TN.Parent.Name = "Header" Or TN.Parent.Name = "Footer" Then
                For Each Ctrl As Control In pl.Controls
                    If TypeOf Ctrl Is Label OrElse TypeOf Ctrl Is PictureBox Then
                        ' Detaches the drag and click handlers and clears label borders on every
                        ' label and picture box. The matching control is then re-armed below, so
                        ' only one control can be dragged at a time and handlers never pile up
                        ' across selections.
                        RemoveHandler Ctrl.MouseDown, AddressOf startDrag
                        RemoveHandler Ctrl.MouseMove, AddressOf whileDragging
                        RemoveHandler Ctrl.MouseUp, AddressOf endDrag
                        RemoveHandler Ctrl.Click, AddressOf Ctrl_Click
                        If TypeOf Ctrl Is Label Then
                            Dim l As Label = Ctrl
                            l.BorderStyle = BorderStyle.None
                        End If
                        If TypeOf Ctrl Is PictureBox Then
                            If Ctrl.Name = "UPIQRCode" Then
                                RemoveHandler Ctrl.Click, AddressOf QRCode_Click
                            ElseIf Ctrl.Name = "CompanyLogo" Then
                                RemoveHandler Ctrl.Click, AddressOf CompanyLogo_Click
                            Else
                                RemoveHandler Ctrl.Click, AddressOf Box_Click
                            End If
                        End If
                        Dim e As New EventArgs
                        ' A control is activated only when its Name equals the node's Name and the
                        ' node is checked. An unchecked node leaves every control inert.
                        If Ctrl.Name = TN.Name Then
                            If TN.Checked = True Then
                                AddHandler Ctrl.MouseDown, AddressOf startDrag
                                AddHandler Ctrl.MouseMove, AddressOf whileDragging
                                AddHandler Ctrl.MouseUp, AddressOf endDrag
                                AddHandler Ctrl.Click, AddressOf Ctrl_Click
                                If TypeOf Ctrl Is Label Then
                                    Dim l As Label = Ctrl
                                    l.BorderStyle = BorderStyle.FixedSingle
                                    l.BringToFront()
                                    ' Calls the click handler directly so the editor fills at
                                    ' once, without waiting for the user to click the control.
                                    Ctrl_Click(l, e)
                                End If
                                If TypeOf Ctrl Is PictureBox Then
                                    If Ctrl.Name = "UPIQRCode" Then
                                        AddHandler Ctrl.Click, AddressOf QRCode_Click
                                        QRCode_Click(Ctrl, e)
                                    ElseIf Ctrl.Name = "CompanyLogo" Then
                                        AddHandler Ctrl.Click, AddressOf CompanyLogo_Click
                                        CompanyLogo_Click(Ctrl, e)
                                    Else
                                        AddHandler Ctrl.Click, AddressOf Box_Click
                                        Box_Click(Ctrl, e)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' For Detail children, the node name must equal a grid column name, because the column
            ' is looked up by that name.
            If TN.Parent.Name = "Detail" Then
                If TN.Checked = True Then Column_Click(dgv.Columns(TN.Name).Index)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the QR code's link, position and size into the QR editor and shows that editor alone.
    ''' </summary>
    Private Sub QRCode_Click(sender As Object, e As EventArgs) Handles UPIQRCode.Click
        Try
            txtLink.Text = UPIQRCode.Tag
            txtQRX.Text = UPIQRCode.Location.X.ToString
            txtQRY.Text = UPIQRCode.Location.Y.ToString
            txtQRWidth.Text = UPIQRCode.Width.ToString
            txtQRHeight.Text = UPIQRCode.Height.ToString
            gbLogo.Visible = False
            gbControl.Visible = False
            gbDetail.Visible = False
            gbQRCode.Visible = True
            gbBox.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Location is applied before width and height are parsed, so a bad size value leaves the new
    ''' location in place. The Tag set here is what Save writes as the QR Link.
    ''' </summary>
    Private Sub btnUpdateQR_Click(sender As Object, e As EventArgs) Handles btnUpdateQR.Click
        Try
            Dim l As New Point(Convert.ToInt32(txtQRX.Text), Convert.ToInt32(txtQRY.Text))
            UPIQRCode.Location = l
            UPIQRCode.Width = Convert.ToInt32(txtQRWidth.Text)
            UPIQRCode.Height = Convert.ToInt32(txtQRHeight.Text)
            UPIQRCode.Tag = txtLink.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies position and size from the box editor to pbBox. As with the other update buttons, a
    ''' parse error is shown in a message box after the earlier assignments have taken effect.
    ''' </summary>
    Private Sub btnUpdate3_Click(sender As Object, e As EventArgs) Handles btnUpdate3.Click
        Try
            Dim l As New Point(Convert.ToInt32(txtX3.Text), Convert.ToInt32(txtY3.Text))
            pbBox.Location = l
            pbBox.Width = Convert.ToInt32(txtWidth3.Text)
            pbBox.Height = Convert.ToInt32(txtHeight3.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Page-level settings are applied by Ctrl_Settings. This handler only forwards the click.
    ''' </summary>
    Private Sub btnPageUpdate_Click(sender As Object, e As EventArgs) Handles btnPageUpdate.Click
        Ctrl_Settings()
    End Sub

End Class
