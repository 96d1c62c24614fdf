''' <summary>
''' タッチパネルデータの杭1本分の区間データを読み込むクラス
''' </summary>
Public NotInheritable Class GiTouchPanelSecReader
    Inherits GiTouchPanelSubReader(Of GiTouchPanelSecRecord, SectionData)

    ''' <summary>杭に1件だけあるデータを、1件の一覧として読む</summary>
    Protected Overrides Function GetDatas(ByVal datas As PileAndResults) As List(Of SectionData)
        ' Without the single item the base Read gets Nothing and returns an empty list with no
        ' error, unlike the main panel reader.
        If datas.SectionData Is Nothing Then Return Nothing
        Return New List(Of SectionData) From {datas.SectionData}
    End Function

    Protected Overrides Function Parse(ByVal rec As GiTouchPanelSecRecord, ByVal data As SectionData, ByRef errorMessage As String) As Boolean
        ' On failure the record's LastError is passed up to be stored with the item index.
        If rec.Parse(data) Then Return True
        errorMessage = rec.LastError
        Return False
    End Function

End Class
