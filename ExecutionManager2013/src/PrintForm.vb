Imports TELVOTOR.Printing
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Imports EMData
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Management

#Region "PrintForm"
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PrintForm
    Inherits System.Windows.Forms.Form

#Region "コントロール"

    ''' <summary>
    ''' Container for designer components; being an IContainer, everything added to it can be
    ''' disposed together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents lets any method with a Handles clause on this field receive its events,
    ''' and assigning a new CheckBox to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents chk_総括表_グラフ_印刷する As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Panel that holds the four numbered combo boxes declared below.
    ''' </summary>
    Friend WithEvents pnl_多層日報_グラフ_個別指定 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The four combo boxes are declared out of numeric order, which has no effect, since field
    ''' order sets neither layout nor tab order.
    ''' </summary>
    Friend WithEvents cbo_多層日報_グラフ_個別指定_号棟杭番3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_多層日報_グラフ_個別指定_号棟杭番4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_多層日報_グラフ_個別指定_号棟杭番2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_多層日報_グラフ_個別指定_号棟杭番1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Labels are declared WithEvents like the other controls, even though a label usually only
    ''' displays text.
    ''' </summary>
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    ''' <summary>
    ''' Panel that holds the start and end combo boxes declared below.
    ''' </summary>
    Friend WithEvents pnl_多層日報_グラフ_範囲指定 As System.Windows.Forms.Panel
    Friend WithEvents cbo_多層日報_グラフ_範囲指定_号棟杭番_終了 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_多層日報_グラフ_範囲指定_号棟杭番_開始 As System.Windows.Forms.ComboBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    ''' <summary>
    ''' These two radio buttons sit beside the two panels above and share their name prefixes.
    ''' </summary>
    Friend WithEvents rdo_多層日報_グラフ_個別指定 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_多層日報_グラフ_範囲指定 As System.Windows.Forms.RadioButton

#End Region

#Region "定数・変数"


    '印刷処理実行時のデリゲート
    Dim m_printDocumentDelegate As PrintDocumentDelegate

    '印刷ダイアログ(OKボタン押下時のみ、プリンタ設定を保持すること)

    '処理途中であることを表すフラグ

    'リスト位置のコンボボックスアイテム

    '杭一覧　色ラインのコンボボックスアイテム

    '号棟杭番の候補一覧
    '杭打設データの存在する、施工機の選択された深度毎の対象杭

    '杭打設データの存在する日付の一覧を作り直す処理が実行中かどうか
    '変更に伴い連鎖して実行されると困る為

    '画面を開いた際の動作モード
    Private m_openParam As OpenParamT

#End Region

End Class
#End Region
