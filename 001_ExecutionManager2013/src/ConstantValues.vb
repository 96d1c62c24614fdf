Imports TELVOTOR.LanriVik.Control

Public Enum FLAG空掘
    無
    有
End Enum

Public Enum FLAGダブリング
    無
    有
End Enum

Public Enum Field_LastSaveType
    不明 = 0
    CF柱状 = 1
    CF鋼管 = 2
    メモリ柱状 = 3
    メモリ鋼管 = 4
    新タッチパネル = 5
End Enum

''' <summary>
''' Keep these numbers fixed where an enum is saved as its integer value, as XmlFile.createPair
''' does.
''' </summary>
Public Enum ImportEM2007DupProc
    同一現場上書き = 0
    同一現場不可 = 1
    同一現場追記 = 2
    同一現場杭追記 = 3
End Enum

Public Enum ImportEM2013DupProc
    同一現場上書き = 0
    同一現場不可 = 1
    同一現場追記 = 2
    同一現場杭追記 = 3
End Enum
