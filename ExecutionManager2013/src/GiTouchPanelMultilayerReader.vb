''' <summary>
''' タッチパネルデータの杭1本分の多層データを読み込むクラス
''' </summary>
Public NotInheritable Class GiTouchPanelMultilayerReader
    Inherits GiTouchPanelSubReader(Of GiTouchPanelMultilayerRecrod, MultilayerData)

    Protected Overrides Function GetDatas(ByVal datas As PileAndResults) As List(Of MultilayerData)
        ' The pile's list is passed through unchanged. Nothing gives an empty result and no error
        ' from the base Read.
        Return datas.MultilayerDatas
    End Function

    Protected Overrides Function Parse(ByVal rec As GiTouchPanelMultilayerRecrod, ByVal data As MultilayerData, ByRef errorMessage As String) As Boolean
        ' On failure the record's LastError is handed to the base reader, which keeps only the
        ' first one.
        If rec.Parse(data) Then Return True
        errorMessage = rec.LastError
        Return False
    End Function

End Class
