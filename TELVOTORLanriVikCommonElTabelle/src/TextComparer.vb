''' <summary>
''' Single shared IComparer that casts both arguments to String and orders them with the
''' culture-sensitive String.Compare; GetObject creates the instance on first call and returns it
''' afterwards.
''' </summary>
Public Class TextComparer
    Implements System.Collections.IComparer
    Private Shared m_instance As TextComparer
    Public Shared Function GetObject() As TextComparer
        If (m_instance Is Nothing) Then
            m_instance = New TextComparer()
        End If
        Return m_instance

    End Function

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return [String].Compare(CType(x, String), CType(y, String))
    End Function

    Private Sub New()

    End Sub
End Class
