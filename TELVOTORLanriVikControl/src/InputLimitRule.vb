''' <summary>
''' 入力制限の判定。SuperTextBox と SuperComboBox が使う。
''' </summary>
Friend Module InputLimitRule

    ''' <summary>文字 c を入力制限 limit の下で受け付けるか。制御文字は常に通す。</summary>
    Public Function IsAllowed(ByVal limit As SuperTextBoxInputLimit, ByVal c As Char) As Boolean
        ' Control characters such as backspace always pass, so editing keys keep working under any
        ' limit.
        If Char.IsControl(c) Then Return True
        Dim code As Integer = AscW(c)
        ' Half-width means printable ASCII or the half-width katakana range. The full-width limit
        ' accepts everything else.
        Dim 半角 As Boolean = (code >= &H20 AndAlso code <= &H7E) OrElse (code >= &HFF61 AndAlso code <= &HFF9F)
        Select Case limit
            Case SuperTextBoxInputLimit.半角英数
                Return 半角
            Case SuperTextBoxInputLimit.全角
                Return Not 半角
            Case SuperTextBoxInputLimit.数値
                ' Each character is checked on its own, so repeated or misplaced signs and points
                ' are not rejected here.
                Return (c >= "0"c AndAlso c <= "9"c) OrElse c = "-"c OrElse c = "."c
            Case SuperTextBoxInputLimit.数字のみ
                Return c >= "0"c AndAlso c <= "9"c
            ' All aliases with the value 0 land here and accept any character.
            Case Else
                Return True
        End Select
    End Function

End Module
