' Keeps a layout designer's property panels in step with the element the user clicks, and writes
' the whole layout out as an indented UTF-8 XML template. Clicking a label or picture box copies
' its text, font and geometry into one group box and hides the other three, and a grid column
' header click does the same for a column. The clicked control and column index are stored in form
' members. Save walks the panel's controls twice, selecting by tab index and name, to split them
' into Header and Footer sections. It writes grid columns under Detail and tree node checks under
' Summation, and delegates each label's fields to Set_Ctrl_Properties.
Option Explicit On
Imports System.IO
Imports System.Xml

Partial Public Class frmLaserPrint
    Inherits System.Windows.Forms.Form

#Region "Control Events"
    ''' <summary>
    ''' Shows the property panel that matches the clicked control: a Label shows gbControl, the
    ''' picture box named CompanyLogo shows gbLogo, and any other PictureBox shows gbBox. Other
    ''' control types leave panel visibility as it was.
    ''' </summary>
    Private Sub Ctrl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As Control
        c = CType(sender, Control)
        If TypeOf c Is Label Then
            Dim lbl As Label
            lbl = CType(sender, Label)
            txtCaption.Text = lbl.Text
            cboFont.Text = lbl.Font.FontFamily.Name
            ' Size and coordinates are converted with the current culture, so a 9.75pt font may
            ' appear as "9,75" on some systems.
            txtSize.Text = lbl.Font.Size.ToString
            chkBold.Checked = lbl.Font.Bold
            txtX.Text = lbl.Location.X.ToString
            txtY.Text = lbl.Location.Y.ToString
            txtWidth.Text = lbl.Width.ToString

            gbLogo.Visible = False
            gbControl.Visible = True
            gbDetail.Visible = False
            gbBox.Visible = False
        End If
        If TypeOf c Is PictureBox Then
            Dim pb As PictureBox
            pb = CType(sender, PictureBox)
            ' The logo has its own set of position and size fields, separate from the boxes.
            If pb.Name = "CompanyLogo" Then
                txtLX.Text = pb.Location.X.ToString
                txtLY.Text = pb.Location.Y.ToString
                txtLWidth.Text = pb.Width.ToString
                txtLHeight.Text = pb.Height.ToString

                gbLogo.Visible = True
                gbControl.Visible = False
                gbDetail.Visible = False
                gbBox.Visible = False
            Else
                ' Every picture box other than the logo shares the same *3 fields.
                txtX3.Text = pb.Location.X.ToString
                txtY3.Text = pb.Location.Y.ToString
                txtWidth3.Text = pb.Width.ToString
                txtHeight3.Text = pb.Height.ToString

                gbLogo.Visible = False
                gbControl.Visible = False
                gbDetail.Visible = False
                gbBox.Visible = True
            End If
        End If
        ' Assigned even when the sender is neither a Label nor a PictureBox, so Ctrl may hold a
        ' control whose properties no panel shows.
        Me.Ctrl = c
    End Sub
    ''' <summary>
    ''' Switches to the column detail panel and loads the clicked column's caption, width and header
    ''' alignment.
    ''' </summary>
    Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        gbLogo.Visible = False
        gbDetail.Visible = True
        gbControl.Visible = False
        gbBox.Visible = False

        txtCaption1.Text = dgv.Columns(e.ColumnIndex).HeaderText
        txtWidth1.Text = dgv.Columns(e.ColumnIndex).Width.ToString
        Index = e.ColumnIndex
        ' Only the three Middle alignments map to a name; any other value, including an unset
        ' style, shows the placeholder "Alignment". Save uses the same mapping.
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
#End Region
#Region "Save Template"
    ''' <summary>
    ''' Any failure while building the file is reported in a message box and not rethrown, so
    ''' callers never see the exception.
    ''' </summary>
    Private Sub Save(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim writer As XmlTextWriter = Nothing
        Try
            ' CreateDirectory also creates any missing parent folders.
            If Directory.Exists(Me.Path) = False Then Directory.CreateDirectory(Me.Path)
            ' One template per frm.VchType value; saving again replaces the existing file for that
            ' value.
            Dim FilePath As String = Me.Path & "\" & frm.VchType & "_A4Print.xml"
            writer = New XmlTextWriter(FilePath, System.Text.Encoding.UTF8)
            ' Passing True writes standalone="yes" in the XML declaration.
            writer.WriteStartDocument(True)
            writer.Formatting = Formatting.Indented
            writer.Indentation = 2

            'Write Root Node
            writer.WriteStartElement("WindowsPrint")

            ' Settings values are copied as raw text box strings with no validation, so an empty
            ' or non-numeric margin is written as is.
            writer.WriteStartElement("Settings")

            writer.WriteStartElement("Margin")
            writer.WriteString(txtMargin.Text)
            writer.WriteEndElement()

            writer.WriteStartElement("HeaderHeight")
            writer.WriteString(txtHeaderHeight.Text)
            writer.WriteEndElement()

            writer.WriteStartElement("FooterHeight")
            writer.WriteString(txtFooterHeight.Text)
            writer.WriteEndElement()

            writer.WriteStartElement("NoofItems")
            writer.WriteString(UD.Value.ToString)
            writer.WriteEndElement()

            ' Both radio states are stored, so a reader can test either element.
            writer.WriteStartElement("Fix")
            writer.WriteString(rdoFix.Checked.ToString)
            writer.WriteEndElement()

            writer.WriteStartElement("Var")
            writer.WriteString(rdoVar.Checked.ToString)
            writer.WriteEndElement()

            writer.WriteStartElement("VerticalLine")
            writer.WriteString(chkVerticalLine.Checked.ToString)
            writer.WriteEndElement()

            writer.WriteStartElement("FooterLine")
            writer.WriteString(chkFooterLine.Checked.ToString)
            writer.WriteEndElement()

            ' Closes Settings before the Header section starts.
            writer.WriteEndElement()

            writer.WriteStartElement("Header")
            ' Header holds labels with TabIndex 0 plus five named picture boxes. Elements appear
            ' in the order of pl.Controls, and each label's element is named after the label.
            For Each c As Control In pl.Controls
                If TypeOf c Is Label Then
                    Dim lbl As Label
                    lbl = CType(c, Label)
                    If c.TabIndex = 0 Then
                        writer.WriteStartElement(lbl.Name)

                        Dim Text As String = lbl.Text
                        ' Keeps only the caption part before the first colon. For example,
                        ' "Invoice No: 123" becomes "Invoice No:" and "a:b:c" becomes "a:". ":abc"
                        ' is kept whole because the part before the colon is empty.
                        If Text.Contains(":") = True Then
                            Dim strarr() As String = Text.Split(":"c)
                            If String.IsNullOrEmpty(strarr(0)) = False Then
                                Text = strarr(0) & ":"
                            End If
                        End If
                        Set_Ctrl_Properties(Text, lbl.Font.Name, lbl.Font.Size.ToString, lbl.Location.X.ToString, lbl.Location.Y.ToString, lbl.Width.ToString, lbl.Visible.ToString, lbl.Font.Bold.ToString, writer)

                        writer.WriteEndElement()
                    End If
                End If
                If TypeOf c Is PictureBox Then
                    ' Only these five picture boxes belong to the header; any other picture box is
                    ' skipped here, and Box5 to Box7 are written under Footer.
                    If c.Name = "CompanyLogo" Or c.Name = "Box1" Or c.Name = "Box2" Or c.Name = "Box3" Or c.Name = "Box4" Then
                        writer.WriteStartElement(c.Name)

                        writer.WriteStartElement("X")
                        writer.WriteString(c.Location.X.ToString)
                        writer.WriteEndElement()

                        writer.WriteStartElement("Y")
                        writer.WriteString(c.Location.Y.ToString)
                        writer.WriteEndElement()

                        writer.WriteStartElement("Width")
                        writer.WriteString(c.Width.ToString)
                        writer.WriteEndElement()

                        writer.WriteStartElement("Height")
                        writer.WriteString(c.Height.ToString)
                        writer.WriteEndElement()

                        writer.WriteStartElement("Visible")
                        writer.WriteString(c.Visible.ToString)
                        writer.WriteEndElement()

                        writer.WriteEndElement()
                    End If
                End If
            Next
            ' Closes Header.
            writer.WriteEndElement()

            writer.WriteStartElement("Detail")

            ' Section records the grid's font, which applies to all item rows.
            writer.WriteStartElement("Section")
            writer.WriteStartElement("Font")
            writer.WriteString(dgv.Font.Name)
            writer.WriteEndElement()
            writer.WriteStartElement("Size")
            writer.WriteString(dgv.Font.Size.ToString)
            writer.WriteEndElement()
            writer.WriteEndElement()

            writer.WriteStartElement("Items")
            ' Columns are written in collection index order, not display order, each as an element
            ' named after the column's Name.
            For i As Integer = 0 To dgv.Columns.Count - 1
                writer.WriteStartElement(dgv.Columns(i).Name)

                writer.WriteStartElement("Text")
                writer.WriteString(dgv.Columns(i).HeaderText)
                writer.WriteEndElement()

                writer.WriteStartElement("Width")
                writer.WriteString(dgv.Columns(i).Width.ToString)
                writer.WriteEndElement()

                writer.WriteStartElement("Visible")
                writer.WriteString(dgv.Columns(i).Visible.ToString)
                writer.WriteEndElement()

                writer.WriteStartElement("Alignment")
                If dgv.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft Then
                    writer.WriteString("Left")
                ElseIf dgv.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                    writer.WriteString("Center")
                ElseIf dgv.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight Then
                    writer.WriteString("Right")
                Else
                    writer.WriteString("Alignment")
                End If
                writer.WriteEndElement()

                writer.WriteEndElement()
            Next
            ' Closes Items, then the next line closes Detail.
            writer.WriteEndElement()
            writer.WriteEndElement()

            writer.WriteStartElement("Summation")
            ' Nodes are looked up by key. If no node has the key "Summation", the lookup yields
            ' Nothing, the next access throws, and the Catch below reports it.
            Dim tnsSummation As TreeNodeCollection = tv.Nodes("Summation").Nodes
            For Each tn As TreeNode In tnsSummation
                writer.WriteStartElement(tn.Name)

                writer.WriteStartElement("Visible")
                ' A node's checked state is stored as its Visible flag.
                writer.WriteString(tn.Checked.ToString)
                writer.WriteEndElement()

                writer.WriteEndElement()
            Next
            writer.WriteEndElement()

            writer.WriteStartElement("Footer")
            For Each c As Control In pl.Controls
                If TypeOf c Is Label Then
                    Dim lbl As Label
                    lbl = CType(c, Label)
                    ' Footer labels are those with TabIndex 4; labels with any other tab index
                    ' appear in neither section.
                    If lbl.TabIndex = 4 Then
                        writer.WriteStartElement(lbl.Name)

                        Dim Text As String = lbl.Text
                        If Text.Contains(":") = True Then
                            Dim strarr() As String = Text.Split(":"c)
                            If String.IsNullOrEmpty(strarr(0)) = False Then
                                Text = strarr(0) & ":"
                            End If
                        End If
                        Set_Ctrl_Properties(Text, lbl.Font.Name, lbl.Font.Size.ToString, lbl.Location.X.ToString, lbl.Location.Y.ToString, lbl.Width.ToString, lbl.Visible.ToString, lbl.Font.Bold.ToString, writer)

                        writer.WriteEndElement()
                    End If
                End If
                If TypeOf c Is PictureBox Then
                    ' Only Box5, Box6 and Box7 are footer boxes.
                    If c.Name = "Box5" Or c.Name = "Box6" Or c.Name = "Box7" Then
                        writer.WriteStartElement(c.Name)

                        writer.WriteStartElement("X")
                        writer.WriteString(c.Location.X.ToString)
                        writer.WriteEndElement()

                        writer.WriteStartElement("Y")
                        writer.WriteString(c.Location.Y.ToString)
                        writer.WriteEndElement()

                        writer.WriteStartElement("Width")
                        writer.WriteString(c.Width.ToString)
                        writer.WriteEndElement()

                        writer.WriteStartElement("Height")
                        writer.WriteString(c.Height.ToString)
                        writer.WriteEndElement()

                        writer.WriteStartElement("Visible")
                        writer.WriteString(c.Visible.ToString)
                        writer.WriteEndElement()

                        writer.WriteEndElement()
                    End If
                End If
            Next

            ' Closes Footer, then the next line closes the root WindowsPrint element.
            writer.WriteEndElement()

            writer.WriteEndElement()
            writer.WriteEndDocument()
            ' The success message is shown only after the writer has been closed, so the file is
            ' complete when the user sees it.
            writer.Close()

            MessageBox.Show("The template has been Saved")
        Catch ex As Exception
            ' When an exception is caught, elements written before the error may remain in the
            ' file, leaving it incomplete.
            MessageBox.Show(ex.Message)
        Finally
            If writer IsNot Nothing Then writer.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes eight child elements in a fixed order (Text, Font, Size, X, Y, Width, Visible, Bold)
    ''' into the element the caller has already opened. All values arrive as strings, and the Catch
    ''' rethrows so any writer error reaches Save's own handler.
    ''' </summary>
    Private Sub Set_Ctrl_Properties(ByVal Text As String, ByVal Font As String, ByVal Size As String, ByVal X As String, ByVal Y As String, ByVal Width As String, ByVal Visible As String, ByVal Bold As String, ByVal writer As XmlTextWriter)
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
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
End Class
