Namespace GIS.ESRI

    ''' <summary>
    ''' シェープファイルのビッグエンディアン値の変換
    ''' </summary>
    Public NotInheritable Class Endian

        ''' <summary>
        ''' 32ビット整数のバイト順を入れ替える
        ''' </summary>
        Public Shared Function ConvertInt32(ByVal value As Integer) As Integer
            ' Reversing the four bytes swaps the byte order whatever the host order is, so 1
            ' becomes 16777216, and calling it twice gives the input back.
            Dim b As Byte() = BitConverter.GetBytes(value)
            Array.Reverse(b)
            Return BitConverter.ToInt32(b, 0)
        End Function

    End Class

End Namespace
