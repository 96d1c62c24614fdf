' Models one printable cell: text with alignment, font and colours, an optional background fill
' and hatch pattern, up to four independent border lines, and inner margins. Render paints the
' frame first (fill, hatch, borders) and then draws the text inside the area minus the margins.
' GetRenderSize measures the text the same way and adds the margins, so callers can size the area
' beforehand. Both go through getStringFormat, so alignment, wrapping and clipping rules match
' between measuring and drawing.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class CellPrinterCell

    ''' <summary>
    ''' The block of grid positions this cell covers; it is Nothing until assigned and no method in
    ''' this class reads it.
    ''' </summary>
    Protected m_range As CellPrinterRange = Nothing
    Protected m_text As String = ""
    Protected m_horzAlign As CellPrinterHorzAlign = CellPrinterHorzAlign.Left
    Protected m_vertAlign As CellPrinterVertAlign = CellPrinterVertAlign.Top
    Protected m_font As Font = New Font("ＭＳ ゴシック", 14, FontStyle.Bold)
    Protected m_foreColor As Color = Color.Black
    Protected m_backColor As Color = Color.White
    ''' <summary>
    ''' Each border is optional; Nothing means that edge is not drawn.
    ''' </summary>
    Protected m_borderLeft As CellPrinterBorderLine = Nothing
    Protected m_borderRight As CellPrinterBorderLine = Nothing
    Protected m_borderTop As CellPrinterBorderLine = Nothing
    Protected m_borderBottom As CellPrinterBorderLine = Nothing
    Protected m_fillBackground As Boolean = True
    ''' <summary>
    ''' Created per cell, so each cell has its own margin object unless one is assigned through
    ''' Margin.
    ''' </summary>
    Protected m_margin As CellPrinterCellMargin = New CellPrinterCellMargin
    Protected m_multiLine As Boolean = False
    Protected m_noClip As Boolean = False
    ''' <summary>
    ''' Transparent also serves as the switch that turns the hatch overlay off.
    ''' </summary>
    Protected m_patternColor As Color = Color.Transparent
    ''' <summary>
    ''' Stays at the enum's zero value until set; it is used only when PatternColor is not
    ''' Transparent.
    ''' </summary>
    Protected m_patternStyle As HatchStyle

    Public Property Range() As CellPrinterRange
        Get
            Return m_range
        End Get
        Set(ByVal Value As CellPrinterRange)
            m_range = Value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal Value As String)
            m_text = Value
        End Set
    End Property

    Public Property HorzAlign() As CellPrinterHorzAlign
        Get
            Return m_horzAlign
        End Get
        Set(ByVal Value As CellPrinterHorzAlign)
            m_horzAlign = Value
        End Set
    End Property

    Public Property VertAlign() As CellPrinterVertAlign
        Get
            Return m_vertAlign
        End Get
        Set(ByVal Value As CellPrinterVertAlign)
            m_vertAlign = Value
        End Set
    End Property

    Public Property Font() As Font
        Get
            Return m_font
        End Get
        Set(ByVal Value As Font)
            m_font = Value
        End Set
    End Property

    Public Property ForeColor() As Color
        Get
            Return m_foreColor
        End Get
        Set(ByVal Value As Color)
            m_foreColor = Value
        End Set
    End Property

    Public Property BackColor() As Color
        Get
            Return m_backColor
        End Get
        Set(ByVal Value As Color)
            m_backColor = Value
        End Set
    End Property

    Public Property BorderLeft() As CellPrinterBorderLine
        Get
            Return m_borderLeft
        End Get
        Set(ByVal Value As CellPrinterBorderLine)
            m_borderLeft = Value
        End Set
    End Property

    Public Property BorderRight() As CellPrinterBorderLine
        Get
            Return m_borderRight
        End Get
        Set(ByVal Value As CellPrinterBorderLine)
            m_borderRight = Value
        End Set
    End Property

    Public Property BorderTop() As CellPrinterBorderLine
        Get
            Return m_borderTop
        End Get
        Set(ByVal Value As CellPrinterBorderLine)
            m_borderTop = Value
        End Set
    End Property

    Public Property BorderBottom() As CellPrinterBorderLine
        Get
            Return m_borderBottom
        End Get
        Set(ByVal Value As CellPrinterBorderLine)
            m_borderBottom = Value
        End Set
    End Property

    Public Property FillBackground() As Boolean
        Get
            Return m_fillBackground
        End Get
        Set(ByVal Value As Boolean)
            m_fillBackground = Value
        End Set
    End Property

    Public Property Margin() As CellPrinterCellMargin
        Get
            Return m_margin
        End Get
        Set(ByVal Value As CellPrinterCellMargin)
            m_margin = Value
        End Set
    End Property

    Public Property MultiLine() As Boolean
        Get
            Return m_multiLine
        End Get
        Set(ByVal Value As Boolean)
            m_multiLine = Value
        End Set
    End Property

    Public Property NoClip() As Boolean
        Get
            Return m_noClip
        End Get
        Set(ByVal Value As Boolean)
            m_noClip = Value
        End Set
    End Property

    Public Property PatternColor() As Color
        Get
            Return m_patternColor
        End Get
        Set(ByVal Value As Color)
            m_patternColor = Value
        End Set
    End Property

    Public Property PatternStyle() As HatchStyle
        Get
            Return m_patternStyle
        End Get
        Set(ByVal Value As HatchStyle)
            m_patternStyle = Value
        End Set
    End Property

    ''' <summary>
    ''' Paint order matters: the fill goes first, the hatch over it, and the borders last so lines
    ''' stay visible on top of both.
    ''' </summary>
    Protected Sub renderFrame(ByVal g As Graphics, ByVal area As Rectangle)
        If m_fillBackground Then
            Using backBrush As New SolidBrush(BackColor)
                g.FillRectangle(backBrush, area)
            End Using
        End If
        ' A colour equal to Color.Transparent skips the hatch. The hatch brush's own background is
        ' transparent, so the fill shows through between pattern lines.
        If m_patternColor <> Color.Transparent Then
            Using hatch As New HatchBrush(m_patternStyle, m_patternColor, Color.Transparent)
                g.FillRectangle(hatch, area)
            End Using
        End If
        If m_borderLeft IsNot Nothing Then
            m_borderLeft.Render(g, New Point(area.Left, area.Top), New Point(area.Left, area.Bottom))
        End If
        If m_borderRight IsNot Nothing Then
            ' Right and Bottom equal Left+Width and Top+Height. A neighbouring cell whose area
            ' starts there therefore draws its left or top border on the same line.
            m_borderRight.Render(g, New Point(area.Right, area.Top), New Point(area.Right, area.Bottom))
        End If
        If m_borderTop IsNot Nothing Then
            m_borderTop.Render(g, New Point(area.Left, area.Top), New Point(area.Right, area.Top))
        End If
        If m_borderBottom IsNot Nothing Then
            m_borderBottom.Render(g, New Point(area.Left, area.Bottom), New Point(area.Right, area.Bottom))
        End If
    End Sub

    ''' <summary>
    ''' Builds a new StringFormat from the alignment settings, and the caller must dispose it, as
    ''' both callers here do. Any alignment value other than Left/Right or Top/Bottom falls through
    ''' to Center.
    ''' </summary>
    Protected Function getStringFormat() As StringFormat
        Dim sf As StringFormat = New StringFormat()
        Select Case HorzAlign
            Case CellPrinterHorzAlign.Left
                sf.Alignment = StringAlignment.Near
            Case CellPrinterHorzAlign.Right
                sf.Alignment = StringAlignment.Far
            Case Else
                sf.Alignment = StringAlignment.Center
        End Select
        Select Case VertAlign
            Case CellPrinterVertAlign.Top
                sf.LineAlignment = StringAlignment.Near
            Case CellPrinterVertAlign.Bottom
                sf.LineAlignment = StringAlignment.Far
            Case Else
                sf.LineAlignment = StringAlignment.Center
        End Select
        ' MultiLine clears every flag so text wraps inside the layout rectangle. Otherwise
        ' wrapping is off, and NoClip also lets glyphs draw past the rectangle instead of being
        ' cut at its edge.
        If m_multiLine Then
            sf.FormatFlags = CType(0, StringFormatFlags)
        Else
            If m_noClip Then
                sf.FormatFlags = StringFormatFlags.FitBlackBox Or StringFormatFlags.NoWrap Or StringFormatFlags.NoClip
            Else
                sf.FormatFlags = StringFormatFlags.NoWrap
            End If
        End If
        ' No trimming, so overlong text is cut off or overflows instead of ending in an ellipsis.
        sf.Trimming = StringTrimming.None
        Return sf
    End Function

    ''' <summary>
    ''' Measures from a point instead of a rectangle, so there is no width limit and text wraps only
    ''' at explicit line breaks. For example, text measuring 80 x 20 with the default 1-unit margins
    ''' gives 82 x 22.
    ''' </summary>
    Public Overridable Function GetRenderSize(ByVal g As Graphics) As SizeF
        Dim sf As StringFormat = getStringFormat()
        Dim sz As SizeF = g.MeasureString(Text, Font, New Point(0, 0), sf)
        sf.Dispose()
        sz.Width += (m_margin.Left + m_margin.Right)
        sz.Height += (m_margin.Top + m_margin.Bottom)
        Return sz
    End Function

    ''' <summary>
    ''' Draws the frame over the full area, then lays the text out in the area minus the margins. A
    ''' 100 x 30 area with 1-unit margins gets a 98 x 28 text box starting one unit in.
    ''' </summary>
    Public Overridable Sub Render(ByVal g As Graphics, ByVal area As Rectangle)
        renderFrame(g, area)
        Dim sf As StringFormat = getStringFormat()
        Using textBrush As New SolidBrush(ForeColor)
            g.DrawString(Text, Font, textBrush, New Rectangle(area.Left + m_margin.Left, area.Top + m_margin.Top, _
            area.Width - m_margin.Left - m_margin.Right, area.Height - m_margin.Top - m_margin.Bottom), sf)
        End Using
        sf.Dispose()
    End Sub

End Class
