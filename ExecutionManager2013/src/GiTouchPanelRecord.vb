' Holds one row of construction record data, combining pile settings from a Pile object with one
' timed measurement sample from an ExecutionResult. Parse is the main way the fields get filled.
' It strips quotes and spaces from each source string and converts it. Where a RNDPLACE constant
' applies, it adjusts the decimal places. It stops at the first bad value and leaves a localized
' message in LastError. Callers then read the values through the read-only properties, while 日付,
' 時刻 and ゼロデータ rebuild or test the timestamp from the split year, month-day, hour and
' minute-second strings. Clone copies a record field by field, and Set日時 moves only the timestamp
' from another record onto this one.
Imports System.Math
Imports TELVOTOR.LanriVik.Control

''' <summary>
''' The record keeps no reference to the Pile or ExecutionResult it was parsed from, only converted
''' copies of their values, and being NotInheritable means Clone's New GiTouchPanelRecord is always
''' this exact type.
''' </summary>
Public NotInheritable Class GiTouchPanelRecord
    Implements ICloneable

    '***************************************************************************************
    '特殊な物については このオブジェクトの項目外で計算等を行ってから
    'このオブジェクトの項目に反映する。
    '***************************************************************************************

    '*****************************************************************************
    'エラーメッセージ関連
    '*****************************************************************************
    Private m_lastError As String = ""
    '''/// <summary>
    '''最後に発生したエラー・メッセージの取得
    '''</summary>
    Public ReadOnly Property LastError() As String
        Get
            ' Empty after a Parse that returns True and after any Clone call on this record; after
            ' Parse returns False it holds the message looked up for the first item that failed.
            Return m_lastError
        End Get
    End Property


    ''' <summary>
    ''' Decimal place counts passed to Calculate.CutDecimalPoint in Parse for each measured value,
    ''' so a maintainer changing display precision changes it here rather than at each parse step.
    ''' </summary>
    Private Const RNDPLACE_深度 As Integer = 2
    Private Const RNDPLACE_フィード速度 As Integer = 0
    Private Const RNDPLACE_瞬時流量 As Integer = 0
    Private Const RNDPLACE_積算流量 As Integer = 1
    Private Const RNDPLACE_回転数 As Integer = 0
    Private Const RNDPLACE_積算回転数 As Integer = 1
    Private Const RNDPLACE_回転トルク As Integer = 2
    Private Const RNDPLACE_圧入力 As Integer = 2
    ''' <summary>
    ''' The second set of flow, rotation and torque values has its own place counts; torque 2 uses 0
    ''' places while the first torque uses 2.
    ''' </summary>
    Private Const RNDPLACE_瞬時流量2 As Integer = 0
    Private Const RNDPLACE_積算流量2 As Integer = 1
    Private Const RNDPLACE_回転数2 As Integer = 0
    Private Const RNDPLACE_積算回転数2 As Integer = 1
    Private Const RNDPLACE_回転トルク2 As Integer = 0
    ''' <summary>
    ''' The three 区間施工 counts are given to Math.Round instead of CutDecimalPoint, so those values
    ''' follow Decimal rounding rules rather than the helper used for the others.
    ''' </summary>
    Private Const RNDPLACE_区間施工時間 As Integer = 0
    Private Const RNDPLACE_区間施工距離 As Integer = 0
    Private Const RNDPLACE_区間施工速度 As Integer = 0
    Private Const RNDPLACE_着底トルク As Integer = 2



    ''' <summary>
    ''' Filled with Integer.TryParse, so unlike the Decimal fields it must be plain integer text;
    ''' "1.0" fails and is reported as CF_施工種別_不正.
    ''' </summary>
    Private m_施工種別 As Integer = 0

    ''' <summary>
    ''' m_日付 and m_時刻 keep the trimmed source text accepted by Parse, but the 日付 and 時刻 properties
    ''' never read them; they rebuild their text from m_年, m_月日, m_時 and m_分秒 instead.
    ''' </summary>
    Private m_日付 As String = ""
    Private m_時刻 As String = ""
    Private m_号棟 As String = ""
    Private m_杭番 As String = ""
    ''' <summary>
    ''' Split timestamp parts as digit strings produced by Format in Parse: four-digit year, MMdd,
    ''' HH and mmss. ゼロデータ, 日付 and 時刻 all work from these four.
    ''' </summary>
    Private m_年 As String = ""
    Private m_月日 As String = ""
    Private m_時 As String = ""
    Private m_分秒 As String = ""
    ''' <summary>
    ''' Measured values from the ExecutionResult sample, each stored after its RNDPLACE adjustment.
    ''' </summary>
    Private m_深度 As Decimal = 0
    Private m_フィード速度 As Decimal = 0
    Private m_瞬時流量 As Decimal = 0
    Private m_積算流量 As Decimal = 0
    Private m_回転数 As Decimal = 0
    Private m_積算回転数 As Decimal = 0
    Private m_回転トルク_電流 As Decimal = 0
    ''' <summary>
    ''' Torque exactly as parsed, before CutDecimalPoint, so it keeps every decimal place of the
    ''' source while m_回転トルク_電流 keeps RNDPLACE_回転トルク places.
    ''' </summary>
    Private m_回転トルク_電流_nocoeff As Decimal = 0
    Private m_圧入力 As Decimal = 0
    ''' <summary>
    ''' Pile settings from the Pile object, stored as parsed with no decimal adjustment.
    ''' </summary>
    Private m_改良長 As Decimal = 0
    Private m_空掘深度 As Decimal = 0
    Private m_杭径 As Decimal = 0
    Private m_セメント比重 As Decimal = 0
    Private m_セメント添加量 As Decimal = 0
    Private m_配合比 As Decimal = 0
    Private m_羽根切回数 As Decimal = 0
    Private m_羽根枚数 As Decimal = 0
    Private m_杭条件 As Integer = 0
    Private m_杭条件単位 As Integer = 0
    Private m_杭条件目標値端数処理 As Integer = 0
    Private m_目標深度 As Decimal = 0
    Private m_杭1本当たり積算流量値 As Decimal = 0
    Private m_杭1m当たり流量値 As Decimal = 0
    Private m_緯度 As Decimal = 0
    Private m_経度 As Decimal = 0

    Private m_継杭したデータか As Decimal = 0
    ''' <summary>
    ''' The two version strings are copied after quote removal and trimming with no format check, so
    ''' empty text is accepted and never makes Parse fail.
    ''' </summary>
    Private m_施工時のPLCソフトウェアバージョン情報 As String = ""
    Private m_施工時のPCソフトウェアバージョン情報 As String = ""

    ''' <summary>
    ''' Control values taken from the Pile object, kept as parsed.
    ''' </summary>
    Private m_管理トルク As Decimal = 0
    Private m_管理圧入力 As Decimal = 0
    Private m_各種フラグ As Integer = 0
    Private m_瞬時流量2 As Decimal = 0
    Private m_積算流量2 As Decimal = 0
    Private m_回転数2 As Decimal = 0
    Private m_積算回転数2 As Decimal = 0
    Private m_回転トルク2 As Decimal = 0
    ''' <summary>
    ''' Section values from the ExecutionResult, set through Math.Round in Parse.
    ''' </summary>
    Private m_区間施工時間 As Decimal = 0
    Private m_区間施工距離 As Decimal = 0
    Private m_区間施工速度 As Decimal = 0
    ''' <summary>
    ''' Starts at 1 while the other numeric fields start at 0, so a record that was never parsed
    ''' reports one 階層数; Parse overwrites it, and a failed Integer.TryParse sets it to 0.
    ''' </summary>
    Private m_階層数 As Integer = 1
    Private m_先端羽根枚数 As Integer = 0
    Private m_着底トルク As Decimal = 0

    ''' <summary>
    ''' True only when 号棟, 杭番 and all four timestamp parts read as zero through Val. Val takes the
    ''' leading numeric part of a string and gives 0 for empty text, so a freshly created record,
    ''' whose strings are all empty, counts as zero data. Any one non-zero part, such as 杭番 "12",
    ''' makes it False.
    ''' </summary>
    Public ReadOnly Property ゼロデータ() As Boolean
        Get
            If Val(m_号棟) = 0 AndAlso
                Val(m_杭番) = 0 AndAlso
                Val(m_年) = 0 AndAlso
                Val(m_月日) = 0 AndAlso
                Val(m_時) = 0 AndAlso
                Val(m_分秒) = 0 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Builds yyyy/MM/dd text from m_年 and m_月日, starting from year 0, month 1 and day 1, so a part
    ''' that fails Integer.TryParse keeps that default. Each part goes through FillChar with '0' to
    ''' widths 4, 2 and 2.
    ''' </summary>
    Public ReadOnly Property 日付() As String
        Get
            Dim year As Integer = 0
            Dim month As Integer = 1
            Dim day As Integer = 1
            Integer.TryParse(m_年, year)
            ' The split depends on length: four characters such as "1107" give month 11 and day 7,
            ' three characters such as "315" give month 3 and day 15, and any other length leaves
            ' month 1 and day 1. Parse always stores four characters.
            If m_月日.Length = 4 Then
                Integer.TryParse(m_月日.Substring(0, 2), month)
                Integer.TryParse(m_月日.Substring(2, 2), day)
            ElseIf m_月日.Length = 3 Then
                Integer.TryParse(m_月日.Substring(0, 1), month)
                Integer.TryParse(m_月日.Substring(1, 2), day)
            End If
            Return StringProcessor.FillChar(year.ToString, 4, "0"c, True) & "/" & StringProcessor.FillChar(month.ToString, 2, "0"c, True) & "/" & StringProcessor.FillChar(day.ToString, 2, "0"c, True)
        End Get
    End Property

    ''' <summary>
    ''' Builds HH:mm:ss from m_時 and m_分秒, each part defaulting to 0 when it does not parse.
    ''' </summary>
    Public Property 時刻() As String
        Get
            Dim hour As Integer = 0
            Dim min As Integer = 0
            Dim sec As Integer = 0
            Integer.TryParse(m_時, hour)
            ' Under three characters the whole string is seconds ("7" gives 00 minutes, 7 seconds,
            ' and empty text gives 0). Three characters split one and two ("512" gives 5 and 12).
            ' Four or more use the first two as minutes and the next two as seconds, ignoring the
            ' rest.
            If m_分秒.Length < 3 Then
                Integer.TryParse(m_分秒, sec)
            ElseIf m_分秒.Length = 3 Then
                Integer.TryParse(m_分秒.Substring(0, 1), min)
                Integer.TryParse(m_分秒.Substring(1, 2), sec)
            Else
                Integer.TryParse(m_分秒.Substring(0, 2), min)
                Integer.TryParse(m_分秒.Substring(2, 2), sec)
            End If
            Return StringProcessor.FillChar(hour.ToString, 2, "0"c, True) & ":" & StringProcessor.FillChar(min.ToString, 2, "0"c, True) & ":" & StringProcessor.FillChar(sec.ToString, 2, "0"c, True)
        End Get
        Set(ByVal value As String)
            ' The setter reads fixed positions of HH:mm:ss text: characters 0–1 for the hour, 3–4
            ' for minutes, 6–7 for seconds. Input shorter than eight characters throws
            ' ArgumentOutOfRangeException, separators are not checked, and m_時刻, m_年 and m_月日 are
            ' left as they were.
            m_時 = value.Substring(0, 2)
            ' Minutes and seconds are joined into the same four-character mmss form Parse stores;
            ' "08:05:30" gives m_時 "08" and m_分秒 "0530".
            m_分秒 = value.Substring(3, 2) & value.Substring(6, 2)
        End Set
    End Property

    Public ReadOnly Property 号棟() As String
        Get
            Return m_号棟
        End Get
    End Property

    Public ReadOnly Property 杭番() As String
        Get
            Return m_杭番
        End Get
    End Property

    ''' <summary>
    ''' One of only two measured values with a public setter; a value set here skips the RNDPLACE_深度
    ''' adjustment Parse applies.
    ''' </summary>
    Public Property 深度() As Decimal
        Get
            Return m_深度
        End Get
        Set(ByVal Value As Decimal)
            m_深度 = Value
        End Set
    End Property

    Public Property フィード速度() As Decimal
        Get
            Return m_フィード速度
        End Get
        Set(ByVal Value As Decimal)
            m_フィード速度 = Value
        End Set
    End Property

    Public ReadOnly Property 瞬時流量() As Decimal
        Get
            Return m_瞬時流量
        End Get
    End Property

    Public ReadOnly Property 積算流量() As Decimal
        Get
            Return m_積算流量
        End Get
    End Property

    Public ReadOnly Property 回転数 As Decimal
        Get
            Return m_回転数
        End Get
    End Property

    Public ReadOnly Property 積算回転数 As Decimal
        Get
            Return m_積算回転数
        End Get
    End Property

    Public ReadOnly Property 回転トルク_電流() As Decimal
        Get
            Return m_回転トルク_電流
        End Get
    End Property

    Public ReadOnly Property 回転トルク_電流_nocoeff() As Decimal
        Get
            Return m_回転トルク_電流_nocoeff
        End Get
    End Property

    Public ReadOnly Property 圧入力() As Decimal
        Get
            Return m_圧入力
        End Get
    End Property

    ''' <summary>
    ''' The Integer field widens to Decimal on return, so callers receive the flags as a Decimal.
    ''' </summary>
    Public ReadOnly Property 各種フラグ() As Decimal
        Get
            Return m_各種フラグ
        End Get
    End Property

    Public ReadOnly Property 瞬時流量2() As Decimal
        Get
            Return m_瞬時流量2
        End Get
    End Property

    Public ReadOnly Property 積算流量2() As Decimal
        Get
            Return m_積算流量2
        End Get
    End Property

    Public ReadOnly Property 回転数2 As Decimal
        Get
            Return m_回転数2
        End Get
    End Property

    Public ReadOnly Property 積算回転数2 As Decimal
        Get
            Return m_積算回転数2
        End Get
    End Property

    Public ReadOnly Property 回転トルク2 As Decimal
        Get
            Return m_回転トルク2
        End Get
    End Property

    Public ReadOnly Property 改良長() As Decimal
        Get
            Return m_改良長
        End Get
    End Property

    Public ReadOnly Property 空掘深度() As Decimal
        Get
            Return m_空掘深度
        End Get
    End Property

    Public ReadOnly Property 杭径() As Decimal
        Get
            Return m_杭径
        End Get
    End Property

    Public ReadOnly Property セメント比重() As Decimal
        Get
            Return m_セメント比重
        End Get
    End Property

    Public ReadOnly Property セメント添加量() As Decimal
        Get
            Return m_セメント添加量
        End Get
    End Property

    Public ReadOnly Property 配合比() As Decimal
        Get
            Return m_配合比
        End Get
    End Property

    Public ReadOnly Property 羽根切回数 As Decimal
        Get
            Return m_羽根切回数
        End Get
    End Property

    Public ReadOnly Property 羽根枚数() As Decimal
        Get
            Return m_羽根枚数
        End Get
    End Property

    Public ReadOnly Property 杭条件() As Integer
        Get
            Return m_杭条件
        End Get
    End Property

    Public ReadOnly Property 杭条件単位() As Integer
        Get
            Return m_杭条件単位
        End Get
    End Property

    Public ReadOnly Property 杭条件目標値端数処理() As Integer
        Get
            Return m_杭条件目標値端数処理
        End Get
    End Property

    Public ReadOnly Property 目標深度() As Decimal
        Get
            Return m_目標深度
        End Get
    End Property

    Public ReadOnly Property 杭1本当たり積算流量値() As Decimal
        Get
            Return m_杭1本当たり積算流量値
        End Get
    End Property

    Public ReadOnly Property 杭1m当たり流量値() As Decimal
        Get
            Return m_杭1m当たり流量値
        End Get
    End Property

    Public ReadOnly Property 緯度() As Decimal
        Get
            Return m_緯度
        End Get
    End Property

    Public ReadOnly Property 経度() As Decimal
        Get
            Return m_経度
        End Get
    End Property

    Public ReadOnly Property 継杭したデータか() As Decimal
        Get
            Return m_継杭したデータか
        End Get
    End Property

    Public ReadOnly Property 施工時のPLCソフトウェアバージョン情報() As String
        Get
            Return m_施工時のPLCソフトウェアバージョン情報
        End Get
    End Property

    Public ReadOnly Property 施工時のPCソフトウェアバージョン情報() As String
        Get
            Return m_施工時のPCソフトウェアバージョン情報
        End Get
    End Property

    Public ReadOnly Property 管理トルク As Decimal
        Get
            Return m_管理トルク
        End Get
    End Property

    Public ReadOnly Property 管理圧入力 As Decimal
        Get
            Return m_管理圧入力
        End Get
    End Property

    Public ReadOnly Property 施工種別 As Integer
        Get
            Return m_施工種別
        End Get
    End Property

    Public ReadOnly Property 区間施工時間 As Decimal
        Get
            Return m_区間施工時間
        End Get
    End Property

    Public ReadOnly Property 区間施工距離 As Decimal
        Get
            Return m_区間施工距離
        End Get
    End Property

    Public ReadOnly Property 区間施工速度 As Decimal
        Get
            Return m_区間施工速度
        End Get
    End Property

    Public ReadOnly Property 階層数 As Integer
        Get
            Return m_階層数
        End Get
    End Property

    Public ReadOnly Property 先端羽根枚数 As Integer
        Get
            Return m_先端羽根枚数
        End Get
    End Property

    Public ReadOnly Property 着底トルク As Decimal
        Get
            Return m_着底トルク
        End Get
    End Property


    '''/// <summary>
    '''データのパース
    '''</summary>
    Public Function Parse(ByVal p As Pile, ByVal s As ExecutionResult, ByVal lineCount As Integer) As Boolean

        ' Reads the Pile settings and one ExecutionResult sample into this record in a fixed
        ' order, date and time first. Each step returns False at the first bad value, with
        ' LastError set from ResMessage using a key named CF_<item>_不正. Fields converted before
        ' the failure keep their new values, and a failed TryParse writes 0 into the field it was
        ' filling, so after False the record holds a mix of new and old data.
        Dim rm As ResMessage = ResMessage.GetObject
        '**********************************
        'データ時刻
        '**********************************
        Dim ds As DateTime
        ' ds first holds the parsed date and later the date plus time of day; tm only supplies the
        ' time.
        Dim tm As DateTime

        ' LastError is cleared before the date and time are read.
        m_lastError = ""

        '日付文字列のトリミング
        Dim tmpStr As String = StringProcessor.RemoveQuote(s.日付).Trim

        ' Both checks must pass: DataTypeChecker.yy_MM_dd and an exact yyyy/MM/dd parse. With a
        ' Nothing provider TryParseExact uses the current culture, whose date separator the '/' in
        ' the pattern stands for.
        If (DataTypeChecker.yy_MM_dd(tmpStr, m_日付) = False) OrElse DateTime.TryParseExact(tmpStr, "yyyy/MM/dd", Nothing, System.Globalization.DateTimeStyles.None, ds) = False Then
            m_lastError = rm.GetMessage("CF_日付_不正")
            Return False
        Else
            m_日付 = tmpStr
        End If

        '時刻文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.時間).Trim

        ' Same two-stage check for the time; the ':' in the pattern is the current culture's time
        ' separator.
        If (DataTypeChecker.HH_mm_ss(tmpStr, m_時刻) = False) OrElse DateTime.TryParseExact(tmpStr, "HH:mm:ss", Nothing, System.Globalization.DateTimeStyles.None, tm) = False Then
            m_lastError = rm.GetMessage("CF_時刻_不正")
            Return False
        Else
            m_時刻 = tmpStr
            ' Adding tm's time of day to the date gives one DateTime, from which year, MMdd, HH
            ' and mmss are formatted below, so those four parts always agree with the accepted
            ' text. For a time of "13:07:09", m_時 becomes "13" and m_分秒 "0709".
            ds = ds.Date.Add(tm.TimeOfDay)
        End If

        '号棟文字列のトリミング
        m_号棟 = StringProcessor.RemoveQuote(p.号棟).Trim

        '杭番文字列のトリミング
        m_杭番 = StringProcessor.RemoveQuote(p.杭番).Trim

        '年の文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(Format(ds, "yyyy")).Trim

        Dim tmpInt As Integer
        ' tmpStr here is Format output from a DateTime rather than raw input, so this check and
        ' the similar ones for month-day, hour and minute-second run on formatted digits.
        If Integer.TryParse(tmpStr, tmpInt) = False Then
            m_lastError = rm.GetMessage("CF_年_不正")
            Return False
        Else
            m_年 = tmpStr
        End If

        '月日文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(Format(ds, "MMdd")).Trim

        If Integer.TryParse(tmpStr, tmpInt) = False Then
            m_lastError = rm.GetMessage("CF_月日_不正")
            Return False
        Else
            m_月日 = tmpStr
        End If

        '時の文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(Format(ds, "HH")).Trim

        If Integer.TryParse(tmpStr, tmpInt) = False Then
            m_lastError = rm.GetMessage("CF_時_不正")
            Return False
        ElseIf tmpInt > 24 Then
            m_lastError = rm.GetMessage("CF_時_不正")
            Return False
        Else
            m_時 = tmpStr
        End If

        '分秒文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(Format(ds, "mmss")).Trim

        If Integer.TryParse(tmpStr, tmpInt) = False Then
            m_lastError = rm.GetMessage("CF_分秒_不正")
            Return False
        End If

        ' FillChar brings the text to four characters with '0' before the string comparison below.
        tmpStr = StringProcessor.FillChar(tmpStr, 4, "0"c, True)

        ' This compares strings, not numbers; with both sides four digits the order matches
        ' numeric order, so "0709" passes and anything that sorts after "5959" is rejected.
        If tmpStr > "5959" Then
            m_lastError = rm.GetMessage("CF_分秒_不正")
            Return False
        End If

        m_分秒 = tmpStr

        '深度文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.深度).Trim

        ' Decimal.TryParse uses the current culture, so the decimal separator in the source text
        ' must match it for this and every later numeric item.
        If Decimal.TryParse(tmpStr, m_深度) = False Then
            m_lastError = rm.GetMessage("CF_深度_不正")
            Return False
        Else
            m_深度 = Calculate.CutDecimalPoint(m_深度, RNDPLACE_深度)
        End If

        'フィード速度文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.フィード速度).Trim

        If Decimal.TryParse(tmpStr, m_フィード速度) = False Then
            m_lastError = rm.GetMessage("CF_フィード速度_不正")
            Return False
        Else
            m_フィード速度 = Calculate.CutDecimalPoint(m_フィード速度, RNDPLACE_フィード速度)
        End If

        '瞬時流量文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.瞬時流量).Trim

        If Decimal.TryParse(tmpStr, m_瞬時流量) = False Then
            m_lastError = rm.GetMessage("CF_瞬時流量_不正")
            Return False
        Else
            m_瞬時流量 = Calculate.CutDecimalPoint(m_瞬時流量, RNDPLACE_瞬時流量)
        End If

        '積算流量文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.積算流量).Trim

        If Decimal.TryParse(tmpStr, m_積算流量) = False Then
            m_lastError = rm.GetMessage("CF_積算流量_不正")
            Return False
        Else
            m_積算流量 = Calculate.CutDecimalPoint(m_積算流量, RNDPLACE_積算流量)
        End If

        '回転数文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.回転数).Trim

        If Decimal.TryParse(tmpStr, m_回転数) = False Then
            m_lastError = rm.GetMessage("CF_回転数_不正")
            Return False
        Else
            m_回転数 = Calculate.CutDecimalPoint(m_回転数, RNDPLACE_回転数)
        End If

        '積算回転数文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.積算回転数).Trim

        If Decimal.TryParse(tmpStr, m_積算回転数) = False Then
            m_lastError = rm.GetMessage("CF_積算回転数_不正")
            Return False
        Else
            m_積算回転数 = Calculate.CutDecimalPoint(m_積算回転数, RNDPLACE_積算回転数)
        End If

        '回転トルク文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.回転トルク).Trim

        If Decimal.TryParse(tmpStr, m_回転トルク_電流) = False Then
            m_lastError = rm.GetMessage("CF_回転トルク_不正")
            Return False
        Else
            ' The raw value is saved before CutDecimalPoint changes m_回転トルク_電流; swapping these two
            ' steps would leave both fields holding the reduced value.
            m_回転トルク_電流_nocoeff = m_回転トルク_電流
            m_回転トルク_電流 = Calculate.CutDecimalPoint(m_回転トルク_電流, RNDPLACE_回転トルク)
        End If

        '圧入力文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.圧入力).Trim

        If Decimal.TryParse(tmpStr, m_圧入力) = False Then
            m_lastError = rm.GetMessage("CF_圧入力_不正")
            Return False
        Else
            m_圧入力 = Calculate.CutDecimalPoint(m_圧入力, RNDPLACE_圧入力)
        End If

        '各種フラグ文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.各種フラグ).Trim

        If Decimal.TryParse(tmpStr, m_各種フラグ) = False Then
            m_lastError = rm.GetMessage("CF_各種フラグ_不正")
            Return False
        Else
            m_各種フラグ = m_各種フラグ
        End If

        '瞬時流量2文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.瞬時流量2).Trim

        If Decimal.TryParse(tmpStr, m_瞬時流量2) = False Then
            m_lastError = rm.GetMessage("CF_瞬時流量2_不正")
            Return False
        Else
            m_瞬時流量2 = Calculate.CutDecimalPoint(m_瞬時流量2, RNDPLACE_瞬時流量2)
        End If

        '積算流量2文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.積算流量2).Trim

        If Decimal.TryParse(tmpStr, m_積算流量2) = False Then
            m_lastError = rm.GetMessage("CF_積算流量2_不正")
            Return False
        Else
            m_積算流量2 = Calculate.CutDecimalPoint(m_積算流量2, RNDPLACE_積算流量2)
        End If

        '回転数2文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.回転数2).Trim

        If Decimal.TryParse(tmpStr, m_回転数2) = False Then
            m_lastError = rm.GetMessage("CF_回転数2_不正")
            Return False
        Else
            m_回転数2 = Calculate.CutDecimalPoint(m_回転数2, RNDPLACE_回転数2)
        End If

        '積算回転数2文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.積算回転数2).Trim

        If Decimal.TryParse(tmpStr, m_積算回転数2) = False Then
            m_lastError = rm.GetMessage("CF_積算回転数2_不正")
            Return False
        Else
            m_積算回転数2 = Calculate.CutDecimalPoint(m_積算回転数2, RNDPLACE_積算回転数2)
        End If

        '回転トルク2文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(s.回転トルク2).Trim

        If Decimal.TryParse(tmpStr, m_回転トルク2) = False Then
            m_lastError = rm.GetMessage("CF_回転トルク2_不正")
            Return False
        Else
            m_回転トルク2 = Calculate.CutDecimalPoint(m_回転トルク2, RNDPLACE_回転トルク2)
        End If

        '改良長文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.改良長).Trim

        ' Pile values from here on are validated but kept as parsed. The exceptions are the 区間施工
        ' values, which come from the ExecutionResult and are rounded, and 着底トルク at the end, which
        ' goes through CutDecimalPoint.
        If Decimal.TryParse(tmpStr, m_改良長) = False Then
            m_lastError = rm.GetMessage("CF_改良長_不正")
            Return False
        Else
            '無加工
            m_改良長 = m_改良長
        End If

        '空掘深度文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.空掘深度).Trim

        If Decimal.TryParse(tmpStr, m_空掘深度) = False Then
            m_lastError = rm.GetMessage("CF_空掘深度_不正")
            Return False
        Else
            '無加工
            m_空掘深度 = m_空掘深度
        End If

        '杭径文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.杭径).Trim

        If Decimal.TryParse(tmpStr, m_杭径) = False Then
            m_lastError = rm.GetMessage("CF_杭径_不正")
            Return False
        Else
            '無加工
            m_杭径 = m_杭径
        End If

        'セメント比重文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.セメント比重).Trim

        If Decimal.TryParse(tmpStr, m_セメント比重) = False Then
            m_lastError = rm.GetMessage("CF_セメント比重_不正")
            Return False
        Else
            '無加工
            m_セメント比重 = m_セメント比重
        End If

        'セメント添加量文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.セメント添加量).Trim

        If Decimal.TryParse(tmpStr, m_セメント添加量) = False Then
            m_lastError = rm.GetMessage("CF_セメント添加量_不正")
            Return False
        Else
            '無加工
            m_セメント添加量 = m_セメント添加量
        End If

        '配合比文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.配合比).Trim

        If Decimal.TryParse(tmpStr, m_配合比) = False Then
            m_lastError = rm.GetMessage("CF_配合比_不正")
            Return False
        Else
            '無加工
            m_配合比 = m_配合比
        End If

        '羽根切回数文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.羽根切回数).Trim

        If Decimal.TryParse(tmpStr, m_羽根切回数) = False Then
            m_lastError = rm.GetMessage("CF_羽根切回数_不正")
            Return False
        Else
            '無加工
            m_羽根切回数 = m_羽根切回数
        End If

        '羽根枚数文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.羽根枚数).Trim

        If Decimal.TryParse(tmpStr, m_羽根枚数) = False Then
            m_lastError = rm.GetMessage("CF_羽根枚数_不正")
            Return False
        Else
            '無加工
            m_羽根枚数 = m_羽根枚数
        End If

        '杭条件文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.杭条件).Trim

        If Decimal.TryParse(tmpStr, m_杭条件) = False Then
            m_lastError = rm.GetMessage("CF_杭条件_不正")
            Return False
        Else
            '無加工
            m_杭条件 = m_杭条件
        End If

        '杭条件単位文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.杭条件単位).Trim

        If Decimal.TryParse(tmpStr, m_杭条件単位) = False Then
            m_lastError = rm.GetMessage("CF_杭条件単位_不正")
            Return False
        Else
            '無加工
            m_杭条件単位 = m_杭条件単位
        End If

        '杭条件端数処理文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.杭条件目標値端数処理).Trim

        If Decimal.TryParse(tmpStr, m_杭条件目標値端数処理) = False Then
            m_lastError = rm.GetMessage("CF_杭条件目標値端数処理_不正")
            Return False
        Else
            '無加工
            m_杭条件目標値端数処理 = m_杭条件目標値端数処理
        End If

        '目標深度文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.目標深度).Trim

        If Decimal.TryParse(tmpStr, m_目標深度) = False Then
            m_lastError = rm.GetMessage("CF_目標深度_不正")
            Return False
        Else
            '無加工
            m_目標深度 = m_目標深度
        End If

        '杭1本当たり積算流量値文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.杭1本当たり積算流量値).Trim

        If Decimal.TryParse(tmpStr, m_杭1本当たり積算流量値) = False Then
            m_lastError = rm.GetMessage("CF_杭1本当たり積算流量値_不正")
            Return False
        Else
            '無加工
            m_杭1本当たり積算流量値 = m_杭1本当たり積算流量値
        End If

        '杭1m当たり流量値文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.杭1m当たり流量値).Trim

        If Decimal.TryParse(tmpStr, m_杭1m当たり流量値) = False Then
            m_lastError = rm.GetMessage("CF_杭1m当たり流量値_不正")
            Return False
        Else
            '無加工
            m_杭1m当たり流量値 = m_杭1m当たり流量値
        End If

        '緯度文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.緯度).Trim

        If Decimal.TryParse(tmpStr, m_緯度) = False Then
            m_lastError = rm.GetMessage("CF_緯度_不正")
            Return False
        Else
            '無加工
            m_緯度 = m_緯度
        End If

        '経度文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.経度).Trim

        If Decimal.TryParse(tmpStr, m_経度) = False Then
            m_lastError = rm.GetMessage("CF_経度_不正")
            Return False
        Else
            '無加工
            m_経度 = m_経度
        End If

        '継杭したデータか文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.継杭したデータか).Trim

        If Decimal.TryParse(tmpStr, m_継杭したデータか) = False Then
            m_lastError = rm.GetMessage("CF_継杭したデータか_不正")
            Return False
        Else
            '無加工
            m_継杭したデータか = m_継杭したデータか
        End If

        '施工時のPLCソフトウェアバージョン情報文字列のトリミング
        m_施工時のPLCソフトウェアバージョン情報 = StringProcessor.RemoveQuote(p.施工時のPLCソフトウェアバージョン情報).Trim

        '施工時のPCソフトウェアバージョン情報文字列のトリミング
        m_施工時のPCソフトウェアバージョン情報 = StringProcessor.RemoveQuote(p.施工時のPCソフトウェアバージョン情報).Trim

        '施工時の管理トルク文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.管理トルク).Trim

        If Decimal.TryParse(tmpStr, m_管理トルク) = False Then
            m_lastError = rm.GetMessage("CF_管理トルク_不正")
            Return False
        Else
            '無加工
            m_管理トルク = m_管理トルク
        End If

        '施工時の管理圧入力文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.管理圧入力).Trim

        If Decimal.TryParse(tmpStr, m_管理圧入力) = False Then
            m_lastError = rm.GetMessage("CF_管理圧入力_不正")
            Return False
        Else
            '無加工
            m_管理圧入力 = m_管理圧入力
        End If

        '施工種別の取得
        tmpStr = StringProcessor.RemoveQuote(p.施工種別).Trim

        ' Integer.TryParse rejects decimal text such as "2.0", whereas the Decimal items above
        ' accept it; 階層数 and 先端羽根枚数 below follow the same rule.
        If Integer.TryParse(tmpStr, m_施工種別) = False Then
            m_lastError = rm.GetMessage("CF_施工種別_不正")
            Return False
        Else
            '無加工
            m_施工種別 = m_施工種別
        End If

        '区間施工時間
        tmpStr = StringProcessor.RemoveQuote(s.区間施工時間).Trim
        ' Math.Round on a Decimal rounds a midpoint to the even neighbour, so with zero places a
        ' parsed 12.5 becomes 12 and 13.5 becomes 14.
        If Decimal.TryParse(tmpStr, m_区間施工時間) = False Then
            m_lastError = rm.GetMessage("CF_区間施工時間_不正")
            Return False
        Else
            m_区間施工時間 = Math.Round(m_区間施工時間, RNDPLACE_区間施工時間)
        End If

        '区間施工距離
        tmpStr = StringProcessor.RemoveQuote(s.区間施工距離).Trim
        If Decimal.TryParse(tmpStr, m_区間施工距離) = False Then
            m_lastError = rm.GetMessage("CF_区間施工距離_不正")
            Return False
        Else
            m_区間施工距離 = Math.Round(m_区間施工距離, RNDPLACE_区間施工距離)
        End If

        '区間施工速度
        tmpStr = StringProcessor.RemoveQuote(s.区間施工速度).Trim
        If Decimal.TryParse(tmpStr, m_区間施工速度) = False Then
            m_lastError = rm.GetMessage("CF_区間施工速度_不正")
            Return False
        Else
            m_区間施工速度 = Math.Round(m_区間施工速度, RNDPLACE_区間施工速度)
        End If

        '階層数
        tmpStr = StringProcessor.RemoveQuote(p.階層数).Trim

        ' A failed parse leaves m_階層数 at 0, replacing its default of 1, before False is returned.
        If Integer.TryParse(tmpStr, m_階層数) = False Then
            m_lastError = rm.GetMessage("CF_階層数_不正")
            Return False
        Else
            '無加工
            m_階層数 = m_階層数
        End If

        '先端羽根枚数
        tmpStr = StringProcessor.RemoveQuote(p.先端羽根枚数).Trim

        If Integer.TryParse(tmpStr, m_先端羽根枚数) = False Then
            m_lastError = rm.GetMessage("CF_先端羽根枚数_不正")
            Return False
        Else
            '無加工
            m_先端羽根枚数 = m_先端羽根枚数
        End If

        '着底トルク文字列のトリミング
        tmpStr = StringProcessor.RemoveQuote(p.着底トルク).Trim

        If Decimal.TryParse(tmpStr, m_着底トルク) = False Then
            m_lastError = rm.GetMessage("CF_着底トルク_不正")
            Return False
        Else
            ' 着底トルク is the one Pile value given a place adjustment, using RNDPLACE_着底トルク.
            m_着底トルク = Calculate.CutDecimalPoint(m_着底トルク, RNDPLACE_着底トルク)
        End If

        ' Reached only when every item converted, with LastError still the empty string set at the
        ' start.
        Return True

    End Function

    ''' <summary>
    ''' Creates a new record and copies every stored field except m_lastError. The fields are
    ''' strings and numeric value types, so later changes to either record do not reach the other.
    ''' Clearing m_lastError here resets this record's LastError, not the copy's, which starts
    ''' empty.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone

        m_lastError = ""

        Dim ret As New GiTouchPanelRecord

        ret.m_日付 = m_日付 '9 -
        ret.m_時刻 = m_時刻 '9 -
        ret.m_号棟 = m_号棟 '19 -
        ret.m_杭番 = m_杭番 '20 -
        ret.m_年 = m_年 '21 -
        ret.m_月日 = m_月日 '22 -
        ret.m_時 = m_時 '23 -
        ret.m_分秒 = m_分秒 '24 -
        ret.m_深度 = m_深度 '25 -
        ret.m_フィード速度 = m_フィード速度 '26 -
        ret.m_瞬時流量 = m_瞬時流量 '27 -
        ret.m_積算流量 = m_積算流量 '28 -
        ret.m_回転数 = m_回転数 '29 -
        ret.m_積算回転数 = m_積算回転数 '30 -
        ret.m_回転トルク_電流 = m_回転トルク_電流 '31 -
        ret.m_回転トルク_電流_nocoeff = m_回転トルク_電流_nocoeff '--- -
        ret.m_圧入力 = m_圧入力 '32 -
        ret.m_各種フラグ = m_各種フラグ '33 -
        ret.m_瞬時流量2 = m_瞬時流量2 '34 -
        ret.m_積算流量2 = m_積算流量2 '35 -
        ret.m_回転数2 = m_回転数2 '36 -
        ret.m_積算回転数2 = m_積算回転数2 '37 -
        ret.m_回転トルク2 = m_回転トルク2 '38 -
        ' These three and the 施工種別, 階層数 and 先端羽根枚数 copies below read through the properties, which
        ' return the same fields, so the result matches a direct field copy.
        ret.m_区間施工時間 = 区間施工時間
        ret.m_区間施工距離 = 区間施工距離
        ret.m_区間施工速度 = 区間施工速度

        ret.m_改良長 = m_改良長 '4 -
        ret.m_空掘深度 = m_空掘深度 '10 -
        ret.m_杭径 = m_杭径 '11 -
        ret.m_セメント比重 = m_セメント比重 '16 -
        ret.m_セメント添加量 = m_セメント添加量 '17 -
        ret.m_配合比 = m_配合比 '18 -
        ret.m_羽根切回数 = m_羽根切回数 '19 -
        ret.m_羽根枚数 = m_羽根枚数 '20 -
        ret.m_杭条件 = m_杭条件 '21 -
        ret.m_杭条件単位 = m_杭条件単位 '22 -
        ret.m_杭条件目標値端数処理 = m_杭条件目標値端数処理 '22 -
        ret.m_目標深度 = m_目標深度 '23 -
        ret.m_杭1本当たり積算流量値 = m_杭1本当たり積算流量値 '24 -
        ret.m_杭1m当たり流量値 = m_杭1m当たり流量値 '25 -
        ret.m_緯度 = m_緯度 '26 -
        ret.m_経度 = m_経度 '27 -

        ret.m_継杭したデータか = m_継杭したデータか '30 -
        ret.m_施工時のPLCソフトウェアバージョン情報 = m_施工時のPLCソフトウェアバージョン情報 '31 -
        ret.m_施工時のPCソフトウェアバージョン情報 = m_施工時のPCソフトウェアバージョン情報 '32 -
        ret.m_管理トルク = m_管理トルク '34 -
        ret.m_管理圧入力 = m_管理圧入力 '35 -
        ret.m_施工種別 = 施工種別
        ret.m_階層数 = 階層数
        ret.m_先端羽根枚数 = 先端羽根枚数
        ret.m_着底トルク = m_着底トルク

        Return ret

    End Function

    ''' <summary>
    ''' Copies only the six timestamp fields from refobj, so this record takes that record's 日付 and
    ''' 時刻 while keeping its own measurements and its own 号棟 and 杭番; ゼロデータ then tests a mix of both
    ''' records. A Nothing refobj throws NullReferenceException before anything is copied.
    ''' </summary>
    Public Sub Set日時(ByVal refobj As GiTouchPanelRecord)
        Me.m_年 = refobj.m_年
        Me.m_月日 = refobj.m_月日
        Me.m_時 = refobj.m_時
        Me.m_分秒 = refobj.m_分秒
        Me.m_日付 = refobj.m_日付
        Me.m_時刻 = refobj.m_時刻
    End Sub

End Class
