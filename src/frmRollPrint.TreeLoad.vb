' Restores which print-layout items are switched on from a saved XML template and keeps the layout
' panel, grid columns and property editors in step with the tree view. LoadWindow stores the
' calling form, scheme and printer, calls LoadTemplate and then TreeLoad, and then sets the
' company logo. TreeLoad reads the Header, Detail/Items and Footer sections and copies each
' matching "Visible" value onto a tree leaf. Each change to a leaf's Checked raises tv_AfterCheck,
' which shows or hides the label, picture box or grid column with the same name. Column_Click
' fills the column editor from a grid column, and Set_Ctrl_Properties writes one control's
' settings as child elements.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Resources
Partial Public Class frmRollPrint
    Inherits System.Windows.Forms.Form

    Private Sub pl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pl.Paint

    End Sub

    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        PrintPreview()
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        Print(False)
    End Sub

    ''' <summary>
    ''' Reads only "Visible" from the XML file. Position, font and the other stored properties are
    ''' not touched here, and if the file is absent the tree keeps its current check states.
    ''' </summary>
    Sub TreeLoad()

        ' Any scheme other than exactly "KOT" falls back to the ThermalWSPrint file, so the
        ' default "Thermal Print" scheme also uses it.
        Dim PSchemeVal As String = "ThermalWSPrint"
        If PrintScheme = "KOT" Then PSchemeVal = "KOT"

        ' For example, a VchType of "Sales" with scheme "KOT" gives Path\Sales_KOT.xml. VchType is
        ' read late-bound from frm, so LoadWindow must have set frm before this runs.
        Dim Pathh As String = Path & "\" & frm.VchType & "_" & PSchemeVal & ".xml"
        If File.Exists(Pathh) Then
            Dim doc As New Xml.XmlDocument
            doc.Load(Pathh)

            Dim Root As Xml.XmlNodeList
            Dim Leaf As TreeNodeCollection

            Root = doc.DocumentElement.SelectNodes("/WindowsPrint/Header")
            Leaf = tv.Nodes("Header").Nodes

            ' The header pass covers labels whose TabIndex is 0, plus three fixed picture boxes.
            ' TabIndex is used here as a section marker, not for tab order.
            For Each Ctrl As Control In pl.Controls
                If TypeOf Ctrl Is Label Then
                    Dim lbl As Label = Ctrl
                    If lbl.TabIndex = 0 Then
                        For Each item As Xml.XmlNode In Root
                            Try
                                ' When the section has no element named after the label,
                                ' SelectSingleNode returns Nothing and ChildNodes throws
                                ' NullReferenceException. The empty Catch turns this into skipping
                                ' that control.
                                For Each itm As Xml.XmlNode In item.SelectSingleNode(lbl.Name).ChildNodes
                                    If itm.Name = "Visible" Then
                                        For Each Lf As TreeNode In Leaf
                                            ' Convert.ToBoolean accepts "True" or "False" in any
                                            ' letter case. Other text throws FormatException,
                                            ' which these Catch blocks do not handle, so it leaves
                                            ' TreeLoad. Setting Checked raises tv_AfterCheck,
                                            ' which applies the same visibility to the control.
                                            If Lf.Name = Ctrl.Name Then Lf.Checked = Convert.ToBoolean(itm.InnerText)
                                        Next
                                    End If
                                Next
                            Catch ex As NullReferenceException
                            End Try
                        Next
                    End If
                End If
                ' Only these named picture boxes are looked up. Other picture boxes on the panel
                ' are ignored in the header pass.
                If TypeOf Ctrl Is PictureBox Then
                    If Ctrl.Name = "CompanyLogo" Or Ctrl.Name = "Box1" Or Ctrl.Name = "Box2" Then
                        For Each item As Xml.XmlNode In Root
                            Try
                                Dim XmlNodeLst As Xml.XmlNodeList = item.SelectSingleNode(Ctrl.Name).ChildNodes
                                Dim X1, Y1 As Integer

                                X1 = Ctrl.Location.X
                                Y1 = Ctrl.Location.Y

                                For Each itm As Xml.XmlNode In XmlNodeLst
                                    If itm.Name = "Visible" Then
                                        For Each Lf As TreeNode In Leaf
                                            If Lf.Name = Ctrl.Name Then Lf.Checked = Convert.ToBoolean(itm.InnerText)
                                        Next
                                    End If
                                Next

                            Catch ex As NullReferenceException
                            End Try
                        Next
                    End If
                End If
            Next


            ' Detail entries are matched by grid column Name, not HeaderText, so renaming a
            ' column's caption does not break the lookup.
            Root = doc.DocumentElement.SelectNodes("/WindowsPrint/Detail/Items")
            Leaf = tv.Nodes("Detail").Nodes

            For Each item As Xml.XmlNode In Root
                For i As Integer = 0 To dgv.Columns.Count - 1
                    Try
                        ' A column with no element under Items throws here and is skipped, so its
                        ' leaf keeps its previous check state.
                        Dim XmlNodeLst As Xml.XmlNodeList = item.SelectSingleNode(dgv.Columns(i).Name).ChildNodes
                        For Each itm As Xml.XmlNode In XmlNodeLst
                            If itm.Name = "Visible" Then
                                For Each Lf As TreeNode In Leaf
                                    If Lf.Name = dgv.Columns(i).Name Then Lf.Checked = Convert.ToBoolean(itm.InnerText)
                                Next
                            End If
                        Next
                    Catch ex As NullReferenceException
                    End Try
                Next i
            Next item

            ' The footer pass mirrors the header pass, but for labels with TabIndex 4 and a
            ' different set of picture boxes.
            Root = doc.DocumentElement.SelectNodes("/WindowsPrint/Footer")
            Leaf = tv.Nodes("Footer").Nodes
            For Each Ctrl As Control In pl.Controls
                If TypeOf Ctrl Is Label Then
                    Dim lbl As Label = Ctrl
                    If lbl.TabIndex = 4 Then
                        For Each item As Xml.XmlNode In Root
                            Try
                                For Each itm As Xml.XmlNode In item.SelectSingleNode(lbl.Name).ChildNodes
                                    If itm.Name = "Visible" Then
                                        For Each Lf As TreeNode In Leaf
                                            If Lf.Name = Ctrl.Name Then Lf.Checked = Convert.ToBoolean(itm.InnerText)
                                        Next
                                    End If
                                Next
                            Catch ex As NullReferenceException
                            End Try
                        Next
                    End If
                End If
                If TypeOf Ctrl Is PictureBox Then
                    If Ctrl.Name = "Barcode" Or Ctrl.Name = "UPIQRCode" Or Ctrl.Name = "Box3" Or Ctrl.Name = "Box4" Then
                        For Each item As Xml.XmlNode In Root
                            Try
                                Dim XmlNodeLst As Xml.XmlNodeList = item.SelectSingleNode(Ctrl.Name).ChildNodes
                                Dim X1, Y1 As Integer
                                X1 = Ctrl.Location.X
                                Y1 = Ctrl.Location.Y

                                For Each itm As Xml.XmlNode In XmlNodeLst
                                    If itm.Name = "Visible" Then
                                        For Each Lf As TreeNode In Leaf
                                            If Lf.Name = Ctrl.Name Then Lf.Checked = Convert.ToBoolean(itm.InnerText)
                                        Next
                                    End If
                                Next
                            Catch ex As NullReferenceException
                            End Try
                        Next
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters because TreeLoad uses frm and PrintScheme. Both are assigned
    ''' before LoadTemplate and TreeLoad run.
    ''' </summary>
    Sub LoadWindow(ByVal _frm As Object, Optional _PrintScheme As String = "Thermal Print", Optional _Printer As String = "")
        frm = _frm
        PrintScheme = _PrintScheme
        Printer = _Printer
        LoadTemplate()
        TreeLoad()
        Try
            ' The shared logo is loaded first. A company-specific logo under the GCompanyCode
            ' folder, when present, replaces it.
            Dim LogoPath As String = Application.StartupPath() + "//Resources//Logo.jpg"
            Dim SharedLogo As Image = Nothing
            If File.Exists(LogoPath) Then
                SharedLogo = Image.FromFile(LogoPath)
                Me.CompanyLogo.BackgroundImage = SharedLogo
            End If
            LogoPath = Application.StartupPath() + "//Resources//" + GCompanyCode + "//Logo.jpg"
            If File.Exists(LogoPath) Then
                Me.CompanyLogo.BackgroundImage = Image.FromFile(LogoPath)
                ' The shared image is disposed only after it has been replaced, which releases the
                ' file that Image.FromFile keeps open. When no company logo exists, the shared
                ' image stays in use.
                If SharedLogo IsNot Nothing Then SharedLogo.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only level-1 nodes react here, that is, the direct children of the Header, Detail, Summation
    ''' and Footer section nodes. Checking a section node itself changes nothing.
    ''' </summary>
    Private Sub tv_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterCheck
        If e.Node.Level = 1 Then
            If e.Node.Parent.Name = "Header" Then
                For Each Ctrl As Control In pl.Controls
                    ' Any picture box passes this test whatever its TabIndex. The name check below
                    ' decides which control changes.
                    If Ctrl.TabIndex = 0 OrElse TypeOf Ctrl Is PictureBox Then
                        If TypeOf Ctrl Is Label OrElse TypeOf Ctrl Is PictureBox Then
                            If Ctrl.Name = e.Node.Name Then
                                Ctrl.Visible = e.Node.Checked
                                ' Selecting the node and calling NodeSelect shows that control's
                                ' settings. This happens only for header and footer items, not for
                                ' grid columns or summation labels.
                                tv.SelectedNode = e.Node
                                NodeSelect(e.Node)
                            End If
                        End If
                    End If
                Next
            End If
            If e.Node.Parent.Name = "Detail" Then
                ' The column is looked up by the node's name, so detail leaves must be named
                ' exactly like the grid columns.
                dgv.Columns(e.Node.Name).Visible = e.Node.Checked
            End If

            If e.Node.Parent.Name = "Summation" Then
                For Each Ctrl As Control In pl.Controls
                    ' Summation items are labels marked with TabIndex 3. No picture boxes are
                    ' handled in this branch.
                    If Ctrl.TabIndex = 3 Then
                        If TypeOf Ctrl Is Label Then
                            If Ctrl.Name = e.Node.Name Then
                                Ctrl.Visible = e.Node.Checked
                            End If
                        End If
                    End If
                Next
            End If

            If e.Node.Parent.Name = "Footer" Then
                For Each Ctrl As Control In pl.Controls
                    If Ctrl.TabIndex = 4 OrElse TypeOf Ctrl Is PictureBox Then
                        If TypeOf Ctrl Is Label OrElse TypeOf Ctrl Is PictureBox Then
                            If Ctrl.Name = e.Node.Name Then
                                Ctrl.Visible = e.Node.Checked
                                tv.SelectedNode = e.Node
                                NodeSelect(e.Node)
                            End If
                        End If
                    End If
                Next
            End If


        End If

    End Sub

    Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Column_Click(e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Shows only the column-detail group box and loads the caption and width of column i into its
    ''' editors.
    ''' </summary>
    Sub Column_Click(ByVal i As Integer)
        gbLogo.Visible = False
        gbDetail.Visible = True
        gbControl.Visible = False
        gbQRCode.Visible = False
        gbBox.Visible = False
        txtCaption1.Text = dgv.Columns(i).HeaderText
        txtWidth1.Text = dgv.Columns(i).Width.ToString

        ' Index keeps the selected column for later edits made through these editors.
        Index = i

        ' Only the three Middle alignments are mapped to a name. Any other header alignment,
        ' including the default NotSet, shows the placeholder "Alignment".
        If dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft Then
            cboAlignment.Text = "Left"
        ElseIf dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter Then
            cboAlignment.Text = "Center"
        ElseIf dgv.Columns(Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight Then
            cboAlignment.Text = "Right"
        Else
            cboAlignment.Text = "Alignment"
        End If
    End Sub

    ''' <summary>
    ''' Writes eight child elements in a fixed order: Text, Font, Size, X, Y, Width, Visible and
    ''' Bold. They go into whatever element the caller has opened, and the caller must close it.
    ''' TreeLoad later reads the Visible element back. The Catch rethrows the exception unchanged.
    ''' </summary>
    Private Sub Set_Ctrl_Properties(ByVal Text As String, ByVal Font As String, ByVal Size As String, ByVal X As String, ByVal Y As String, ByVal Width As String, ByVal Visible As String, ByVal Bold As String, ByVal writer As Xml.XmlTextWriter)
        Try
            writer.WriteStartElement("Text")
            writer.WriteString(Text)
            writer.WriteEndElement()
            writer.WriteStartElement("Font")
            writer.WriteString(Font)
            writer.WriteEndElement()
            writer.WriteStartElement("Size")
            writer.WriteString(Size)
            writer.WriteEndElement()
            writer.WriteStartElement("X")
            writer.WriteString(X)
            writer.WriteEndElement()
            writer.WriteStartElement("Y")
            writer.WriteString(Y)
            writer.WriteEndElement()
            writer.WriteStartElement("Width")
            writer.WriteString(Width)
            writer.WriteEndElement()
            writer.WriteStartElement("Visible")
            writer.WriteString(Visible)
            writer.WriteEndElement()
            writer.WriteStartElement("Bold")
            writer.WriteString(Bold)
            writer.WriteEndElement()
        Catch
            Throw
        End Try
    End Sub

End Class
