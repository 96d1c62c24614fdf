''' <summary>
''' Fontのシリアライズ用クラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class FontSerializer

    ''' <summary>
    ''' フォントから文字列変換
    ''' </summary>
    ''' <param name="f">変換元フォント</param>
    ''' <returns>変換後文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function FontToString(ByVal f As Font) As String
        ' Writes six comma-separated fields in the order StringToFont reads them: family name,
        ' point size, Bold, Italic, Underline and GDI character set. Other style flags such as
        ' Strikeout are not kept.
        Return "" & f.FontFamily.Name & "," & f.SizeInPoints.ToString & "," & f.Bold.ToString & "," & f.Italic.ToString & "," & f.Underline.ToString & "," & f.GdiCharSet.ToString
    End Function

    ''' <summary>
    ''' 文字列からフォント変換
    ''' </summary>
    ''' <param name="s">変換元文字列</param>
    ''' <returns>変換後フォント</returns>
    ''' <remarks></remarks>
    Public Shared Function StringToFont(ByVal s As String) As Font
        Dim sp() As String = s.Split(New Char() {","c})
        Dim fnt As Font = Nothing
        Dim fs As FontStyle
        ' Any other part count returns Nothing. The flags add up as FontStyle bits, so Bold and
        ' Underline true with Italic false gives 1 + 4 = 5, which is Bold Or Underline.
        If sp.Length = 6 Then
            If Boolean.Parse(sp(2)) Then
                fs += FontStyle.Bold
            End If
            If Boolean.Parse(sp(3)) Then
                fs += FontStyle.Italic
            End If
            If Boolean.Parse(sp(4)) Then
                fs += FontStyle.Underline
            End If
            fnt = New Font(sp(0), Single.Parse(sp(1)), fs, GraphicsUnit.Point, Byte.Parse(sp(5)))
        End If
        Return fnt
    End Function

End Class
