' String helpers for Japanese text and EXIF data. One detects characters that need two bytes in
' code page 932 (Shift-JIS); the other parses an EXIF date-time string into a DateTime.
Option Explicit On
Option Strict On

Imports System.Text

''' -------------------------------------------------------------
''' <summary>
''' 野良ユーティリティクラス
''' </summary>
''' -------------------------------------------------------------
Public NotInheritable Class StringUtil

    ''' -------------------------------------------------------------
    ''' <summary>
    ''' 文字列に全角が含まれていたらTrue
    ''' テクニック：半角濃度に文字列を直してその前後の文字列長さが異なっていたらTrue
    ''' Shift-JIS ベース（日本限定）
    ''' </summary>
    ''' -------------------------------------------------------------
    Public Shared Function ContainsMultibyteSJIS(ByVal s As String) As Boolean
        ' In code page 932 each character costs one byte or two, so any two-byte character makes
        ' the byte count exceed the string length.
        Dim contains As Boolean = False

        ' 全角濃度の違いでチェック
        If s.Length <> Encoding.GetEncoding(932).GetByteCount(s) Then
            contains = True
        End If

        Return contains
    End Function

    ''' -------------------------------------------------------------
    ''' <summary>
    ''' EXIFの日付は
    ''' yyyy:MM:dd hh:mm:ss
    ''' 半角スペース区切りなので、文字列をDateTimeにコンバートする
    ''' </summary>
    ''' -------------------------------------------------------------

    Public Shared Function ToDateTimeForExif(ByVal s As String) As DateTime
        Dim result As DateTime
        Dim ws() As String = s.Split(" "c)
        If ws.Length >= 2 Then

            ' yyyy:MM:dd
            Dim yyyymmdd As String() = ws(0).Split(":"c)

            ' hh:mm:ss
            Dim hhmmss As String() = ws(1).Split(":"c)

            ' Val reads each numeric prefix and gives 0 for text without one. Input not shaped as
            ' a date part, a space and a time part with three colon fields each returns the
            ' default DateTime. Out-of-range numbers, such as a month of 0, make the DateTime
            ' constructor throw.
            If yyyymmdd.Length = 3 AndAlso hhmmss.Length = 3 Then
                result = New DateTime(CType(Val(yyyymmdd(0)), Integer), CType(Val(yyyymmdd(1)), Integer), CType(Val(yyyymmdd(2)), Integer) _
        , CType(Val(hhmmss(0)), Integer), CType(Val(hhmmss(1)), Integer), CType(Val(hhmmss(2)), Integer))
            End If
        End If

        Return result

    End Function

End Class
