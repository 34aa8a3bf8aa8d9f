' Stand-in for the FlexCell grid control, written for running Trader here: how the user moves about
' and edits. Typing starts an edit in the active cell; Enter commits it (raising CellChange) and moves
' right; the arrows move; a combo box cell drops its list and raises ComboClick on a pick; a check box
' cell toggles on a click or Space; locked cells refuse edits; numeric masks filter the keys typed.
' While a cell is edited, the editor's keys are raised as the Grid's own KeyDown, KeyPress and KeyUp.
Imports System.Globalization

Partial Public Class Grid

    Private mPickPending As Boolean

    ''' <summary>Makes (row, col) the active cell, committing any edit elsewhere.</summary>
    Friend Sub SetActive(row As Integer, col As Integer, focus As Boolean)
        CheckCell(row, col)
        If row > 0 AndAlso ColW(col) = 0 OrElse row > 0 AndAlso col = 0 Then col = ShownCol(col)
        If mEditor IsNot Nothing AndAlso (row <> mEditRow OrElse col <> mEditCol) Then EndEdit(True)
        If row >= Rows OrElse col >= Cols Then Return
        mRow = row : mCol = col
        EnsureVisible(row, col)
        If focus AndAlso mEditor Is Nothing AndAlso Not Focused Then Me.Focus()
        PlaceEditor()
        Invalidate()
    End Sub

    ''' <summary>A shown data column at or next to col (the fixed column and hidden ones cannot be
    ''' active on a data row).</summary>
    Private Function ShownCol(col As Integer) As Integer
        If col > 0 AndAlso ColW(col) > 0 Then Return col
        Dim c As Integer = StepCol(col, 1)
        If c < 0 Then c = StepCol(col, -1)
        Return Math.Max(c, 0)
    End Function

    Private Function StepCol(col As Integer, dir As Integer) As Integer
        Dim c As Integer = col + dir
        While c >= 1 AndAlso c < Cols
            If ColW(c) > 0 Then Return c
            c += dir
        End While
        Return -1
    End Function

    Private Sub MoveTo(row As Integer, col As Integer)
        row = Math.Max(If(mRow = 0, 0, 1), Math.Min(Rows - 1, row))
        If row < 0 OrElse col < 0 Then Return
        SetActive(row, col, True)
    End Sub

    Private Sub MoveNext()
        Dim c As Integer = StepCol(mCol, 1)
        If c > 0 Then
            MoveTo(mRow, c)
        ElseIf mRow < Rows - 1 Then
            MoveTo(mRow + 1, Math.Max(StepCol(0, 1), 0))
        End If
    End Sub

    Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
        Select Case keyData And Keys.KeyCode
            Case Keys.Enter, Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                Return True
        End Select
        Return MyBase.IsInputKey(keyData)
    End Function

    Protected Overrides Function IsInputChar(charCode As Char) As Boolean
        Return True
    End Function

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If IsDisposed OrElse e.Handled OrElse e.SuppressKeyPress OrElse Rows = 0 Then Return
        Dim handled As Boolean = True
        If mEditor IsNot Nothing Then
            Dim cbo As Global.FlexCell.ComboBox = TryCast(mEditor, Global.FlexCell.ComboBox)
            Dim dropped As Boolean = cbo IsNot Nothing AndAlso cbo.DroppedDown
            Select Case e.KeyCode
                Case Keys.Enter
                    Dim r As Integer = mRow, c As Integer = mCol
                    If dropped Then cbo.DroppedDown = False
                    EndEdit(True)
                    If mRow = r AndAlso mCol = c Then MoveNext()
                Case Keys.Escape
                    EndEdit(False)
                    handled = False
                Case Keys.Up, Keys.Down
                    If dropped OrElse mEditor Is mDate Then
                        handled = False
                    Else
                        Dim r As Integer = mRow + If(e.KeyCode = Keys.Up, -1, 1)
                        EndEdit(True)
                        MoveTo(r, mCol)
                    End If
                Case Keys.Left, Keys.Right
                    Dim atEdge As Boolean = False
                    If mEditor Is mText Then
                        atEdge = mText.SelectionLength = 0 AndAlso mText.SelectionStart = If(e.KeyCode = Keys.Left, 0, mText.TextLength)
                    End If
                    Dim c As Integer = StepCol(mCol, If(e.KeyCode = Keys.Left, -1, 1))
                    If atEdge AndAlso c > 0 Then
                        EndEdit(True)
                        MoveTo(mRow, c)
                    Else
                        handled = False
                    End If
                Case Else
                    handled = False
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Enter : MoveNext()
                Case Keys.Up : MoveTo(mRow - 1, mCol)
                Case Keys.Down : MoveTo(mRow + 1, mCol)
                Case Keys.PageUp : MoveTo(mRow - RowsShown(), mCol)
                Case Keys.PageDown : MoveTo(mRow + RowsShown(), mCol)
                Case Keys.Left, Keys.Right
                    Dim c As Integer = StepCol(mCol, If(e.KeyCode = Keys.Left, -1, 1))
                    If c > 0 Then MoveTo(mRow, c)
                Case Keys.Home : MoveTo(mRow, Math.Max(0, StepCol(0, 1)))
                Case Keys.End : MoveTo(mRow, Math.Max(0, StepCol(Cols, -1)))
                Case Keys.F2 : StartEdit(Nothing)
                Case Keys.F4
                    If mCol > 0 AndAlso CellType(mCol) = CellTypeEnum.ComboBox AndAlso StartEdit(Nothing) Then mCols(mCol).Combo.DroppedDown = True
                Case Keys.Delete
                    If CanEdit(mRow, mCol) AndAlso CellType(mCol) <> CellTypeEnum.CheckBox Then SetText(mRow, mCol, "", True)
                Case Else
                    handled = False
            End Select
        End If
        If handled Then
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        If IsDisposed OrElse e.Handled OrElse Rows = 0 Then Return
        If mEditor IsNot Nothing Then
            If mEditor Is mText AndAlso Not Char.IsControl(e.KeyChar) Then
                If Not Accepts(mCols(mEditCol), mText.Text, mText.SelectionStart, mText.SelectionLength, e.KeyChar) Then e.Handled = True
            End If
            Return
        End If
        If Not CanEdit(mRow, mCol) OrElse Not ContainsFocus Then Return
        Select Case CellType(mCol)
            Case CellTypeEnum.CheckBox
                If e.KeyChar = " "c Then Toggle(mRow, mCol) : e.Handled = True
            Case CellTypeEnum.Calendar
                If Not Char.IsControl(e.KeyChar) Then StartEdit(Nothing) : e.Handled = True
            Case CellTypeEnum.ComboBox
                If Not Char.IsControl(e.KeyChar) Then StartEdit(e.KeyChar.ToString()) : e.Handled = True
            Case Else
                If Not Char.IsControl(e.KeyChar) Then
                    If Accepts(mCols(mCol), "", 0, 0, e.KeyChar) Then StartEdit(e.KeyChar.ToString())
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>Whether a numeric mask lets this character into the text at the selection.</summary>
    Private Shared Function Accepts(col As Global.FlexCell.Column, text As String, start As Integer, length As Integer, ch As Char) As Boolean
        If col.Mask = MaskEnum.DefaultMask Then Return True
        Dim result As String = text.Remove(start, length).Insert(start, ch)
        If ch = "-"c Then Return result.IndexOf("-"c) = 0 AndAlso result.LastIndexOf("-"c) = 0
        If ch = "."c Then
            If col.Mask = MaskEnum.Numeric AndAlso col.DecimalLength <= 0 Then Return False
            If result.IndexOf("."c) <> result.LastIndexOf("."c) Then Return False
        ElseIf Not Char.IsDigit(ch) Then
            Return False
        End If
        Dim dot As Integer = result.IndexOf("."c)
        Return col.DecimalLength <= 0 OrElse dot < 0 OrElse result.Length - dot - 1 <= col.DecimalLength
    End Function

    Private Sub Toggle(row As Integer, col As Integer)
        Dim t As String = GetText(row, col).Trim()
        Dim words As Boolean = String.Equals(t, "True", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(t, "False", StringComparison.OrdinalIgnoreCase)
        Dim nowOn As Boolean = Not IsChecked(t)
        SetText(row, col, If(words, If(nowOn, "True", "False"), If(nowOn, "1", "0")), True)
    End Sub

    Private Shared Function FindItem(cbo As Global.FlexCell.ComboBox, text As String) As Integer
        For i As Integer = 0 To cbo.Items.Count - 1
            If String.Equals(cbo.GetItemText(i), text, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Opens the editor on the active cell; initial replaces the text when given.</summary>
    Private Function StartEdit(initial As String) As Boolean
        If mEditor IsNot Nothing Then Return True
        If Not CanEdit(mRow, mCol) OrElse CellType(mCol) = CellTypeEnum.CheckBox Then Return False
        EnsureVisible(mRow, mCol)
        Dim current As String = GetText(mRow, mCol)
        mEditRow = mRow : mEditCol = mCol
        Select Case CellType(mCol)
            Case CellTypeEnum.ComboBox
                Dim cbo As Global.FlexCell.ComboBox = mCols(mCol).Combo
                mCompleting = True
                cbo.Font = CellFont
                cbo.SelectedIndex = FindItem(cbo, current)
                cbo.Text = If(initial, current)
                mCompleting = False
                mPickPending = False
                mEditor = cbo
            Case CellTypeEnum.Calendar
                Dim d As DateTime
                If Not DateTime.TryParse(current, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then d = DateTime.Today
                If d < mDate.MinDate OrElse d > mDate.MaxDate Then d = DateTime.Today
                mDate.Font = CellFont
                mDate.Value = d
                mEditor = mDate
            Case Else
                Dim align As AlignmentEnum = mCols(mCol).Alignment
                If mData(mRow)(mCol) IsNot Nothing AndAlso mData(mRow)(mCol).Alignment.HasValue Then align = mData(mRow)(mCol).Alignment.Value
                mText.Font = CellFont
                mText.MaxLength = If(mCols(mCol).MaxLength > 0, mCols(mCol).MaxLength, 32767)
                mText.TextAlign = If(align = AlignmentEnum.LeftCenter, HorizontalAlignment.Left, If(align = AlignmentEnum.CenterAlways, HorizontalAlignment.Center, HorizontalAlignment.Right))
                mText.BackColor = CellBack(mRow, mCol, mData(mRow)(mCol))
                mText.Text = If(initial, current)
                mEditor = mText
        End Select
        PlaceEditor()
        mEditor.Visible = True
        mEditor.BringToFront()
        mEditor.Focus()
        If mEditor Is mText Then
            If initial Is Nothing Then mText.SelectAll() Else mText.SelectionStart = mText.TextLength
        ElseIf mEditor IsNot mDate Then
            Dim cbo As Global.FlexCell.ComboBox = DirectCast(mEditor, Global.FlexCell.ComboBox)
            cbo.SelectionStart = cbo.Text.Length
            If initial IsNot Nothing AndAlso cbo.AutoComplete Then Complete(cbo)
        End If
        Invalidate()
        Return True
    End Function

    ''' <summary>Closes the editor; commit writes its text to the cell (raising CellChange) and, for a
    ''' combo box cell whose text is one of the list's items, selects that item and raises ComboClick.</summary>
    Friend Sub EndEdit(commit As Boolean)
        If mEditor Is Nothing OrElse mEnding Then Return
        mEnding = True
        Dim picked As Boolean = False
        Dim r As Integer = mEditRow, c As Integer = mEditCol
        Dim text As String
        Try
            Dim ed As Control = mEditor
            text = If(ed Is mDate, mDate.Value.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), ed.Text)
            Dim cbo As Global.FlexCell.ComboBox = TryCast(ed, Global.FlexCell.ComboBox)
            If commit AndAlso cbo IsNot Nothing Then
                Dim i As Integer = FindItem(cbo, text)
                If i < 0 AndAlso mPickPending Then i = cbo.SelectedIndex
                If i >= 0 Then
                    cbo.SelectedIndex = i
                    text = cbo.GetItemText(i)
                    picked = True
                End If
            End If
            Dim hadFocus As Boolean = ed.ContainsFocus
            mEditor = Nothing
            mPickPending = False
            If hadFocus Then Me.Focus()
            ed.Visible = False
        Finally
            mEnding = False
        End Try
        Invalidate()
        If commit AndAlso r < Rows AndAlso c < Cols Then
            SetText(r, c, text, True)
            If picked Then RaiseEvent ComboClick(Me, New ComboClickEventArgs)
        End If
    End Sub

    Private Sub PlaceEditor()
        If mEditor Is Nothing Then Return
        Dim rc As Rectangle = CellRect(mEditRow, mEditCol)
        If mEditor Is mText Then
            Dim h As Integer = mText.PreferredHeight
            mText.Bounds = New Rectangle(rc.X + 2, rc.Y + Math.Max(0, (rc.Height - h) \ 2), Math.Max(4, rc.Width - 4), Math.Min(h, rc.Height))
        Else
            mEditor.Bounds = New Rectangle(rc.X, rc.Y, rc.Width, rc.Height)
        End If
    End Sub

    ''' <summary>Type-ahead: completes the typed text with the first item starting with it.</summary>
    Private Sub Complete(cbo As Global.FlexCell.ComboBox)
        Dim typed As String = cbo.Text
        If typed = "" Then Return
        For i As Integer = 0 To cbo.Items.Count - 1
            Dim item As String = cbo.GetItemText(i)
            If item.StartsWith(typed, StringComparison.OrdinalIgnoreCase) Then
                mCompleting = True
                cbo.SelectedIndex = i
                If cbo.Text <> item Then cbo.Text = item
                cbo.SelectionStart = typed.Length
                cbo.SelectionLength = item.Length - typed.Length
                mCompleting = False
                Return
            End If
        Next
    End Sub

    Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs) Handles mText.KeyDown, mDate.KeyDown
        OnKeyDown(e)
    End Sub

    Private Sub EditorKeyPress(sender As Object, e As KeyPressEventArgs) Handles mText.KeyPress, mDate.KeyPress
        mTypedChar = Not Char.IsControl(e.KeyChar)
        OnKeyPress(e)
        If e.Handled Then mTypedChar = False
    End Sub

    Private Sub EditorKeyUp(sender As Object, e As KeyEventArgs) Handles mText.KeyUp, mDate.KeyUp
        OnKeyUp(e)
    End Sub

    Private Sub EditorLeave(sender As Object, e As EventArgs) Handles mText.Leave, mDate.Leave
        If mEditor Is sender AndAlso Not mEnding Then EndEdit(True)
    End Sub

    Private Sub ComboTextChanged(sender As Object, e As EventArgs)
        Dim cbo As Global.FlexCell.ComboBox = DirectCast(sender, Global.FlexCell.ComboBox)
        If mCompleting OrElse mEditor IsNot cbo OrElse Not mTypedChar Then Return
        mTypedChar = False
        If cbo.AutoComplete Then Complete(cbo)
    End Sub

    Private Sub ComboPicked(sender As Object, e As EventArgs)
        If mEditor IsNot sender OrElse mCompleting Then Return
        Dim cbo As Global.FlexCell.ComboBox = DirectCast(sender, Global.FlexCell.ComboBox)
        If cbo.DroppedDown Then
            mPickPending = True
        Else
            mPickPending = True
            EndEdit(True)
        End If
    End Sub

    Private Sub ComboClosed(sender As Object, e As EventArgs)
        If mEditor Is sender AndAlso mPickPending Then BeginInvoke(New Action(Sub() If mEditor Is sender AndAlso mPickPending Then EndEdit(True)))
    End Sub

    Private Sub ComboDroppingDown(sender As Object, e As EventArgs)
        If mEditor Is sender Then RaiseEvent ComboDropDown(Me, New ComboDropDownEventArgs)
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        Dim edge As Integer = If(e.Button = MouseButtons.Left AndAlso e.Clicks = 1, SizingEdge(e.Location), -1)
        If edge >= 0 Then
            mSizingCol = edge
            mSizingX = ColLeft(edge)
        Else
            Dim hit As Point? = HitTest(e.Location)
            If hit.HasValue Then
                Dim r As Integer = hit.Value.Y, c As Integer = hit.Value.X
                If c = 0 AndAlso r > 0 Then c = If(mCol > 0, mCol, Math.Max(0, StepCol(0, 1)))
                SetActive(r, c, True)
                If e.Button = MouseButtons.Left AndAlso e.Clicks = 1 AndAlso hit.Value.X > 0 AndAlso CanEdit(r, c) Then
                    Select Case CellType(c)
                        Case CellTypeEnum.CheckBox : Toggle(r, c)
                        Case CellTypeEnum.ComboBox : If StartEdit(Nothing) Then mCols(c).Combo.DroppedDown = True
                        Case CellTypeEnum.Calendar : StartEdit(Nothing)
                    End Select
                End If
            ElseIf Not Focused Then
                Me.Focus()
            End If
        End If
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)
        Dim hit As Point? = HitTest(e.Location)
        If mEditor Is Nothing AndAlso hit.HasValue AndAlso hit.Value.X = mCol AndAlso hit.Value.Y = mRow AndAlso ContainsFocus AndAlso CellType(mCol) = CellTypeEnum.TextBox Then StartEdit(Nothing)
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If mSizingCol >= 0 Then
            mCols(mSizingCol).Width = Math.Max(4, e.X - mSizingX)
        Else
            Cursor = If(SizingEdge(e.Location) >= 0, Cursors.VSplit, Cursors.Default)
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        mSizingCol = -1
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        MyBase.OnGotFocus(e)
        If mRow > 0 AndAlso mRow < Rows AndAlso mCol < Cols Then mCol = ShownCol(mCol)
        Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate()
    End Sub
End Class
