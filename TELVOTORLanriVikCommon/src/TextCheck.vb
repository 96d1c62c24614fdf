Option Explicit On

Partial Public Class TextCheck

    ''' <summary>
    ''' Returns True when every character is basic or voiced hiragana, small kana, or one of 。、？ー.
    ''' Half-width and full-width spaces are skipped, so an empty or all-space string returns True.
    ''' </summary>
    Public Shared Function IsHiragana(ByVal src As String) As Boolean
        Const hiraganalist As String = _
            "あいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほまみむめもやゆよらりるれろわをん"
        Const hiraganalist_v As String = _
            "がぎぐげござじずぜぞだぢづでどばびぶべぼゐゑ" & _
            "ぱぴぷぺぽ"
        Const hiraganalist_other As String = "ぁぃぅぇぉゃゅょっ。、？ー"     '小文字ぁぃぅぇぉゃゅょっ

        ' Each Char is converted to a one-character String before the IndexOf lookups.
        For Each c As String In src
            If c = " " OrElse c = "　" Then Continue For
            If hiraganalist.IndexOf(c) < 0 _
                AndAlso hiraganalist_v.IndexOf(c) < 0 _
                AndAlso hiraganalist_other.IndexOf(c) < 0 Then
                Return False
            End If
        Next
        Return True
    End Function


    ''' <summary>
    ''' Only A to Z and half-width spaces pass; lowercase or full-width letters fail. An empty
    ''' string returns True.
    ''' </summary>
    Public Shared Function IsLargeAlphabet(ByVal src As String) As Boolean
        Const alphabetlist As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"

        For Each c As String In src
            If c = " " Then Continue For
            If alphabetlist.IndexOf(c) < 0 Then
                Return False
            End If
        Next
        Return True
    End Function


End Class
