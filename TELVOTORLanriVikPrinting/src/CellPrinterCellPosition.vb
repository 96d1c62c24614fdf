''' <summary>
''' Holds a row and column index pair, both -1 after the parameterless constructor. The other
''' constructor takes the column first, then the row, the same order as CellPrinterRange.Contains(c,
''' r).
''' </summary>
Public Class CellPrinterCellPosition

    Protected m_row As Integer = -1
    Protected m_column As Integer = -1

    Public Property Row() As Integer
        Get
            Return m_row
        End Get
        Set(ByVal Value As Integer)
            m_row = Value
        End Set
    End Property

    Public Property Column() As Integer
        Get
            Return m_column
        End Get
        Set(ByVal Value As Integer)
            m_column = Value
        End Set
    End Property

    Public Sub New()
    End Sub

    Public Sub New(ByVal column As Integer, ByVal row As Integer)
        Me.m_column = column
        Me.m_row = row
    End Sub

End Class
