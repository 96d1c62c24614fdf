''' <summary>
''' タッチパネルデータの杭1本分の階層データを読み込むクラス
''' </summary>
Public NotInheritable Class GiTouchPanelClassReader
    Inherits GiTouchPanelSubReader(Of GiTouchPanelClassRecrod, ClassData)

    Protected Overrides Function GetDatas(ByVal datas As PileAndResults) As List(Of ClassData)
        ' The pile's list is passed through as is. Nothing makes the base Read return an empty
        ' list with no error.
        Return datas.ClassDatas
    End Function

    Protected Overrides Function Parse(ByVal rec As GiTouchPanelClassRecrod, ByVal data As ClassData, ByRef errorMessage As String) As Boolean
        ' On failure the record's LastError becomes the message the base reader reports.
        If rec.Parse(data) Then Return True
        errorMessage = rec.LastError
        Return False
    End Function

End Class
