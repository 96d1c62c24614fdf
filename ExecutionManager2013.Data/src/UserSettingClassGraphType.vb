''' <summary>
''' Seven graph quantities, implicitly numbered 0 to 6 in declaration order, so reordering renumbers
''' them.
''' </summary>
Public Enum UserSettingClassGraphType
    フィード速度
    瞬時流量
    積算流量
    回転数
    積算回転数
    回転トルク
    圧入力
End Enum
