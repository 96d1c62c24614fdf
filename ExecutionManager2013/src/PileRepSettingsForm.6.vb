' Resets the pile report settings form's controls to preset defaults and keeps dependent controls
' in step with the options the user picks. Each reset button calls one default routine per
' settings area. The 鋼管 routines first run the matching 柱状 routine and then override a few check
' boxes. Font buttons share one click handler that stores the chosen font in the button's own
' Font, and colour labels do the same with BackColor. The CheckedChanged handlers enable or show
' each option's sub-controls from its check box, and the constructor drops tabs that UserSetting
' turns off.
Imports TELVOTOR.LanriVik.Control

Partial Public Class PileRepSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the 階層 graph tab back to its defaults: selects the 回転トルク graph type, copies the font
    ''' and four label colours from GraphInitSetting, and checks every column, header and footer box
    ''' except 左グラフ_一致. If no combo item holds 回転トルク, the loop finds no match and the current
    ''' selection stays as it is.
    ''' </summary>
    Private Sub default_柱状_階層グラフ()
        ' The typed loop variable casts each entry in Items, so any item that is not a
        ' ComboBoxItem(Of UserSettingClassGraphType) throws InvalidCastException here.
        For Each item As ComboBoxItem(Of UserSettingClassGraphType) In Me.cbo_階層_グラフ_グラフ種類.Items
            If item.Data = UserSettingClassGraphType.回転トルク Then
                ' If this changes the index, SelectedIndexChanged fires and the handler below
                ' copies the combo text into the 左グラフ footer check box caption.
                Me.cbo_階層_グラフ_グラフ種類.SelectedItem = item
                Exit For
            End If
        Next

        btn_階層_グラフ_フォント.Font = GraphInitSetting.グラフ_階層_フォント

        lbl_階層_グラフ_ラベル枠色.BackColor = GraphInitSetting.グラフ_階層_ラベル枠背景色
        lbl_階層_グラフ_空掘色.BackColor = GraphInitSetting.グラフ_階層_空掘背景色
        lbl_階層_グラフ_流量判定OK色.BackColor = GraphInitSetting.グラフ_階層_流量背景色
        lbl_階層_グラフ_羽根切判定OK色.BackColor = GraphInitSetting.グラフ_階層_羽根背景色

        chk_階層_グラフ_列_階層.Checked = True
        chk_階層_グラフ_列_添加量.Checked = True
        chk_階層_グラフ_列_距離.Checked = True
        chk_階層_グラフ_列_貫入速度.Checked = True
        chk_階層_グラフ_列_実施流量1.Checked = True
        chk_階層_グラフ_列_実施流量2.Checked = True
        chk_階層_グラフ_列_実施羽根切1.Checked = True
        chk_階層_グラフ_列_実施羽根切2.Checked = True
        chk_階層_グラフ_列_回転トルク.Checked = True
        chk_階層_グラフ_列_圧入力.Checked = True
        chk_階層_グラフ_列_積算流量.Checked = True
        chk_階層_グラフ_列_積算羽根切.Checked = True
        chk_階層_グラフ_ヘッダー_現場.Checked = True
        chk_階層_グラフ_ヘッダー_担当.Checked = True
        chk_階層_グラフ_ヘッダー_号棟.Checked = True
        chk_階層_グラフ_ヘッダー_杭番.Checked = True
        chk_階層_グラフ_ヘッダー_改良径.Checked = True
        chk_階層_グラフ_ヘッダー_WC.Checked = True
        chk_階層_グラフ_ヘッダー_羽根枚数.Checked = True
        chk_階層_グラフ_ヘッダー_ｾﾒﾝﾄ比重.Checked = True
        chk_階層_グラフ_ヘッダー_施工日時.Checked = True
        chk_階層_グラフ_ヘッダー_施工時間.Checked = True
        chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め.Checked = True
        chk_階層_グラフ_フッター_最大深度.Checked = True
        chk_階層_グラフ_フッター_左グラフ.Checked = True
        chk_階層_グラフ_フッター_積算流量.Checked = True
        chk_階層_グラフ_フッター_積算羽根切.Checked = True
        ' This is the only box in the block that ends unchecked, so the footer's left graph
        ' defaults to not matching.
        chk_階層_グラフ_フッター_左グラフ_一致.Checked = False

        ' When this flips the box from unchecked, its CheckedChanged handler makes the digit-count
        ' group visible again.
        chk_階層グラフ_小数点表示.Checked = True
        ' Dash is the value paired with the label "1" in m_comboItems_小数点桁数, because the
        ' digit-count choices are stored as SuperPen.Pattern codes.
        setValueCombo_小数点桁数(cbo_階層グラフ_小数点桁数, SuperPen.Pattern.Dash)
    End Sub

    Private Sub default_柱状_多層グラフ()

    End Sub

    ''' <summary>
    ''' Applies the 柱状 preset to every settings area. The order only matters where routines touch
    ''' the same controls. Tabs the constructor removed still get reset, because removing a TabPage
    ''' from the collection does not dispose its controls.
    ''' </summary>
    Private Sub btn_初期値柱状_Click(sender As Object, e As EventArgs) Handles btn_初期値柱状.Click
        default_柱状_施工データ()
        default_柱状_施工グラフ()
        default_柱状_区間グラフ()
        default_柱状_階層グラフ()
        default_柱状_多層グラフ()
    End Sub

    ''' <summary>
    ''' Runs the 柱状 defaults first and then unchecks the flow and blade-cut columns. Reversing the
    ''' order would let the 柱状 routine overwrite these overrides. The four boxes that have handlers
    ''' below also disable their min/max panels as they are unchecked.
    ''' </summary>
    Private Sub default_鋼管_施工データ()
        default_柱状_施工データ()
        chk_施工データ_瞬時流量.Checked = False
        chk_施工データ_積算流量.Checked = False
        chk_施工データ_羽根切回転数.Checked = False
        chk_施工データ_羽根切回数.Checked = False
        chk_施工データ_換算積算流量.Checked = False
        chk_施工データ_指定範囲積算流量.Checked = False
        chk_施工データ_区間指定積算流量.Checked = False
    End Sub

    ''' <summary>
    ''' Same layering as the data tab: start from 柱状, then hide cumulative flow and force rotation
    ''' torque on.
    ''' </summary>
    Private Sub default_鋼管_施工グラフ()
        default_柱状_施工グラフ()
        chk_施工グラフ_積算流量.Checked = False
        chk_施工グラフ_回転トルク.Checked = True
    End Sub

    ''' <summary>
    ''' 鋼管 shares the 柱状 defaults for the 区間 tab, and likewise for the 階層 tab below.
    ''' </summary>
    Private Sub default_鋼管_区間グラフ()
        default_柱状_区間グラフ()
    End Sub

    Private Sub default_鋼管_階層グラフ()
        default_柱状_階層グラフ()
    End Sub

    ''' <summary>
    ''' Only delegates to default_柱状_多層グラフ.
    ''' </summary>
    Private Sub default_多層_階層グラフ()
        default_柱状_多層グラフ()
    End Sub

    ''' <summary>
    ''' Applies the 鋼管 preset, which reuses the 柱状 defaults wherever a 鋼管 routine adds no overrides.
    ''' </summary>
    Private Sub btn_初期値鋼管_Click(sender As Object, e As EventArgs) Handles btn_初期値鋼管.Click

        default_鋼管_施工データ()
        default_鋼管_施工グラフ()
        default_鋼管_区間グラフ()
        default_鋼管_階層グラフ()
        default_多層_階層グラフ()

    End Sub

    Private Sub chk_グラフ_施工日時_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工グラフ_施工日時.CheckedChanged
        Me.grp_施工グラフ_施工日時.Enabled = Me.chk_施工グラフ_施工日時.Checked
    End Sub

    ''' <summary>
    ''' One handler serves every font button. Each button's Font property holds the font chosen for
    ''' that graph element, so the chosen font lives on the button.
    ''' </summary>
    Private Sub btn_グラフ_ヘッダー_Click(sender As Object, e As EventArgs) Handles _
        btn_施工グラフ_フォント_ヘッダー.Click, btn_施工グラフ_フォント_深度.Click,
        btn_施工グラフ_フォント_フィード速度.Click, btn_施工グラフ_フォント_瞬時流量.Click,
        btn_施工グラフ_フォント_積算流量.Click, btn_施工グラフ_フォント_回転数.Click,
        btn_施工グラフ_フォント_積算回転数.Click, btn_施工グラフ_フォント_回転トルク.Click,
        btn_施工グラフ_フォント_圧入力.Click, btn_施工グラフ_フォント_線色説明.Click,
        btn_施工グラフ_フォント_パラメータ軸.Click, btn_施工グラフ_フォント_フッター.Click,
        btn_区間グラフ_目盛フォント.Click, btn_区間グラフ_データ値フォント.Click,
        btn_区間グラフ_カラムヘッダーフォント.Click, btn_区間グラフ_TOTALデータ値フォント.Click,
        btn_区間グラフ_TOTALラベルフォント.Click, btn_階層_グラフ_ヘッダー_フォント.Click,
        btn_階層_グラフ_フォント.Click, btn_施工グラフ_フォント_電流.Click
        ' Every wired event comes from a Button, so the cast holds. Wiring a different control
        ' type here would throw InvalidCastException.
        Dim btn As Button = CType(sender, Button)
        ' Seeds the shared dialog with the button's current font so that it opens on the existing
        ' choice.
        Me.fnd_main.Font = btn.Font
        If Me.fnd_main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The font is written back only on OK, so Cancel leaves the button's font as it was.
            btn.Font = Me.fnd_main.Font
        End If
    End Sub

    ''' <summary>
    ''' Starts as 施工データ, the first OpenMode member.
    ''' </summary>
    Private m_openMode As OpenMode = OpenMode.施工データ

    Private m_withElectricCurrent As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first because it creates the tabs and labels that the rest of
    ''' the constructor removes or links.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Dim setting As UserSetting = UserSetting.GetObject(True)
        ' Dropping the tab hides the whole 区間 settings area when section data is disabled. The 階層
        ' tab follows the same rule with ClassDataEnabled.
        If setting.SectionDataEnabled = False Then
            Me.tbc_Main.TabPages.Remove(tab_区間グラフ)
        End If
        If setting.ClassDataEnabled = False Then
            Me.tbc_Main.TabPages.Remove(tab_階層グラフ)
        End If

        ' The 施工 graph option for also including section data is hidden under the same condition
        ' that removes the 区間 tab.
        Me.chk_施工グラフ_区間データも.Visible = setting.SectionDataEnabled

        ' Each display-colour label and its print-colour label point at each other through Tag, so
        ' code holding either label can reach its partner without a name lookup.
        Me.lbl_施工グラフ_印刷色_深度.Tag = lbl_施工グラフ_表示色_深度
        Me.lbl_施工グラフ_表示色_深度.Tag = lbl_施工グラフ_印刷色_深度
        Me.lbl_施工グラフ_印刷色_フィード速度.Tag = lbl_施工グラフ_表示色_フィード速度
        Me.lbl_施工グラフ_表示色_フィード速度.Tag = lbl_施工グラフ_印刷色_フィード速度
        Me.lbl_施工グラフ_印刷色_瞬時流量.Tag = lbl_施工グラフ_表示色_瞬時流量
        Me.lbl_施工グラフ_表示色_瞬時流量.Tag = lbl_施工グラフ_印刷色_瞬時流量
        Me.lbl_施工グラフ_印刷色_積算流量.Tag = lbl_施工グラフ_表示色_積算流量
        Me.lbl_施工グラフ_表示色_積算流量.Tag = lbl_施工グラフ_印刷色_積算流量
        Me.lbl_施工グラフ_印刷色_回転数.Tag = lbl_施工グラフ_表示色_回転数
        Me.lbl_施工グラフ_表示色_回転数.Tag = lbl_施工グラフ_印刷色_回転数
        Me.lbl_施工グラフ_印刷色_積算回転数.Tag = lbl_施工グラフ_表示色_積算回転数
        Me.lbl_施工グラフ_表示色_積算回転数.Tag = lbl_施工グラフ_印刷色_積算回転数
        Me.lbl_施工グラフ_印刷色_回転トルク.Tag = lbl_施工グラフ_表示色_回転トルク
        Me.lbl_施工グラフ_表示色_回転トルク.Tag = lbl_施工グラフ_印刷色_回転トルク
        Me.lbl_施工グラフ_印刷色_電流.Tag = lbl_施工グラフ_表示色_電流
        Me.lbl_施工グラフ_表示色_電流.Tag = lbl_施工グラフ_印刷色_電流
        Me.lbl_施工グラフ_印刷色_圧入力.Tag = lbl_施工グラフ_表示色_圧入力
        Me.lbl_施工グラフ_表示色_圧入力.Tag = lbl_施工グラフ_印刷色_圧入力

    End Sub

    Private Sub chk_区間グラフ_深度一致線描画_CheckedChanged(sender As Object, e As EventArgs) Handles chk_区間グラフ_深度一致線描画.CheckedChanged
        Me.grp_区間グラフ_深度一致線描画.Enabled = Me.chk_区間グラフ_深度一致線描画.Checked
    End Sub

    ''' <summary>
    ''' One ColorDialog, created with the form, is reused by every colour label click.
    ''' </summary>
    Private ReadOnly m_colorDialog As New ColorDialog()

    ''' <summary>
    ''' Shared click handler for the max-value highlight colours. The clicked label's BackColor both
    ''' shows the colour and stores it.
    ''' </summary>
    Private Sub lbl_データ_最大値_色_深度_Click(sender As Object, e As EventArgs) Handles _
        lbl_データ_最大値_色_深度.Click, lbl_データ_最大値_色_フィード速度.Click,
        lbl_データ_最大値_色_瞬時流量.Click, lbl_データ_最大値_色_積算流量.Click,
        lbl_データ_最大値_色_回転数.Click, lbl_データ_最大値_色_積算回転数.Click,
        lbl_データ_最大値_色_羽根切回転数.Click, lbl_データ_最大値_色_羽根切回数.Click,
        lbl_データ_最大値_色_回転トルク.Click, lbl_データ_最大値_色_圧入力.Click,
        lbl_データ_最大値_色_電流.Click
        Dim lbl As Label = CType(sender, Label)
        ' Opens on the label's current colour. The colour changes only if the dialog returns OK.
        Me.m_colorDialog.Color = lbl.BackColor
        If Me.m_colorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lbl.BackColor = Me.m_colorDialog.Color
        End If
    End Sub



    ''' <summary>
    ''' When a data column's box is unchecked, its min and max panels are disabled. Each handler
    ''' through 電流 follows this pattern, and the default routines above trigger them too.
    ''' </summary>
    Private Sub chk_施工データ_深度_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_深度.CheckedChanged
        Me.pnl_データ_最小値_深度.Enabled = Me.chk_施工データ_深度.Checked
        Me.pnl_データ_最大値_深度.Enabled = Me.chk_施工データ_深度.Checked
    End Sub

    Private Sub chk_施工データ_フィード速度_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_フィード速度.CheckedChanged
        Me.pnl_データ_最小値_フィード速度.Enabled = Me.chk_施工データ_フィード速度.Checked
        Me.pnl_データ_最大値_フィード速度.Enabled = Me.chk_施工データ_フィード速度.Checked
    End Sub

    Private Sub chk_施工データ_瞬時流量_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_瞬時流量.CheckedChanged
        Me.pnl_データ_最小値_瞬時流量.Enabled = Me.chk_施工データ_瞬時流量.Checked
        Me.pnl_データ_最大値_瞬時流量.Enabled = Me.chk_施工データ_瞬時流量.Checked
    End Sub

    Private Sub chk_施工データ_積算流量_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_積算流量.CheckedChanged
        Me.pnl_データ_最小値_積算流量.Enabled = Me.chk_施工データ_積算流量.Checked
        Me.pnl_データ_最大値_積算流量.Enabled = Me.chk_施工データ_積算流量.Checked
    End Sub

    Private Sub chk_施工データ_回転数_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_回転数.CheckedChanged
        Me.pnl_データ_最小値_回転数.Enabled = Me.chk_施工データ_回転数.Checked
        Me.pnl_データ_最大値_回転数.Enabled = Me.chk_施工データ_回転数.Checked
    End Sub

    Private Sub chk_施工データ_積算回転数_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_積算回転数.CheckedChanged
        Me.pnl_データ_最小値_積算回転数.Enabled = Me.chk_施工データ_積算回転数.Checked
        Me.pnl_データ_最大値_積算回転数.Enabled = Me.chk_施工データ_積算回転数.Checked
    End Sub

    Private Sub chk_施工データ_羽根切回転数_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_羽根切回転数.CheckedChanged
        Me.pnl_データ_最小値_羽根切回転数.Enabled = Me.chk_施工データ_羽根切回転数.Checked
        Me.pnl_データ_最大値_羽根切回転数.Enabled = Me.chk_施工データ_羽根切回転数.Checked
    End Sub

    Private Sub chk_施工データ_羽根切回数_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_羽根切回数.CheckedChanged
        Me.pnl_データ_最小値_羽根切回数.Enabled = Me.chk_施工データ_羽根切回数.Checked
        Me.pnl_データ_最大値_羽根切回数.Enabled = Me.chk_施工データ_羽根切回数.Checked
    End Sub

    Private Sub chk_施工データ_回転トルク_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_回転トルク.CheckedChanged
        Me.pnl_データ_最小値_回転トルク.Enabled = Me.chk_施工データ_回転トルク.Checked
        Me.pnl_データ_最大値_回転トルク.Enabled = Me.chk_施工データ_回転トルク.Checked
    End Sub

    Private Sub chk_施工データ_圧入力_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_圧入力.CheckedChanged
        Me.pnl_データ_最小値_圧入力.Enabled = Me.chk_施工データ_圧入力.Checked
        Me.pnl_データ_最大値_圧入力.Enabled = Me.chk_施工データ_圧入力.Checked
    End Sub

    Private Sub chk_施工データ_電流_CheckedChanged(sender As Object, e As EventArgs) Handles chk_施工データ_電流.CheckedChanged
        Me.pnl_データ_最小値_電流.Enabled = Me.chk_施工データ_電流.Checked
        Me.pnl_データ_最大値_電流.Enabled = Me.chk_施工データ_電流.Checked
    End Sub

    ''' <summary>
    ''' The max-value highlight box enables its colour label and its bold box. A disabled label
    ''' cannot be clicked, so its colour cannot be changed until the highlight is turned on. The
    ''' same pattern repeats for each data column.
    ''' </summary>
    Private Sub chk_データ_最大値_深度_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_深度.CheckedChanged
        Me.lbl_データ_最大値_色_深度.Enabled = Me.chk_データ_最大値_深度.Checked
        Me.chk_データ_最大値_太字_深度.Enabled = Me.chk_データ_最大値_深度.Checked
    End Sub

    Private Sub chk_データ_最大値_フィード速度_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_フィード速度.CheckedChanged
        Me.lbl_データ_最大値_色_フィード速度.Enabled = Me.chk_データ_最大値_フィード速度.Checked
        Me.chk_データ_最大値_太字_フィード速度.Enabled = Me.chk_データ_最大値_フィード速度.Checked
    End Sub

    Private Sub chk_データ_最大値_瞬時流量_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_瞬時流量.CheckedChanged
        Me.lbl_データ_最大値_色_瞬時流量.Enabled = Me.chk_データ_最大値_瞬時流量.Checked
        Me.chk_データ_最大値_太字_瞬時流量.Enabled = Me.chk_データ_最大値_瞬時流量.Checked
    End Sub

    Private Sub chk_データ_最大値_積算流量_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_積算流量.CheckedChanged
        Me.lbl_データ_最大値_色_積算流量.Enabled = Me.chk_データ_最大値_積算流量.Checked
        Me.chk_データ_最大値_太字_積算流量.Enabled = Me.chk_データ_最大値_積算流量.Checked
    End Sub

    Private Sub chk_データ_最大値_回転数_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_回転数.CheckedChanged
        Me.lbl_データ_最大値_色_回転数.Enabled = Me.chk_データ_最大値_回転数.Checked
        Me.chk_データ_最大値_太字_回転数.Enabled = Me.chk_データ_最大値_回転数.Checked
    End Sub

    Private Sub chk_データ_最大値_積算回転数_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_積算回転数.CheckedChanged
        Me.lbl_データ_最大値_色_積算回転数.Enabled = Me.chk_データ_最大値_積算回転数.Checked
        Me.chk_データ_最大値_太字_積算回転数.Enabled = Me.chk_データ_最大値_積算回転数.Checked
    End Sub

    Private Sub chk_データ_最大値_羽根切回転数_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_羽根切回転数.CheckedChanged
        Me.lbl_データ_最大値_色_羽根切回転数.Enabled = Me.chk_データ_最大値_羽根切回転数.Checked
        Me.chk_データ_最大値_太字_羽根切回転数.Enabled = Me.chk_データ_最大値_羽根切回転数.Checked
    End Sub

    Private Sub chk_データ_最大値_羽根切回数_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_羽根切回数.CheckedChanged
        Me.lbl_データ_最大値_色_羽根切回数.Enabled = Me.chk_データ_最大値_羽根切回数.Checked
        Me.chk_データ_最大値_太字_羽根切回数.Enabled = Me.chk_データ_最大値_羽根切回数.Checked
    End Sub

    Private Sub chk_データ_最大値_回転トルク_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_回転トルク.CheckedChanged
        Me.lbl_データ_最大値_色_回転トルク.Enabled = Me.chk_データ_最大値_回転トルク.Checked
        Me.chk_データ_最大値_太字_回転トルク.Enabled = Me.chk_データ_最大値_回転トルク.Checked
    End Sub

    Private Sub chk_データ_最大値_圧入力_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_圧入力.CheckedChanged
        Me.lbl_データ_最大値_色_圧入力.Enabled = Me.chk_データ_最大値_圧入力.Checked
        Me.chk_データ_最大値_太字_圧入力.Enabled = Me.chk_データ_最大値_圧入力.Checked
    End Sub

    Private Sub chk_データ_最大値_電流_CheckedChanged(sender As Object, e As EventArgs) Handles chk_データ_最大値_電流.CheckedChanged
        Me.lbl_データ_最大値_色_電流.Enabled = Me.chk_データ_最大値_電流.Checked
        Me.chk_データ_最大値_太字_電流.Enabled = Me.chk_データ_最大値_電流.Checked
    End Sub

    ''' <summary>
    ''' This one toggles Visible rather than Enabled, so the digit-count group disappears entirely
    ''' while decimals are off. The 階層 handler below works the same way.
    ''' </summary>
    Private Sub chk_区間グラフ_小数点表示_CheckedChanged(sender As Object, e As EventArgs) Handles chk_区間グラフ_小数点表示.CheckedChanged
        Me.grp_区間グラフ_小数点桁数.Visible = Me.chk_区間グラフ_小数点表示.Checked
    End Sub

    Private Sub chk_階層グラフ_小数点表示_CheckedChanged(sender As Object, e As EventArgs) Handles chk_階層グラフ_小数点表示.CheckedChanged
        Me.grp_階層グラフ_小数点桁数.Visible = Me.chk_階層グラフ_小数点表示.Checked
    End Sub

    ''' <summary>
    ''' Keeps the footer check box caption in step with the selected graph type, so that option
    ''' always names the graph currently chosen.
    ''' </summary>
    Private Sub cbo_階層_グラフ_グラフ種類_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_階層_グラフ_グラフ種類.SelectedIndexChanged
        chk_階層_グラフ_フッター_左グラフ.Text = cbo_階層_グラフ_グラフ種類.Text
    End Sub

    ''' <summary>
    ''' Has one member per settings area: 施工データ, 施工グラフ, 区間グラフ and 階層グラフ.
    ''' </summary>
    Public Enum OpenMode
        施工データ
        施工グラフ
        区間グラフ
        階層グラフ
    End Enum


    ''' <summary>
    ''' Line-style choices, each pairing a display label with the SuperPen.Pattern value it stands
    ''' for.
    ''' </summary>
    Private ReadOnly m_comboItems_線種() As ComboBoxItem(Of SuperPen.Pattern) =
        New ComboBoxItem(Of SuperPen.Pattern)() {
            New ComboBoxItem(Of SuperPen.Pattern)("実線", SuperPen.Pattern.Plane),
            New ComboBoxItem(Of SuperPen.Pattern)("破線", SuperPen.Pattern.Dash),
            New ComboBoxItem(Of SuperPen.Pattern)("1点鎖線", SuperPen.Pattern.DashDot),
            New ComboBoxItem(Of SuperPen.Pattern)("2点鎖線", SuperPen.Pattern.DashDotDot),
            New ComboBoxItem(Of SuperPen.Pattern)("点線", SuperPen.Pattern.Dot)
        }
    ''' <summary>
    ''' Decimal digit counts stored as SuperPen.Pattern codes: "1" maps to Dash and "2" maps to
    ''' DashDot. Any code that reads or writes the digit setting has to use these same codes.
    ''' </summary>
    Private ReadOnly m_comboItems_小数点桁数() As ComboBoxItem(Of SuperPen.Pattern) =
        New ComboBoxItem(Of SuperPen.Pattern)() {
            New ComboBoxItem(Of SuperPen.Pattern)("1", SuperPen.Pattern.Dash),
            New ComboBoxItem(Of SuperPen.Pattern)("2", SuperPen.Pattern.DashDot)
        }

    ''' <summary>
    ''' Line tension choices: 弱 is 0 and 強 is 0.2, both Decimal.
    ''' </summary>
    Private ReadOnly m_comboItems_折れ線テンション() As ComboBoxItem(Of Decimal) =
        New ComboBoxItem(Of Decimal)() {
            New ComboBoxItem(Of Decimal)("弱", 0D),
            New ComboBoxItem(Of Decimal)("強", 0.2D)
        }

    ''' <summary>
    ''' The seven 階層 graph types. The list includes 回転トルク, the value default_柱状_階層グラフ selects.
    ''' </summary>
    Private ReadOnly m_comboItems_階層グラフ種類() As ComboBoxItem(Of UserSettingClassGraphType) =
        New ComboBoxItem(Of UserSettingClassGraphType)() {
            New ComboBoxItem(Of UserSettingClassGraphType)("フィード速度", UserSettingClassGraphType.フィード速度),
            New ComboBoxItem(Of UserSettingClassGraphType)("瞬時流量", UserSettingClassGraphType.瞬時流量),
            New ComboBoxItem(Of UserSettingClassGraphType)("積算流量", UserSettingClassGraphType.積算流量),
            New ComboBoxItem(Of UserSettingClassGraphType)("回転数", UserSettingClassGraphType.回転数),
            New ComboBoxItem(Of UserSettingClassGraphType)("積算回転数", UserSettingClassGraphType.積算回転数),
            New ComboBoxItem(Of UserSettingClassGraphType)("回転トルク", UserSettingClassGraphType.回転トルク),
            New ComboBoxItem(Of UserSettingClassGraphType)("圧入力", UserSettingClassGraphType.圧入力)
        }

End Class
