''' <summary>
''' Three ways to pick a value at maximum depth, numbered 0 to 2 by order.
''' </summary>
Public Enum UserSettingPileMaxAtMaxDepthType
    最大値
    最初の深度の時の値
    着底範囲の最大値
End Enum
