' Builds the whole multilayer summary: the header, the column headings, one row per date and a
' line graph. While these parts are built, the shared graph parameter is forced to 時間. A clone
' taken beforehand is then put back with ReplaceInstance.
Namespace Graph.MultilayerAll
    Public Class MultilayerDataSetAll
        Public Header As MultilayerHeaderDataSetAll
        Public ColumnHeader As MultilayerColumnHeaderDataSetAll
        Public Parts As List(Of MultilayerDataSetPartAll)
        Public LineGraph As ExecutionManager2013.Graph.Old2.LinePartDataPart
        Public Shared Function CreateFromMemory(pars As List(Of PileAndResults), 日付リスト As List(Of Date), for_print As Boolean) As MultilayerDataSetAll
            Dim dataset As New MultilayerDataSetAll

            Dim rm As ResMessage = ResMessage.GetObject()
            Dim gUs As UserSetting = UserSetting.GetObject(True)
            ' The clone is taken before グラフ_パラメータ changes, so putting it back restores the earlier
            ' value. If a builder throws, that restore is not reached.
            Dim ゴミ箱 As UserSetting = gUs.Clone()
            ' Set before the builders run, because they read settings through
            ' UserSetting.GetObject.
            gUs.グラフ_パラメータ = UserSetting.グラフパラメータt.時間

            dataset.Header = MultilayerHeaderDataSetAll.CreateFromMemory(pars, for_print)
            dataset.ColumnHeader = MultilayerColumnHeaderDataSetAll.CreateFromMemory(pars, for_print)
            dataset.Parts = MultilayerDataSetPartAll.CreateFromMemory(pars, 日付リスト, for_print)

            ' グラフは主に最初の杭(ピックアップ)を表示する仕様の為、配列[0]だけ作る
            dataset.LineGraph = New Graph.Old2.LinePartDataPart
            Dim dummy As New ExecutionManager2013.Graph.Old2.LinePartDataPart.ColumnT
            ' Only the first pile's results are drawn, so pars must contain at least one entry.
            ' The header builder also reads pars(0).
            dataset.LineGraph.LoadFromMemory(pars(0).ExecutionResults, dummy, 0, for_print)


            UserSetting.ReplaceInstance(ゴミ箱)

            Return dataset
        End Function
    End Class
End Namespace
