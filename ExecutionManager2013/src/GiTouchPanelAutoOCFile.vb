Imports TELVOTOR_LanriVik.CsvFileUtil

''' <summary>
''' GiTouchPanelAutoOCFile(FILE_OFFSET)
''' </summary>
''' <remarks>１レコードは複数行数からなる</remarks>
Public Class GiTouchPanelAutoOCFile


	''' <summary>
	''' 問題あり means the reader set error text. 不明なエラー means it returned Nothing, and it overrides
	''' 問題あり.
	''' </summary>
	Public Enum ReadResult
		問題なし
		問題あり
		不明なエラー
	End Enum

	''' <summary>
	''' The reader reads from this object rather than from a file name.
	''' </summary>
	Private m_datas As PileAndResults = Nothing
	Private m_records As List(Of GiTouchPanelAutoOCRecord) = Nothing


	Private m_lastError As String = ""
	Public ReadOnly Property LastError() As String
		Get
			Return m_lastError
		End Get
	End Property

	Private m_lastErrorRow As Integer = -1
	Public ReadOnly Property LastErrorRow() As Integer
		Get
			Return m_lastErrorRow
		End Get
	End Property

	Public Sub New(ByVal datas As PileAndResults)
		m_datas = datas
	End Sub


	Public Property Records() As List(Of GiTouchPanelAutoOCRecord)
		Get
			Return m_records
		End Get
		Set(ByVal value As List(Of GiTouchPanelAutoOCRecord))
			m_records = value
		End Set
	End Property


	''' <summary>
	''' ファイルの読み込み.
	''' </summary>
	''' <returns>問題なく読み込めた場合 問題なし</returns>
	''' <remarks>読み込めた場合でも、問題がある場合 問題あり</remarks>
	Public Function Read() As ReadResult

		Dim rval As ReadResult = ReadResult.問題なし

		Dim reader As New GiTouchPanelAutoOCReader()
		m_lastError = ""
		m_lastErrorRow = -1
		' Overwrites earlier records on every call, even when the reader returns Nothing.
		m_records = reader.Read(m_datas)
		If reader.LastError.Trim.Length > 0 Then
			m_lastError = reader.LastError
			m_lastErrorRow = reader.LastErrorRow
			rval = ReadResult.問題あり
		End If
		' Checked after the error text, so a Nothing result always reports 不明なエラー.
		If m_records Is Nothing Then
			rval = ReadResult.不明なエラー
		End If
		Return rval
	End Function

	''' <summary>
	''' AutoOperationColumnar を生成.
	''' </summary>
	Public Function GenAutoOC(Optional ByVal p As Pile = Nothing) As AutoOperationColumnar

		' Returns Nothing before Read or when no records were produced.
		If m_records Is Nothing OrElse m_records.Count() = 0 Then
			Return Nothing
		End If

		m_lastError = ""

		' Built from the first record only. Per the class remarks, that record already spans
		' several lines.
		Dim aoc As New AutoOperationColumnar

		' Without p, 杭 and 杭ID stay at their AutoOperationColumnar defaults.
		If p IsNot Nothing Then
			aoc.杭 = p
			aoc.杭ID = p.杭ID
		End If

		aoc.杭天部練り返し深度 = m_records(0).杭天部練り返し深度
		aoc.下段上端深度 = m_records(0).下段上端深度
		aoc.上段下端深度 = m_records(0).上段下端深度
		aoc.着底部練り返し深度 = m_records(0).着底部練り返し深度


		' Copies 30 entries, indices 0 to 29, for each process-step array.
		For i As Integer = 0 To 29
			aoc.工程選択(i) = m_records(0).工程選択(i)
			aoc.スラリー吐出量(i) = m_records(0).スラリー吐出量(i)
			aoc.基準流量(i) = m_records(0).基準流量(i)
			aoc.基準速度(i) = m_records(0).基準速度(i)
			aoc.停滞時間(i) = m_records(0).停滞時間(i)
			aoc.羽切確保制御(i) = m_records(0).羽切確保制御(i)
		Next

		' 回転方向 is copied over the same 0 to 29 range in a separate loop.
		For i As Integer = 0 To 29

			aoc.回転方向(i) = m_records(0).回転方向(i)

		Next

		Return aoc

	End Function
End Class
