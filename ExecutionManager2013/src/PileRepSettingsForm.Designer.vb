Imports TELVOTOR.LanriVik.Control

Partial Class PileRepSettingsForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PileRepSettingsForm))
        Me.chk_施工グラフ_深度 = New System.Windows.Forms.CheckBox()
        Me.grp_施工グラフ_深度 = New System.Windows.Forms.GroupBox()
        Me.chk_施工グラフ_最大値_深度 = New System.Windows.Forms.CheckBox()
        Me.btn_施工グラフ_フォント_深度 = New System.Windows.Forms.Button()
        Me.cbo_施工グラフ_最大値_深度 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbo_施工グラフ_線種_深度 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_施工グラフ_線幅_深度 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_施工グラフ_印刷色_深度 = New System.Windows.Forms.Label()
        Me.lbl_施工グラフ_表示色_深度 = New System.Windows.Forms.Label()
        Me.grp_施工グラフ_フィード速度 = New System.Windows.Forms.GroupBox()
        Me.chk_施工グラフ_最大値_フィード速度 = New System.Windows.Forms.CheckBox()
        Me.btn_施工グラフ_フォント_フィード速度 = New System.Windows.Forms.Button()
        Me.cbo_施工グラフ_最大値_フィード速度 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbo_施工グラフ_線種_フィード速度 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_施工グラフ_線幅_フィード速度 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_施工グラフ_印刷色_フィード速度 = New System.Windows.Forms.Label()
        Me.lbl_施工グラフ_表示色_フィード速度 = New System.Windows.Forms.Label()
        Me.chk_施工グラフ_フィード速度 = New System.Windows.Forms.CheckBox()
        Me.grp_施工グラフ_瞬時流量 = New System.Windows.Forms.GroupBox()
        Me.chk_施工グラフ_最大値_瞬時流量 = New System.Windows.Forms.CheckBox()
        Me.btn_施工グラフ_フォント_瞬時流量 = New System.Windows.Forms.Button()
        Me.cbo_施工グラフ_最大値_瞬時流量 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbo_施工グラフ_線種_瞬時流量 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_施工グラフ_線幅_瞬時流量 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_施工グラフ_印刷色_瞬時流量 = New System.Windows.Forms.Label()
        Me.lbl_施工グラフ_表示色_瞬時流量 = New System.Windows.Forms.Label()
        Me.chk_施工グラフ_瞬時流量 = New System.Windows.Forms.CheckBox()
        Me.grp_施工グラフ_積算流量 = New System.Windows.Forms.GroupBox()
        Me.chk_施工グラフ_最大値_積算流量 = New System.Windows.Forms.CheckBox()
        Me.btn_施工グラフ_フォント_積算流量 = New System.Windows.Forms.Button()
        Me.cbo_施工グラフ_最大値_積算流量 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbo_施工グラフ_線種_積算流量 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_施工グラフ_線幅_積算流量 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_施工グラフ_印刷色_積算流量 = New System.Windows.Forms.Label()
        Me.lbl_施工グラフ_表示色_積算流量 = New System.Windows.Forms.Label()
        Me.chk_施工グラフ_積算流量 = New System.Windows.Forms.CheckBox()
        Me.grp_施工グラフ_回転数 = New System.Windows.Forms.GroupBox()
        Me.chk_施工グラフ_最大値_回転数 = New System.Windows.Forms.CheckBox()
        Me.btn_施工グラフ_フォント_回転数 = New System.Windows.Forms.Button()
        Me.cbo_施工グラフ_最大値_回転数 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbo_施工グラフ_線種_回転数 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_施工グラフ_線幅_回転数 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_施工グラフ_印刷色_回転数 = New System.Windows.Forms.Label()
        Me.lbl_施工グラフ_表示色_回転数 = New System.Windows.Forms.Label()
        Me.chk_施工グラフ_回転数 = New System.Windows.Forms.CheckBox()
        Me.grp_施工グラフ_積算回転数 = New System.Windows.Forms.GroupBox()
        Me.chk_施工グラフ_最大値_積算回転数 = New System.Windows.Forms.CheckBox()
        Me.btn_施工グラフ_フォント_積算回転数 = New System.Windows.Forms.Button()
        Me.cbo_施工グラフ_最大値_積算回転数 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbo_施工グラフ_線種_積算回転数 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_施工グラフ_線幅_積算回転数 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_施工グラフ_印刷色_積算回転数 = New System.Windows.Forms.Label()
        Me.lbl_施工グラフ_表示色_積算回転数 = New System.Windows.Forms.Label()
        Me.chk_施工グラフ_積算回転数 = New System.Windows.Forms.CheckBox()
        Me.grp_施工グラフ_回転トルク = New System.Windows.Forms.GroupBox()
        Me.chk_施工グラフ_最大値_回転トルク = New System.Windows.Forms.CheckBox()
        Me.btn_施工グラフ_フォント_回転トルク = New System.Windows.Forms.Button()
        Me.cbo_施工グラフ_最大値_回転トルク = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbo_施工グラフ_線種_回転トルク = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt_施工グラフ_線幅_回転トルク = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_施工グラフ_印刷色_回転トルク = New System.Windows.Forms.Label()
        Me.lbl_施工グラフ_表示色_回転トルク = New System.Windows.Forms.Label()
        Me.chk_施工グラフ_回転トルク = New System.Windows.Forms.CheckBox()
        Me.grp_施工グラフ_圧入力 = New System.Windows.Forms.GroupBox()
        Me.chk_施工グラフ_最大値_圧入力 = New System.Windows.Forms.CheckBox()
        Me.btn_施工グラフ_フォント_圧入力 = New System.Windows.Forms.Button()
        Me.cbo_施工グラフ_最大値_圧入力 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbo_施工グラフ_線種_圧入力 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt_施工グラフ_線幅_圧入力 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_施工グラフ_印刷色_圧入力 = New System.Windows.Forms.Label()
        Me.lbl_施工グラフ_表示色_圧入力 = New System.Windows.Forms.Label()
        Me.chk_施工グラフ_圧入力 = New System.Windows.Forms.CheckBox()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.cld_Main = New System.Windows.Forms.ColorDialog()
        Me.btn_初期値鋼管 = New System.Windows.Forms.Button()
        Me.btn_初期値柱状 = New System.Windows.Forms.Button()
        Me.tbc_Main = New System.Windows.Forms.TabControl()
        Me.tab_施工データ = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnl_データ_最大値_電流 = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_電流 = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_電流 = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_電流 = New System.Windows.Forms.CheckBox()
        Me.SuperPanel3 = New TELVOTOR.LanriVik.Control.SuperPanel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.pnl_データ_最小値_圧入力 = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_圧入力 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.pnl_データ_最小値_回転トルク = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_回転トルク = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.pnl_データ_最小値_羽根切回数 = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_羽根切回数 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.pnl_データ_最小値_羽根切回転数 = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_羽根切回転数 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.pnl_データ_最小値_積算回転数 = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_積算回転数 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.pnl_データ_最小値_回転数 = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_回転数 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.pnl_データ_最小値_積算流量 = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_積算流量 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.pnl_データ_最小値_フィード速度 = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_フィード速度 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.pnl_データ_最小値_瞬時流量 = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_瞬時流量 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chk_施工データ_号棟 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_杭番 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_区間指定積算回転数 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_日付 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_区間指定積算流量 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_時間 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_深度 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_フィード速度 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_羽根切回数 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_瞬時流量 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_羽根切回転数 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_積算流量 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_回転数 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_積算回転数 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_回転トルク = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_圧入力 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_換算積算流量 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_指定範囲積算回転数 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_換算積算回転数 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_指定範囲積算流量 = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最小値_深度 = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_深度 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.SuperPanel1 = New TELVOTOR.LanriVik.Control.SuperPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuperPanel2 = New TELVOTOR.LanriVik.Control.SuperPanel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.pnl_データ_最大値_深度 = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_深度 = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_深度 = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_深度 = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最大値_瞬時流量 = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_瞬時流量 = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_瞬時流量 = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_瞬時流量 = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最大値_フィード速度 = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_フィード速度 = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_フィード速度 = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_フィード速度 = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最大値_積算流量 = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_積算流量 = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_積算流量 = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_積算流量 = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最大値_回転数 = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_回転数 = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_回転数 = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_回転数 = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最大値_積算回転数 = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_積算回転数 = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_積算回転数 = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_積算回転数 = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最大値_羽根切回転数 = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_羽根切回転数 = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_羽根切回転数 = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_羽根切回転数 = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最大値_羽根切回数 = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_羽根切回数 = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_羽根切回数 = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_羽根切回数 = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最大値_回転トルク = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_回転トルク = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_回転トルク = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_回転トルク = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最大値_圧入力 = New System.Windows.Forms.Panel()
        Me.chk_データ_最大値_太字_圧入力 = New System.Windows.Forms.CheckBox()
        Me.lbl_データ_最大値_色_圧入力 = New System.Windows.Forms.Label()
        Me.chk_データ_最大値_圧入力 = New System.Windows.Forms.CheckBox()
        Me.chk_施工データ_電流 = New System.Windows.Forms.CheckBox()
        Me.pnl_データ_最小値_電流 = New System.Windows.Forms.Panel()
        Me.txt_施工データ_最小値_電流 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.tab_施工グラフ = New System.Windows.Forms.TabPage()
        Me.grp_施工グラフ_電流 = New System.Windows.Forms.GroupBox()
        Me.chk_施工グラフ_最大値_電流 = New System.Windows.Forms.CheckBox()
        Me.btn_施工グラフ_フォント_電流 = New System.Windows.Forms.Button()
        Me.cbo_施工グラフ_最大値_電流 = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cbo_施工グラフ_線種_電流 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txt_施工グラフ_線幅_電流 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_施工グラフ_印刷色_電流 = New System.Windows.Forms.Label()
        Me.lbl_施工グラフ_表示色_電流 = New System.Windows.Forms.Label()
        Me.chk_施工グラフ_電流 = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cbo_施工グラフ_折れ線テンション = New System.Windows.Forms.ComboBox()
        Me.chk_施工グラフ_グリッド描画 = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.btn_施工グラフ_フォント_線色説明 = New System.Windows.Forms.Button()
        Me.chk_施工グラフ_区間データも = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btn_施工グラフ_フォント_フッター = New System.Windows.Forms.Button()
        Me.chk_施工グラフ_フッター_最大トルク = New System.Windows.Forms.CheckBox()
        Me.chk_施工グラフ_フッター_積算流量 = New System.Windows.Forms.CheckBox()
        Me.chk_施工グラフ_フッター_最大深度 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chk_施工グラフ_ヘッダーゼロ埋め = New System.Windows.Forms.CheckBox()
        Me.chk_施工グラフ_施工時間 = New System.Windows.Forms.CheckBox()
        Me.btn_施工グラフ_フォント_ヘッダー = New System.Windows.Forms.Button()
        Me.chk_施工グラフ_施工日時 = New System.Windows.Forms.CheckBox()
        Me.chk_施工グラフ_杭番 = New System.Windows.Forms.CheckBox()
        Me.chk_施工グラフ_号棟 = New System.Windows.Forms.CheckBox()
        Me.chk_施工グラフ_担当 = New System.Windows.Forms.CheckBox()
        Me.chk_施工グラフ_現場 = New System.Windows.Forms.CheckBox()
        Me.grp_施工グラフ_施工日時 = New System.Windows.Forms.GroupBox()
        Me.rdo_施工グラフ_日付のみ = New System.Windows.Forms.RadioButton()
        Me.rdo_施工グラフ_日付と時間 = New System.Windows.Forms.RadioButton()
        Me.grp_グラフ_背景色 = New System.Windows.Forms.GroupBox()
        Me.lbl_施工グラフ_背景色 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdo_施工グラフ_個別表示 = New System.Windows.Forms.RadioButton()
        Me.rdo_施工グラフ_集約表示 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_施工グラフ_フォント_パラメータ軸 = New System.Windows.Forms.Button()
        Me.rdo_施工グラフ_対時間 = New System.Windows.Forms.RadioButton()
        Me.rdo_施工グラフ_対深度 = New System.Windows.Forms.RadioButton()
        Me.tab_区間グラフ = New System.Windows.Forms.TabPage()
        Me.grp_区間グラフ_小数点桁数 = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.cbo_区間グラフ_小数点桁数 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.chk_区間グラフ_小数点表示 = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chk_区間グラフ_深度一致線描画 = New System.Windows.Forms.CheckBox()
        Me.grp_区間グラフ_深度一致線描画 = New System.Windows.Forms.GroupBox()
        Me.cbo_区間グラフ_深度一致線線種 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txt_区間グラフ_深度一致線幅 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_区間グラフ_深度一致線色 = New System.Windows.Forms.Label()
        Me.btn_区間グラフ_TOTALデータ値フォント = New System.Windows.Forms.Button()
        Me.btn_区間グラフ_TOTALラベルフォント = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.chk_区間グラフ_TOTAL描画 = New System.Windows.Forms.CheckBox()
        Me.lbl_区間グラフ_区間羽根切色 = New System.Windows.Forms.Label()
        Me.lbl_区間グラフ_区間流量色 = New System.Windows.Forms.Label()
        Me.btn_区間グラフ_目盛フォント = New System.Windows.Forms.Button()
        Me.btn_区間グラフ_データ値フォント = New System.Windows.Forms.Button()
        Me.btn_区間グラフ_カラムヘッダーフォント = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tab_階層グラフ = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chk_階層_グラフ_フッター_積算羽根切 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_フッター_積算流量 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_フッター_左グラフ = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_フッター_最大深度 = New System.Windows.Forms.CheckBox()
        Me.grp_階層グラフ_小数点桁数 = New System.Windows.Forms.GroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cbo_階層グラフ_小数点桁数 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.chk_階層グラフ_小数点表示 = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chk_階層_グラフ_ヘッダー_ｾﾒﾝﾄ比重 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_ヘッダー_羽根枚数 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_ヘッダー_WC = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_ヘッダー_改良径 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_ヘッダー_施工時間 = New System.Windows.Forms.CheckBox()
        Me.btn_階層_グラフ_ヘッダー_フォント = New System.Windows.Forms.Button()
        Me.chk_階層_グラフ_ヘッダー_施工日時 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_ヘッダー_杭番 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_ヘッダー_号棟 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_ヘッダー_担当 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_ヘッダー_現場 = New System.Windows.Forms.CheckBox()
        Me.grp_階層_グラフ_ヘッダー_施工日時 = New System.Windows.Forms.GroupBox()
        Me.rdo_階層_グラフ_ヘッダー_日付のみ = New System.Windows.Forms.RadioButton()
        Me.rdo_階層_グラフ_ヘッダー_日付と時間 = New System.Windows.Forms.RadioButton()
        Me.lbl_階層_グラフ_ラベル枠色 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cbo_階層_グラフ_グラフ種類 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.btn_階層_グラフ_フォント = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chk_階層_グラフ_列_添加量 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_階層 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_圧入力 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_回転トルク = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_積算羽根切 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_積算流量 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_実施羽根切2 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_実施羽根切1 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_実施流量2 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_実施流量1 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_貫入速度 = New System.Windows.Forms.CheckBox()
        Me.chk_階層_グラフ_列_距離 = New System.Windows.Forms.CheckBox()
        Me.lbl_階層_グラフ_羽根切判定OK色 = New System.Windows.Forms.Label()
        Me.lbl_階層_グラフ_流量判定OK色 = New System.Windows.Forms.Label()
        Me.lbl_階層_グラフ_空掘色 = New System.Windows.Forms.Label()
        Me.iml_Tab = New System.Windows.Forms.ImageList(Me.components)
        Me.fnd_main = New System.Windows.Forms.FontDialog()
        Me.ttp_main = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chk_階層_グラフ_フッター_左グラフ_一致 = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.grp_施工グラフ_深度.SuspendLayout()
        Me.grp_施工グラフ_フィード速度.SuspendLayout()
        Me.grp_施工グラフ_瞬時流量.SuspendLayout()
        Me.grp_施工グラフ_積算流量.SuspendLayout()
        Me.grp_施工グラフ_回転数.SuspendLayout()
        Me.grp_施工グラフ_積算回転数.SuspendLayout()
        Me.grp_施工グラフ_回転トルク.SuspendLayout()
        Me.grp_施工グラフ_圧入力.SuspendLayout()
        Me.tbc_Main.SuspendLayout()
        Me.tab_施工データ.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnl_データ_最大値_電流.SuspendLayout()
        Me.SuperPanel3.SuspendLayout()
        Me.pnl_データ_最小値_圧入力.SuspendLayout()
        Me.pnl_データ_最小値_回転トルク.SuspendLayout()
        Me.pnl_データ_最小値_羽根切回数.SuspendLayout()
        Me.pnl_データ_最小値_羽根切回転数.SuspendLayout()
        Me.pnl_データ_最小値_積算回転数.SuspendLayout()
        Me.pnl_データ_最小値_回転数.SuspendLayout()
        Me.pnl_データ_最小値_積算流量.SuspendLayout()
        Me.pnl_データ_最小値_フィード速度.SuspendLayout()
        Me.pnl_データ_最小値_瞬時流量.SuspendLayout()
        Me.pnl_データ_最小値_深度.SuspendLayout()
        Me.SuperPanel1.SuspendLayout()
        Me.SuperPanel2.SuspendLayout()
        Me.pnl_データ_最大値_深度.SuspendLayout()
        Me.pnl_データ_最大値_瞬時流量.SuspendLayout()
        Me.pnl_データ_最大値_フィード速度.SuspendLayout()
        Me.pnl_データ_最大値_積算流量.SuspendLayout()
        Me.pnl_データ_最大値_回転数.SuspendLayout()
        Me.pnl_データ_最大値_積算回転数.SuspendLayout()
        Me.pnl_データ_最大値_羽根切回転数.SuspendLayout()
        Me.pnl_データ_最大値_羽根切回数.SuspendLayout()
        Me.pnl_データ_最大値_回転トルク.SuspendLayout()
        Me.pnl_データ_最大値_圧入力.SuspendLayout()
        Me.pnl_データ_最小値_電流.SuspendLayout()
        Me.tab_施工グラフ.SuspendLayout()
        Me.grp_施工グラフ_電流.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grp_施工グラフ_施工日時.SuspendLayout()
        Me.grp_グラフ_背景色.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tab_区間グラフ.SuspendLayout()
        Me.grp_区間グラフ_小数点桁数.SuspendLayout()
        Me.grp_区間グラフ_深度一致線描画.SuspendLayout()
        Me.tab_階層グラフ.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.grp_階層グラフ_小数点桁数.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grp_階層_グラフ_ヘッダー_施工日時.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'chk_施工グラフ_深度
        '
        resources.ApplyResources(Me.chk_施工グラフ_深度, "chk_施工グラフ_深度")
        Me.chk_施工グラフ_深度.Name = "chk_施工グラフ_深度"
        Me.chk_施工グラフ_深度.UseVisualStyleBackColor = True
        '
        'grp_施工グラフ_深度
        '
        Me.grp_施工グラフ_深度.Controls.Add(Me.chk_施工グラフ_最大値_深度)
        Me.grp_施工グラフ_深度.Controls.Add(Me.btn_施工グラフ_フォント_深度)
        Me.grp_施工グラフ_深度.Controls.Add(Me.cbo_施工グラフ_最大値_深度)
        Me.grp_施工グラフ_深度.Controls.Add(Me.Label5)
        Me.grp_施工グラフ_深度.Controls.Add(Me.cbo_施工グラフ_線種_深度)
        Me.grp_施工グラフ_深度.Controls.Add(Me.Label14)
        Me.grp_施工グラフ_深度.Controls.Add(Me.Label3)
        Me.grp_施工グラフ_深度.Controls.Add(Me.txt_施工グラフ_線幅_深度)
        Me.grp_施工グラフ_深度.Controls.Add(Me.lbl_施工グラフ_印刷色_深度)
        Me.grp_施工グラフ_深度.Controls.Add(Me.lbl_施工グラフ_表示色_深度)
        resources.ApplyResources(Me.grp_施工グラフ_深度, "grp_施工グラフ_深度")
        Me.grp_施工グラフ_深度.Name = "grp_施工グラフ_深度"
        Me.grp_施工グラフ_深度.TabStop = False
        '
        'chk_施工グラフ_最大値_深度
        '
        resources.ApplyResources(Me.chk_施工グラフ_最大値_深度, "chk_施工グラフ_最大値_深度")
        Me.chk_施工グラフ_最大値_深度.Name = "chk_施工グラフ_最大値_深度"
        Me.ttp_main.SetToolTip(Me.chk_施工グラフ_最大値_深度, resources.GetString("chk_施工グラフ_最大値_深度.ToolTip"))
        Me.chk_施工グラフ_最大値_深度.UseVisualStyleBackColor = True
        '
        'btn_施工グラフ_フォント_深度
        '
        resources.ApplyResources(Me.btn_施工グラフ_フォント_深度, "btn_施工グラフ_フォント_深度")
        Me.btn_施工グラフ_フォント_深度.Name = "btn_施工グラフ_フォント_深度"
        Me.ttp_main.SetToolTip(Me.btn_施工グラフ_フォント_深度, resources.GetString("btn_施工グラフ_フォント_深度.ToolTip"))
        Me.btn_施工グラフ_フォント_深度.UseVisualStyleBackColor = True
        '
        'cbo_施工グラフ_最大値_深度
        '
        Me.cbo_施工グラフ_最大値_深度.FormattingEnabled = True
        Me.cbo_施工グラフ_最大値_深度.Items.AddRange(New Object() {resources.GetString("cbo_施工グラフ_最大値_深度.Items"), resources.GetString("cbo_施工グラフ_最大値_深度.Items1"), resources.GetString("cbo_施工グラフ_最大値_深度.Items2"), resources.GetString("cbo_施工グラフ_最大値_深度.Items3"), resources.GetString("cbo_施工グラフ_最大値_深度.Items4"), resources.GetString("cbo_施工グラフ_最大値_深度.Items5"), resources.GetString("cbo_施工グラフ_最大値_深度.Items6"), resources.GetString("cbo_施工グラフ_最大値_深度.Items7"), resources.GetString("cbo_施工グラフ_最大値_深度.Items8"), resources.GetString("cbo_施工グラフ_最大値_深度.Items9"), resources.GetString("cbo_施工グラフ_最大値_深度.Items10")})
        resources.ApplyResources(Me.cbo_施工グラフ_最大値_深度, "cbo_施工グラフ_最大値_深度")
        Me.cbo_施工グラフ_最大値_深度.Name = "cbo_施工グラフ_最大値_深度"
        Me.ttp_main.SetToolTip(Me.cbo_施工グラフ_最大値_深度, resources.GetString("cbo_施工グラフ_最大値_深度.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cbo_施工グラフ_線種_深度
        '
        Me.cbo_施工グラフ_線種_深度.CancelKeypressEnabled = True
        Me.cbo_施工グラフ_線種_深度.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_施工グラフ_線種_深度.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_施工グラフ_線種_深度.FocusedColoring = True
        Me.cbo_施工グラフ_線種_深度.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_施工グラフ_線種_深度.FormattingEnabled = True
        Me.cbo_施工グラフ_線種_深度.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.なし
        resources.ApplyResources(Me.cbo_施工グラフ_線種_深度, "cbo_施工グラフ_線種_深度")
        Me.cbo_施工グラフ_線種_深度.Name = "cbo_施工グラフ_線種_深度"
        Me.cbo_施工グラフ_線種_深度.SelectAllAtMouseClick = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txt_施工グラフ_線幅_深度
        '
        Me.txt_施工グラフ_線幅_深度.AllowDecimal = True
        Me.txt_施工グラフ_線幅_深度.ColoringOnEdit = False
        Me.txt_施工グラフ_線幅_深度.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工グラフ_線幅_深度.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工グラフ_線幅_深度.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工グラフ_線幅_深度.ColumnsLimitLineCount = 48
        Me.txt_施工グラフ_線幅_深度.ColumnsLimitLineVisible = False
        Me.txt_施工グラフ_線幅_深度.Comma = False
        Me.txt_施工グラフ_線幅_深度.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工グラフ_線幅_深度.DoNotChangeColorAtDisable = False
        Me.txt_施工グラフ_線幅_深度.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工グラフ_線幅_深度.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.なし
        Me.txt_施工グラフ_線幅_深度.FixOddOrEvenValid = False
        Me.txt_施工グラフ_線幅_深度.FixPlace = 2
        Me.txt_施工グラフ_線幅_深度.FixPlaceValid = False
        Me.txt_施工グラフ_線幅_深度.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工グラフ_線幅_深度.FocusedColoring = True
        Me.txt_施工グラフ_線幅_深度.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工グラフ_線幅_深度, "txt_施工グラフ_線幅_深度")
        Me.txt_施工グラフ_線幅_深度.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数字のみ
        Me.txt_施工グラフ_線幅_深度.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工グラフ_線幅_深度.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工グラフ_線幅_深度.Name = "txt_施工グラフ_線幅_深度"
        Me.txt_施工グラフ_線幅_深度.SelectAllAtMouseClick = False
        Me.txt_施工グラフ_線幅_深度.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工グラフ_線幅_深度.YenMark = False
        '
        'lbl_施工グラフ_印刷色_深度
        '
        Me.lbl_施工グラフ_印刷色_深度.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_印刷色_深度, "lbl_施工グラフ_印刷色_深度")
        Me.lbl_施工グラフ_印刷色_深度.Name = "lbl_施工グラフ_印刷色_深度"
        Me.lbl_施工グラフ_印刷色_深度.Tag = ""
        '
        'lbl_施工グラフ_表示色_深度
        '
        Me.lbl_施工グラフ_表示色_深度.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_表示色_深度, "lbl_施工グラフ_表示色_深度")
        Me.lbl_施工グラフ_表示色_深度.Name = "lbl_施工グラフ_表示色_深度"
        Me.lbl_施工グラフ_表示色_深度.Tag = ""
        '
        'grp_施工グラフ_フィード速度
        '
        Me.grp_施工グラフ_フィード速度.Controls.Add(Me.chk_施工グラフ_最大値_フィード速度)
        Me.grp_施工グラフ_フィード速度.Controls.Add(Me.btn_施工グラフ_フォント_フィード速度)
        Me.grp_施工グラフ_フィード速度.Controls.Add(Me.cbo_施工グラフ_最大値_フィード速度)
        Me.grp_施工グラフ_フィード速度.Controls.Add(Me.Label6)
        Me.grp_施工グラフ_フィード速度.Controls.Add(Me.cbo_施工グラフ_線種_フィード速度)
        Me.grp_施工グラフ_フィード速度.Controls.Add(Me.Label15)
        Me.grp_施工グラフ_フィード速度.Controls.Add(Me.Label4)
        Me.grp_施工グラフ_フィード速度.Controls.Add(Me.txt_施工グラフ_線幅_フィード速度)
        Me.grp_施工グラフ_フィード速度.Controls.Add(Me.lbl_施工グラフ_印刷色_フィード速度)
        Me.grp_施工グラフ_フィード速度.Controls.Add(Me.lbl_施工グラフ_表示色_フィード速度)
        resources.ApplyResources(Me.grp_施工グラフ_フィード速度, "grp_施工グラフ_フィード速度")
        Me.grp_施工グラフ_フィード速度.Name = "grp_施工グラフ_フィード速度"
        Me.grp_施工グラフ_フィード速度.TabStop = False
        '
        'chk_施工グラフ_最大値_フィード速度
        '
        resources.ApplyResources(Me.chk_施工グラフ_最大値_フィード速度, "chk_施工グラフ_最大値_フィード速度")
        Me.chk_施工グラフ_最大値_フィード速度.Name = "chk_施工グラフ_最大値_フィード速度"
        Me.ttp_main.SetToolTip(Me.chk_施工グラフ_最大値_フィード速度, resources.GetString("chk_施工グラフ_最大値_フィード速度.ToolTip"))
        Me.chk_施工グラフ_最大値_フィード速度.UseVisualStyleBackColor = True
        '
        'btn_施工グラフ_フォント_フィード速度
        '
        resources.ApplyResources(Me.btn_施工グラフ_フォント_フィード速度, "btn_施工グラフ_フォント_フィード速度")
        Me.btn_施工グラフ_フォント_フィード速度.Name = "btn_施工グラフ_フォント_フィード速度"
        Me.ttp_main.SetToolTip(Me.btn_施工グラフ_フォント_フィード速度, resources.GetString("btn_施工グラフ_フォント_フィード速度.ToolTip"))
        Me.btn_施工グラフ_フォント_フィード速度.UseVisualStyleBackColor = True
        '
        'cbo_施工グラフ_最大値_フィード速度
        '
        Me.cbo_施工グラフ_最大値_フィード速度.FormattingEnabled = True
        Me.cbo_施工グラフ_最大値_フィード速度.Items.AddRange(New Object() {resources.GetString("cbo_施工グラフ_最大値_フィード速度.Items"), resources.GetString("cbo_施工グラフ_最大値_フィード速度.Items1"), resources.GetString("cbo_施工グラフ_最大値_フィード速度.Items2"), resources.GetString("cbo_施工グラフ_最大値_フィード速度.Items3"), resources.GetString("cbo_施工グラフ_最大値_フィード速度.Items4"), resources.GetString("cbo_施工グラフ_最大値_フィード速度.Items5"), resources.GetString("cbo_施工グラフ_最大値_フィード速度.Items6"), resources.GetString("cbo_施工グラフ_最大値_フィード速度.Items7"), resources.GetString("cbo_施工グラフ_最大値_フィード速度.Items8"), resources.GetString("cbo_施工グラフ_最大値_フィード速度.Items9")})
        resources.ApplyResources(Me.cbo_施工グラフ_最大値_フィード速度, "cbo_施工グラフ_最大値_フィード速度")
        Me.cbo_施工グラフ_最大値_フィード速度.Name = "cbo_施工グラフ_最大値_フィード速度"
        Me.ttp_main.SetToolTip(Me.cbo_施工グラフ_最大値_フィード速度, resources.GetString("cbo_施工グラフ_最大値_フィード速度.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'cbo_施工グラフ_線種_フィード速度
        '
        Me.cbo_施工グラフ_線種_フィード速度.CancelKeypressEnabled = True
        Me.cbo_施工グラフ_線種_フィード速度.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_施工グラフ_線種_フィード速度.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_施工グラフ_線種_フィード速度.FocusedColoring = True
        Me.cbo_施工グラフ_線種_フィード速度.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_施工グラフ_線種_フィード速度.FormattingEnabled = True
        Me.cbo_施工グラフ_線種_フィード速度.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.なし
        resources.ApplyResources(Me.cbo_施工グラフ_線種_フィード速度, "cbo_施工グラフ_線種_フィード速度")
        Me.cbo_施工グラフ_線種_フィード速度.Name = "cbo_施工グラフ_線種_フィード速度"
        Me.cbo_施工グラフ_線種_フィード速度.SelectAllAtMouseClick = False
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txt_施工グラフ_線幅_フィード速度
        '
        Me.txt_施工グラフ_線幅_フィード速度.AllowDecimal = True
        Me.txt_施工グラフ_線幅_フィード速度.ColoringOnEdit = False
        Me.txt_施工グラフ_線幅_フィード速度.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工グラフ_線幅_フィード速度.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工グラフ_線幅_フィード速度.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工グラフ_線幅_フィード速度.ColumnsLimitLineCount = 48
        Me.txt_施工グラフ_線幅_フィード速度.ColumnsLimitLineVisible = False
        Me.txt_施工グラフ_線幅_フィード速度.Comma = False
        Me.txt_施工グラフ_線幅_フィード速度.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工グラフ_線幅_フィード速度.DoNotChangeColorAtDisable = False
        Me.txt_施工グラフ_線幅_フィード速度.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工グラフ_線幅_フィード速度.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.なし
        Me.txt_施工グラフ_線幅_フィード速度.FixOddOrEvenValid = False
        Me.txt_施工グラフ_線幅_フィード速度.FixPlace = 2
        Me.txt_施工グラフ_線幅_フィード速度.FixPlaceValid = False
        Me.txt_施工グラフ_線幅_フィード速度.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工グラフ_線幅_フィード速度.FocusedColoring = True
        Me.txt_施工グラフ_線幅_フィード速度.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工グラフ_線幅_フィード速度, "txt_施工グラフ_線幅_フィード速度")
        Me.txt_施工グラフ_線幅_フィード速度.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数字のみ
        Me.txt_施工グラフ_線幅_フィード速度.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工グラフ_線幅_フィード速度.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工グラフ_線幅_フィード速度.Name = "txt_施工グラフ_線幅_フィード速度"
        Me.txt_施工グラフ_線幅_フィード速度.SelectAllAtMouseClick = False
        Me.txt_施工グラフ_線幅_フィード速度.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工グラフ_線幅_フィード速度.YenMark = False
        '
        'lbl_施工グラフ_印刷色_フィード速度
        '
        Me.lbl_施工グラフ_印刷色_フィード速度.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_印刷色_フィード速度, "lbl_施工グラフ_印刷色_フィード速度")
        Me.lbl_施工グラフ_印刷色_フィード速度.Name = "lbl_施工グラフ_印刷色_フィード速度"
        '
        'lbl_施工グラフ_表示色_フィード速度
        '
        Me.lbl_施工グラフ_表示色_フィード速度.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_表示色_フィード速度, "lbl_施工グラフ_表示色_フィード速度")
        Me.lbl_施工グラフ_表示色_フィード速度.Name = "lbl_施工グラフ_表示色_フィード速度"
        '
        'chk_施工グラフ_フィード速度
        '
        resources.ApplyResources(Me.chk_施工グラフ_フィード速度, "chk_施工グラフ_フィード速度")
        Me.chk_施工グラフ_フィード速度.Name = "chk_施工グラフ_フィード速度"
        Me.chk_施工グラフ_フィード速度.UseVisualStyleBackColor = True
        '
        'grp_施工グラフ_瞬時流量
        '
        Me.grp_施工グラフ_瞬時流量.Controls.Add(Me.chk_施工グラフ_最大値_瞬時流量)
        Me.grp_施工グラフ_瞬時流量.Controls.Add(Me.btn_施工グラフ_フォント_瞬時流量)
        Me.grp_施工グラフ_瞬時流量.Controls.Add(Me.cbo_施工グラフ_最大値_瞬時流量)
        Me.grp_施工グラフ_瞬時流量.Controls.Add(Me.Label7)
        Me.grp_施工グラフ_瞬時流量.Controls.Add(Me.cbo_施工グラフ_線種_瞬時流量)
        Me.grp_施工グラフ_瞬時流量.Controls.Add(Me.Label17)
        Me.grp_施工グラフ_瞬時流量.Controls.Add(Me.Label8)
        Me.grp_施工グラフ_瞬時流量.Controls.Add(Me.txt_施工グラフ_線幅_瞬時流量)
        Me.grp_施工グラフ_瞬時流量.Controls.Add(Me.lbl_施工グラフ_印刷色_瞬時流量)
        Me.grp_施工グラフ_瞬時流量.Controls.Add(Me.lbl_施工グラフ_表示色_瞬時流量)
        resources.ApplyResources(Me.grp_施工グラフ_瞬時流量, "grp_施工グラフ_瞬時流量")
        Me.grp_施工グラフ_瞬時流量.Name = "grp_施工グラフ_瞬時流量"
        Me.grp_施工グラフ_瞬時流量.TabStop = False
        '
        'chk_施工グラフ_最大値_瞬時流量
        '
        resources.ApplyResources(Me.chk_施工グラフ_最大値_瞬時流量, "chk_施工グラフ_最大値_瞬時流量")
        Me.chk_施工グラフ_最大値_瞬時流量.Name = "chk_施工グラフ_最大値_瞬時流量"
        Me.ttp_main.SetToolTip(Me.chk_施工グラフ_最大値_瞬時流量, resources.GetString("chk_施工グラフ_最大値_瞬時流量.ToolTip"))
        Me.chk_施工グラフ_最大値_瞬時流量.UseVisualStyleBackColor = True
        '
        'btn_施工グラフ_フォント_瞬時流量
        '
        resources.ApplyResources(Me.btn_施工グラフ_フォント_瞬時流量, "btn_施工グラフ_フォント_瞬時流量")
        Me.btn_施工グラフ_フォント_瞬時流量.Name = "btn_施工グラフ_フォント_瞬時流量"
        Me.ttp_main.SetToolTip(Me.btn_施工グラフ_フォント_瞬時流量, resources.GetString("btn_施工グラフ_フォント_瞬時流量.ToolTip"))
        Me.btn_施工グラフ_フォント_瞬時流量.UseVisualStyleBackColor = True
        '
        'cbo_施工グラフ_最大値_瞬時流量
        '
        Me.cbo_施工グラフ_最大値_瞬時流量.FormattingEnabled = True
        Me.cbo_施工グラフ_最大値_瞬時流量.Items.AddRange(New Object() {resources.GetString("cbo_施工グラフ_最大値_瞬時流量.Items"), resources.GetString("cbo_施工グラフ_最大値_瞬時流量.Items1"), resources.GetString("cbo_施工グラフ_最大値_瞬時流量.Items2"), resources.GetString("cbo_施工グラフ_最大値_瞬時流量.Items3"), resources.GetString("cbo_施工グラフ_最大値_瞬時流量.Items4"), resources.GetString("cbo_施工グラフ_最大値_瞬時流量.Items5"), resources.GetString("cbo_施工グラフ_最大値_瞬時流量.Items6"), resources.GetString("cbo_施工グラフ_最大値_瞬時流量.Items7"), resources.GetString("cbo_施工グラフ_最大値_瞬時流量.Items8"), resources.GetString("cbo_施工グラフ_最大値_瞬時流量.Items9")})
        resources.ApplyResources(Me.cbo_施工グラフ_最大値_瞬時流量, "cbo_施工グラフ_最大値_瞬時流量")
        Me.cbo_施工グラフ_最大値_瞬時流量.Name = "cbo_施工グラフ_最大値_瞬時流量"
        Me.ttp_main.SetToolTip(Me.cbo_施工グラフ_最大値_瞬時流量, resources.GetString("cbo_施工グラフ_最大値_瞬時流量.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'cbo_施工グラフ_線種_瞬時流量
        '
        Me.cbo_施工グラフ_線種_瞬時流量.CancelKeypressEnabled = True
        Me.cbo_施工グラフ_線種_瞬時流量.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_施工グラフ_線種_瞬時流量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_施工グラフ_線種_瞬時流量.FocusedColoring = True
        Me.cbo_施工グラフ_線種_瞬時流量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_施工グラフ_線種_瞬時流量.FormattingEnabled = True
        Me.cbo_施工グラフ_線種_瞬時流量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.なし
        resources.ApplyResources(Me.cbo_施工グラフ_線種_瞬時流量, "cbo_施工グラフ_線種_瞬時流量")
        Me.cbo_施工グラフ_線種_瞬時流量.Name = "cbo_施工グラフ_線種_瞬時流量"
        Me.cbo_施工グラフ_線種_瞬時流量.SelectAllAtMouseClick = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txt_施工グラフ_線幅_瞬時流量
        '
        Me.txt_施工グラフ_線幅_瞬時流量.AllowDecimal = True
        Me.txt_施工グラフ_線幅_瞬時流量.ColoringOnEdit = False
        Me.txt_施工グラフ_線幅_瞬時流量.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工グラフ_線幅_瞬時流量.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工グラフ_線幅_瞬時流量.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工グラフ_線幅_瞬時流量.ColumnsLimitLineCount = 48
        Me.txt_施工グラフ_線幅_瞬時流量.ColumnsLimitLineVisible = False
        Me.txt_施工グラフ_線幅_瞬時流量.Comma = False
        Me.txt_施工グラフ_線幅_瞬時流量.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工グラフ_線幅_瞬時流量.DoNotChangeColorAtDisable = False
        Me.txt_施工グラフ_線幅_瞬時流量.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工グラフ_線幅_瞬時流量.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.なし
        Me.txt_施工グラフ_線幅_瞬時流量.FixOddOrEvenValid = False
        Me.txt_施工グラフ_線幅_瞬時流量.FixPlace = 2
        Me.txt_施工グラフ_線幅_瞬時流量.FixPlaceValid = False
        Me.txt_施工グラフ_線幅_瞬時流量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工グラフ_線幅_瞬時流量.FocusedColoring = True
        Me.txt_施工グラフ_線幅_瞬時流量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工グラフ_線幅_瞬時流量, "txt_施工グラフ_線幅_瞬時流量")
        Me.txt_施工グラフ_線幅_瞬時流量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数字のみ
        Me.txt_施工グラフ_線幅_瞬時流量.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工グラフ_線幅_瞬時流量.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工グラフ_線幅_瞬時流量.Name = "txt_施工グラフ_線幅_瞬時流量"
        Me.txt_施工グラフ_線幅_瞬時流量.SelectAllAtMouseClick = False
        Me.txt_施工グラフ_線幅_瞬時流量.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工グラフ_線幅_瞬時流量.YenMark = False
        '
        'lbl_施工グラフ_印刷色_瞬時流量
        '
        Me.lbl_施工グラフ_印刷色_瞬時流量.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_印刷色_瞬時流量, "lbl_施工グラフ_印刷色_瞬時流量")
        Me.lbl_施工グラフ_印刷色_瞬時流量.Name = "lbl_施工グラフ_印刷色_瞬時流量"
        '
        'lbl_施工グラフ_表示色_瞬時流量
        '
        Me.lbl_施工グラフ_表示色_瞬時流量.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_表示色_瞬時流量, "lbl_施工グラフ_表示色_瞬時流量")
        Me.lbl_施工グラフ_表示色_瞬時流量.Name = "lbl_施工グラフ_表示色_瞬時流量"
        '
        'chk_施工グラフ_瞬時流量
        '
        resources.ApplyResources(Me.chk_施工グラフ_瞬時流量, "chk_施工グラフ_瞬時流量")
        Me.chk_施工グラフ_瞬時流量.Name = "chk_施工グラフ_瞬時流量"
        Me.chk_施工グラフ_瞬時流量.UseVisualStyleBackColor = True
        '
        'grp_施工グラフ_積算流量
        '
        Me.grp_施工グラフ_積算流量.Controls.Add(Me.chk_施工グラフ_最大値_積算流量)
        Me.grp_施工グラフ_積算流量.Controls.Add(Me.btn_施工グラフ_フォント_積算流量)
        Me.grp_施工グラフ_積算流量.Controls.Add(Me.cbo_施工グラフ_最大値_積算流量)
        Me.grp_施工グラフ_積算流量.Controls.Add(Me.Label9)
        Me.grp_施工グラフ_積算流量.Controls.Add(Me.cbo_施工グラフ_線種_積算流量)
        Me.grp_施工グラフ_積算流量.Controls.Add(Me.Label18)
        Me.grp_施工グラフ_積算流量.Controls.Add(Me.Label12)
        Me.grp_施工グラフ_積算流量.Controls.Add(Me.txt_施工グラフ_線幅_積算流量)
        Me.grp_施工グラフ_積算流量.Controls.Add(Me.lbl_施工グラフ_印刷色_積算流量)
        Me.grp_施工グラフ_積算流量.Controls.Add(Me.lbl_施工グラフ_表示色_積算流量)
        resources.ApplyResources(Me.grp_施工グラフ_積算流量, "grp_施工グラフ_積算流量")
        Me.grp_施工グラフ_積算流量.Name = "grp_施工グラフ_積算流量"
        Me.grp_施工グラフ_積算流量.TabStop = False
        '
        'chk_施工グラフ_最大値_積算流量
        '
        resources.ApplyResources(Me.chk_施工グラフ_最大値_積算流量, "chk_施工グラフ_最大値_積算流量")
        Me.chk_施工グラフ_最大値_積算流量.Name = "chk_施工グラフ_最大値_積算流量"
        Me.ttp_main.SetToolTip(Me.chk_施工グラフ_最大値_積算流量, resources.GetString("chk_施工グラフ_最大値_積算流量.ToolTip"))
        Me.chk_施工グラフ_最大値_積算流量.UseVisualStyleBackColor = True
        '
        'btn_施工グラフ_フォント_積算流量
        '
        resources.ApplyResources(Me.btn_施工グラフ_フォント_積算流量, "btn_施工グラフ_フォント_積算流量")
        Me.btn_施工グラフ_フォント_積算流量.Name = "btn_施工グラフ_フォント_積算流量"
        Me.ttp_main.SetToolTip(Me.btn_施工グラフ_フォント_積算流量, resources.GetString("btn_施工グラフ_フォント_積算流量.ToolTip"))
        Me.btn_施工グラフ_フォント_積算流量.UseVisualStyleBackColor = True
        '
        'cbo_施工グラフ_最大値_積算流量
        '
        Me.cbo_施工グラフ_最大値_積算流量.FormattingEnabled = True
        Me.cbo_施工グラフ_最大値_積算流量.Items.AddRange(New Object() {resources.GetString("cbo_施工グラフ_最大値_積算流量.Items"), resources.GetString("cbo_施工グラフ_最大値_積算流量.Items1"), resources.GetString("cbo_施工グラフ_最大値_積算流量.Items2"), resources.GetString("cbo_施工グラフ_最大値_積算流量.Items3"), resources.GetString("cbo_施工グラフ_最大値_積算流量.Items4"), resources.GetString("cbo_施工グラフ_最大値_積算流量.Items5"), resources.GetString("cbo_施工グラフ_最大値_積算流量.Items6"), resources.GetString("cbo_施工グラフ_最大値_積算流量.Items7"), resources.GetString("cbo_施工グラフ_最大値_積算流量.Items8"), resources.GetString("cbo_施工グラフ_最大値_積算流量.Items9")})
        resources.ApplyResources(Me.cbo_施工グラフ_最大値_積算流量, "cbo_施工グラフ_最大値_積算流量")
        Me.cbo_施工グラフ_最大値_積算流量.Name = "cbo_施工グラフ_最大値_積算流量"
        Me.ttp_main.SetToolTip(Me.cbo_施工グラフ_最大値_積算流量, resources.GetString("cbo_施工グラフ_最大値_積算流量.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'cbo_施工グラフ_線種_積算流量
        '
        Me.cbo_施工グラフ_線種_積算流量.CancelKeypressEnabled = True
        Me.cbo_施工グラフ_線種_積算流量.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_施工グラフ_線種_積算流量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_施工グラフ_線種_積算流量.FocusedColoring = True
        Me.cbo_施工グラフ_線種_積算流量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_施工グラフ_線種_積算流量.FormattingEnabled = True
        Me.cbo_施工グラフ_線種_積算流量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.なし
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
