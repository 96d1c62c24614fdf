''' <summary>
''' タッチパネルデータの杭1本分の自動運転柱状データを読み込むクラス
''' </summary>
Public NotInheritable Class GiTouchPanelAutoOCReader
    Inherits GiTouchPanelSubReader(Of GiTouchPanelAutoOCRecord, AutoOperationColumnar)

    ''' <summary>杭に1件だけあるデータを、1件の一覧として読む</summary>
    Protected Overrides Function GetDatas(ByVal datas As PileAndResults) As List(Of AutoOperationColumnar)
        ' Without the single item the base Read gets Nothing and returns an empty list without
        ' setting an error.
        If datas.AutoOperationColumnar Is Nothing Then Return Nothing
        Return New List(Of AutoOperationColumnar) From {datas.AutoOperationColumnar}
    End Function

    Protected Overrides Function Parse(ByVal rec As GiTouchPanelAutoOCRecord, ByVal data As AutoOperationColumnar, ByRef errorMessage As String) As Boolean
        ' On failure the record's LastError is passed up, and the base reader stores it with the
        ' item's 1-based index.
        If rec.Parse(data) Then Return True
        errorMessage = rec.LastError
        Return False
    End Function

End Class
