''' <summary>
''' 文字列配列をカンマ区切りにエンコードするインスタンス版 (CSVEncoder に委譲する)
''' </summary>
Public Class CSVEncoderFast

    ''' <summary>
    ''' 文字列配列をエンコードする
    ''' </summary>
    Public Function Encode(ByVal tokens As String()) As String
        Return CSVEncoder.Encode(New List(Of String)(tokens))
    End Function

End Class
