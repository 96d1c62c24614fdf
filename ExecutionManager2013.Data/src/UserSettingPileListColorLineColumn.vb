''' <summary>
''' Three pile-list columns, implicitly numbered 0 to 2; the default value is 日付.
''' </summary>
Public Enum UserSettingPileListColorLineColumn
    日付
    号棟
    杭番
End Enum
