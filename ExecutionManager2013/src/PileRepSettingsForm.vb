Option Explicit On
Option Strict On
Imports TELVOTOR.LanriVik.Drawing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PileRepSettingsForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents cbo_階層グラフ_小数点桁数 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents chk_階層グラフ_小数点表示 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_階層_グラフ_フッター_積算羽根切 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_階層_グラフ_フッター_積算流量 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_階層_グラフ_フッター_左グラフ As System.Windows.Forms.CheckBox
    Friend WithEvents chk_階層_グラフ_フッター_最大深度 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These two use the bare type names CheckBox and GroupBox, and the file itself imports only
    ''' TELVOTOR.LanriVik.Drawing. The names therefore resolve through a project-wide import, and
    ''' would become ambiguous if that imported namespace ever declared the same names.
    ''' </summary>
    Friend WithEvents chk_階層_グラフ_フッター_左グラフ_一致 As CheckBox
    Friend WithEvents GroupBox8 As GroupBox

#Region "列挙型等の定義"

#End Region

#Region "定数定義"

#End Region

#Region "メンバー変数"
    ' 開く状態の指定　デフォルトはデータ入力モード

    ' 電流計の有無

    '// (2013/08/20 12:19)
    '// 色を選択するためのカラーダイアログの初期設定のメンバー変数を作成し、(PreScreening.vb)のme_openMode=OpenModeスイッチ文から移してコーディング
    '// (2013/08/20 12:19)

    '----デフォルトのコンボリストアイテムの配列
#End Region
End Class
