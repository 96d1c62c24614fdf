''' <summary>
''' タッチパネルデータの杭1本分の階層設定を読み込むクラス
''' </summary>
Public NotInheritable Class GiTouchPanelClassSettingReader
    Inherits GiTouchPanelSubReader(Of GiTouchPanelClassSettingRecrod, ClassSetting)

    Protected Overrides Function GetDatas(ByVal datas As PileAndResults) As List(Of ClassSetting)
        ' The pile's list is passed through unchanged. Nothing gives an empty result and no error
        ' from the base Read.
        Return datas.ClassSettings
    End Function

    Protected Overrides Function Parse(ByVal rec As GiTouchPanelClassSettingRecrod, ByVal data As ClassSetting, ByRef errorMessage As String) As Boolean
        ' On failure the record's LastError is handed to the base reader, which keeps only the
        ' first one.
        If rec.Parse(data) Then Return True
        errorMessage = rec.LastError
        Return False
    End Function

End Class
