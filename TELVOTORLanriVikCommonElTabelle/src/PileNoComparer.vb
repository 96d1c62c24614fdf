''' <summary>
''' Orders strings by their leading run of digits, read as an integer, when both start with a digit.
''' It falls back to a plain string comparison when either does not, or when both numbers are equal.
''' The single instance is obtained through GetObject.
''' </summary>
Public Class PileNoComparer
    Implements System.Collections.IComparer

#Region "Singleton"
    Public Shared Function GetObject() As PileNoComparer
        If m_instance Is Nothing Then
            m_instance = New PileNoComparer()
        End If
        Return m_instance
    End Function
    Private Shared m_instance As PileNoComparer
#End Region
    Private Function headIsNumber(ByVal s As String)
        If s.Length > 0 AndAlso Char.IsDigit(s(0)) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

        If headIsNumber(x) AndAlso headIsNumber(y) Then
            Dim xNumStr As String = ""
            Dim yNumStr As String = ""

            Dim xstr As String = x
            Dim ystr As String = y

            For i As Integer = 0 To xstr.Length - 1
                If Not (Char.IsDigit(xstr(i))) Then
                    Exit For
                End If
                xNumStr = xNumStr & xstr(i)
            Next
            For i As Integer = 0 To ystr.Length - 1
                If Not (Char.IsDigit(ystr(i))) Then
                    Exit For
                End If
                yNumStr = yNumStr & ystr(i)
            Next

            ' Integer.Parse throws when a digit run is 2147483648 or larger.
            Dim xNum As Integer = Integer.Parse(xNumStr)
            Dim yNum As Integer = Integer.Parse(yNumStr)

            ' Equal numeric prefixes fall back to a string comparison, so "12A" and "12B" are
            ' ordered by their suffix.
            If xNum = yNum Then
                Return String.Compare(x, y)
            Else
                ' Example: x "9A" and y "10A" give xNum 9 and yNum 10, so x sorts first, whereas a
                ' plain string comparison would put "10A" first.
                Return xNum.CompareTo(yNum)
            End If
        Else
            Return String.Compare(x, y)
        End If
    End Function

    Private Sub New()
        ' 処理なし
    End Sub
End Class
