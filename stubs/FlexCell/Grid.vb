' Stand-in for the FlexCell grid control, written for running Trader here: the Grid control itself
' (cells, columns, layout, drawing, keyboard and mouse editing). Row 0 holds the column captions and
' column 0 the row numbers; Rows and Cols count them. Printing and export are in GridOutput.vb.
Imports System.Data
Imports System.Globalization

Partial Public Class Grid
    Inherits UserControl

    Public Class CellChangeEventArgs
        Inherits EventArgs
        Private ReadOnly mRow As Integer
        Private ReadOnly mCol As Integer

        Public Sub New(row As Integer, col As Integer)
            mRow = row : mCol = col
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return mRow
            End Get
        End Property

        Public ReadOnly Property Col As Integer
            Get
                Return mCol
            End Get
        End Property
    End Class

    Public Class ComboClickEventArgs
        Inherits EventArgs
    End Class

    Public Class ComboDropDownEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A cell's text changed, by the user or by code.</summary>
    Public Event CellChange(Sender As Object, e As CellChangeEventArgs)
    ''' <summary>The user picked an item of a combo box cell's list.</summary>
    Public Event ComboClick(Sender As Object, e As ComboClickEventArgs)
    ''' <summary>A combo box cell's list is about to drop down.</summary>
    Public Event ComboDropDown(Sender As Object, e As ComboDropDownEventArgs)

    Friend Class CellData
        Public Text As String = ""
        Public Value As Object
        Public Locked As Boolean
        Public BackColor As Color = Color.Empty
        Public Font As Font
        Public FontBold As Boolean
        Public Alignment As AlignmentEnum?
        Public Borders(3) As LineStyleEnum
    End Class

    Private ReadOnly mData As New List(Of CellData())
    Private ReadOnly mCols As New List(Of Global.FlexCell.Column)
    Private ReadOnly mMerges As New List(Of Integer())
    Private ReadOnly mPageSetup As New Global.FlexCell.PageSetup
    Private ReadOnly mTitles As New Global.FlexCell.ReportTitles
    Private mRow As Integer = 1
    Private mCol As Integer = 1
    Private mTop As Integer = 1
    Private mLeft As Integer = 1
    Private mRowHeight As Integer = 20
    Private mFont As Font
    Private mBorderStyle As BorderStyleEnum = BorderStyleEnum.FixedSingle
    Private mBackColor2 As Color = Color.Empty
    Private mBackColorBkg As Color = SystemColors.AppWorkspace
    Private mBorderColor As Color = Color.DimGray
    Private mCellBorderColor As Color = Color.Black
    Private mGridColor As Color = Color.LightGray
    Private mNullText As String = ""
    Private mDateFormatSet As Boolean
    Private mRowArrow As Boolean
    Private mRowNumber As Boolean
    Private mSelectionMode As SelectionModeEnum = SelectionModeEnum.Free
    Private mChecked As Image
    Private mUnchecked As Image
    Private WithEvents mVBar As New VScrollBar
    Private WithEvents mHBar As New HScrollBar
    Private WithEvents mText As New EditBox
    Private WithEvents mDate As New DateTimePicker
    Private mEditor As Control
    Private mEditRow As Integer
    Private mEditCol As Integer
    Private mEnding As Boolean
    Private mCompleting As Boolean
    Private mTypedChar As Boolean
    Private mSizingCol As Integer = -1
    Private mSizingX As Integer
    Private mRowCut As Boolean

    ''' <summary>The in-cell text editor; it lets the grid see Enter, Escape and the arrows.</summary>
    Private Class EditBox
        Inherits TextBox

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Escape, Keys.Up, Keys.Down, Keys.Left, Keys.Right
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
    End Class

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                 ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
        MyBase.BackColor = SystemColors.Window
        mVBar.Dock = DockStyle.Right : mVBar.Visible = False : mVBar.TabStop = False
        mHBar.Dock = DockStyle.Bottom : mHBar.Visible = False : mHBar.TabStop = False
        mText.BorderStyle = Windows.Forms.BorderStyle.None : mText.Visible = False
        mDate.Format = DateTimePickerFormat.Custom : mDate.CustomFormat = "dd-MM-yyyy" : mDate.Visible = False
        Controls.AddRange(New Control() {mVBar, mHBar, mText, mDate})
        Cols = 2
        Rows = 2
    End Sub

#Region "Cells, rows and columns"

    ''' <summary>Number of rows, counting the header row 0. Fewer drops rows at the bottom; more
    ''' adds blank ones.</summary>
    Public Property Rows As Integer
        Get
            Return mData.Count
        End Get
        Set(value As Integer)
            value = Math.Max(0, value)
            If mEditor IsNot Nothing AndAlso mEditRow >= value Then EndEdit(False)
            While mData.Count > value : mData.RemoveAt(mData.Count - 1) : End While
            While mData.Count < value : mData.Add(New CellData(mCols.Count - 1) {}) : End While
            mMerges.RemoveAll(Function(m) m(2) >= value)
            If mRow >= value Then
                mRow = Math.Max(0, value - 1)
                mRowCut = True
            End If
            If mRowCut AndAlso mRow = 0 AndAlso value > 1 Then mRow = 1
            If mRow > 0 Then mRowCut = False
            LayoutChanged()
        End Set
    End Property

    ''' <summary>Number of columns, counting the row-number column 0.</summary>
    Public Property Cols As Integer
        Get
            Return mCols.Count
        End Get
        Set(value As Integer)
            value = Math.Max(1, value)
            If mEditor IsNot Nothing AndAlso mEditCol >= value Then EndEdit(False)
            While mCols.Count > value : mCols.RemoveAt(mCols.Count - 1) : End While
            While mCols.Count < value
                mCols.Add(New Global.FlexCell.Column(Me))
                If mCols.Count = 1 Then mCols(0).Width = 40
            End While
            For i As Integer = 0 To mData.Count - 1
                Dim cells As CellData() = mData(i)
                ReDim Preserve cells(value - 1)
                mData(i) = cells
            Next
            mMerges.RemoveAll(Function(m) m(3) >= value)
            If mCol >= value Then mCol = Math.Min(1, value - 1)
            LayoutChanged()
        End Set
    End Property

    Public Function Cell(row As Integer, col As Integer) As Global.FlexCell.Cell
        CheckCell(row, col)
        Return New Global.FlexCell.Cell(Me, row, col)
    End Function

    ''' <summary>The cell the user is on (row 0 when a caption was clicked).</summary>
    Public ReadOnly Property ActiveCell As Global.FlexCell.Cell
        Get
            Return New Global.FlexCell.Cell(Me, mRow, mCol)
        End Get
    End Property

    Public Function Column(col As Integer) As Global.FlexCell.Column
        If col < 0 OrElse col >= mCols.Count Then Throw New ArgumentOutOfRangeException(NameOf(col))
        Return mCols(col)
    End Function

    Public Function Row(index As Integer) As Global.FlexCell.Row
        CheckCell(index, 0)
        Return New Global.FlexCell.Row(Me, index)
    End Function

    Public Function Range(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer) As Global.FlexCell.Range
        CheckCell(row1, col1) : CheckCell(row2, col2)
        Return New Global.FlexCell.Range(Me, row1, col1, row2, col2)
    End Function

    ''' <summary>The list shown by the cells of a combo box column.</summary>
    Public Function ComboBox(col As Integer) As Global.FlexCell.ComboBox
        Return Column(col).Combo
    End Function

    ''' <summary>Fills the grid from a DataTable: table column k in grid column k+1, captions in row 0,
    ''' table row i in grid row i+1, and one empty row and column after the data.</summary>
    Public Property DataSource As Object
        Get
            Return mSource
        End Get
        Set(value As Object)
            mSource = value
            Dim table As DataTable = TryCast(value, DataTable)
            If table Is Nothing AndAlso TypeOf value Is DataView Then table = DirectCast(value, DataView).ToTable()
            If table Is Nothing AndAlso TypeOf value Is DataSet AndAlso DirectCast(value, DataSet).Tables.Count > 0 Then table = DirectCast(value, DataSet).Tables(0)
            EndEdit(False)
            Rows = 1
            mMerges.Clear()
            If table Is Nothing Then Return
            Cols = table.Columns.Count + 2
            Rows = table.Rows.Count + 2
            For c As Integer = 0 To table.Columns.Count - 1
                Data(0, c + 1).Text = table.Columns(c).ColumnName
                Dim t As Type = table.Columns(c).DataType
                If t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) Then mCols(c + 1).Alignment = AlignmentEnum.RightCenter
            Next
            For r As Integer = 0 To table.Rows.Count - 1
                For c As Integer = 0 To table.Columns.Count - 1
                    Dim v As Object = table.Rows(r)(c)
                    Dim d As CellData = Data(r + 1, c + 1)
                    d.Value = v
                    d.Text = If(IsDBNull(v), "", Convert.ToString(v, CultureInfo.CurrentCulture))
                Next
            Next
            mRow = If(Rows > 1, 1, 0) : mCol = 1 : mTop = 1 : mLeft = 1
            LayoutChanged()
        End Set
    End Property
    Private mSource As Object

    Friend Sub CheckCell(row As Integer, col As Integer)
        If row < 0 OrElse row >= mData.Count Then Throw New ArgumentOutOfRangeException(NameOf(row), "Row " & row & " is outside the grid (Rows = " & mData.Count & ").")
        If col < 0 OrElse col >= mCols.Count Then Throw New ArgumentOutOfRangeException(NameOf(col), "Column " & col & " is outside the grid (Cols = " & mCols.Count & ").")
    End Sub

    Friend Function Data(row As Integer, col As Integer) As CellData
        CheckCell(row, col)
        Dim d As CellData = mData(row)(col)
        If d Is Nothing Then
            d = New CellData
            mData(row)(col) = d
        End If
        Return d
    End Function

    ''' <summary>The text shown and read: the editor's while the cell is edited; bound values
    ''' through the column's FormatString.</summary>
    Friend Function GetText(row As Integer, col As Integer) As String
        CheckCell(row, col)
        If mEditor IsNot Nothing AndAlso row = mEditRow AndAlso col = mEditCol AndAlso mEditor IsNot mDate Then Return mEditor.Text
        Dim d As CellData = mData(row)(col)
        If d Is Nothing Then Return ""
        If d.Value Is Nothing Then Return d.Text
        If IsDBNull(d.Value) Then Return mNullText
        Dim f As String = mCols(col).FormatString
        If TypeOf d.Value Is DateTime Then
            If f = "" AndAlso mDateFormatSet Then f = "yyyy-MM-dd"
            If f = "" Then Return d.Text
            Return DirectCast(d.Value, DateTime).ToString(f, CultureInfo.CurrentCulture)
        End If
        If f <> "" AndAlso TypeOf d.Value Is IFormattable Then Return DirectCast(d.Value, IFormattable).ToString(f, CultureInfo.CurrentCulture)
        Return d.Text
    End Function

    Friend Sub SetText(row As Integer, col As Integer, value As String, raise As Boolean)
        value = If(value, "")
        Dim old As String = GetText(row, col)
        Dim d As CellData = Data(row, col)
        d.Text = value : d.Value = Nothing
        If mEditor IsNot Nothing AndAlso row = mEditRow AndAlso col = mEditCol AndAlso mEditor IsNot mDate AndAlso Not mEnding Then
            mEditor.Text = value
            If mEditor Is mText Then mText.SelectionStart = value.Length
        End If
        Invalidate()
        If raise AndAlso old <> value Then RaiseEvent CellChange(Me, New CellChangeEventArgs(row, col))
    End Sub

    Friend Sub DeleteRow(row As Integer)
        If mEditor IsNot Nothing Then EndEdit(mEditRow <> row)
        mData.RemoveAt(row)
        mMerges.RemoveAll(Function(m) m(0) <= row AndAlso row <= m(2))
        If mRow >= mData.Count Then mRow = mData.Count - 1
        LayoutChanged()
    End Sub

    Friend Sub AddMerge(bounds As Integer())
        mMerges.RemoveAll(Function(m) m(0) <= bounds(2) AndAlso bounds(0) <= m(2) AndAlso m(1) <= bounds(3) AndAlso bounds(1) <= m(3))
        mMerges.Add(bounds)
        Invalidate()
    End Sub

    Private Function FindMerge(row As Integer, col As Integer) As Integer()
        For Each m As Integer() In mMerges
            If m(0) <= row AndAlso row <= m(2) AndAlso m(1) <= col AndAlso col <= m(3) Then Return m
        Next
        Return Nothing
    End Function

    Friend Function NewCombo() As Global.FlexCell.ComboBox
        Dim cbo As New Global.FlexCell.ComboBox With {.Visible = False, .DropDownStyle = ComboBoxStyle.DropDown}
        AddHandler cbo.KeyDown, AddressOf EditorKeyDown
        AddHandler cbo.KeyPress, AddressOf EditorKeyPress
        AddHandler cbo.KeyUp, AddressOf EditorKeyUp
        AddHandler cbo.TextChanged, AddressOf ComboTextChanged
        AddHandler cbo.SelectionChangeCommitted, AddressOf ComboPicked
        AddHandler cbo.DropDown, AddressOf ComboDroppingDown
        AddHandler cbo.DropDownClosed, AddressOf ComboClosed
        AddHandler cbo.Leave, AddressOf EditorLeave
        Controls.Add(cbo)
        Return cbo
    End Function

    Private Function CellType(col As Integer) As CellTypeEnum
        Return mCols(col).CellType
    End Function

    Private Function IsChecked(text As String) As Boolean
        text = text.Trim()
        Return text = "1" OrElse String.Equals(text, "True", StringComparison.OrdinalIgnoreCase) OrElse text = "-1"
    End Function

    Private Function CanEdit(row As Integer, col As Integer) As Boolean
        If row < 1 OrElse col < 1 OrElse row >= Rows OrElse col >= Cols Then Return False
        Dim d As CellData = mData(row)(col)
        Return Not mCols(col).Locked AndAlso mCols(col).Visible AndAlso Not (d IsNot Nothing AndAlso d.Locked)
    End Function

#End Region

#Region "Look"

    ''' <summary>Font of the cells (the designers set Tahoma 9).</summary>
    Public Shadows Property DefaultFont As Font
        Get
            Return CellFont
        End Get
        Set(value As Font)
            mFont = value : LayoutChanged()
        End Set
    End Property

    Friend ReadOnly Property CellFont As Font
        Get
            Return If(mFont, Font)
        End Get
    End Property

    Public Property DefaultRowHeight As Short
        Get
            Return CShort(mRowHeight)
        End Get
        Set(value As Short)
            mRowHeight = Math.Max(8, CInt(value)) : LayoutChanged()
        End Set
    End Property

    Public Shadows Property BorderStyle As BorderStyleEnum
        Get
            Return mBorderStyle
        End Get
        Set(value As BorderStyleEnum)
            mBorderStyle = value : LayoutChanged()
        End Set
    End Property

    ''' <summary>Background of every other row (Color.Empty: all rows alike).</summary>
    Public Property BackColor2 As Color
        Get
            Return mBackColor2
        End Get
        Set(value As Color)
            mBackColor2 = value : Invalidate()
        End Set
    End Property

    ''' <summary>Background of the area below and right of the cells.</summary>
    Public Property BackColorBkg As Color
        Get
            Return mBackColorBkg
        End Get
        Set(value As Color)
            mBackColorBkg = value : Invalidate()
        End Set
    End Property

    ''' <summary>Colour of the line around the control.</summary>
    Public Property BorderColor As Color
        Get
            Return mBorderColor
        End Get
        Set(value As Color)
            mBorderColor = value : Invalidate()
        End Set
    End Property

    ''' <summary>Colour of the lines set with Cell.Border.</summary>
    Public Property CellBorderColor As Color
        Get
            Return mCellBorderColor
        End Get
        Set(value As Color)
            mCellBorderColor = value : Invalidate()
        End Set
    End Property

    Public Property GridColor As Color
        Get
            Return mGridColor
        End Get
        Set(value As Color)
            mGridColor = value : Invalidate()
        End Set
    End Property

    ''' <summary>Text shown for a database null in bound data.</summary>
    Public Property NullText As String
        Get
            Return mNullText
        End Get
        Set(value As String)
            mNullText = If(value, "") : Invalidate()
        End Set
    End Property

    ''' <summary>Bound dates without a FormatString show as yyyy-MM-dd.</summary>
    Public Property DateFormat As DateFormatEnum
        Get
            Return DateFormatEnum.ISO_8601_Date
        End Get
        Set(value As DateFormatEnum)
            ' The value assigned is ignored. Any assignment only turns on yyyy-MM-dd for bound
            ' dates, and the getter always returns ISO_8601_Date. The FlexCell control instead
            ' keeps and returns the format that was set.
            mDateFormatSet = True : Invalidate()
        End Set
    End Property

    ''' <summary>Images for ticked and unticked check box cells (Nothing: drawn boxes).</summary>
    Public Property CheckedImage As Image
        Get
            Return mChecked
        End Get
        Set(value As Image)
            mChecked = value : Invalidate()
        End Set
    End Property

    Public Property UncheckedImage As Image
        Get
            Return mUnchecked
        End Get
        Set(value As Image)
            mUnchecked = value : Invalidate()
        End Set
    End Property

    ''' <summary>Marks the active row with an arrow in column 0.</summary>
    Public Property DisplayRowArrow As Boolean
        Get
            Return mRowArrow
        End Get
        Set(value As Boolean)
            mRowArrow = value : Invalidate()
        End Set
    End Property

    ''' <summary>Numbers the rows in column 0.</summary>
    Public Property DisplayRowNumber As Boolean
        Get
            Return mRowNumber
        End Get
        Set(value As Boolean)
            mRowNumber = value : Invalidate()
        End Set
    End Property

    ''' <summary>ByRow and RowOnly highlight the whole active row.</summary>
    Public Property SelectionMode As SelectionModeEnum
        Get
            Return mSelectionMode
        End Get
        Set(value As SelectionModeEnum)
            mSelectionMode = value : Invalidate()
        End Set
    End Property

    ''' <summary>Only one cell at a time is selected here; the setting is kept for the code.</summary>
    Public Property MultiSelect As Boolean

    Public ReadOnly Property PageSetup As Global.FlexCell.PageSetup
        Get
            Return mPageSetup
        End Get
    End Property

    Public ReadOnly Property ReportTitles As Global.FlexCell.ReportTitles
        Get
            Return mTitles
        End Get
    End Property

#End Region

#Region "Layout"

    Private ReadOnly Property B As Integer
        Get
            Return If(mBorderStyle = BorderStyleEnum.None, 0, 1)
        End Get
    End Property

    Friend Function ColW(col As Integer) As Integer
        If col < 0 OrElse col >= mCols.Count OrElse Not mCols(col).Visible Then Return 0
        Return mCols(col).Width
    End Function

    Private Function ColLeft(col As Integer) As Integer
        If col = 0 Then Return B
        Dim x As Integer = B + ColW(0)
        If col >= mLeft Then
            For i As Integer = mLeft To col - 1 : x += ColW(i) : Next
        Else
            For i As Integer = col To mLeft - 1 : x -= ColW(i) : Next
        End If
        Return x
    End Function

    Private Function RowTop(row As Integer) As Integer
        If row = 0 Then Return B
        Return B + mRowHeight * (1 + row - mTop)
    End Function

    Private Function CellRect(row As Integer, col As Integer) As Rectangle
        Return New Rectangle(ColLeft(col), RowTop(row), ColW(col), mRowHeight)
    End Function

    ''' <summary>Where the cells may be drawn: inside the border, left of and above the scroll bars.</summary>
    Private Function CellArea() As Rectangle
        Dim w As Integer = ClientSize.Width - 2 * B - If(mVBar.Visible, mVBar.Width, 0)
        Dim h As Integer = ClientSize.Height - 2 * B - If(mHBar.Visible, mHBar.Height, 0)
        Return New Rectangle(B, B, Math.Max(0, w), Math.Max(0, h))
    End Function

    Private Function RowsShown() As Integer
        Return Math.Max(1, (CellArea().Height - mRowHeight) \ mRowHeight)
    End Function

    Friend Sub LayoutChanged()
        If mEditor IsNot Nothing AndAlso Not mCols(mEditCol).Visible Then EndEdit(True)
        If mEditor Is Nothing AndAlso mRow > 0 AndAlso mRow < Rows AndAlso mCol < Cols Then mCol = ShownCol(mCol)
        UpdateScrollBars()
        PlaceEditor()
        Invalidate()
    End Sub

    Private Sub UpdateScrollBars()
        Dim dataW As Integer = 0
        For c As Integer = 1 To mCols.Count - 1 : dataW += ColW(c) : Next
        Dim availW As Integer = ClientSize.Width - 2 * B - ColW(0)
        Dim availH As Integer = ClientSize.Height - 2 * B - mRowHeight
        Dim needH As Boolean = dataW > availW
        Dim needV As Boolean = (Rows - 1) * mRowHeight > availH - If(needH, mHBar.Height, 0)
        If needV AndAlso Not needH Then needH = dataW > availW - mVBar.Width
        mVBar.Visible = needV : mHBar.Visible = needH
        Dim shown As Integer = RowsShown()
        Dim maxTop As Integer = Math.Max(1, Rows - shown)
        If Not needV Then mTop = 1
        mTop = Math.Max(1, Math.Min(mTop, maxTop))
        If needV Then
            mVBar.Minimum = 1 : mVBar.SmallChange = 1 : mVBar.LargeChange = shown
            mVBar.Maximum = maxTop + shown - 1 : mVBar.Value = mTop
        End If
        Dim area As Integer = CellArea().Width - ColW(0)
        Dim maxLeft As Integer = Math.Max(1, mCols.Count - 1)
        Dim sum As Integer = 0
        For c As Integer = mCols.Count - 1 To 1 Step -1
            sum += ColW(c)
            If sum > area Then Exit For
            maxLeft = c
        Next
        If Not needH Then mLeft = 1
        mLeft = Math.Max(1, Math.Min(mLeft, maxLeft))
        If needH Then
            mHBar.Minimum = 1 : mHBar.SmallChange = 1 : mHBar.LargeChange = 1
            mHBar.Maximum = maxLeft : mHBar.Value = mLeft
        End If
    End Sub

    Private Sub EnsureVisible(row As Integer, col As Integer)
        If row > 0 Then
            If row < mTop Then mTop = row
            If row >= mTop + RowsShown() Then mTop = row - RowsShown() + 1
        End If
        If col > 0 AndAlso ColW(col) > 0 Then
            If col < mLeft Then mLeft = col
            Dim area As Rectangle = CellArea()
            While mLeft < col AndAlso ColLeft(col) + ColW(col) > area.Right : mLeft += 1 : End While
        End If
        UpdateScrollBars()
    End Sub

    Private Sub ScrollBarScrolled(sender As Object, e As ScrollEventArgs) Handles mVBar.Scroll, mHBar.Scroll
        If sender Is mVBar Then mTop = e.NewValue Else mLeft = e.NewValue
        PlaceEditor()
        Invalidate()
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        LayoutChanged()
    End Sub

    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If Not mVBar.Visible Then Return
        mTop = Math.Max(1, Math.Min(mVBar.Maximum - mVBar.LargeChange + 1, mTop - Math.Sign(e.Delta) * 3))
        UpdateScrollBars() : PlaceEditor() : Invalidate()
    End Sub

    ''' <summary>The cell under a point, or Nothing.</summary>
    Private Function HitTest(p As Point) As Point?
        Dim area As Rectangle = CellArea()
        If Not area.Contains(p) Then Return Nothing
        Dim r As Integer = If(p.Y < B + mRowHeight, 0, mTop + (p.Y - B - mRowHeight) \ mRowHeight)
        If r >= Rows Then Return Nothing
        If p.X < B + ColW(0) Then Return New Point(0, r)
        For c As Integer = mLeft To mCols.Count - 1
            Dim x As Integer = ColLeft(c)
            If p.X >= x AndAlso p.X < x + ColW(c) Then Return New Point(c, r)
        Next
        Return Nothing
    End Function

    ''' <summary>The column whose right edge in the caption row is under a point, or -1.</summary>
    Private Function SizingEdge(p As Point) As Integer
        If p.Y >= B + mRowHeight Then Return -1
        For c As Integer = 0 To mCols.Count - 1
            If ColW(c) > 0 AndAlso (c = 0 OrElse c >= mLeft) AndAlso Math.Abs(p.X - (ColLeft(c) + ColW(c))) <= 3 Then Return c
        Next
        Return -1
    End Function

#End Region

#Region "Drawing"

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.Clear(mBackColorBkg)
        Dim area As Rectangle = CellArea()
        Dim lastRow As Integer = Math.Min(Rows - 1, mTop + RowsShown() + 1)
        Dim shownCols As New List(Of Integer)
        For c As Integer = mLeft To mCols.Count - 1
            If ColLeft(c) >= area.Right Then Exit For
            If ColW(c) > 0 Then shownCols.Add(c)
        Next
        g.SetClip(area)
        For r As Integer = mTop To lastRow
            For Each c As Integer In shownCols : DrawCell(g, r, c) : Next
        Next
        For Each m As Integer() In mMerges : DrawMerge(g, m) : Next
        If mRow >= mTop AndAlso mCol > 0 AndAlso mRow < Rows AndAlso mCol < Cols AndAlso ColW(mCol) > 0 AndAlso mEditor Is Nothing AndAlso FindMerge(mRow, mCol) Is Nothing Then
            Dim rc As Rectangle = CellRect(mRow, mCol)
            Using p As New Pen(If(ContainsFocus, SystemColors.Highlight, SystemColors.ControlDark), 2)
                g.DrawRectangle(p, rc.X + 1, rc.Y + 1, rc.Width - 2, rc.Height - 2)
            End Using
        End If
        If ColW(0) > 0 Then
            For r As Integer = mTop To lastRow : DrawCell(g, r, 0) : Next
        End If
        If Rows > 0 Then
            For Each c As Integer In shownCols : DrawCell(g, 0, c) : Next
            If ColW(0) > 0 Then DrawCell(g, 0, 0)
        End If
        g.ResetClip()
        If B > 0 Then
            Using p As New Pen(mBorderColor)
                g.DrawRectangle(p, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            End Using
        End If
    End Sub

    Private Function CellBack(row As Integer, col As Integer, d As CellData) As Color
        If row = 0 OrElse col = 0 Then Return SystemColors.Control
        If d IsNot Nothing AndAlso Not d.BackColor.IsEmpty Then Return d.BackColor
        If row = mRow AndAlso mSelectionMode <> SelectionModeEnum.Free Then Return SystemColors.Highlight
        If Not mBackColor2.IsEmpty AndAlso row Mod 2 = 0 Then Return mBackColor2
        Return BackColor
    End Function

    Private Sub DrawCell(g As Graphics, row As Integer, col As Integer)
        If row > 0 AndAlso col > 0 AndAlso FindMerge(row, col) IsNot Nothing Then Return
        DrawCellAt(g, row, col, CellRect(row, col))
    End Sub

    Private Sub DrawMerge(g As Graphics, m As Integer())
        If m(2) >= Rows OrElse m(3) >= Cols Then Return
        Dim a As Rectangle = CellRect(m(0), m(1))
        Dim z As Rectangle = CellRect(m(2), m(3))
        Dim w As Integer = 0
        For c As Integer = m(1) To m(3) : w += ColW(c) : Next
        DrawCellAt(g, m(0), m(1), New Rectangle(a.X, a.Y, w, z.Bottom - a.Y))
    End Sub

    Private Sub DrawCellAt(g As Graphics, row As Integer, col As Integer, rc As Rectangle)
        If rc.Width <= 0 OrElse rc.Height <= 0 Then Return
        Dim d As CellData = mData(row)(col)
        Dim back As Color = CellBack(row, col, d)
        Using br As New SolidBrush(back)
            g.FillRectangle(br, rc)
        End Using
        Using p As New Pen(If(row = 0 OrElse col = 0, SystemColors.ControlDark, mGridColor))
            g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
            g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
        End Using
        Dim fore As Color = If(back = SystemColors.Highlight, SystemColors.HighlightText, ForeColor)
        Dim text As String = GetText(row, col)
        If col = 0 AndAlso row > 0 Then
            If mRowArrow AndAlso row = mRow Then
                Dim cy As Integer = rc.Top + rc.Height \ 2
                g.FillPolygon(Brushes.Black, New Point() {New Point(rc.Left + 3, cy - 4), New Point(rc.Left + 3, cy + 4), New Point(rc.Left + 7, cy)})
            End If
            If text = "" AndAlso mRowNumber Then text = row.ToString(CultureInfo.InvariantCulture)
            DrawText(g, text, CellFont, fore, rc, AlignmentEnum.CenterAlways)
        ElseIf row > 0 AndAlso col > 0 AndAlso CellType(col) = CellTypeEnum.CheckBox Then
            DrawCheck(g, rc, IsChecked(text))
        Else
            Dim f As Font = CellFont
            If d IsNot Nothing AndAlso d.Font IsNot Nothing Then f = d.Font
            Dim bold As Boolean = d IsNot Nothing AndAlso d.FontBold AndAlso Not f.Bold
            If bold Then f = New Font(f, f.Style Or FontStyle.Bold)
            Dim align As AlignmentEnum = If(row = 0, AlignmentEnum.CenterAlways, mCols(col).Alignment)
            If d IsNot Nothing AndAlso d.Alignment.HasValue Then align = d.Alignment.Value
            Dim trc As Rectangle = rc
            If row > 0 AndAlso row = mRow AndAlso col = mCol AndAlso CellType(col) = CellTypeEnum.ComboBox AndAlso Not rc.IsEmpty Then
                trc.Width -= 14
                Dim ax As Integer = rc.Right - 11, ay As Integer = rc.Top + rc.Height \ 2 - 1
                g.FillPolygon(Brushes.DimGray, New Point() {New Point(ax, ay), New Point(ax + 7, ay), New Point(ax + 3, ay + 4)})
            End If
            DrawText(g, text, f, fore, trc, align)
            If bold Then f.Dispose()
        End If
        If d IsNot Nothing Then DrawBorders(g, rc, d.Borders)
    End Sub

    Private Shared Sub DrawText(g As Graphics, text As String, f As Font, color As Color, rc As Rectangle, align As AlignmentEnum, Optional printer As Boolean = False, Optional scale As Single = 1)
        If text = "" Then Return
        Using sf As New StringFormat(StringFormatFlags.NoWrap), br As New SolidBrush(color)
            sf.Trimming = StringTrimming.EllipsisCharacter
            Select Case align
                Case AlignmentEnum.CenterAlways : sf.Alignment = StringAlignment.Center
                Case AlignmentEnum.LeftCenter : sf.Alignment = StringAlignment.Near
                Case Else : sf.Alignment = StringAlignment.Far
            End Select
            Select Case align
                Case AlignmentEnum.TopRight : sf.LineAlignment = StringAlignment.Near
                Case AlignmentEnum.BottomRight, AlignmentEnum.RightBottom : sf.LineAlignment = StringAlignment.Far
                Case Else : sf.LineAlignment = StringAlignment.Center
            End Select
            DrawString(g, text, f, br, New RectangleF(rc.X + 2, rc.Y + 1, rc.Width - 2 - 3 * scale, rc.Height - 2), sf, printer)
        End Using
    End Sub

    Private Sub DrawCheck(g As Graphics, rc As Rectangle, checked As Boolean)
        Dim img As Image = If(checked, mChecked, mUnchecked)
        If img IsNot Nothing Then
            g.DrawImage(img, rc.X + (rc.Width - img.Width) \ 2, rc.Y + (rc.Height - img.Height) \ 2, img.Width, img.Height)
            Return
        End If
        Dim box As New Rectangle(rc.X + (rc.Width - 13) \ 2, rc.Y + (rc.Height - 13) \ 2, 12, 12)
        g.FillRectangle(Brushes.White, box)
        g.DrawRectangle(Pens.DimGray, box)
        If checked Then
            Using p As New Pen(Color.Black, 2)
                g.DrawLines(p, New Point() {New Point(box.X + 3, box.Y + 6), New Point(box.X + 5, box.Y + 9), New Point(box.X + 10, box.Y + 3)})
            End Using
        End If
    End Sub

    Private Sub DrawBorders(g As Graphics, rc As Rectangle, borders As LineStyleEnum())
        For edge As Integer = 0 To 3
            Dim s As LineStyleEnum = borders(edge)
            If s = LineStyleEnum.None Then Continue For
            Dim lines As Integer = If(s = LineStyleEnum.Double, 2, If(s = LineStyleEnum.Triple, 3, 1))
            Using p As New Pen(mCellBorderColor, If(s = LineStyleEnum.Thick, 2, 1))
                For i As Integer = 0 To lines - 1
                    Dim o As Integer = i * 2
                    Select Case CType(edge, EdgeEnum)
                        Case EdgeEnum.Left : g.DrawLine(p, rc.Left + o, rc.Top, rc.Left + o, rc.Bottom - 1)
                        Case EdgeEnum.Right : g.DrawLine(p, rc.Right - 1 - o, rc.Top, rc.Right - 1 - o, rc.Bottom - 1)
                        Case EdgeEnum.Top : g.DrawLine(p, rc.Left, rc.Top + o, rc.Right - 1, rc.Top + o)
                        Case Else : g.DrawLine(p, rc.Left, rc.Bottom - 1 - o, rc.Right - 1, rc.Bottom - 1 - o)
                    End Select
                Next
            End Using
        Next
    End Sub

#End Region
End Class
