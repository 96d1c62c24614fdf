' Converts raw values into display-friendly units and back: byte counts into a scaled value plus
' unit label, H:M:S text, seconds and TimeSpan into one another, metres and centimetres, and
' DriveType values into Japanese descriptions. Every member is a static helper with no shared
' state; ByteToNaturalRep returns its two parts in the nested Result object, and SecondsToTime
' relies on StringProcessor.FillChar for two-digit padding.
Imports System.IO
''' <summary>単位変換クラス</summary>
Public NotInheritable Class UnitConverter

    Private Const KILO As Integer = 1024
    Private Const MEGA As Integer = 1024 * 1024
    Private Const GIGA As Integer = 1024 * 1024 * 1024

    ''' <summary>バイトを自然な単位へ変換する</summary>
    ''' <param name="value">対象の値</param>
    ''' <param name="roundPlace">丸める位置</param>
    ''' <returns>変換された値と単位が格納された独自クラス</returns>
    Public Shared Function ByteToNaturalRep(ByVal value As Long, Optional ByVal roundPlace As Integer = 2) As Result
        Dim res As New Result
        ' The comparisons are strict, so exactly 1024 stays 1024 B and exactly 1048576 becomes
        ' 1024 KB; 1536 gives 1.5 KB. The division is done in Double and Math.Round uses banker's
        ' rounding, so a midpoint rounds to the even digit.
        If value > KILO Then
            If value > MEGA Then
                If value > GIGA Then
                    res.Value = CDec(Math.Round(value / GIGA, roundPlace))
                    res.UnitString = "GB"
                Else
                    res.Value = CDec(Math.Round(value / MEGA, roundPlace))
                    res.UnitString = "MB"
                End If
            Else
                res.Value = CDec(Math.Round(value / KILO, roundPlace))
                res.UnitString = "KB"
            End If
        Else
            res.Value = CDec(value)
            res.UnitString = "B"
        End If

        Return res
    End Function

    ''' <summary>変換結果返却用のクラス</summary>
    Public Class Result
        Public Value As Decimal
        Public UnitString As String = ""
    End Class

    ''' <summary>HH:MM:SSの文字列から秒数を計算</summary>
    ''' <param name="s">時間文字列</param>
    ''' <returns>秒数</returns>
    Public Shared Function TimeToSeconds(ByVal s As String) As Integer
        Dim ret As Integer = 0

        Dim time_com As String() = s.Split(":"c)
        ' Anything not split into exactly three colon-separated parts yields 0, and a part that
        ' fails to parse counts as 0; "01:02:05" gives 3725.
        If time_com.Length = 3 Then
            Dim hour As Integer = 0
            Dim min As Integer = 0
            Dim sec As Integer = 0

            Integer.TryParse(time_com(0), hour)
            Integer.TryParse(time_com(1), min)
            Integer.TryParse(time_com(2), sec)

            ret = hour * 3600 + min * 60 + sec
        End If

        Return ret
    End Function

    ''' <summary>yyMMddの文字列を西暦付きyyyyMMddへ変換する</summary>
    ''' <param name="s">日付string</param>
    ''' <returns>変換結果</returns>
    Public Shared Function yyMMddToyyyyMMdd(ByVal s As String) As String
        Dim ret As String
        ' Only an eight-character string gets the "20" century prefix; any other length is
        ' returned unchanged.
        If s.Length = 8 Then
            ret = "20" & s
        Else
            ret = s
        End If
        Return ret
    End Function

    ''' <summary>秒数からHH:MM:SS文字列へ変換</summary>
    ''' <param name="s">秒数</param>
    ''' <returns>HH:MM:SS文字列</returns>
    Public Shared Function SecondsToTime(ByVal s As Decimal) As String
        ' Math.Floor drops the fraction before the integer division, so it stays in sec; 3725
        ' gives hour 1, min 2 and sec 5.
        Dim hour As Decimal = Convert.ToInt64(Math.Floor(s)) \ 3600L
        ' Minutes come from the whole seconds left after removing hours, while sec keeps any
        ' fraction, so 3725.5 formats as 01:02:5.5.
        Dim min As Decimal = Convert.ToInt64(Math.Floor(s - (hour * 3600))) \ 60L
        Dim sec As Decimal = s - (hour * 3600) - (min * 60)

        ' FillChar only pads, so hours beyond 99 print in full; 360000 seconds gives 100:00:00.
        Return StringProcessor.FillChar(hour.ToString(), 2, Char.Parse("0"), True) & ":" & _
               StringProcessor.FillChar(min.ToString(), 2, Char.Parse("0"), True) & ":" & _
               StringProcessor.FillChar(sec.ToString(), 2, Char.Parse("0"), True)
    End Function

    ''' <summary>TimeSpanから秒数を計算</summary>
    ''' <param name="ts">TimeSpanオブジェクト</param>
    ''' <returns>秒数</returns>
    Public Shared Function TimeSpanToSeconds(ByVal ts As TimeSpan) As Decimal
        ' TotalSeconds includes fractional seconds, which carry over into the Decimal result.
        Return CDec(ts.TotalSeconds)
    End Function

    ''' <summary>メートルからセンチに変換</summary>
    ''' <param name="v">メートル</param>
    ''' <returns>センチメートル</returns>
    Public Shared Function m2cm(ByVal v As Decimal) As Decimal
        Return v * 100
    End Function

    ''' <summary>センチからメートルに変換</summary>
    ''' <param name="v">センチメートル</param>
    ''' <returns>メートル</returns>
    Public Shared Function cm2m(ByVal v As Decimal) As Decimal
        ' Decimal division keeps the exact result, so 5 gives 0.05.
        Return v / 100
    End Function

    ''' <summary>DriveTypeを自然な単位へ変換する</summary>
    ''' <param name="dt">The dt.</param>
    ''' <returns>System.String.</returns>
    Public Shared Function DriveTypeToNaturalRep(ByVal dt As DriveType) As String
        Dim default_show As String = ""
        ' A value outside these seven cases leaves the result as an empty string.
        Select Case dt
            Case DriveType.CDRom
                default_show = "CD-ROM、DVD-ROMなどの光ディスクドライブ"
            Case DriveType.Fixed
                default_show = "固定ディスク"
            Case DriveType.Network
                default_show = "ネットワークドライブ"
            Case DriveType.NoRootDirectory
                default_show = "ルートディレクトリがありません"
            Case DriveType.Ram
                default_show = "RAMディスク"
            Case DriveType.Removable
                default_show = "リムーバブル ストレージ デバイス"
            Case DriveType.Unknown
                default_show = "不明"
        End Select
        Return default_show
    End Function

End Class
