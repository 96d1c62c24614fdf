' Describes one cell edge by width, dash style and colour, and draws it as a line between two
' points with a pen built from those settings. The parameterless constructor keeps the defaults of
' a thin solid black line, and the other constructor sets all three at once. Render maps each
' style to a GDI+ dash style, and the double style draws a second parallel copy.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class CellPrinterBorderLine

    Protected m_width As Single = 0.5F
    Protected m_style As CellPrinterBorderLineStyle = CellPrinterBorderLineStyle.Solid
    Protected m_color As Color = Color.Black

    Public Property Width() As Single
        Get
            Return m_width
        End Get
        Set(ByVal Value As Single)
            m_width = Value
        End Set
    End Property

    Public Property Style() As CellPrinterBorderLineStyle
        Get
            Return m_style
        End Get
        Set(ByVal Value As CellPrinterBorderLineStyle)
            m_style = Value
        End Set
    End Property

    Public Property Color() As Color
        Get
            Return m_color
        End Get
        Set(ByVal Value As Color)
            m_color = Value
        End Set
    End Property

    ''' <summary>
    ''' startPoint and endPoint are Point structures passed by value, so the Offset calls below
    ''' change only local copies, and Using disposes the pen. A style value not listed in the Select
    ''' draws nothing.
    ''' </summary>
    Public Overridable Sub Render(ByVal g As Graphics, ByVal startPoint As Point, ByVal endPoint As Point)
        Using p As Pen = New Pen(m_color, m_width)
            Select Case m_style
                Case CellPrinterBorderLineStyle.DashDot
                    p.DashStyle = DashStyle.DashDot
                    g.DrawLine(p, startPoint, endPoint)
                Case CellPrinterBorderLineStyle.DashDotDot
                    p.DashStyle = DashStyle.DashDotDot
                    g.DrawLine(p, startPoint, endPoint)
                Case CellPrinterBorderLineStyle.Dashed
                    p.DashStyle = DashStyle.Dash
                    g.DrawLine(p, startPoint, endPoint)
                Case CellPrinterBorderLineStyle.Dotted
                    p.DashStyle = DashStyle.Dot
                    g.DrawLine(p, startPoint, endPoint)
                Case CellPrinterBorderLineStyle.Solid
                    p.DashStyle = DashStyle.Solid
                    g.DrawLine(p, startPoint, endPoint)
                Case CellPrinterBorderLineStyle._Double
                    p.DashStyle = DashStyle.Solid
                    g.DrawLine(p, startPoint, endPoint)
                    ' The second line is shifted down by twice the width, rounded, with a minimum
                    ' of 2. Width 0.5 gives Round(1.0) = 1, which is raised to 2, and width 3
                    ' gives 6. The shift is only along Y.
                    startPoint.Offset(0, CInt(Math.Max(Math.Round(m_width * 2), 2)))
                    endPoint.Offset(0, CInt(Math.Max(Math.Round(m_width * 2), 2)))
                    g.DrawLine(p, startPoint, endPoint)
            End Select
        End Using
    End Sub

    Public Sub New()
    End Sub

    Public Sub New(ByVal width As Single, ByVal style As CellPrinterBorderLineStyle, ByVal color As Color)
        Me.m_width = width
        Me.m_style = style
        Me.m_color = color
    End Sub

End Class
