Namespace Graph.Class

''' <summary>
''' 階層グラフ1枚分のデータ：ヘッダー、列見出し、階層ごとの表、左の折れ線グラフ、フッター。
''' </summary>
Public Class ClassDataSet

    ''' <summary>
    ''' Each field is filled once by CreateFromMemory below, in the order Header, ColumnHeader,
    ''' Parts, line graph, Footer.
    ''' </summary>
    Public Header As ClassHeaderDataSet
    Public ColumnHeader As ClassColumnHeaderDataSet
    Public Parts As List(Of ClassDataSetPart)
    Public Footer As ClassFooterDataSet

    '左の折れ線グラフ（X が深度、Y が グラフ_階層_グラフ種類 の値）
    Public LineGraph As Old2.LinePartDataPart

    ''' <summary>
    ''' グラフ_階層_グラフ種類 を折れ線の列にする
    ''' </summary>
    Public Shared Function ToColumn(ByVal t As UserSettingClassGraphType) As Old2.LinePartDataPart.ColumnT
        ' Any graph type not listed here, 回転トルク included, falls to Case Else and returns 回転トルク, so
        ' this mapping never yields 電流 or 深度.
        Select Case t
            Case UserSettingClassGraphType.フィード速度 : Return Old2.LinePartDataPart.ColumnT.フィード速度
            Case UserSettingClassGraphType.瞬時流量 : Return Old2.LinePartDataPart.ColumnT.瞬時流量
            Case UserSettingClassGraphType.積算流量 : Return Old2.LinePartDataPart.ColumnT.積算流量
            Case UserSettingClassGraphType.回転数 : Return Old2.LinePartDataPart.ColumnT.回転数
            Case UserSettingClassGraphType.積算回転数 : Return Old2.LinePartDataPart.ColumnT.積算回転数
            Case UserSettingClassGraphType.圧入力 : Return Old2.LinePartDataPart.ColumnT.圧入力
            Case Else : Return Old2.LinePartDataPart.ColumnT.回転トルク
        End Select
    End Function

    ''' <summary>
    ''' 折れ線は深度を X にして作るため、作る間だけ グラフ_パラメータ を深度に切り替え、最後に元の設定に戻す。
    ''' </summary>
    Public Shared Function CreateFromMemory(ByVal pile As Pile, _
                                            ByVal exers As List(Of ExecutionResult), _
                                            ByVal classds As List(Of ClassData), _
                                            ByVal for_print As Boolean) As ClassDataSet
        ' The header and footer builders also call GetObject(True) for the settings they read, so
        ' the switch to 深度 below reaches them while it is in force.
        Dim setting As UserSetting = UserSetting.GetObject(True)
        Dim temp_setting As UserSetting = setting.Clone()
        ' The parameter is switched before any builder runs, so every part below is built with 深度
        ' as the graph parameter.
        setting.グラフ_パラメータ = UserSetting.グラフパラメータt.深度

        Dim rep As New ClassDataSet
        rep.Header = ClassHeaderDataSet.CreateFromMemory(pile, exers, for_print)
        rep.ColumnHeader = ClassColumnHeaderDataSet.CreateFromMemory(pile, exers, classds, for_print)
        rep.Parts = ClassDataSetPart.CreateFromMemory(pile, exers, classds, for_print)
        ' 階層_グラフ種類 is not touched by the switch, so the column is the one the user chose.
        Dim column As Old2.LinePartDataPart.ColumnT = ToColumn(setting.グラフ_階層_グラフ種類)
        rep.LineGraph = New Old2.LinePartDataPart()
        rep.LineGraph.LoadFromMemory(exers, column, 0D, for_print)
        ' Footer must come after Parts, because with 左グラフ_一致 it takes its maximum from those part
        ' records; it also gets the same column as the line graph.
        rep.Footer = ClassFooterDataSet.CreateFromMemory(pile, exers, classds, column, rep.Parts, for_print)

        ' ReplaceInstance swaps in the clone taken before the switch, so later GetObject callers
        ' see the caller's original グラフ_パラメータ again while rep keeps the data already built.
        UserSetting.ReplaceInstance(temp_setting)
        Return rep
    End Function
End Class

End Namespace
