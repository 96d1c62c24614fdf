' A stand-in for the GrapeCity ElTabelle grid, written from its callers:
' positions, ranges, border lines, sort items, the enums and the event arguments.
Imports System.Drawing.Drawing2D

''' <summary>A cell address, column first.</summary>
Public Class Position
    Public Property Column As Integer
    Public Property Row As Integer
    Public Sub New(column As Integer, row As Integer)
        Me.Column = column
        Me.Row = row
    End Sub
End Class

''' <summary>A block of cells, from LeftColumn/TopRow to RightColumn/BottomRow inclusive.</summary>
Public Class Range
    Public Property LeftColumn As Integer
    Public Property TopRow As Integer
    Public Property RightColumn As Integer
    Public Property BottomRow As Integer
    Public Property RangeStyle As RangeStyle
    Public ReadOnly Property ColumnCount As Integer
        Get
            Return RightColumn - LeftColumn + 1
        End Get
    End Property
    Public ReadOnly Property RowCount As Integer
        Get
            Return BottomRow - TopRow + 1
        End Get
    End Property
    Public Sub New(leftColumn As Integer, topRow As Integer, rightColumn As Integer, bottomRow As Integer, Optional style As RangeStyle = RangeStyle.Cell)
        Me.LeftColumn = Math.Min(leftColumn, rightColumn)
        Me.RightColumn = Math.Max(leftColumn, rightColumn)
        Me.TopRow = Math.Min(topRow, bottomRow)
        Me.BottomRow = Math.Max(topRow, bottomRow)
        Me.RangeStyle = style
    End Sub
End Class

Public Class BorderLine
    Public Property Color As Color = Color.Black
    Public Property LineStyle As BorderLineStyle = BorderLineStyle.None
    Friend Sub New()
    End Sub
    Public Sub New(color As Color, lineStyle As BorderLineStyle)
        Me.Color = color
        Me.LineStyle = lineStyle
    End Sub
    Public ReadOnly Property IsLineStyleNone As Boolean
        Get
            Return LineStyle = BorderLineStyle.None
        End Get
    End Property
End Class

''' <summary>One sort key: a column, its order and an optional comparer of cell values.</summary>
Public Class SortItem
    Friend ReadOnly Column As Integer
    Friend ReadOnly Order As SortOrder
    Friend ReadOnly Comparer As IComparer
    Friend ReadOnly CaseSensitive As Boolean
    Public Sub New(column As Integer, caseSensitive As Boolean, order As SortOrder)
        Me.Column = column
        Me.CaseSensitive = caseSensitive
        Me.Order = order
    End Sub
    Public Sub New(column As Integer, order As SortOrder, Optional comparer As IComparer = Nothing)
        Me.Column = column
        Me.Order = order
        Me.Comparer = comparer
    End Sub
End Class

''' <summary>What a custom editor draws with.</summary>
Public Class CellPackage
    Public Property Font As Font
    Public Property ForeColor As Color
    Public Property BackColor As Color
End Class

<Flags>
Public Enum Borders
    Left = 1
    Top = 2
    Right = 4
    Bottom = 8
End Enum

Public Enum BorderLineStyle
    None = 0
    Thin = 1
    Medium = 2
    DashLine = 4
    DashDotLine = 5
    DashDotDotLine = 6
    DottedLine = 7
    DoubleLine = 8
End Enum

''' <summary>The same numbering as BorderLineStyle.</summary>
Public Enum LineStyle
    Dash = 4
    DashDot = 5
    DashDotDot = 6
    Dot = 7
    [Double] = 8
End Enum

''' <summary>None is -1; the others are the hatch styles of the same name.</summary>
Public Enum PatternStyle
    None = -1
    Horizontal = HatchStyle.Horizontal
    Vertical = HatchStyle.Vertical
    ForwardDiagonal = HatchStyle.ForwardDiagonal
    BackwardDiagonal = HatchStyle.BackwardDiagonal
    Cross = HatchStyle.Cross
    DiagonalCross = HatchStyle.DiagonalCross
    Percent05 = HatchStyle.Percent05
    Percent10 = HatchStyle.Percent10
    Percent20 = HatchStyle.Percent20
    Percent25 = HatchStyle.Percent25
    Percent30 = HatchStyle.Percent30
    Percent40 = HatchStyle.Percent40
    Percent50 = HatchStyle.Percent50
    Percent60 = HatchStyle.Percent60
    Percent70 = HatchStyle.Percent70
    Percent75 = HatchStyle.Percent75
    Percent80 = HatchStyle.Percent80
    Percent90 = HatchStyle.Percent90
    LightDownwardDiagonal = HatchStyle.LightDownwardDiagonal
    LightUpwardDiagonal = HatchStyle.LightUpwardDiagonal
    DarkDownwardDiagonal = HatchStyle.DarkDownwardDiagonal
    DarkUpwardDiagonal = HatchStyle.DarkUpwardDiagonal
    WideDownwardDiagonal = HatchStyle.WideDownwardDiagonal
    WideUpwardDiagonal = HatchStyle.WideUpwardDiagonal
    LightVertical = HatchStyle.LightVertical
    LightHorizontal = HatchStyle.LightHorizontal
    NarrowVertical = HatchStyle.NarrowVertical
    NarrowHorizontal = HatchStyle.NarrowHorizontal
    DarkVertical = HatchStyle.DarkVertical
    DarkHorizontal = HatchStyle.DarkHorizontal
    DashedDownwardDiagonal = HatchStyle.DashedDownwardDiagonal
    DashedUpwardDiagonal = HatchStyle.DashedUpwardDiagonal
    DashedHorizontal = HatchStyle.DashedHorizontal
    DashedVertical = HatchStyle.DashedVertical
    SmallConfetti = HatchStyle.SmallConfetti
    LargeConfetti = HatchStyle.LargeConfetti
    ZigZag = HatchStyle.ZigZag
    Wave = HatchStyle.Wave
    DiagonalBrick = HatchStyle.DiagonalBrick
    HorizontalBrick = HatchStyle.HorizontalBrick
    Weave = HatchStyle.Weave
    Plaid = HatchStyle.Plaid
    Divot = HatchStyle.Divot
    DottedGrid = HatchStyle.DottedGrid
    DottedDiamond = HatchStyle.DottedDiamond
    Shingle = HatchStyle.Shingle
    Trellis = HatchStyle.Trellis
    Sphere = HatchStyle.Sphere
    SmallGrid = HatchStyle.SmallGrid
    SmallCheckerBoard = HatchStyle.SmallCheckerBoard
    LargeCheckerBoard = HatchStyle.LargeCheckerBoard
    OutlinedDiamond = HatchStyle.OutlinedDiamond
    SolidDiamond = HatchStyle.SolidDiamond
End Enum

Public Enum AlignHorizontal
    [Default]
    Left
    Center
    Right
End Enum

Public Enum AlignVertical
    [Default]
    Top
    Bottom
End Enum

''' <summary>All carries the cells' tags and the rows' tags and headers too; Paste only values and formats.</summary>
Public Enum DataTransferMode
    All
    Paste
End Enum

''' <summary>What a selected block covers: cells, whole rows, whole columns or the whole sheet.</summary>
Public Enum RangeStyle
    Cell
    Row
    Column
    All
    RowStyle = Row
    RowRange = Row
    ColumnReference = Column
End Enum

Public Enum BlocksType
    Normal
    Selection
    Cells
    Cell = Cells
End Enum

Public Enum ViewMode
    Normal
End Enum

Public Enum SheetArea
    None
    Cells
    ColumnHeaders
    RowHeaders
    CornerHeaders
    CellRange = Cells
End Enum

Public Enum SortOrder
    None
    Asc
End Enum

Public Enum CellNotifyEvents
    DoubleClick
    ButtonClick
End Enum

Public Class ValueChangedEventArgs
    Inherits EventArgs
    Public ReadOnly Property Position As Position
    Public Sub New(p As Position)
        Position = p
    End Sub
End Class

Public Class CellNotifyEventArgs
    Inherits EventArgs
    Public ReadOnly Property Position As Position
    Public ReadOnly Property Name As CellNotifyEvents
    Public Sub New(p As Position, name As CellNotifyEvents)
        Position = p
        Me.Name = name
    End Sub
End Class

Public Class EnterEditEventArgs
    Inherits EventArgs
End Class

Public Class LeaveEditEventArgs
    Inherits EventArgs
End Class

Public Class ClickEventArgs
    Inherits EventArgs
    Public ReadOnly Property Column As Integer
    Public Sub New(column As Integer)
        Me.Column = column
    End Sub
End Class
