Imports TELVOTOR_LanriVik.CsvFileUtil
Imports TELVOTOR

''' <summary>
''' 計測管理よりエクスポートされた施工時データ CSV ファイルの基となります.
''' </summary>
Public Class CFSECDataRecord

	Public 日付 As String = ""
	Public 時間 As String = ""
	Public 号棟 As String = ""
	Public 杭番 As String = ""
	''' <summary>
	''' New Decimal(20) {} allocates 21 elements, indices 0 to 20. Each array is filled from one
	''' column of every triple in the row.
	''' </summary>
	Public 区間深度() As Decimal = New Decimal(20) {}
	Public 区間流量() As Decimal = New Decimal(20) {}
	Public 区間羽根切() As Decimal = New Decimal(20) {}
	Public 空掘長 As Decimal = New Decimal()

	Private m_lastError As String = ""
	Public ReadOnly Property LastError() As String
		Get
			Return m_lastError
		End Get
	End Property

	''' <summary>
	''' <para>1行分のCSVをパースして各項目にセットします。</para>
	''' <para>一部の項目を無視します。</para>
	''' <para>スケールは変換しません。</para>
	''' <para>単位については、各項目のコメントもご参照ください。</para>
	''' </summary>
	''' <param name="s">CSV の1行が入っている必要があります.</param>
	''' <returns>問題なく読み込めた場合やや寛容にデータを読み込んだ場合 True</returns>
	Public Function Parse(ByVal s As String) As Boolean

		' The line is split at every comma, and quotes are removed from each field afterwards.
		Dim vals As String() = s.Split(",")

		Dim rm As ResMessage = ResMessage.GetObject()

		m_lastError = ""

		If vals.Length = 0 Then
			m_lastError = rm.GetMessage("CF_項目不足")
			Return False
		End If

		' The expected layout is four text fields, then 21 triples of depth, flow and blade
		' values, then 空掘長: 68 columns in all. A shorter row throws inside the Try and returns
		' False with the message. Extra columns are ignored.
		Try

			Dim idx As Integer = 0

			日付 = StringProcessor.RemoveQuote(vals(idx)).Trim() : idx += 1
			時間 = StringProcessor.RemoveQuote(vals(idx)).Trim() : idx += 1
			号棟 = StringProcessor.RemoveQuote(vals(idx)).Trim() : idx += 1
			杭番 = StringProcessor.RemoveQuote(vals(idx)).Trim() : idx += 1

			For i As Integer = 0 To 20

				' A failed TryParse sets the element to 0 and parsing continues, so non-numeric
				' cells become zero instead of rejecting the row.
				Decimal.TryParse(StringProcessor.RemoveQuote(vals(idx)), 区間深度(i)) : idx += 1
				Decimal.TryParse(StringProcessor.RemoveQuote(vals(idx)), 区間流量(i)) : idx += 1
				Decimal.TryParse(StringProcessor.RemoveQuote(vals(idx)), 区間羽根切(i)) : idx += 1

			Next

			Decimal.TryParse(StringProcessor.RemoveQuote(vals(idx)), 空掘長) : idx += 1

		Catch ex As Exception
			' Fields assigned before the exception keep their new values. Only the first four text
			' fields and some array elements may have been updated.
			m_lastError = String.Format(rm.GetMessage("CF_異常データ"), ex.Message)
			Return False
		End Try

		Return True

	End Function
End Class
