' Draws one semi-transparent text stamp centred over a given rectangle. By default it is a fixed
' string in a large italic font at 20% opacity. Text, font, colour, opacity and angle are plain
' properties that Render reads each time it runs, so a change applies to the next render. With a
' non-zero angle the string is rotated about the rectangle's centre; otherwise it is placed at
' computed centred coordinates.
Imports System.Drawing

Public Class CellPrinterBackground

    Protected m_text As String = "社外秘"
    Protected m_font As Font = New Font("ＭＳ 明朝", 96, FontStyle.Italic)
    Protected m_foreColor As Color = Color.Black
    ''' <summary>
    ''' A fraction from 0 to 1 that Render scales onto the alpha channel; values outside that range
    ''' give an alpha outside 0..255.
    ''' </summary>
    Protected m_opaque As Single = 0.2
    Protected m_rotationAngle As Integer = 0

    Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal Value As String)
            m_text = Value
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

    Public Property Opaque() As Single
        Get
            Return m_opaque
        End Get
        Set(ByVal Value As Single)
            m_opaque = Value
        End Set
    End Property

    Public Property RotationAngle() As Integer
        Get
            Return m_rotationAngle
        End Get
        Set(ByVal Value As Integer)
            m_rotationAngle = Value
        End Set
    End Property

    Public Overridable Sub Render(ByVal g As Graphics, ByVal area As Rectangle)
        ' Alpha is Opaque times 255, rounded by CInt, so 0.2 gives 51; the colour's own alpha is
        ' ignored. Color.FromArgb throws if the result falls outside 0..255.
        Dim brush As New SolidBrush(Color.FromArgb(CInt(m_opaque * 255), m_foreColor.R, m_foreColor.G, m_foreColor.B))
        Dim sz As SizeF = g.MeasureString(Text, Font)
        If (m_rotationAngle <> 0) Then
            ' Moves the origin to the area centre and rotates about it. It then shifts back by
            ' half the measured text size, so the centre of the rotated text lands on the area
            ' centre.
            g.TranslateTransform(area.Left + area.Width / 2, area.Top + area.Height / 2)
            g.RotateTransform(m_rotationAngle)
            g.TranslateTransform(-sz.Width / 2, -sz.Height / 2)
            g.DrawString(Text, Font, brush, 0, 0)
            ' Restores the identity transform, which also drops any transform the caller had set
            ' on g before the call.
            g.ResetTransform()
        Else
            Dim sf As StringFormat = New StringFormat()
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            ' Centres by hand from the measured size: for an area 600 wide and text 300 wide, x =
            ' Left + 150.
            g.DrawString(Text, Font, brush, area.Left + (area.Width - sz.Width) / 2, area.Top + (area.Height - sz.Height) / 2)
        End If
        brush.Dispose()
    End Sub

End Class
