' Holds the fixed heading texts for the columns of the all-piles multilayer summary table. The
' headings cover the date, the pile count, daily and running lengths and volume, the cement and
' two additive columns, and remarks. CreateFromMemory fills every field with a literal string, so
' the result is the same whatever pars or for_print is passed. Parent labels such as Label_セメント
' are paired with sub-labels named Label_セメント_..., and those names match the Data_ fields of
' MultilayerDataSetPartAll.
Namespace Graph.MultilayerAll
    Public Class MultilayerColumnHeaderDataSetAll
        Public Label_月日 As String
        Public Label_本数 As String
        Public Label_本数_日計 As String
        Public Label_本数_累計 As String
        Public Label_日計 As String
        Public Label_日計_打設長 As String
        Public Label_日計_改良長 As String
        Public Label_日計_改良土量 As String
        Public Label_累計 As String
        Public Label_累計_打設長 As String
        Public Label_累計_改良長 As String
        Public Label_累計_改良土量 As String
        Public Label_セメント As String
        Public Label_セメント_入荷 As String
        Public Label_セメント_使用 As String
        Public Label_セメント_入荷累計 As String
        Public Label_セメント_使用累計 As String
        Public Label_セメント_残 As String
        Public Label_添加材1 As String
        Public Label_添加材1_入荷 As String
        Public Label_添加材1_使用 As String
        Public Label_添加材1_入荷累計 As String
        Public Label_添加材1_使用累計 As String
        Public Label_添加材1_残 As String
        Public Label_添加材2 As String
        Public Label_添加材2_入荷 As String
        Public Label_添加材2_使用 As String
        Public Label_添加材2_入荷累計 As String
        Public Label_添加材2_使用累計 As String
        Public Label_添加材2_残 As String
        Public Label_備考 As String

        ''' <summary>
        ''' Leaves every label as Nothing. CreateFromMemory is the way to get a filled set.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Shared Function CreateFromMemory(pars As List(Of PileAndResults), for_print As Boolean) As MultilayerColumnHeaderDataSetAll
            Dim dataset As New MultilayerColumnHeaderDataSetAll
            Dim gRm As ResMessage = ResMessage.GetObject()
            Dim gUs As UserSetting = UserSetting.GetObject(True)

            ' Some of these literals contain full-width spaces, for example between 月 and 日, and
            ' renderers receive them exactly as written.
            dataset.Label_月日 = "月　日"
            dataset.Label_本数 = "本数(本)"
            dataset.Label_本数_日計 = "日計"
            dataset.Label_本数_累計 = "累計"
            dataset.Label_日計 = "日　計"
            ' The text says 貫入長 although the field is named 打設長. The matching data column adds 改良長
            ' and 空掘深度 together.
            dataset.Label_日計_打設長 = "貫入長(m)"
            dataset.Label_日計_改良長 = "改良長(m)"
            dataset.Label_日計_改良土量 = "改良土量(m3)"
            dataset.Label_累計 = "累　計"
            dataset.Label_累計_打設長 = "貫入長(m)"
            dataset.Label_累計_改良長 = "改良長(m)"
            dataset.Label_累計_改良土量 = "改良土量(m3)"
            ' Only the parent labels carry a unit, such as (kg). The 入荷, 使用, 累計 and 残 sub-labels
            ' below have none and reuse the same words for each material.
            dataset.Label_セメント = "セメント(kg)"
            dataset.Label_セメント_入荷 = "入荷"
            dataset.Label_セメント_使用 = "使用"
            dataset.Label_セメント_入荷累計 = "入荷累計"
            dataset.Label_セメント_使用累計 = "使用累計"
            dataset.Label_セメント_残 = "残"
            dataset.Label_添加材1 = "添加材1(kg)"
            dataset.Label_添加材1_入荷 = "入荷"
            dataset.Label_添加材1_使用 = "使用"
            dataset.Label_添加材1_入荷累計 = "入荷累計"
            dataset.Label_添加材1_使用累計 = "使用累計"
            dataset.Label_添加材1_残 = "残"
            dataset.Label_添加材2 = "添加材2(kg)"
            dataset.Label_添加材2_入荷 = "入荷"
            dataset.Label_添加材2_使用 = "使用"
            dataset.Label_添加材2_入荷累計 = "入荷累計"
            dataset.Label_添加材2_使用累計 = "使用累計"
            dataset.Label_添加材2_残 = "残"
            dataset.Label_備考 = "備　考"

            Return dataset

        End Function

    End Class
End Namespace
