' Formats text for display and quoted fields: grouping a number's integer digits in threes,
' stripping or adding one pair of surrounding double quotes, and padding to a minimum width. The
' methods share no state; UnitConverter.SecondsToTime uses FillChar for zero padding.
Imports System.Text

''' <summary>文字列変換クラス</summary>
Public NotInheritable Class StringProcessor

    ''' <summary>数値にカンマ区切りを行う</summary>
    ''' <typeparam name="T">対象の数値を示す型</typeparam>
    ''' <param name="v">対象の数値</param>
    ''' <returns>カンマ区切りをした文字列</returns>
    Public Shared Function CommaRep(Of T)(ByVal v As T) As String
        Dim sb As New StringBuilder()
        Dim sv As String = v.ToString()

        ' Everything from the first "." on, the point included, is set aside and appended after
        ' grouping.
        Dim pindex As Integer = sv.IndexOf(".")
        Dim dec As String = ""
        If pindex <> -1 Then
            dec = sv.Substring(pindex)
            sv = sv.Substring(0, pindex)
        End If
        If String.IsNullOrEmpty(dec) Then
            dec = ""
        End If

        Dim point As Integer = 0
        ' Prepends characters right to left, putting a comma before every fourth one unless it is
        ' the minus sign: -1234567.89 becomes -1,234,567.89 and -123 stays -123.
        For i As Integer = sv.Length - 1 To 0 Step -1
            point += 1
            If point > 3 AndAlso sv(i) <> "-"c Then
                point = 1
                sb.Insert(0, ",")
            End If
            sb.Insert(0, sv(i))
        Next
        sb.Append(dec)

        Return sb.ToString()
    End Function

    ''' <summary>文字列から「"」を取り除く</summary>
    ''' <param name="s">対象の文字列</param>
    ''' <returns>取り除いた後の文字列</returns>
    Public Shared Function RemoveQuote(ByVal s As String) As String
        Dim sv As String = s
        ' Whitespace-only input is returned as is; at most one quote leaves each end, and a lone
        ' quote becomes empty.
        If sv.Trim.Length > 0 Then
            If sv(0) = Char.Parse("""") Then
                sv = sv.Remove(0, 1)
            End If
            If sv.Length > 0 AndAlso sv(sv.Length - 1) = Char.Parse("""") Then
                sv = sv.Remove(sv.Length - 1, 1)
            End If
        End If
        Return sv
    End Function

    ''' <summary>文字列に「"」を付ける</summary>
    ''' <param name="s">対象の文字列</param>
    ''' <returns>付けた後の文字列</returns>
    Public Shared Function AddQuote(ByVal s As String) As String
        Dim sv As String = s
        If sv.Length > 0 Then
            ' Ends already quoted are left alone, so a lone quote is returned unchanged.
            If sv(0) <> Char.Parse("""") Then
                sv = """" & sv
            End If
            If sv(sv.Length - 1) <> Char.Parse("""") Then
                sv += """"
            End If
        End If
        Return sv
    End Function

    ''' <summary>文字列に指定文字で不足分を埋めて返す</summary>
    ''' <param name="s">対象の文字列</param>
    ''' <param name="len">文字数</param>
    ''' <param name="c">埋める文字</param>
    ''' <param name="head">左に向かって埋めるとTrue、それ以外はFalse</param>
    ''' <returns>処理後の文字列</returns>
    Public Shared Function FillChar(ByVal s As String, ByVal len As Integer, ByVal c As Char, ByVal head As Boolean) As String
        ' Never truncates: when s is len characters or longer it comes back as is; FillChar("7",
        ' 2, "0"c, True) gives "07".
        Dim filllen As Integer = len - s.Length
        Dim sv As String = ""
        If filllen > 0 Then
            sv = New String(c, filllen)
        End If

        Dim result As String = ""
        If head Then
            result = sv & s
        Else
            result = s & sv
        End If
        Return result
    End Function

End Class
