' Stand-in for the FlexCell grid control, written for running Trader here: the enums the code uses.
' Trader writes some values as bare numbers: alignment 10 is right-aligned, mask 6 is numeric and
' border style 3 is a valid style, so those members keep these numbers.

Public Enum AlignmentEnum
    LeftCenter = 0
    CenterAlways = 1
    RightCenter = 10
    RightBottom = 11
    TopRight = 12
    BottomRight = 13
End Enum

Public Enum BorderStyleEnum
    None = 0
    FixedSingle = 1
    FlatBorder3D = 2
    Outline = 3
End Enum

Public Enum CellTypeEnum
    TextBox = 0
    ComboBox = 1
    CheckBox = 2
    Calendar = 3
End Enum

Public Enum DateFormatEnum
    ISO_8601_Date = 0
End Enum

Public Enum EdgeEnum
    Left = 0
    Top = 1
    Right = 2
    Bottom = 3
    AllEdges = 4
End Enum

Public Enum LineStyleEnum
    None = 0
    Thin = 1
    Thick = 2
    [Double] = 3
    Triple = 4
End Enum

Public Enum MaskEnum
    DefaultMask = 0
    [Decimal] = 1
    DecimalMask = 2
    CurrencyFormat = 3
    Numeric = 6
End Enum

Public Enum SelectionModeEnum
    Free = 0
    ByRow = 1
    RowOnly = 2
End Enum
