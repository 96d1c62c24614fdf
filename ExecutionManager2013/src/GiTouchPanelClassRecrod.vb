Imports TELVOTOR_LanriVik.CsvFileUtil
Imports TELVOTOR

''' <summary>
''' GiTouchPanelClassFile から読み込んだ1行分のデータコンテナ.
''' </summary>
Public Class GiTouchPanelClassRecrod

	''' <summary>
	''' All values start empty or zero, and Parse overwrites them. A field whose parse fails reads
	''' as zero.
	''' </summary>
	Public 日付 As String = ""
	Public 時間 As String = ""

	Public 号棟 As String = ""
	Public 杭番 As String = ""

	Public 添加量 As Decimal = New Decimal()
	Public 杭径 As Decimal = New Decimal()
	Public 空掘深度 As Decimal = New Decimal()

	Public 階層流量 As Decimal = New Decimal()
	Public 階層羽根切 As Decimal = New Decimal()
	''' <summary>
	''' New Decimal(53) {} gives 54 elements, indices 0 to 53, which are split by Parse into two
	''' loops.
	''' </summary>
	Public 区間深度() As Decimal = New Decimal(53) {}
	Public 区間流量() As Decimal = New Decimal(53) {}
	Public 流量() As Decimal = New Decimal(53) {}
	Public 区間羽根() As Decimal = New Decimal(53) {}
	Public 羽根切回数() As Decimal = New Decimal(53) {}
	Public 貫入速度() As Decimal = New Decimal(53) {}
	''' <summary>
	''' The judgment arrays are Integer. Parse fills them through Decimal.TryParse, so each value is
	''' converted back to Integer when written.
	''' </summary>
	Public 流量判定() As Integer = New Integer(53) {}
	Public 羽根切判定() As Integer = New Integer(53) {}

	Public 回転トルク As Integer = 0
	Public 圧入力 As Integer = 0

	Private m_lastError As String = ""
	Public ReadOnly Property LastError() As String
		Get
			Return m_lastError
		End Get
	End Property

	''' <summary>
	''' <para>パース（メンバ変数に代入）.</para>
	''' <para>ClassData と同じ単位系ということにしておく.</para>
	''' </summary>
	Public Function Parse(ByVal s As ClassData) As Boolean

		' The source is a ClassData. Each member passes through RemoveQuote and TryParse, so
		' unparseable values become zero instead of failing.
		Dim rm As ResMessage = ResMessage.GetObject()

		Dim us As UserSetting = UserSetting.GetObject(True)

		' sc is 10^0, which equals 1. The divisions in Parse therefore leave values unchanged: for
		' example, 12.5 / 1 stays 12.5.
		Dim sc As Decimal = CDec(10 ^ 0)

		m_lastError = ""

		Try
			日付 = StringProcessor.RemoveQuote(s.日付).Trim()
			時間 = StringProcessor.RemoveQuote(s.時間).Trim()
			号棟 = StringProcessor.RemoveQuote(s.号棟).Trim()
			杭番 = StringProcessor.RemoveQuote(s.杭番).Trim()
			Decimal.TryParse(StringProcessor.RemoveQuote(s.添加量), 添加量)
			Decimal.TryParse(StringProcessor.RemoveQuote(s.杭径), 杭径)
			Decimal.TryParse(StringProcessor.RemoveQuote(s.空掘深度), 空掘深度)
			Decimal.TryParse(StringProcessor.RemoveQuote(s.階層流量), 階層流量)
			Decimal.TryParse(StringProcessor.RemoveQuote(s.階層羽根切), 階層羽根切)

			' Within each half, only 区間流量 and 流量 are divided by sc. 階層流量 is divided once after
			' both loops, and no other field is scaled.
			For i As Integer = 0 To 26
				Decimal.TryParse(StringProcessor.RemoveQuote(s.区間深度(i)), 区間深度(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.区間流量(i)), 区間流量(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.流量(i)), 流量(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.区間羽根(i)), 区間羽根(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.羽根切回数(i)), 羽根切回数(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.貫入速度(i)), 貫入速度(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.流量判定(i)), 流量判定(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.羽根切判定(i)), 羽根切判定(i))

				区間流量(i) = 区間流量(i) / sc
				流量(i) = 流量(i) / sc

			Next

			' Integer.TryParse rejects text with a decimal part such as "1.5", so that text gives
			' 0.
			Integer.TryParse(StringProcessor.RemoveQuote(s.回転トルク), 回転トルク)
			Integer.TryParse(StringProcessor.RemoveQuote(s.圧入力), 圧入力)

			' Repeats the first loop's parsing for the upper 27 indices.
			For i As Integer = 27 To 53
				Decimal.TryParse(StringProcessor.RemoveQuote(s.区間深度(i)), 区間深度(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.区間流量(i)), 区間流量(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.流量(i)), 流量(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.区間羽根(i)), 区間羽根(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.羽根切回数(i)), 羽根切回数(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.貫入速度(i)), 貫入速度(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.流量判定(i)), 流量判定(i))
				Decimal.TryParse(StringProcessor.RemoveQuote(s.羽根切判定(i)), 羽根切判定(i))

				区間流量(i) = 区間流量(i) / sc
				流量(i) = 流量(i) / sc

			Next

			階層流量 = 階層流量 / sc


		Catch ex As Exception
			' Fields parsed before the exception keep their new values, and the method returns
			' False.
			m_lastError = String.Format(rm.GetMessage("CF_異常データ"), ex.Message)
			Return False
		End Try

		Return True

	End Function


End Class
