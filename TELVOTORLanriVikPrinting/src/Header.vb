' Holds one heading line's text, alignment, color and font as plain get/set properties with no
' checks on the values. The parameterless constructor keeps the field defaults. The other
' constructor sets text, font and alignment and leaves the color black.
Imports System.Drawing

Public Class Header
    Protected m_text As String = ""
    Protected m_align As HeaderAlign
    Protected m_foreColor As Color = Color.Black
    ''' <summary>
    ''' Each instance creates its own default font of 12 points. The Font setter only swaps the
    ''' reference and does nothing with the previous font object.
    ''' </summary>
    Protected m_font As Font = New Font("ＭＳ 明朝", 12.0F, FontStyle.Regular, GraphicsUnit.Point)

    Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(value As String)
            m_text = value
        End Set
    End Property

    Public Property Align() As HeaderAlign
        Get
            Return m_align
        End Get
        Set(value As HeaderAlign)
            m_align = value
        End Set
    End Property

    Public Property ForeColor() As Color
        Get
            Return m_foreColor
        End Get
        Set(value As Color)
            m_foreColor = value
        End Set
    End Property

    Public Property Font() As Font
        Get
            Return m_font
        End Get
        Set(value As Font)
            m_font = value
        End Set
    End Property

    Public Sub New()
    End Sub

    Public Sub New(text As String, font As Font, align As HeaderAlign)
        Me.Text = text
        Me.Font = font
        Me.Align = align
    End Sub
End Class
