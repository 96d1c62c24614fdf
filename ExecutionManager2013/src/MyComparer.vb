''' <summary>
''' Holds two String comparers, for 号棟 and 杭番 values, that both defer to String.Compare, so they
''' order identically.
''' </summary>
Public NotInheritable Class MyComparer
    '号棟
    Public NotInheritable Class 号棟
        Implements System.Collections.Generic.IComparer(Of String)
        ''' <summary>
        ''' String.Compare(x, y) is culture-sensitive and case-sensitive, and Nothing sorts before
        ''' any string.
        ''' </summary>
        Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements System.Collections.Generic.IComparer(Of String).Compare
            Return String.Compare(x, y)
        End Function
    End Class

    '杭番
    Public NotInheritable Class 杭番
        Implements System.Collections.Generic.IComparer(Of String)


        Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements System.Collections.Generic.IComparer(Of String).Compare
            Return String.Compare(x, y)
        End Function
    End Class
End Class
