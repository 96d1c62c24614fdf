Imports TELVOTOR_LanriVik.CsvFileUtil
Imports System.Text

''' <summary>
''' 計測管理よりエクスポートされた施工時データ CSV ファイルです.
''' </summary>
Public Class CFSECFile

	''' <summary>
	''' Read sets 問題あり when the reader reports error text, and 不明なエラー when it returns Nothing. The
	''' 不明なエラー check runs last and overrides 問題あり.
	''' </summary>
	Public Enum ReadResult
		問題なし
		問題あり
		不明なエラー
	End Enum

	Private m_filename As String = Nothing
	''' <summary>
	''' Nothing until Read runs. Each Read overwrites it with the reader's result, including
	''' Nothing.
	''' </summary>
	Private m_records As List(Of CFSECDataRecord) = Nothing


	Private m_lastError As String = ""
	Public ReadOnly Property LastError() As String
		Get
			Return m_lastError
		End Get
	End Property

	''' <summary>
	''' -1 means no failing row. Read resets it to -1 before reading.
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


	Public Property Records() As List(Of CFSECDataRecord)
		Get
			Return m_records
		End Get
		Set(ByVal value As List(Of CFSECDataRecord))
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

		Dim reader As New CFSECDataReader()
		m_lastError = ""
		m_lastErrorRow = -1
		m_records = reader.Read(m_filename)
		If reader.LastError.Trim.Length > 0 Then
			m_lastError = reader.LastError
			m_lastErrorRow = reader.LastErrorRow
			rval = ReadResult.問題あり
		End If
		' Runs after the error check, so a missing list outranks a reported error.
		If m_records Is Nothing Then
			rval = ReadResult.不明なエラー
		End If
		Return rval
	End Function

	''' <summary>
	''' SectionData を生成.
	''' </summary>
	Public Function GenSectionData(Optional ByVal p As Pile = Nothing) As SectionData

		' Returns Nothing before Read, or when the file produced no rows.
		If m_records Is Nothing OrElse m_records.Count() <= 0 Then
			Return Nothing
		End If

		' Builds one SectionData from the first record only. Any further records in m_records are
		' ignored.
		Dim sd As New SectionData
		m_lastError = ""

		' Without p, 杭 and 杭ID keep the SectionData defaults.
		If p IsNot Nothing Then
			sd.杭 = p
			sd.杭ID = p.杭ID
		End If


		sd.日付 = m_records(0).日付
		sd.時間 = m_records(0).時間
		sd.号棟 = m_records(0).号棟
		sd.杭番 = m_records(0).杭番

		' Copies 21 entries, indices 0 to 20, which matches the size of the record's arrays.
		For i As Integer = 0 To 20
			sd.区間深度(i) = m_records(0).区間深度(i)
			sd.区間流量(i) = m_records(0).区間流量(i)
			sd.区間羽根切(i) = m_records(0).区間羽根切(i)
		Next

		sd.空掘長 = m_records(0).空掘長

		Return sd

	End Function

	''' <summary>
	''' ZL に対応する SEC のファイル名...というか杭符号.
	''' </summary>
	Public Shared Function GuessFromZLFileName(ByVal zlFilename As String) As String

		' Behaves the same as CFClassFile.GuessFromZLFileName. For example, "ZL7.csv" becomes
		' "SA7.csv", and a non-matching name gives "".
		Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match( _
		 zlFilename _
		 , "^ZL([0-9]+)(\.csv)" _
		 , System.Text.RegularExpressions.RegexOptions.IgnoreCase)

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
