' Enumerations and one shared constant for the data layer: two-state flags, the kind of source a
' field was last saved from, how an import treats a field that already exists (the EM2007 and
' EM2013 variants use identical values), and the text encoding for exported files.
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

''' <summary>
''' 施工種別のうち杭最大値の算出で区別するもの（Pile.施工 の値と重ならない番号）
''' </summary>
Public Enum Enm__施工種別
    初期堀 = 100
End Enum

''' <summary>
''' DefaultOutputEncoding is used by StoreDataEntry when it reads EM2007/EM2013 files and by XL when
''' it writes, so both sides use the same code page.
''' </summary>
Public NotInheritable Class ConstantValue
    ''' <summary>
    ''' 出力ファイル（EM2007/EM2013 形式、XL）の文字コード
    ''' </summary>
    Public Shared ReadOnly DefaultOutputEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
End Class
