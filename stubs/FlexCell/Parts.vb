' Stand-in for the FlexCell grid control, written for running Trader here: the objects a Grid hands
' out (Cell, Column, Row, Range, ComboBox) and its print settings (PageSetup, ReportTitles).

''' <summary>One cell of a Grid, as returned by Grid.Cell(row, col) and Grid.ActiveCell.</summary>
Public Class Cell
    Private ReadOnly mGrid As Grid
    Private ReadOnly mRow As Integer
    Private ReadOnly mCol As Integer

    Friend Sub New(grid As Grid, row As Integer, col As Integer)
        mGrid = grid : mRow = row : mCol = col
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

    ''' <summary>The cell's text; setting it raises Grid.CellChange when the text changes.</summary>
    Public Property Text As String
        Get
            Return mGrid.GetText(mRow, mCol)
        End Get
        Set(value As String)
            mGrid.SetText(mRow, mCol, value, True)
        End Set
    End Property

    Public Property Locked As Boolean
        Get
            Return Data.Locked
        End Get
        Set(value As Boolean)
            Data.Locked = value : mGrid.Invalidate()
        End Set
    End Property

    Public Property BackColor As Color
        Get
            Return Data.BackColor
        End Get
        Set(value As Color)
            Data.BackColor = value : mGrid.Invalidate()
        End Set
    End Property

    Public Property Font As Font
        Get
            Return If(Data.Font, mGrid.CellFont)
        End Get
        Set(value As Font)
            Data.Font = value : mGrid.Invalidate()
        End Set
    End Property

    Public Property FontBold As Boolean
        Get
            Return Data.FontBold OrElse (Data.Font IsNot Nothing AndAlso Data.Font.Bold)
        End Get
        Set(value As Boolean)
            Data.FontBold = value : mGrid.Invalidate()
        End Set
    End Property

    Public Property Alignment As AlignmentEnum
        Get
            Return If(Data.Alignment, mGrid.Column(mCol).Alignment)
        End Get
        Set(value As AlignmentEnum)
            Data.Alignment = value : mGrid.Invalidate()
        End Set
    End Property

    ''' <summary>The line drawn on one edge of the cell (AllEdges sets all four).</summary>
    Public Property Border(edge As EdgeEnum) As LineStyleEnum
        Get
            Return Data.Borders(If(edge = EdgeEnum.AllEdges, EdgeEnum.Top, edge))
        End Get
        Set(value As LineStyleEnum)
            If edge = EdgeEnum.AllEdges Then
                For i As Integer = 0 To 3 : Data.Borders(i) = value : Next
            Else
                Data.Borders(edge) = value
            End If
            mGrid.Invalidate()
        End Set
    End Property

    ''' <summary>Makes this the active cell and gives the grid the focus.</summary>
    Public Sub SetFocus()
        mGrid.SetActive(mRow, mCol, True)
    End Sub

    Private ReadOnly Property Data As Grid.CellData
        Get
            Return mGrid.Data(mRow, mCol)
        End Get
    End Property
End Class

''' <summary>The settings of one column, as returned by Grid.Column(col).</summary>
Public Class Column
    Private ReadOnly mGrid As Grid
    Private mWidth As Integer = 70
    Private mVisible As Boolean = True
    Private mAlignment As AlignmentEnum = AlignmentEnum.LeftCenter
    Private mCellType As CellTypeEnum = CellTypeEnum.TextBox
    Private mFormat As String = ""
    Private mCombo As ComboBox

    Friend Sub New(grid As Grid)
        mGrid = grid
    End Sub

    Public Property Width As Integer
        Get
            Return mWidth
        End Get
        Set(value As Integer)
            mWidth = Math.Max(0, value) : mGrid.LayoutChanged()
        End Set
    End Property

    Public Property Visible As Boolean
        Get
            Return mVisible
        End Get
        Set(value As Boolean)
            mVisible = value : mGrid.LayoutChanged()
        End Set
    End Property

    Public Property Alignment As AlignmentEnum
        Get
            Return mAlignment
        End Get
        Set(value As AlignmentEnum)
            mAlignment = value : mGrid.Invalidate()
        End Set
    End Property

    Public Property CellType As CellTypeEnum
        Get
            Return mCellType
        End Get
        Set(value As CellTypeEnum)
            mCellType = value : mGrid.Invalidate()
        End Set
    End Property

    ''' <summary>Read-only column: the user cannot edit its cells.</summary>
    Public Property Locked As Boolean
    ''' <summary>Input filter for the column's cells (Numeric, Decimal, CurrencyFormat: numbers only).</summary>
    Public Property Mask As MaskEnum
    ''' <summary>Most digits allowed after the decimal point while typing (with a numeric mask).</summary>
    Public Property DecimalLength As Integer
    ''' <summary>Most characters the user may type into a cell (0: no limit).</summary>
    Public Property MaxLength As Integer

    ''' <summary>Format for bound date and number values ("dd-MMM-yyyy", "0.00", "hh:mm tt").</summary>
    Public Property FormatString As String
        Get
            Return mFormat
        End Get
        Set(value As String)
            mFormat = If(value, "") : mGrid.Invalidate()
        End Set
    End Property

    Friend ReadOnly Property Combo As ComboBox
        Get
            If mCombo Is Nothing Then mCombo = mGrid.NewCombo()
            Return mCombo
        End Get
    End Property

    Friend ReadOnly Property HasCombo As Boolean
        Get
            Return mCombo IsNot Nothing
        End Get
    End Property
End Class

''' <summary>One row, as returned by Grid.Row(r).</summary>
Public Class Row
    Private ReadOnly mGrid As Grid
    Private ReadOnly mRow As Integer

    Friend Sub New(grid As Grid, row As Integer)
        mGrid = grid : mRow = row
    End Sub

    ''' <summary>Removes the row; the rows below move up.</summary>
    Public Sub Delete()
        mGrid.DeleteRow(mRow)
    End Sub
End Class

''' <summary>A block of cells, as returned by Grid.Range(row1, col1, row2, col2).</summary>
Public Class Range
    Private ReadOnly mGrid As Grid
    Private ReadOnly mBounds As Integer()

    Friend Sub New(grid As Grid, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
        mGrid = grid
        mBounds = {Math.Min(row1, row2), Math.Min(col1, col2), Math.Max(row1, row2), Math.Max(col1, col2)}
    End Sub

    ''' <summary>Shows the block as one cell holding the text of its top-left cell.</summary>
    Public Sub Merge()
        mGrid.AddMerge(mBounds)
    End Sub
End Class

''' <summary>The drop-down list of a combo box column, as returned by Grid.ComboBox(col); the grid
''' shows it in the cell while the user picks.</summary>
Public Class ComboBox
    Inherits System.Windows.Forms.ComboBox

    ''' <summary>Completes the typed text with the first item that starts with it.</summary>
    Public Property AutoComplete As Boolean

    Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
        Dim k As Keys = keyData And Keys.KeyCode
        Return k = Keys.Enter OrElse k = Keys.Escape OrElse MyBase.IsInputKey(keyData)
    End Function

    ''' <summary>The text of the item at this index ("" when there is none).</summary>
    Public Overloads Function GetItemText(index As Integer) As String
        If index < 0 OrElse index >= Items.Count Then Return ""
        Return MyBase.GetItemText(Items(index))
    End Function
End Class

''' <summary>Print settings, as returned by Grid.PageSetup.</summary>
Public Class PageSetup
    ''' <summary>Centre the printed grid across the page.</summary>
    Public Property CenterHorizontally As Boolean
    ''' <summary>Repeat the header row (row 0) at the top of every page.</summary>
    Public Property PrintFixedRow As Boolean = True
    ''' <summary>Draw the cell lines on paper.</summary>
    Public Property PrintGridLines As Boolean = True
    Public Property PaperSize As Printing.PaperSize
End Class

''' <summary>A line of text printed above the grid.</summary>
Public Class ReportTitle
    Friend ReadOnly Text As String
    Friend ReadOnly Font As Font
    Friend ReadOnly Align As HorizontalAlignment
    Friend ReadOnly Color As Color
    Friend ReadOnly EveryPage As Boolean
    Friend ReadOnly Gap As Integer

    ''' <summary>text in font, aligned across the page, in color; on every page when everyPage,
    ''' else on the first; gap is the space left above it.</summary>
    Public Sub New(text As String, font As Font, align As HorizontalAlignment, color As Color, everyPage As Boolean, gap As Integer)
        Me.Text = If(text, "") : Me.Font = font : Me.Align = align : Me.Color = color
        Me.EveryPage = everyPage : Me.Gap = gap
    End Sub
End Class

''' <summary>The titles printed above the grid, as returned by Grid.ReportTitles.</summary>
Public Class ReportTitles
    Friend ReadOnly List As New List(Of ReportTitle)

    Public Sub Add(title As ReportTitle)
        List.Add(title)
    End Sub

    Public Sub Clear()
        List.Clear()
    End Sub
End Class
