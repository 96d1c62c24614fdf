' Builds header, detail-line and footer data from the same in-memory pile, execution results and
' print flag, and holds them together behind read-only properties.
Imports TelreVio.Util
Imports TELVOTOR.Util

Namespace Graph.Piece
	''' <summary>
	''' 杭打ち図データセット管理クラス
	''' </summary>
	Public NotInheritable Class GraphDataSet
		''' <summary>
		''' ヘッダー部
		''' </summary>
		Private m_headerPartData As HeaderPartData
		Public ReadOnly Property HeaderPartData() As HeaderPartData
			Get
				Return Me.m_headerPartData
			End Get
		End Property


		''' <summary>
		''' 明細
		''' </summary>
		Private m_linePartDatas As List(Of LinePartData)
		''' <summary>
		''' Returns the stored list itself, so callers share and can change its contents.
		''' </summary>
		Public ReadOnly Property LinePartDatas() As List(Of LinePartData)
			Get
				Return Me.m_linePartDatas
			End Get
		End Property


		''' <summary>
		''' フッター部
		''' </summary>
		Private m_footerPartData As FooterPartData
		Public ReadOnly Property FooterPartData() As FooterPartData
			Get
				Return Me.m_footerPartData
			End Get
		End Property


		''' <summary>
		''' メモリ上のオブジェクトから各要素を作成する
		''' </summary>
		''' <param name="forPrint">印刷用の値に変換する場合指定する</param>
		Public Shared Function CreateFromMemory(p As Pile, ers As List(Of ExecutionResult), secd As SectionData, ByVal par_現場名有無 As HeaderPartData.RepType, Optional forPrint As Boolean = False) As GraphDataSet
			' The three fields stay Nothing unless filled here.
			Dim gds As New GraphDataSet
			gds.m_headerPartData = New HeaderPartData()
			gds.m_headerPartData.LoadFromMemory(p, ers, par_現場名有無, forPrint)

			' Detail lines take neither the section data nor the site-name setting.
			gds.m_linePartDatas = LinePartData.CreateObjectList(p, ers, forPrint)

			gds.m_footerPartData = New FooterPartData()
			' Only the footer receives the section data; all three parts get the same forPrint
			' flag.
			gds.m_footerPartData.LoadFromMemory(p, ers, secd, forPrint)

			Return gds

		End Function

	End Class

End Namespace
