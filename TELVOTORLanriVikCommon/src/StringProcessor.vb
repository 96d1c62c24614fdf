' Formats numbers as text. CommaRep groups the integer part of any value's ToString output in
' threes with commas and keeps everything from the first period onward unchanged. FillChar pads a
' string to a minimum length.
Option Explicit On
Option Strict On


Public NotInheritable Class StringProcessor

    Public Shared Function CommaRep(Of T)(ByVal v As T) As String

        ' 結果を代入する変数
        Dim result As String = ""

        Dim str As String = v.ToString().Trim()

        Dim k As Integer = str.IndexOf(".")
        Dim decimalPart As String = ""

        If k <> -1 Then
            decimalPart = str.Substring(k)
            str = str.Substring(0, k)
        End If

        If String.IsNullOrEmpty(decimalPart) Then
            decimalPart = ""
        End If

        ' str を 1 文字ずつ取り出して _
        ' 3 桁ごとに区切り記号を挿入する
        Dim c As Integer = 0
        For i As Integer = str.Length - 1 To 0 Step -1
            c += 1

            ' Commas go in only before a digit, so a leading sign is not separated: "-123456.78"
            ' becomes "-123,456.78".
            If c > 3 AndAlso Char.IsDigit(str(i)) Then
                c = 1
                result = ","c + result
            End If

            result = str(i) + result
        Next

        result += decimalPart

        Return result
    End Function

    ''' <summary>
    ''' 指定された文字列を指定文字で指定した長さまで詰める
    ''' </summary>
    ''' <param name="s">対象文字列</param>
    ''' <param name="len">詰めたい文字数</param>
    ''' <param name="c">充填文字</param>
    ''' <returns>充填された文字列</returns>
    ''' <remarks>
    ''' 対象文字列の方が長い場合はなにもしない。
    ''' </remarks>
    Public Shared Function FillChar(ByVal s As String, ByVal len As Integer, ByVal c As Char, ByVal head As Boolean) As String
        ' A string already at or beyond len is returned unchanged, never cut; FillChar("7", 2,
        ' "0"c, True) gives "07".
        Dim cnt As Integer = len - s.Length
        Dim cs As String = ""

        If cnt > 0 Then
            cs = New String(c, cnt)
        End If

        Dim r As String = ""

        If head Then
            r = cs + s
        Else
            r = s + cs
        End If

        Return r
    End Function
End Class
