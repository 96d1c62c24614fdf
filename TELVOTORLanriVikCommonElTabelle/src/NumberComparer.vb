''' <summary>
''' Shared IComparer that orders values numerically by converting both with CDec, so "10" sorts
''' after "9". A value that CDec cannot convert makes Compare throw.
''' </summary>
Public Class NumberComparer
    Implements System.Collections.IComparer

#Region "Singleton"
    Public Shared Function GetObject() As NumberComparer
        If m_instance Is Nothing Then
            m_instance = New NumberComparer()
        End If
        Return m_instance
    End Function
    Private Shared m_instance As NumberComparer
#End Region

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return Decimal.Compare(CDec(x), CDec(y))
    End Function

    Private Sub New()
        ' 処理なし
    End Sub
End Class
