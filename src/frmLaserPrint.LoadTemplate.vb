' Loads a saved A4 print layout into the form's designer controls, lets the user edit one element
' by hand, and shows a print preview. LoadTemplate reads an XML file chosen by the voucher type
' and copies its values into the form. Page settings go to text boxes and check boxes, header and
' footer labels and boxes get their place, size and font, grid columns get their caption, width
' and alignment, and tree nodes get their checked state. btnUpdate_Click writes the edit boxes
' back onto the element held in Ctrl. PrintPreview shows whatever PreparePrintDocument returns.
Imports System.Drawing
Imports System.IO
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Public Class frmLaserPrint
    Inherits System.Windows.Forms.Form

   Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Preview and the public PrintPreview method take the same path, so both show the same
        ' preview.
        PrintPreview()
    End Sub
    Public Sub PrintPreview()
        ' Any exception, including one thrown while PreparePrintDocument builds the document, ends
        ' up as a message box instead of reaching the caller.
        Try
            Using PPV As New PrintPreviewDialog
                ' A zoom of 1 shows the page at 100 percent, and the 1000 by 700 window is large
                ' enough to show a good part of an A4 page at that scale.
                PPV.PrintPreviewControl.Zoom = 1
                PPV.Width = 1000
                PPV.Height = 700

                Dim PPdoc As PrintDocument = PreparePrintDocument()
                ' The inner Finally disposes the print document once the modal dialog closes, even
                ' if ShowDialog throws. The outer Using then disposes the dialog.
                Try
                    PPV.Document = PPdoc
                    PPV.ShowDialog()
                Finally
                    If PPdoc IsNot Nothing Then PPdoc.Dispose()
                End Try
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Each Convert call throws FormatException on non-numeric text, which the Catch shows to
        ' the user. Properties are set in sequence, so a bad width still leaves the new caption,
        ' location and font applied.
        Try
            Dim P As New Point(Convert.ToInt32(txtX.Text), Convert.ToInt32(txtY.Text))
            Dim F As New Font(cboFont.Text, Convert.ToSingle(txtSize.Text), FontStyle.Regular)
            ' Font style cannot be changed on an existing Font, so the regular font is disposed
            ' and a bold one is built from the same name and size.
            If chkBold.Checked = True Then
                F.Dispose()
                F = New Font(cboFont.Text, Convert.ToSingle(txtSize.Text), FontStyle.Bold)
            End If
            Ctrl.Text = txtCaption.Text
            Ctrl.Location = P
            ' A control with no font of its own returns its parent's font. The old font is
            ' therefore disposed only when it is not the parent's, so the font the parent still
            ' uses is never disposed.
            Dim OldF As Font = Ctrl.Font
            Ctrl.Font = F
            If Ctrl.Parent IsNot Nothing AndAlso OldF IsNot Ctrl.Parent.Font Then OldF.Dispose()
            Ctrl.Width = Convert.ToInt32(txtWidth.Text)
            pl.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub LoadTemplate()
        ' The template is found by voucher type. For example, Path "C:\T" and VchType "Sales" give
        ' "C:\T\Sales_A4Print.xml". If the file is absent, nothing on the form changes.
        Dim fileNm As String = Path & "\" & frm.VchType & "_A4Print.xml"
        If File.Exists(fileNm) = True Then
            Dim doc As New Xml.XmlDocument
            ' Without a resolver, the load does not fetch external DTDs or entities referenced by
            ' the file.
            doc.XmlResolver = Nothing
            doc.Load(fileNm)
            ' Every Settings element is read in order, so when names repeat, the last value wins.
            ' Child elements with other names are ignored. A boolean that is not "True" or "False"
            ' (any case) throws FormatException out of this method.
            Dim N1 As Xml.XmlNodeList = doc.DocumentElement.SelectNodes("/WindowsPrint/Settings")
            ' CN is declared here so that both later For Each loops over pl.Controls reuse the
            ' same variable.
            Dim CN As Control
            For Each XN As Xml.XmlNode In N1
                Dim chNodes As Xml.XmlNodeList = XN.ChildNodes
                For Each n As Xml.XmlNode In chNodes
                    If n.Name = "Margin" Then
                        txtMargin.Text = n.InnerText
                    End If
                    If n.Name = "NoofItems" Then
                        UD.Value = Convert.ToDecimal(n.InnerText)
                    End If
                    If n.Name = "HeaderHeight" Then
                        txtHeaderHeight.Text = n.InnerText
                    End If
                    If n.Name = "FooterHeight" Then
                        txtFooterHeight.Text = n.InnerText
                    End If
                    If n.Name = "Fix" Then
                        ' Fix and Var are applied separately, so the radio button set last decides
                        ' which one stays checked.
                        rdoFix.Checked = Convert.ToBoolean(n.InnerText)
                    End If
                    If n.Name = "Var" Then
                        rdoVar.Checked = Convert.ToBoolean(n.InnerText)
                    End If
                    If n.Name = "VerticalLine" Then
                        chkVerticalLine.Checked = Convert.ToBoolean(n.InnerText)
                    End If
                    If n.Name = "FooterLine" Then
                        chkFooterLine.Checked = Convert.ToBoolean(n.InnerText)
                    End If
                Next
            Next

            Dim N2 As Xml.XmlNodeList = doc.DocumentElement.SelectNodes("/WindowsPrint/Header")
            ' Header labels are recognised by TabIndex 0 and footer labels by TabIndex 4. Labels
            ' with any other tab index are left alone by both passes.
            For Each CN In pl.Controls
                If TypeOf CN Is Label Then
                    Dim lbl As Label = DirectCast(CN, Label)
                    If lbl.TabIndex = 0 Then
                        For Each XN As Xml.XmlNode In N2
                            Try
                                ' SelectSingleNode returns Nothing when the template has no
                                ' element named after the label. ChildNodes then throws
                                ' NullReferenceException, which the empty Catch swallows, so that
                                ' label keeps its design-time layout.
                                Dim chNodes As Xml.XmlNodeList = XN.SelectSingleNode(lbl.Name).ChildNodes
                                ' X and Y start from the current location and are applied together
                                ' after the loop. An element that gives only X moves the label
                                ' horizontally and keeps its Y.
                                Dim x As Integer = lbl.Location.X
                                Dim y As Integer = lbl.Location.Y
                                Dim FontNm As String = ""
                                ' If no Size element is present, FontSz stays 0. Font's
                                ' constructor rejects a size of 0 with ArgumentException, which
                                ' this Catch does not handle.
                                Dim FontSz As Single = 0
                                Dim bold As Boolean = False
                                For Each n As Xml.XmlNode In chNodes
                                    If n.Name = "Text" Then
                                        lbl.Text = n.InnerText
                                    End If
                                    If n.Name = "X" Then
                                        x = Convert.ToInt32(n.InnerText)
                                    End If
                                    If n.Name = "Y" Then
                                        y = Convert.ToInt32(n.InnerText)
                                    End If
                                    If n.Name = "Width" Then
                                        lbl.Width = Convert.ToInt32(n.InnerText)
                                    End If
                                    If n.Name = "Font" Then
                                        FontNm = n.InnerText
                                    End If
                                    If n.Name = "Size" Then
                                        FontSz = Convert.ToSingle(n.InnerText)
                                    End If
                                    If n.Name = "Visible" Then
                                        lbl.Visible = Convert.ToBoolean(n.InnerText)
                                    End If
                                    If n.Name = "Bold" Then
                                        bold = Convert.ToBoolean(n.InnerText)
                                    End If
                                Next
                                Dim P As New Point(x, y)
                                lbl.Location = P
                                Dim F As New Font(FontNm, FontSz, FontStyle.Regular)
                                If bold = True Then
                                    F.Dispose()
                                    F = New Font(FontNm, FontSz, FontStyle.Bold)
                                End If
                                Dim OldF As Font = lbl.Font
                                lbl.Font = F
                                ' The same rule as in btnUpdate_Click applies: the replaced font
                                ' is disposed only if it is not the parent's ambient font.
                                If lbl.Parent IsNot Nothing AndAlso OldF IsNot lbl.Parent.Font Then OldF.Dispose()
                            Catch ex As NullReferenceException

                            End Try
                        Next
                    End If
                End If
                If TypeOf CN Is PictureBox Then
                    ' Only these five picture boxes are positioned from the header. They carry no
                    ' font, so only place, size and visibility are read.
                    If CN.Name = "CompanyLogo" Or CN.Name = "Box1" Or CN.Name = "Box2" Or CN.Name = "Box3" Or CN.Name = "Box4" Then
                        For Each XN As Xml.XmlNode In N2
                            ' This lookup has no Try, so a template that lacks an element for one
                            ' of these boxes throws NullReferenceException out of LoadTemplate.
                            Dim chNodes As Xml.XmlNodeList = XN.SelectSingleNode(CN.Name).ChildNodes
                            Dim x As Integer = CN.Location.X
                            Dim y As Integer = CN.Location.Y

                            For Each n As Xml.XmlNode In chNodes
                                If n.Name = "X" Then
                                    x = Convert.ToInt32(n.InnerText)
                                End If
                                If n.Name = "Y" Then
                                    y = Convert.ToInt32(n.InnerText)
                                End If
                                If n.Name = "Width" Then
                                    CN.Width = Convert.ToInt32(n.InnerText)
                                End If
                                If n.Name = "Height" Then
                                    CN.Height = Convert.ToInt32(n.InnerText)
                                End If
                                If n.Name = "Visible" Then
                                    CN.Visible = Convert.ToBoolean(n.InnerText)
                                End If
                            Next
                            Dim P As New Point(x, y)
                            CN.Location = P
                        Next
                    End If
                End If
            Next
            ' Every grid column needs a child element with the column's Name under Detail/Items. A
            ' column without one makes SelectSingleNode return Nothing and throws here.
            Dim N3 As Xml.XmlNodeList = doc.DocumentElement.SelectNodes("/WindowsPrint/Detail/Items")
            For Each XN As Xml.XmlNode In N3
                For i As Integer = 0 To dgv.Columns.Count - 1
                    Dim chNodes As Xml.XmlNodeList = XN.SelectSingleNode(dgv.Columns(i).Name).ChildNodes
                    For Each n As Xml.XmlNode In chNodes
                        If n.Name = "Text" Then
                            dgv.Columns(i).HeaderText = n.InnerText
                        End If
                        If n.Name = "Width" Then
                            dgv.Columns(i).Width = Convert.ToInt32(n.InnerText)
                        End If
                        If n.Name = "Visible" Then
                            dgv.Columns(i).Visible = Convert.ToBoolean(n.InnerText)
                        End If
                        If n.Name = "Alignment" Then
                            ' Only the exact strings "Left", "Center" and "Right" are matched. Any
                            ' other value leaves the header alignment unchanged, and the data
                            ' cells' alignment is never touched.
                            If n.InnerText = "Left" Then
                                dgv.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            End If
                            If n.InnerText = "Center" Then
                                dgv.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End If
                            If n.InnerText = "Right" Then
                                dgv.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                            End If
                        End If
                    Next
                Next
            Next
            Dim N5 As Xml.XmlNodeList = doc.DocumentElement.SelectNodes("/WindowsPrint/Summation")
            ' Each tree node under the "Summation" key is looked up by its Name in every Summation
            ' element, and its Visible value becomes the node's checked state. A missing element
            ' throws, as in the grid pass.
            Dim NodeCol As TreeNodeCollection = tv.Nodes("Summation").Nodes
            For Each nd As TreeNode In NodeCol
                For Each XN As Xml.XmlNode In N5
                    Dim chNodes As Xml.XmlNodeList = XN.SelectSingleNode(nd.Name).ChildNodes
                    For Each n As Xml.XmlNode In chNodes
                        If n.Name = "Visible" Then
                            nd.Checked = Convert.ToBoolean(n.InnerText)
                        End If
                    Next
                Next
            Next
            Dim N4 As Xml.XmlNodeList = doc.DocumentElement.SelectNodes("/WindowsPrint/Footer")
            ' The footer pass walks pl.Controls a second time, with the same per-label logic as
            ' the header pass but reading Footer elements.
            For Each CN In pl.Controls
                If TypeOf CN Is Label Then
                    Dim lbl As Label = DirectCast(CN, Label)
                    If lbl.TabIndex = 4 Then
                        For Each XN As Xml.XmlNode In N4
                            Try
                                Dim chNodes As Xml.XmlNodeList = XN.SelectSingleNode(lbl.Name).ChildNodes
                                Dim x As Integer = lbl.Location.X
                                Dim y As Integer = lbl.Location.Y
                                Dim FontNm As String = ""
                                Dim FontSz As Single = 0
                                Dim bold As Boolean = False
                                For Each n As Xml.XmlNode In chNodes
                                    If n.Name = "Text" Then
                                        lbl.Text = n.InnerText
                                    End If
                                    If n.Name = "X" Then
                                        x = Convert.ToInt32(n.InnerText)
                                    End If
                                    If n.Name = "Y" Then
                                        y = Convert.ToInt32(n.InnerText)
                                    End If
                                    If n.Name = "Width" Then
                                        lbl.Width = Convert.ToInt32(n.InnerText)
                                    End If
                                    If n.Name = "Font" Then
                                        FontNm = n.InnerText
                                    End If
                                    If n.Name = "Size" Then
                                        FontSz = Convert.ToSingle(n.InnerText)
                                    End If
                                    If n.Name = "Visible" Then
                                        lbl.Visible = Convert.ToBoolean(n.InnerText)
                                    End If
                                    If n.Name = "Bold" Then
                                        bold = Convert.ToBoolean(n.InnerText)
                                    End If
                                Next
                                Dim P As New Point(x, y)
                                lbl.Location = P
                                Dim F As New Font(FontNm, FontSz, FontStyle.Regular)
                                ' If the bold flag is set, a second Font is built in bold and
                                ' assigned in place of the regular one.
                                If bold = True Then
                                    F = New Font(FontNm, FontSz, FontStyle.Bold)
                                End If
                                lbl.Font = F
                            Catch ex As NullReferenceException

                            End Try
                        Next
                    End If
                End If
                If TypeOf CN Is PictureBox Then
                    ' Box5 to Box7 are the footer's picture boxes and follow the same place, size
                    ' and visibility rules as the header boxes.
                    If CN.Name = "Box5" Or CN.Name = "Box6" Or CN.Name = "Box7" Then
                        For Each XN As Xml.XmlNode In N4
                            ' A missing element for any of these boxes throws
                            ' NullReferenceException to the caller, just as in the header pass.
                            Dim chNodes As Xml.XmlNodeList = XN.SelectSingleNode(CN.Name).ChildNodes
                            Dim x As Integer = CN.Location.X
                            Dim y As Integer = CN.Location.Y

                            For Each n As Xml.XmlNode In chNodes
                                If n.Name = "X" Then
                                    x = Convert.ToInt32(n.InnerText)
                                End If
                                If n.Name = "Y" Then
                                    y = Convert.ToInt32(n.InnerText)
                                End If
                                If n.Name = "Width" Then
                                    CN.Width = Convert.ToInt32(n.InnerText)
                                End If
                                If n.Name = "Height" Then
                                    CN.Height = Convert.ToInt32(n.InnerText)
                                End If
                                If n.Name = "Visible" Then
                                    CN.Visible = Convert.ToBoolean(n.InnerText)
                                End If
                            Next
                            Dim P As New Point(x, y)
                            CN.Location = P
                        Next
                    End If
                End If
            Next
        End If
    End Sub
End Class
