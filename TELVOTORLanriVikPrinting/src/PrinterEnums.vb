Public Enum CellPrinterVertAlign
    Top
    Center
    Bottom
End Enum

Public Enum CellPrinterHorzAlign
    Left
    Center
    Right
End Enum

Public Enum CellPrinterIndexStyle
    Simple
    SimpleAndNumbered
End Enum

''' <summary>
''' Used by ListPrinter.Render to place the table horizontally inside the border.
''' </summary>
Public Enum ListPrinterRenderPosition
    Left    '左端を合わせて印刷する
    Center  '中央に配置して印刷する
    Right   '右端を合わせて印刷する
End Enum

''' <summary>
''' Also used by SuperPrintDocument to place the page number.
''' </summary>
Public Enum HeaderAlign
    Left
    Center
    Right
End Enum


''' <summary>
''' 罫線の種類
''' </summary>
''' <remarks></remarks>
Public Enum CellPrinterBorderLineStyle
    '
    ' 概要:
    '     一点鎖線を表します。
    DashDot = 0
    '
    ' 概要:
    '     二点鎖線を表します。
    DashDotDot = 1
    '
    ' 概要:
    '     破線を表します。
    Dashed = 2
    '
    ' 概要:
    '     点線を表します。
    Dotted = 3
    '
    ' 概要:
    '     二重線を表します。
    _Double = 4
    '
    ' 概要:
    '     実線を表します。
    Solid = 5
End Enum
