Imports TELVOTOR_LanriVik.CsvFileUtil
Imports System.Text

''' <summary>
''' 計測管理よりエクスポートされた施工時データ CSV ファイルです.
''' </summary>
Public Class CFClassFile

	''' <summary>
	''' Read maps the reader's outcome to these values. 問題なし means the reader set no error text and
	''' returned records. 問題あり means the reader set error text. 不明なエラー means the reader returned
	''' Nothing, and it takes precedence over 問題あり.
	''' </summary>
	Public Enum ReadResult
		問題なし
		問題あり
		不明なエラー
	End Enum

	Private m_filename As String = Nothing
	''' <summary>
	''' Stays Nothing until Read runs. Each Read replaces it with the reader's result, even when
	''' that result is Nothing. The Records setter can also replace it.
	''' </summary>
	Private m_records As List(Of CFClassDataRecord) = Nothing


	Private m_lastError As String = ""
	Public ReadOnly Property LastError() As String
		Get
			Return m_lastError
		End Get
	End Property

	''' <summary>
	''' -1 means no failing row. Read resets it to -1 before each read.
	''' </summary>
	Private m_lastErrorRow As Integer = -1
	Public ReadOnly Property LastErrorRow() As Integer
		Get
			Return m_lastErrorRow
		End Get
	End Property

	''' <summary>
	''' FileName
	''' </summary>
	Public Sub New(ByVal filename As String)
		m_filename = filename
	End Sub

	Public ReadOnly Property FileName() As String
		Get
			Return m_filename
		End Get
	End Property


	Public Property Records() As List(Of CFClassDataRecord)
		Get
			Return m_records
		End Get
		Set(ByVal value As List(Of CFClassDataRecord))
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

		Dim reader As New CFClassDataReader()
		m_lastError = ""
		m_lastErrorRow = -1
		m_records = reader.Read(m_filename)
		' A whitespace-only LastError from the reader counts as no error, because of the Trim.
		If reader.LastError.Trim.Length > 0 Then
			m_lastError = reader.LastError
			m_lastErrorRow = reader.LastErrorRow
			rval = ReadResult.問題あり
		End If
		' This check runs after the error check, so a Nothing result reports 不明なエラー even when the
		' reader also set error text.
		If m_records Is Nothing Then
			rval = ReadResult.不明なエラー
		End If
		Return rval
	End Function

	''' <summary>
	''' ClassData を生成.
	''' </summary>
	Public Function GenClassDatas(Optional ByVal p As Pile = Nothing) As List(Of ClassData)

		' Returns Nothing, not an empty list, both before Read and when the file gave no records.
		If m_records Is Nothing OrElse m_records.Count = 0 Then
			Return Nothing
		End If

		m_lastError = ""
		Dim datas As New List(Of ClassData)

		For Each rec As CFClassDataRecord In m_records

			Dim d As New ClassData
			' When p is omitted, 杭 and 杭ID keep whatever ClassData sets by default.
			If p IsNot Nothing Then
				d.杭 = p
				d.杭ID = p.杭ID
			End If
			d.日付 = rec.日付
			d.時間 = rec.時間
			d.号棟 = rec.号棟
			d.杭番 = rec.杭番
			d.添加量 = rec.添加量
			d.杭径 = rec.杭径
			d.空掘深度 = rec.空掘深度
			d.階層流量 = rec.階層流量
			d.階層羽根切 = rec.階層羽根切
			' Copies only indices 0 through 26, which is 27 entries per array.
			For i As Integer = 0 To 26
				d.区間深度(i) = rec.区間深度(i)
				d.区間流量(i) = rec.区間流量(i)
				d.流量(i) = rec.流量(i)
				d.区間羽根(i) = rec.区間羽根(i)
				d.羽根切回数(i) = rec.羽根切回数(i)
				d.貫入速度(i) = rec.貫入速度(i)
				d.流量判定(i) = rec.流量判定(i)
				d.羽根切判定(i) = rec.羽根切判定(i)
			Next
			datas.Add(d)
		Next
		Return datas
	End Function

	''' <summary>
	''' ZL に対応する CF のファイル名...というか杭符号.
	''' </summary>
	Public Shared Function GuessFromZLFileName(ByVal zlFilename As String) As String

		' The match is case-insensitive and anchored only at the start. For example, "zl0012.CSV"
		' yields "SA0012.CSV", keeping the digits and the extension's case. "ZL5.csv.bak" also
		' matches and yields "SA5.csv".
		Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match( _
		 zlFilename _
		 , "^ZL([0-9]+)(\.csv)" _
		 , System.Text.RegularExpressions.RegexOptions.IgnoreCase)

		' A successful match of this pattern has exactly three groups: the whole match plus two
		' captures. Any name that does not match returns "".
		If m.Success AndAlso m.Groups.Count = 3 Then
			Dim gs As System.Text.RegularExpressions.GroupCollection = m.Groups
			Dim sb As New StringBuilder("SA")
			sb.Append(gs(1).Value)
			sb.Append(gs(2).Value)
			Return sb.ToString()
		Else
			Return ""
		End If
	End Function

End Class
