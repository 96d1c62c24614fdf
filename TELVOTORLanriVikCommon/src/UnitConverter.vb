' Unit and format conversions: byte counts to KB, MB or GB with a unit label, clock strings to and
' from seconds, compact dates, metres and centimetres, millimetres and inches (plain and in
' hundredths), drive types to Japanese labels, and dates to the Japanese era calendar. Every
' method is a shared function that keeps no state, and the time formatters pad through
' StringProcessor.FillChar.
Option Explicit On
Option Strict On

Imports System.IO

Public NotInheritable Class UnitConverter

#Region "CONSTS"
    ''' <summary>1KILO=1024byte</summary>
    Public Const KILO As Integer = 1024

    ''' <summary>1MEGA=1048576byte</summary>
    Public Const MEGA As Integer = 1048576

    ''' <summary>1Giga=1073741824byte</summary>
    Public Const GIGA As Integer = 1073741824
#End Region

#Region "結果を表現する型"
    Public NotInheritable Class Result
        Public Value As Decimal = 0
        Public UnitString As String = ""
        Public Sub New()
        End Sub
    End Class
#End Region

    ''' <summary>
    ''' byte量を自然な単位に直す
    ''' </summary>
    ''' <param name="value">依存値</param>
    ''' <returns>自然な単位と単位表現を文字列で返す</returns>
    ''' <remarks>返される単位は以下の通り　Byte→KB→MB→GB＋単位文字列表現を返す
    ''' 10240000000byte→10GB
    ''' </remarks>
    Public Shared Function ByteToNaturalRep(ByVal value As Long, Optional ByVal roundPlace As Integer = 2) As Result

        Dim result As New Result()

        ' The thresholds are strict, so exactly 1024 bytes stays at 1024 "B". 1536 bytes gives 1.5
        ' "KB", and 10240000000 bytes gives 9.54 "GB". The division happens in Double, and
        ' Math.Round uses its default banker's rounding to roundPlace decimals.
        If value > KILO Then

            If value > MEGA Then

                If value > GIGA Then
                    ' GBまで行く
                    result.Value = New Decimal(Math.Round(value / GIGA, roundPlace))
                    result.UnitString = "GB"
                Else
                    ' MB
                    result.Value = New Decimal(Math.Round(value / MEGA, roundPlace))
                    result.UnitString = "MB"
                End If

            Else
                ' KB
                result.Value = New Decimal(Math.Round(value / KILO, roundPlace))
                result.UnitString = "KB"
            End If

        Else
            ' B
            result.Value = value
            result.UnitString = "B"
        End If

        Return result
    End Function

    ''' <summary>
    ''' hh:mm:ss形式をsecondsに変換する
    ''' </summary>
    ''' <param name="s">hh:mm:ss形式s</param>
    ''' <returns>秒過去。。。</returns>
    Public Shared Function TimeToSeconds(ByVal s As String) As Integer
        Dim seconds As Integer = 0
        Dim c() As String = s.Split(":"c)
        ' Only three colon-separated parts are read, and any other shape returns 0. A part that
        ' fails Integer.TryParse counts as 0, so "1:02:03" gives 3723 and "1:xx:03" gives 3603.
        If c.Length = 3 Then
            Dim h As Integer = 0
            Dim m As Integer = 0
            Dim sec As Integer = 0
            Integer.TryParse(c(0), h)
            Integer.TryParse(c(1), m)
            Integer.TryParse(c(2), sec)

            seconds = h * 3600 + m * 60 + sec
        End If
        Return seconds
    End Function

    ''' <summary>
    ''' yyMMddをyyyymmddに変換
    ''' </summary>
    ''' <param name="s">yyMMdd</param>
    ''' <returns>yyyymmdd</returns>
    Public Shared Function yyMMddToyyyyMMdd(ByVal s As String) As String

        ' Any six-character string gets "20" prepended, with no check that it is numeric; other
        ' lengths pass through unchanged.
        If s.Length = 6 Then
            Return "20" + s
        Else
            Return s
        End If

    End Function

    ''' <summary>
    ''' yyyyMMddの間に/をいれる
    ''' </summary>
    ''' <param name="s">yyyymmdd</param>
    ''' <returns>yyyy/MM/dd</returns>
    Public Shared Function yyyyMMddAddSlash(ByVal s As String) As String
        ' Only an eight-character string is split 4-2-2 with slashes; any other length yields an
        ' empty string rather than the input.
        If s.Length = 8 Then
            Return s.Substring(0, 4) + "/" + s.Substring(4, 2) + "/" + s.Substring(6, 2)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    '''  秒数をhh：mm:ssに変換する。
    ''' </summary>
    ''' <param name="s">秒数</param>
    ''' <returns>hh:mm:ssの文字列を返す。</returns>
    Public Shared Function SecondsToTime(ByVal s As Decimal) As String

        ' Seconds are floored before the integer division, while sec keeps any fraction unpadded. For
        ' example, 3725 gives "01:02:05" and 3725.5 gives "01:02:5.5". Hours above 99 print in
        ' full.
        Dim hour As Decimal = New Decimal(CLng(Math.Floor(s)) \ 3600)
        ' Minutes come from the seconds left after whole hours, so for non-negative input they
        ' stay in 0 to 59 and sec holds the remainder below 60.
        Dim min As Decimal = New Decimal(CLng(Math.Floor(s - hour * 3600)) \ 60)
        Dim sec As Decimal = s - hour * 3600 - min * 60

        Return StringProcessor.FillChar(hour.ToString(), 2, "0"c, True) + ":" + _
               StringProcessor.FillChar(min.ToString, 2, "0"c, True) + ":" + _
               StringProcessor.FillChar(sec.ToString, 2, "0"c, True)
    End Function

    ''' <summary>
    ''' 秒数をhh：mm:ssに変換する。
    ''' 注意！！歴代機のは２４時間表示
    ''' この関数は24時間を超えても60時間とかでだす。
    ''' </summary>
    ''' <param name="s">秒数</param>
    ''' <returns>hh:mm:ssの文字列を返す。</returns>
    Public Shared Function SecondsToLocalizeTime(ByVal s As Decimal) As String

        ' Same arithmetic as SecondsToTime, so hours keep counting past 24: 216000 seconds gives
        ' "60:00:00".
        Dim hour As Decimal = New Decimal(CLng(Math.Floor(s)) \ 3600)
        Dim min As Decimal = New Decimal(CLng(Math.Floor(s - hour * 3600)) \ 60)
        Dim sec As Decimal = s - hour * 3600 - min * 60

        Return StringProcessor.FillChar(hour.ToString(), 2, "0"c, True) + ":" + _
               StringProcessor.FillChar(min.ToString, 2, "0"c, True) + ":" + _
               StringProcessor.FillChar(sec.ToString, 2, "0"c, True)
    End Function

    ''' <summary>
    ''' TimeSpanをSecondsに変換する
    ''' </summary>
    ''' <param name="ts">TimeSpanオブジェクト</param>
    ''' <returns>秒数。少数までいれる。</returns>
    Public Shared Function TimeSpanToSeconds(ByVal ts As TimeSpan) As Decimal
        ' TotalSeconds is a Double, so fractions survive the Decimal conversion: 1500 milliseconds
        ' gives 1.5.
        Return CType(ts.TotalSeconds, Decimal)
    End Function

    ''' <summary>
    ''' 1mは何cmだろう？...フッ　バカめ...100cmだ
    ''' </summary>
    Public Shared Function m2cm(ByVal v As Decimal) As Decimal
        ' m2cm and cm2m stay in Decimal throughout, so 1.23 m gives 123 cm exactly.
        Dim d As Decimal = CType(100, Decimal)
        Return v * d
    End Function

    ''' <summary>
    ''' 上記の逆
    ''' </summary>
    Public Shared Function cm2m(ByVal v As Decimal) As Decimal
        Dim d As Decimal = CType(100, Decimal)
        Return v / d
    End Function

    ''' <summary>
    ''' mmをInchに変換する
    ''' </summary>
    ''' <param name="v">mm値</param>
    ''' <returns>inch値</returns>
    ''' <remarks>inch=mm*0.0394</remarks>
    Public Shared Function mm2inch(ByVal v As Decimal) As Decimal
        ' 0.0394 is a rounded factor, so 25.4 mm gives 1.00076 inches, and a round trip through
        ' inch2mm does not restore the input exactly.
        Return CType(CType(v, Double) * 0.0394, Decimal)
    End Function

    ''' <summary>
    ''' InchをmmにV変換する
    ''' </summary>
    ''' <param name="v">inch値</param>
    ''' <returns>mm値を返す</returns>
    ''' <remarks>1inch=25.4mm</remarks>
    Public Shared Function inch2mm(ByVal v As Decimal) As Decimal
        Return CType(CType(v, Double) * 25.4, Decimal)
    End Function

    ''' <summary>
    ''' MMをInchに変換する
    ''' （１００あたり）
    ''' </summary>
    ''' <param name="v">MM値</param>
    ''' <returns>Inch値</returns>
    ''' <remarks>1MM=3.94inch　（１００あたり）</remarks>
    Public Shared Function mm2inch_per100(ByVal v As Decimal) As Decimal
        ' The per100 variants scale by 100, taking millimetres and returning hundredths of an
        ' inch, so 25.4 gives 100.076.
        Return CType(CType(v, Double) * 3.94, Decimal)
    End Function

    ''' <summary>
    ''' Inchをmmに変換する
    ''' （１００あたり）
    ''' </summary>
    ''' <param name="v">Inch値</param>
    ''' <returns>mm値</returns>
    ''' <remarks>0.0254　（１００あたり）</remarks>
    Public Shared Function inch_per100_2mm(ByVal v As Decimal) As Decimal
        ' Takes hundredths of an inch and returns millimetres: 100 gives 25.4.
        Return CType(CType(v, Double) * 0.254, Decimal)
    End Function

    ''' <summary>
    ''' ドライブ種類を自然な表現にする
    ''' </summary>
    ''' <param name="dt">DriveTypeの種類</param>
    ''' <returns>自然表現文字列</returns>
    Public Shared Function DriveTypeToNaturalRep(ByVal dt As DriveType) As String

        Dim s As String = ""

        ' Every member of System.IO.DriveType has a case; a value outside the enumeration returns
        ' an empty string.
        Select Case dt

            Case DriveType.CDRom
                s = "CD-ROM、DVD-ROMなどの光ディスクドライブ"

            Case DriveType.Fixed
                s = "固定ディスク"

            Case DriveType.Network
                s = "ネットワークドライブ"

            Case DriveType.NoRootDirectory
                s = "ルートディレクトリがありません"

            Case DriveType.Ram
                s = "RAMディスク"

            Case DriveType.Removable
                s = "リムーバブル ストレージ デバイス"

            Case DriveType.Unknown
                s = "不明"

        End Select

        Return s
    End Function

    ''' <summary>
    ''' 和暦に変換する
    ''' </summary>
    ''' <param name="d">DateTime型</param>
    ''' <returns>和暦の文字列</returns>
    Public Shared Function DateToWareki(ByVal d As DateTime) As String
        Dim japaneseCal As New System.Globalization.CultureInfo("ja-JP", True)
        ' Swapping the culture's calendar to JapaneseCalendar makes "gg" print the era name and
        ' "yy" the year within that era. Dates before the earliest era the calendar supports make
        ' ToString throw.
        japaneseCal.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
        Return d.ToString("ggyy年M月d日", japaneseCal)
    End Function
End Class
