''' <summary>
''' Describes a rectangular block of grid cells by start and end positions, both inclusive, and
''' tests whether a cell lies inside it. Start must not exceed End on either axis, or Contains can
''' never return true.
''' </summary>
Public Class CellPrinterRange

    Protected m_start As CellPrinterCellPosition = Nothing
    Protected m_end As CellPrinterCellPosition = Nothing

    Public Property Start() As CellPrinterCellPosition
        Get
            Return m_start
        End Get
        Set(ByVal Value As CellPrinterCellPosition)
            m_start = Value
        End Set
    End Property

    Public Property _End() As CellPrinterCellPosition
        Get
            Return m_end
        End Get
        Set(ByVal Value As CellPrinterCellPosition)
            m_end = Value
        End Set
    End Property

    Public Function Contains(ByVal cp As CellPrinterCellPosition) As Boolean
        ' Every bound is inclusive: a range from (column 1, row 2) to (column 3, row 4) contains
        ' (3, 4) but not (0, 2). Start, End and cp must all be set, because reading a member of
        ' Nothing throws NullReferenceException.
        If cp.Row >= m_start.Row AndAlso cp.Row <= m_end.Row AndAlso cp.Column >= m_start.Column AndAlso cp.Column <= m_end.Column Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Same test with the column first and the row second, the same order as
    ''' CellPrinterCellPosition's constructor.
    ''' </summary>
    Public Function Contains(ByVal c As Integer, ByVal r As Integer) As Boolean
        If r >= m_start.Row AndAlso r <= m_end.Row AndAlso c >= m_start.Column AndAlso c <= m_end.Column Then
            Return True
        End If
        Return False
    End Function

    Public Sub New(ByVal start As CellPrinterCellPosition, ByVal _end As CellPrinterCellPosition)
        m_start = start
        m_end = _end
    End Sub

End Class
