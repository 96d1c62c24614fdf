' Turns one comma-separated text line into a record holding date and time parts, identifier
' strings, scaled decimal measurements, an integer kind and a joined site name. DataTypeChecker
' supplies static validators that take text, write a normalised form through a ByRef output and
' return success as a Boolean. CFDataRecord.Parse splits the line and checks the field count
' against the CFSetting item list. It then validates and stores each listed item, stopping at the
' first failure with a message from ResMessage in LastError. The 日付 and 時刻 properties rebuild text
' from the separately stored year, month-day, hour and minute-second parts, and Clone and Set日時
' copy values between records.
Option Explicit On

''' <summary>
''' Shared-only validators: each returns True and writes the normalised text to sout on success, and
''' most also set sout to an empty string on failure.
''' </summary>
Public NotInheritable Class DataTypeChecker

    ''' <summary>
    ''' Date.TryParse uses the current culture, so the accepted input order depends on regional
    ''' settings. The "/" in the output format is the culture's date separator, not a literal slash.
    ''' </summary>
    Public Shared Function yy_MM_dd(ByVal sin As String, ByRef sout As String) As Boolean
        Dim d As Date
        If Date.TryParse(sin, d) Then
            sout = d.ToString("yyyy/MM/dd")
            Return True
        Else
            sout = ""
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same parsing and output as yy_MM_dd; the input may carry a two- or four-digit year, as
    ''' Date.TryParse allows.
    ''' </summary>
    Public Shared Function yyyy_MM_dd(ByVal sin As String, ByRef sout As String) As Boolean
        Dim d As Date
        If Date.TryParse(sin, d) Then
            sout = d.ToString("yyyy/MM/dd")
            Return True
        Else
            sout = ""
            Return False
        End If
    End Function

    ''' <summary>
    ''' Needs exactly three colon-separated integer parts, with hours at most 24 and minutes and
    ''' seconds at most 59. On success the input is copied unchanged, not zero-padded, so "7:5:3"
    ''' stays "7:5:3".
    ''' </summary>
    Public Shared Function HH_mm_ss(ByVal sin As String, ByRef sout As String) As Boolean
        Dim sa() As String = sin.Split(CChar(":"))
        If sa.Length <> 3 Then
            sout = ""
            Return False
        End If
        Dim nHH, nmm, nss As Integer
        ' And (not AndAlso) runs all three TryParse calls. The result is False if any one fails.
        If Not (Integer.TryParse(sa(0), nHH) And Integer.TryParse(sa(1), nmm) And Integer.TryParse(sa(2), nss)) Then
            sout = ""
            Return False
        End If
        If nHH > 24 Or nmm > 59 Or nss > 59 Then
            sout = ""
            Return False
        End If
        sout = sin.Clone
        Return True
    End Function
    ''' <summary>
    ''' Needs exactly six characters, for example "130512", which becomes "13/05/12" before
    ''' Date.TryParse. The culture decides how those three parts are read. On failure sout is left
    ''' untouched.
    ''' </summary>
    Public Shared Function yyMMdd(ByVal sin As String, ByRef sout As String) As Boolean
        Dim d As Date
        If sin.Length = 6 AndAlso Date.TryParse(sin.Substring(0, 2) & "/" & sin.Substring(2, 2) & "/" & sin.Substring(4, 2), d) Then
            sout = d.ToString("yyyy/MM/dd")
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Needs six characters of two-digit hour, minute and second; for example "123456" gives
    ''' "12:34:56". Hour 24 is accepted, and on failure sout is left untouched.
    ''' </summary>
    Public Shared Function HHmmss(ByVal sin As String, ByRef sout As String) As Boolean
        Dim nHH, nmm, nss As Integer
        If sin.Length = 6 AndAlso (Integer.TryParse(sin.Substring(0, 2), nHH) And Integer.TryParse(sin.Substring(2, 2), nmm) And Integer.TryParse(sin.Substring(4, 2), nss)) Then
            If nHH > 24 Or nmm > 59 Or nss > 59 Then
                Return False
            End If
            sout = sin.Substring(0, 2) & ":" & sin.Substring(2, 2) & ":" & sin.Substring(4, 2)
            Return True
        Else
            Return False
        End If
    End Function
End Class
''' <summary>
''' Parsed values are kept in private fields. Date and time are stored both as validated strings and
''' as raw year, month-day, hour and minute-second parts. The ITEM_ constants serve both as the
''' codes compared with CFSetting.Items and as the positions read from the split line.
''' </summary>
Public NotInheritable Class CFDataRecord
    Implements ICloneable
    '項目インデックス
    Const ITEM_日付 = 0
    Const ITEM_時刻 = 1
    Const ITEM_号棟 = 2
    Const ITEM_杭番 = 3
    Const ITEM_年 = 4
    Const ITEM_月日 = 5
    Const ITEM_時 = 6
    Const ITEM_分秒 = 7
    Const ITEM_深度 = 8
    Const ITEM_フィード速度 = 9
    Const ITEM_瞬時流量 = 10
    Const ITEM_積算流量 = 11
    Const ITEM_回転数 = 12
    Const ITEM_積算回転 = 13
    Const ITEM_回転トルク_電流 = 14
    Const ITEM_圧入力 = 15
    Const ITEM_種別 = 16
    Const ITEM_現場名1 = 17
    Const ITEM_現場名2 = 18
    Const ITEM_現場名3 = 19

    '小数点以下桁数
    Const RNDPLACE_深度 As Integer = 2
    ''' <summary>
    ''' Places passed to Math.Round after scaling; Decimal rounding there is to even by default, so
    ''' 2.5 with 0 places gives 2.
    ''' </summary>
    Const RNDPLACE_フィード速度 As Integer = 0
    Const RNDPLACE_瞬時流量 As Integer = 0
    Const RNDPLACE_積算流量 As Integer = 0
    Const RNDPLACE_回転数 As Integer = 0
    Const RNDPLACE_積算回転数 As Integer = 0
    Const RNDPLACE_回転トルク As Integer = 2
    Const RNDPLACE_圧入力 As Integer = 2

#Region "数値調整用定数"
    ''' <summary>
    ''' Each raw value is multiplied by its coefficient before rounding; a raw depth of 1234 becomes
    ''' 12.34.
    ''' </summary>
    Const COEF_深度 = 0.01D
    Const COEF_フィード速度 = 1.0D
    Const COEF_瞬時流量 = 1.0D
    Const COEF_積算流量 = 1.0D
    Const COEF_回転数 = 1.0D
    Const COEF_積算回転数 = 1.0D
    Const COEF_回転トルク = 0.01D
    Const COEF_圧入力 = 0.01D

#End Region

    ''' <summary>
    ''' Fields keep their values between Parse calls, so an item absent from CFSetting.Items keeps
    ''' whatever an earlier parse or Set日時 left there.
    ''' </summary>
    Private m_日付 As String = ""
    Private m_時刻 As String = ""
    Private m_号棟 As String = ""
    Private m_杭番 As String = ""
    Private m_年 As String = ""
    Private m_月日 As String = ""
    Private m_時 As String = ""
    Private m_分秒 As String = ""
    Private m_深度 As Decimal = 0
    Private m_フィード速度 As Decimal = 0
    Private m_瞬時流量 As Decimal = 0
    Private m_積算流量 As Decimal = 0
    Private m_回転数 As Decimal = 0
    Private m_積算回転数 As Decimal = 0
    Private m_回転トルク_電流 As Decimal = 0
    ''' <summary>
    ''' Torque or current as parsed, before COEF_回転トルク and rounding are applied.
    ''' </summary>
    Private m_回転トルク_電流_nocoeff As Decimal = 0
    Private m_圧入力 As Decimal = 0
    Private m_種別 As Integer = 0
    Private m_現場名 As String = ""
    ''' <summary>
    ''' Cleared at the start of each Parse and set to a ResMessage text when a check fails.
    ''' </summary>
    Private m_lastError As String = ""
    ReadOnly Property LastError() As String
        Get
            Return m_lastError
        End Get
    End Property

#Region "取得プロパティ"

    ''' <summary>
    ''' Val turns empty or non-numeric text into 0, so a freshly created record, whose six fields
    ''' are empty strings, reports True.
    ''' </summary>
    ReadOnly Property ゼロデータ() As Boolean
        Get
            If Val(m_号棟) = 0 AndAlso Val(m_杭番) = 0 _
                AndAlso Val(m_年) = 0 AndAlso Val(m_月日) = 0 _
                AndAlso Val(m_時) = 0 AndAlso Val(m_分秒) = 0 Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Built from m_年 and m_月日 rather than m_日付. Year 13 with month-day "512" gives year 2013,
    ''' month 5, day 12.
    ''' </summary>
    ReadOnly Property 日付() As String
        Get
            Dim nYY As Integer = 0
            Dim nMM As Integer = 1
            Dim nDD As Integer = 1

            Integer.TryParse(Me.m_年, nYY)
            ' A four-character month-day splits as MMdd and a three-character one as Mdd. Any
            ' other length keeps month 1 and day 1, and a year that fails to parse stays 0.
            If Me.m_月日.Length = 4 Then
                Integer.TryParse(Me.m_月日.Substring(0, 2), nMM)
                Integer.TryParse(Me.m_月日.Substring(2, 2), nDD)
            ElseIf Me.m_月日.Length = 3 Then
                Integer.TryParse(Me.m_月日.Substring(0, 1), nMM)
                Integer.TryParse(Me.m_月日.Substring(1, 2), nDD)
            End If
            ' The stored year is always treated as two digits relative to 2000.
            nYY += 2000

            Return StringProcessor.FillChar(nYY.ToString, 4, "0"c, True) & "/" & _
                   StringProcessor.FillChar(nMM.ToString, 2, "0"c, True) & "/" & _
                   StringProcessor.FillChar(nDD.ToString, 2, "0"c, True)

        End Get
    End Property
    ''' <summary>
    ''' Built from m_時 and m_分秒 rather than m_時刻; hour text that fails to parse gives 0.
    ''' </summary>
    Property 時刻() As String
        Get
            Dim tHH As Integer = 0
            Dim tmm As Integer = 0
            Dim tss As Integer = 0
            Integer.TryParse(Me.m_時, tHH)
            ' Under three characters is read as seconds only, three as one minute digit plus two
            ' second digits, and more as the first four characters in mmss form. For example "512"
            ' gives minute 5, second 12.
            If Me.m_分秒.Length < 3 Then
                Integer.TryParse(m_分秒, tss)
            ElseIf Me.m_分秒.Length = 3 Then
                Integer.TryParse(m_分秒.Substring(0, 1), tmm)
                Integer.TryParse(m_分秒.Substring(1, 2), tss)
            Else
                Integer.TryParse(m_分秒.Substring(0, 2), tmm)
                Integer.TryParse(m_分秒.Substring(2, 2), tss)
            End If
            Return StringProcessor.FillChar(tHH.ToString, 2, "0"c, True) & ":" & _
                        StringProcessor.FillChar(tmm.ToString, 2, "0"c, True) & ":" & _
                        StringProcessor.FillChar(tss.ToString, 2, "0"c, True)
        End Get
        Set(ByVal Value As String)
            ' Expects "HH:mm:ss" with fixed positions; a shorter value makes Substring throw
            ' ArgumentOutOfRangeException. Only m_時 and m_分秒 change, not m_時刻.
            m_時 = Value.Substring(0, 2)
            m_分秒 = Value.Substring(3, 2) & Value.Substring(6, 2)
        End Set
    End Property
    ReadOnly Property 号棟() As String
        Get
            Return m_号棟
        End Get
    End Property
    ReadOnly Property 杭番() As String
        Get
            Return m_杭番
        End Get
    End Property
    Property 深度() As Decimal
        Get
            Return m_深度
        End Get
        Set(ByVal value As Decimal)
            m_深度 = value
        End Set
    End Property
    Property フィード速度() As Decimal
        Get
            Return m_フィード速度
        End Get
        Set(ByVal value As Decimal)
            m_フィード速度 = value
        End Set
    End Property
    ReadOnly Property 瞬時流量() As Decimal
        Get
            Return m_瞬時流量
        End Get
    End Property
    ReadOnly Property 積算流量() As Decimal
        Get
            Return m_積算流量
        End Get
    End Property
    ReadOnly Property 回転数() As Decimal
        Get
            Return m_回転数
        End Get
    End Property
    ReadOnly Property 積算回転数() As Decimal
        Get
            Return m_積算回転数
        End Get
    End Property
    ReadOnly Property 回転トルク_電流() As Decimal
        Get
            Return m_回転トルク_電流
        End Get
    End Property
    ReadOnly Property 回転トルク_電流_nocoeff() As Decimal
        Get
            Return m_回転トルク_電流_nocoeff
        End Get
    End Property
    ReadOnly Property 圧入力() As Decimal
        Get
            Return m_圧入力
        End Get
    End Property
    ReadOnly Property 種別() As Integer
        Get
            Return m_種別
        End Get
    End Property
    ReadOnly Property 現場名() As String
        Get
            Return m_現場名
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Returns False at the first bad field, and the fields handled before it keep their new
    ''' values. lineCount selects which message is used when the field count is wrong.
    ''' </summary>
    Function Parse(ByVal s As String, ByVal cfs As CFSetting, ByVal lineCount As Integer) As Boolean
        Dim sa() As String = s.Split(CChar(","))

        Dim ma As ResMessage = ResMessage.GetObject
        Dim wstr As String
        Dim wnum As Integer

        m_lastError = ""

        ' The split line must have exactly as many fields as the setting lists items, so a quoted
        ' field containing a comma counts as two.
        If cfs.Items.Count <> sa.Length Then
            If lineCount = 2 Then
                'cfが取込データ
                m_lastError = ma.GetMessage("CF_データ形式違い")
            Else
                m_lastError = ma.GetMessage("CF_項目不足")
            End If
            Return False
        End If

        ' The position i only picks an item code; each case then reads the field at its own ITEM_
        ' index, so the setting decides which fields are read, not where they sit.
        For i As Integer = 0 To sa.Length - 1
            Select Case cfs.Items(i)
                Case ITEM_日付
                    ' On failure yy_MM_dd empties m_日付, and Parse returns at once.
                    wstr = StringProcessor.RemoveQuote(sa(ITEM_日付)).Trim
                    If Not DataTypeChecker.yy_MM_dd(wstr, m_日付) Then
                        m_lastError = ma.GetMessage("CF_日付_不正")
                        Return False
                    End If
                Case ITEM_時刻
                    wstr = StringProcessor.RemoveQuote(sa(ITEM_時刻)).Trim
                    If Not DataTypeChecker.HH_mm_ss(wstr, m_時刻) Then
                        m_lastError = ma.GetMessage("CF_時刻_不正")
                        Return False
                    End If
                Case ITEM_号棟
                    m_号棟 = StringProcessor.RemoveQuote(sa(ITEM_号棟)).Trim

                Case ITEM_杭番
                    m_杭番 = StringProcessor.RemoveQuote(sa(ITEM_杭番)).Trim
                Case ITEM_年
                    wstr = StringProcessor.RemoveQuote(sa(ITEM_年)).Trim
                    If Not Integer.TryParse(wstr, wnum) Then
                        m_lastError = ma.GetMessage("CF_年_不正")
                        Return False
                    End If
                    m_年 = wstr

                Case ITEM_月日
                    wstr = StringProcessor.RemoveQuote(sa(ITEM_月日)).Trim
                    If Not Integer.TryParse(wstr, wnum) Then
                        m_lastError = ma.GetMessage("CF_月日_不正")
                        Return False
                    End If
                    m_月日 = wstr

                Case ITEM_時
                    wstr = StringProcessor.RemoveQuote(sa(ITEM_時)).Trim
                    If Not Integer.TryParse(wstr, wnum) Then
                        m_lastError = ma.GetMessage("CF_時_不正")
                        Return False
                    End If

                    If wnum > 24 Then
                        m_lastError = ma.GetMessage("CF_時_不正")
                        Return False
                    End If
                    m_時 = wstr

                Case ITEM_分秒
                    wstr = StringProcessor.RemoveQuote(sa(ITEM_分秒)).Trim
                    ' Quotes are removed and the raw field is left-padded to four characters from
                    ' the right. The first two characters give minutes and the last two give
                    ' seconds. For example "512" becomes " 512", giving minutes "5" and seconds
                    ' "12", and "7" gives no minutes and seconds "7".
                    Dim smm As String = StringProcessor.RemoveQuote(Strings.Right(Strings.Space(4) & sa(ITEM_分秒).Replace("""", ""), 4)).Substring(0, 2).Trim
                    If smm.Trim <> "" Then
                        If Not Integer.TryParse(smm, wnum) Then
                            m_lastError = ma.GetMessage("CF_分秒_不正")
                            Return False
                        End If
                        smm = StringProcessor.FillChar(smm, 2, "0"c, True)
                        ' String comparison is valid here only because both sides are two digits
                        ' after padding, such as "05" against "59".
                        If smm > "59" Then
                            m_lastError = ma.GetMessage("CF_分秒_不正")
                            Return False
                        End If
                    End If
                    Dim ss As String = StringProcessor.RemoveQuote(Strings.Right(Strings.Space(4) & sa(ITEM_分秒).Replace("""", ""), 4)).Substring(2, 2).Trim
                    If Not Integer.TryParse(ss, wnum) Then
                        m_lastError = ma.GetMessage("CF_分秒_不正")
                        Return False
                    End If
                    ss = StringProcessor.FillChar(ss, 2, "0"c, True)
                    If ss > "59" Then
                        m_lastError = ma.GetMessage("CF_分秒_不正")
                        Return False
                    End If
                    ' The stored value is the trimmed field, not the padded parts, and the 時刻
                    ' property re-splits it by length.
                    m_分秒 = wstr

                Case ITEM_深度
                    ' Decimal.TryParse writes straight into the field; the multiply and round that
                    ' follow then change it in place.
                    If Not Decimal.TryParse(StringProcessor.RemoveQuote(sa(ITEM_深度)).Trim, m_深度) Then
                        m_lastError = ma.GetMessage("CF_深度_不正")
                        Return False
                    End If
                    m_深度 *= COEF_深度
                    m_深度 = System.Math.Round(m_深度, RNDPLACE_深度)
                Case ITEM_フィード速度
                    If Not Decimal.TryParse(StringProcessor.RemoveQuote(sa(ITEM_フィード速度)).Trim, m_フィード速度) Then
                        m_lastError = ma.GetMessage("CF_フィード速度_不正")
                        Return False
                    End If
                    m_フィード速度 *= COEF_フィード速度
                    m_フィード速度 = System.Math.Round(m_フィード速度, RNDPLACE_フィード速度)
                Case ITEM_瞬時流量
                    If Not Decimal.TryParse(StringProcessor.RemoveQuote(sa(ITEM_瞬時流量)).Trim, m_瞬時流量) Then
                        m_lastError = ma.GetMessage("CF_瞬時流量_不正")
                        Return False
                    End If
                    m_瞬時流量 *= COEF_瞬時流量
                    m_瞬時流量 = System.Math.Round(m_瞬時流量, RNDPLACE_瞬時流量)
                Case ITEM_積算流量
                    If Not Decimal.TryParse(StringProcessor.RemoveQuote(sa(ITEM_積算流量)).Trim, m_積算流量) Then
                        m_lastError = ma.GetMessage("CF_積算流量_不正")
                        Return False
                    End If
                    m_積算流量 *= COEF_積算流量
                    m_積算流量 = System.Math.Round(m_積算流量, RNDPLACE_積算流量)
                Case ITEM_回転数
                    If Not Decimal.TryParse(StringProcessor.RemoveQuote(sa(ITEM_回転数)).Trim, m_回転数) Then
                        m_lastError = ma.GetMessage("CF_回転数_不正")
                        Return False
                    End If
                    m_回転数 *= COEF_回転数
                    m_回転数 = System.Math.Round(m_回転数, RNDPLACE_回転数)
                Case ITEM_積算回転
                    If Not Decimal.TryParse(StringProcessor.RemoveQuote(sa(ITEM_積算回転)).Trim, m_積算回転数) Then
                        m_lastError = ma.GetMessage("CF_積算回転数_不正")
                        Return False
                    End If
                    m_積算回転数 *= COEF_積算回転数
                    m_積算回転数 = System.Math.Round(m_積算回転数, RNDPLACE_積算回転数)
                Case ITEM_回転トルク_電流
                    If Not Decimal.TryParse(StringProcessor.RemoveQuote(sa(ITEM_回転トルク_電流)).Trim, m_回転トルク_電流) Then
                        m_lastError = ma.GetMessage("CF_回転トルク_不正")
                        Return False
                    End If
                    ' The unscaled value is saved before scaling, so a raw 1234 leaves 1234 here
                    ' and 12.34 in m_回転トルク_電流.
                    m_回転トルク_電流_nocoeff = m_回転トルク_電流

                    m_回転トルク_電流 *= COEF_回転トルク
                    m_回転トルク_電流 = System.Math.Round(m_回転トルク_電流, RNDPLACE_回転トルク)
                Case ITEM_圧入力
                    If Not Decimal.TryParse(StringProcessor.RemoveQuote(sa(ITEM_圧入力)).Trim, m_圧入力) Then
                        m_lastError = ma.GetMessage("CF_圧入力_不正")
                        Return False
                    End If
                    m_圧入力 *= COEF_圧入力
                    m_圧入力 = System.Math.Round(m_圧入力, RNDPLACE_圧入力)
                Case ITEM_種別
                    If Not Integer.TryParse(StringProcessor.RemoveQuote(sa(ITEM_種別)).Trim, m_種別) Then
                        m_lastError = ma.GetMessage("CF_圧入力_不正")
                        Return False
                    End If
                    m_種別 = CType(m_種別, Integer)
                Case ITEM_現場名1
                    ' The site name is built in item order: item 17 resets it and items 18 and 19
                    ' append. The parts are not trimmed, and if 17 is not listed the appended
                    ' parts add to the previous value.
                    m_現場名 = StringProcessor.RemoveQuote(sa(ITEM_現場名1))
                Case ITEM_現場名2
                    m_現場名 += StringProcessor.RemoveQuote(sa(ITEM_現場名2))
                Case ITEM_現場名3
                    m_現場名 += StringProcessor.RemoveQuote(sa(ITEM_現場名3))
            End Select
        Next
        Return True
    End Function
    ''' <summary>
    ''' This record's LastError is cleared first, and the copy starts with an empty LastError
    ''' because m_lastError is not copied. Every other field is copied; all are strings or value
    ''' types.
    ''' </summary>
    Function Clone() As Object Implements System.ICloneable.Clone
        m_lastError = ""
        Return New CFDataRecord With {
            .m_日付 = Me.m_日付,
            .m_時刻 = Me.m_時刻,
            .m_号棟 = Me.m_号棟,
            .m_杭番 = Me.m_杭番,
            .m_年 = Me.m_年,
            .m_月日 = Me.m_月日,
            .m_時 = Me.m_時,
            .m_分秒 = Me.m_分秒,
            .m_深度 = Me.m_深度,
            .m_フィード速度 = Me.m_フィード速度,
            .m_瞬時流量 = Me.m_瞬時流量,
            .m_積算流量 = Me.m_積算流量,
            .m_回転数 = Me.m_回転数,
            .m_積算回転数 = Me.m_積算回転数,
            .m_回転トルク_電流 = Me.m_回転トルク_電流,
            .m_回転トルク_電流_nocoeff = Me.m_回転トルク_電流_nocoeff,
            .m_圧入力 = Me.m_圧入力,
            .m_種別 = Me.m_種別,
            .m_現場名 = Me.m_現場名
        }
    End Function
    ''' <summary>
    ''' Copies only the six date and time fields from refobj, leaving the measurements, identifiers,
    ''' kind and site name of this record as they were.
    ''' </summary>
    Sub Set日時(ByVal refobj As CFDataRecord)
        With Me
            .m_年 = refobj.m_年
            .m_月日 = refobj.m_月日
            .m_時 = refobj.m_時
            .m_分秒 = refobj.m_分秒
            .m_日付 = refobj.m_日付
            .m_時刻 = refobj.m_時刻
        End With
    End Sub
End Class
