' Supplies preset fonts and marker strings for an index: a bold 18-point title font, a 10-point
' entry font, a mark placed before entries and a separator string. CreateStyle fills the fields
' for each style, while a plain New leaves both fonts Nothing. The properties are read-only, so a
' preset cannot be changed once built.
Imports System.Drawing

Public Class CellPrinterIndexStyler

    Protected m_titleFont As Font = Nothing
    Protected m_indexFont As Font = Nothing
    Protected m_indexMark As String = "・"
    Protected m_indexSeparator As String = "..."

    Public ReadOnly Property TitleFont() As Font
        Get
            Return m_titleFont
        End Get
    End Property

    Public ReadOnly Property IndexFont() As Font
        Get
            Return m_indexFont
        End Get
    End Property

    Public ReadOnly Property IndexMark() As String
        Get
            Return m_indexMark
        End Get
    End Property

    Public ReadOnly Property IndexSeparator() As String
        Get
            Return m_indexSeparator
        End Get
    End Property

    ''' <summary>
    ''' A style value that matches neither case returns an instance with both fonts Nothing and the
    ''' default mark and separator.
    ''' </summary>
    Public Shared Function CreateStyle(ByVal s As CellPrinterIndexStyle) As CellPrinterIndexStyler
        Dim cpis As CellPrinterIndexStyler = New CellPrinterIndexStyler
        Select Case s
            Case CellPrinterIndexStyle.Simple
                cpis.m_titleFont = New Font("ＭＳ ゴシック", 18, FontStyle.Bold)
                cpis.m_indexFont = New Font("ＭＳ ゴシック", 10)
                cpis.m_indexMark = "・"
                cpis.m_indexSeparator = "..."
            Case CellPrinterIndexStyle.SimpleAndNumbered
                cpis.m_titleFont = New Font("ＭＳ ゴシック", 18, FontStyle.Bold)
                cpis.m_indexFont = New Font("ＭＳ ゴシック", 10)
                ' VB string literals have no escape sequences, so this is a backslash followed by
                ' n, then a dot and a space.
                cpis.m_indexMark = "\n. "
                cpis.m_indexSeparator = "..."
        End Select
        Return cpis
    End Function

End Class
