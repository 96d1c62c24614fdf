Imports TELVOTOR.Util

''' <summary>
''' 先端処理羽根回数，先端処理羽根枚数等の多層データ
''' </summary>
''' <remarks></remarks>
Public Class GiTouchPanelMultilayerRecrod
    ''' <summary>
    ''' 空掘の有無
    ''' </summary>
    ''' <remarks></remarks>
    Public FLAG_空掘の有無 As Integer = 0

    ''' <summary>
    ''' ダブリングの有無
    ''' </summary>
    ''' <remarks></remarks>
    Public FLAG_ダブリングの有無 As Integer = 0

    ''' <summary>
    ''' 基準計算結果
    ''' </summary>
    ''' <remarks></remarks>
    Public 基準_計算結果 As Decimal = Nothing

    ''' <summary>
    ''' 基準羽根回数
    ''' </summary>
    ''' <remarks></remarks>
    Public 基準_羽根回数 As Decimal = Nothing

    ''' <summary>
    ''' 基準羽根枚数
    ''' </summary>
    ''' <remarks></remarks>
    Public 基準_羽根枚数 As Decimal = Nothing

    ''' <summary>
    ''' 先端処理_基準計算結果
    ''' </summary>
    ''' <remarks></remarks>
    Public 先端処理_基準_計算結果 As Decimal = Nothing

    ''' <summary>
    ''' 先端処理_基準羽根回数
    ''' </summary>
    ''' <remarks></remarks>
    Public 先端処理_基準_羽根回数 As Decimal = Nothing

    ''' <summary>
    ''' 先端処理_基準羽根枚数
    ''' </summary>
    ''' <remarks></remarks>
    Public 先端処理_基準_羽根枚数 As Decimal = Nothing

    ''' <summary>
    ''' 先端処理_実績計算結果
    ''' </summary>
    ''' <remarks></remarks>
    Public 先端処理_実績_計算結果 As Decimal = Nothing

    ''' <summary>
    ''' 先端処理_実績羽根回数
    ''' </summary>
    ''' <remarks></remarks>
    Public 先端処理_実績_羽根回数 As Decimal = Nothing

    ''' <summary>
    ''' 先端処理_実績羽根枚数
    ''' </summary>
    ''' <remarks></remarks>
    Public 先端処理_実績_羽根枚数 As Decimal = Nothing

    ''' <summary>
    ''' 着底判定_実施深度[0]～[4]
    ''' </summary>
    ''' <remarks></remarks>
    Public 着底判定_実施深度(4) As Decimal

    ''' <summary>
    ''' 着底判定_実施速度[0]～[4]
    ''' </summary>
    ''' <remarks></remarks>
    Public 着底判定_実施速度(4) As Decimal

    ''' <summary>
    ''' 着底判定_実施回転トルク[0]～[4]
    ''' </summary>
    ''' <remarks></remarks>
    Public 着底判定_実施回転トルク(4) As Decimal

    ''' <summary>
    ''' 工程
    ''' </summary>
    ''' <remarks></remarks>
    Public 工程(149) As Integer

    ''' <summary>
    ''' 深度
    ''' </summary>
    ''' <remarks></remarks>
    Public 深度(149) As Decimal

    ''' <summary>
    ''' 昇降速度
    ''' </summary>
    ''' <remarks></remarks>
    Public 昇降速度(149) As Decimal

    ''' <summary>
    ''' 実施流量毎ｍ
    ''' </summary>
    ''' <remarks></remarks>
    Public 実施流量毎m(149) As Decimal          '20120309

    ''' <summary>
    ''' 実施羽切回数毎ｍ
    ''' </summary>
    ''' <remarks></remarks>
    Public 実施羽切回数毎m(149) As Decimal      '20120309

    ''' <summary>
    ''' 回転トルク
    ''' </summary>
    ''' <remarks></remarks>
    Public 回転トルク(149) As Decimal

    '20140327 ADD START
    ''' <summary>
    ''' 圧入力
    ''' </summary>
    ''' <remarks></remarks>
    Public 圧入力(149) As Decimal
    '20140327 ADD END

    Private m_lastError As String = ""
    ''' <summary>
    ''' エラーメッセージを返します
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property LastError() As String
        Get
            Return m_lastError
        End Get
    End Property

    ''' <summary>
    ''' 引数のデータセットでインスタンスをパースします を取得します．
    ''' </summary>
    ''' <param name="s">MultiLayerData クラスのインスタンス</param>
    ''' <returns>True=成功し，インスタンスが有効になった </returns>
    ''' <remarks></remarks>
    Public Function Parse(ByVal s As MultilayerData) As Boolean
        Dim res As ResMessage = ResMessage.GetObject()
        Dim uset As UserSetting = UserSetting.GetObject(True)
        ' Cleared first so that a message from an earlier failed call does not survive a
        ' successful one.
        m_lastError = ""
        Try
            ' TryParse results are ignored. A value that does not parse is stored as 0 and Parse
            ' still returns True. Parsing follows the current culture's number format.
            Integer.TryParse(StringProcessor.RemoveQuote(s.FLAG_空掘の有無), _
                         Me.FLAG_空掘の有無)
            Integer.TryParse(StringProcessor.RemoveQuote(s.FLAG_ダブリングの有無), _
                         Me.FLAG_ダブリングの有無)
            Decimal.TryParse(StringProcessor.RemoveQuote(s.基準_計算結果), _
                         Me.基準_計算結果)
            Decimal.TryParse(StringProcessor.RemoveQuote(s.基準_羽根回数), _
                         Me.基準_羽根回数)
            Decimal.TryParse(StringProcessor.RemoveQuote(s.基準_羽根枚数), _
                         Me.基準_羽根枚数)
            Decimal.TryParse(StringProcessor.RemoveQuote(s.先端処理_基準_計算結果), _
                         Me.先端処理_基準_計算結果)
            Decimal.TryParse(StringProcessor.RemoveQuote(s.先端処理_基準_羽根回数), _
                         Me.先端処理_基準_羽根回数)
            Decimal.TryParse(StringProcessor.RemoveQuote(s.先端処理_基準_羽根枚数), _
                         Me.先端処理_基準_羽根枚数)
            Decimal.TryParse(StringProcessor.RemoveQuote(s.先端処理_実績_計算結果), _
                         Me.先端処理_実績_計算結果)
            Decimal.TryParse(StringProcessor.RemoveQuote(s.先端処理_実績_羽根回数), _
                         Me.先端処理_実績_羽根回数)
            Decimal.TryParse(StringProcessor.RemoveQuote(s.先端処理_実績_羽根枚数), _
                         Me.先端処理_実績_羽根枚数)

            '実数項目は桁数を調整して保存する(2013.10.10 追加)
            '2013.11.07 chg No.418 START
            For i As Integer = 0 To 5 - 1
                ' The bound of 5 matches the five elements of the 着底判定 arrays declared with upper
                ' bound 4. If s supplies fewer entries, the exception path returns False.
                Decimal.TryParse(StringProcessor.RemoveQuote(s.着底判定_実施深度(i)), _
                         Me.着底判定_実施深度(i))
                ' Rounded to one place away from zero before roundDecimalNof, so 12.25 becomes
                ' 12.3 rather than the banker's 12.2.
                Me.着底判定_実施深度(i) = NumericUtil.roundDecimalNof([Decimal].Round(Me.着底判定_実施深度(i), 1, MidpointRounding.AwayFromZero), 1, 1)     '--- NO010 2013/03/29
                Decimal.TryParse(StringProcessor.RemoveQuote(s.着底判定_実施速度(i)), _
                         Me.着底判定_実施速度(i))
                ' Speed keeps no decimals, so 2.5 becomes 3.
                Me.着底判定_実施速度(i) = NumericUtil.roundDecimalNof([Decimal].Round(Me.着底判定_実施速度(i), 0, MidpointRounding.AwayFromZero), 1, 0)
                Decimal.TryParse(StringProcessor.RemoveQuote(s.着底判定_実施回転トルク(i)), _
                         Me.着底判定_実施回転トルク(i))
                ' Torque keeps two places, so 1.005 becomes 1.01.
                Me.着底判定_実施回転トルク(i) = NumericUtil.roundDecimalNof([Decimal].Round(Me.着底判定_実施回転トルク(i), 2, MidpointRounding.AwayFromZero), 1, 2)   '20130329
            Next
            ' end of loop: for i as Integer = 0 to 5
            For i As Integer = 0 To 150 - 1
                ' The 150 rows match the arrays declared with upper bound 149.
                Integer.TryParse(StringProcessor.RemoveQuote(s.工程(i)), Me.工程(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.深度(i)), Me.深度(i))
                ' Speed is rounded to one place like the landing depth. Depth, flow, blade-cut
                ' count and press-in force keep their parsed precision.
                Decimal.TryParse(StringProcessor.RemoveQuote(s.昇降速度(i)), _
                         Me.昇降速度(i))
                'MOD 20121226 for 最大100m対応　No.347
                '--- NO008 2013/03/29
                Me.昇降速度(i) = NumericUtil.roundDecimalNof([Decimal].Round(Me.昇降速度(i), 1, MidpointRounding.AwayFromZero), 1, 1)
                Decimal.TryParse(StringProcessor.RemoveQuote(s.実施流量毎m(i)), _
                         Me.実施流量毎m(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.実施羽切回数毎m(i)), _
                         Me.実施羽切回数毎m(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.回転トルク(i)), _
                         Me.回転トルク(i))
                Me.回転トルク(i) = NumericUtil.roundDecimalNof([Decimal].Round(Me.回転トルク(i), 2, MidpointRounding.AwayFromZero), 1, 2)   '20130329
                '20140327 ADD START
                Decimal.TryParse(StringProcessor.RemoveQuote(s.圧入力(i)), Me.圧入力(i))
                '20140327 ADD END
            Next
            ' end of loop: for i as Integer = 0 to 150
        Catch ex As Exception
            '20120215 ↓↓↓↓↓ エラーメッセージの誤りを修正
            m_lastError = String.Format(res.GetMessage("CF_異常データ"), ex.Message)
            ' Fields assigned before the failure keep their new values and later ones keep their
            ' old values, so the instance is only partly updated when False is returned.
            Return False
        End Try
        Return True
    End Function

End Class
