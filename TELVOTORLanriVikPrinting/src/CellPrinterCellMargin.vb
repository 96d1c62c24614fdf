''' <summary>
''' Holds four integer insets, in the drawing surface's unit, that a cell subtracts from its area
''' before laying out text and adds to its measured text size. Each side defaults to 1, and the
''' four-argument constructor takes them in the order left, top, right, bottom.
''' </summary>
Public Class CellPrinterCellMargin

    Protected m_left As Integer = 1
    Protected m_top As Integer = 1
    Protected m_right As Integer = 1
    Protected m_bottom As Integer = 1

    Public Property Left() As Integer
        Get
            Return m_left
        End Get
        Set(ByVal Value As Integer)
            m_left = Value
        End Set
    End Property

    Public Property Top() As Integer
        Get
            Return m_top
        End Get
        Set(ByVal Value As Integer)
            m_top = Value
        End Set
    End Property

    Public Property Right() As Integer
        Get
            Return m_right
        End Get
        Set(ByVal Value As Integer)
            m_right = Value
        End Set
    End Property

    Public Property Bottom() As Integer
        Get
            Return m_bottom
        End Get
        Set(ByVal Value As Integer)
            m_bottom = Value
        End Set
    End Property

    Public Sub New()
    End Sub

    Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
        Me.m_left = left
        Me.m_top = top
        Me.m_right = right
        Me.m_bottom = bottom
    End Sub

End Class
