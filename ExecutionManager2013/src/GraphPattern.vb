''' <summary>
''' グラフの印刷方法（UserSetting.印刷方法_グラフ / 印刷方法_区間グラフ に整数で保存する）
''' </summary>
Public Enum GraphPattern
    一ページ一グラフ = 0
    一ページ多グラフ = 1
End Enum
