Partial Class PrintForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintForm))
        Me.tbc_Main = New System.Windows.Forms.TabControl
        Me.tab_杭一覧 = New System.Windows.Forms.TabPage
        Me.pnl_杭一覧 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pnl_杭一覧_色ライン = New System.Windows.Forms.Panel
        Me.lbl_杭一覧_色ライン色 = New System.Windows.Forms.Label
        Me.cbo_杭一覧_色ライン項目 = New System.Windows.Forms.ComboBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.chk_杭一覧_色ライン = New System.Windows.Forms.CheckBox
        Me.grp_杭一覧_表記 = New System.Windows.Forms.GroupBox
        Me.btn_杭一覧_表記_設定 = New System.Windows.Forms.Button
        Me.chk_杭一覧_表記_変更 = New System.Windows.Forms.CheckBox
        Me.btn_杭一覧_杭一覧設定 = New System.Windows.Forms.Button
        Me.Label41 = New System.Windows.Forms.Label
        Me.chk_杭一覧_均等割り = New System.Windows.Forms.CheckBox
        Me.chk_杭一覧_ページ番号を描画 = New System.Windows.Forms.CheckBox
        Me.cbo_杭一覧_リスト位置 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.grp_杭一覧_フォント = New System.Windows.Forms.GroupBox
        Me.btn_杭一覧_カラム = New System.Windows.Forms.Button
        Me.btn_杭一覧_ページ番号 = New System.Windows.Forms.Button
        Me.btn_杭一覧_リスト = New System.Windows.Forms.Button
        Me.btn_杭一覧_ヘッダー = New System.Windows.Forms.Button
        Me.chk_杭一覧_自動フォントサイズ = New System.Windows.Forms.CheckBox
        Me.btn_杭一覧_タイトル = New System.Windows.Forms.Button
        Me.grp_杭一覧_ヘッダー = New System.Windows.Forms.GroupBox
        Me.chk_杭一覧_杭総延長 = New System.Windows.Forms.CheckBox
        Me.chk_杭一覧_トータル流量 = New System.Windows.Forms.CheckBox
        Me.chk_杭一覧_備考 = New System.Windows.Forms.CheckBox
        Me.chk_杭一覧_施工期間 = New System.Windows.Forms.CheckBox
        Me.chk_杭一覧_担当者 = New System.Windows.Forms.CheckBox
        Me.chk_杭一覧_住所 = New System.Windows.Forms.CheckBox
        Me.chk_杭一覧_現場名 = New System.Windows.Forms.CheckBox
        Me.btn_杭一覧_ページ設定 = New System.Windows.Forms.Button
        Me.chk_杭一覧_印刷する = New System.Windows.Forms.CheckBox
        Me.tab_施工データ = New System.Windows.Forms.TabPage
        Me.pnl_施工データ = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.grp_データ_表記 = New System.Windows.Forms.GroupBox
        Me.btn_データ_表記_設定 = New System.Windows.Forms.Button
        Me.chk_データ_表記_変更 = New System.Windows.Forms.CheckBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.chk_データ_均等割り = New System.Windows.Forms.CheckBox
        Me.chk_データ_ページ番号を描画 = New System.Windows.Forms.CheckBox
        Me.cbo_データ_リスト位置 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.grp_データ_表示深度間隔 = New System.Windows.Forms.GroupBox
        Me.chk_施工_任意データ = New System.Windows.Forms.CheckBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.num_施工_データ_深度間隔_対象外_cm = New System.Windows.Forms.NumericUpDown
        Me.chk_施工_データ_深度間隔_対象外 = New System.Windows.Forms.CheckBox
        Me.btn_データ_頂点表示設定 = New System.Windows.Forms.Button
        Me.chk_データ_深度頂点 = New System.Windows.Forms.CheckBox
        Me.rdo_データ_0m基準 = New System.Windows.Forms.RadioButton
        Me.rdo_データ_開始位置基準 = New System.Windows.Forms.RadioButton
        Me.chk_データ_表示深度間隔 = New System.Windows.Forms.CheckBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.num_データ_表示深度間隔 = New System.Windows.Forms.NumericUpDown
        Me.grp_区間指定 = New System.Windows.Forms.GroupBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.num_データ_区間指定間隔 = New System.Windows.Forms.NumericUpDown
        Me.grp_データ_フォント = New System.Windows.Forms.GroupBox
        Me.btn_データ_カラム = New System.Windows.Forms.Button
        Me.btn_データ_ページ番号 = New System.Windows.Forms.Button
        Me.btn_データ_リスト = New System.Windows.Forms.Button
        Me.btn_データ_ヘッダー = New System.Windows.Forms.Button
        Me.chk_データ_自動フォントサイズ = New System.Windows.Forms.CheckBox
        Me.btn_データ_タイトル = New System.Windows.Forms.Button
        Me.grp_データ_施工種別 = New System.Windows.Forms.GroupBox
        Me.rdo_データ_鋼管 = New System.Windows.Forms.RadioButton
        Me.rdo_データ_柱状 = New System.Windows.Forms.RadioButton
        Me.grp_データ_印刷対象 = New System.Windows.Forms.GroupBox
        Me.pnl_データ_日付範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_データ_日付終了 = New System.Windows.Forms.ComboBox
        Me.cbo_データ_日付開始 = New System.Windows.Forms.ComboBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.rdo_データ_日付範囲指定 = New System.Windows.Forms.RadioButton
        Me.Label63 = New System.Windows.Forms.Label
        Me.rdo_データ_全て = New System.Windows.Forms.RadioButton
        Me.pnl_データ_個別指定 = New System.Windows.Forms.Panel
        Me.cbo_データ_個別指定_号棟杭番4 = New System.Windows.Forms.ComboBox
        Me.cbo_データ_個別指定_号棟杭番3 = New System.Windows.Forms.ComboBox
        Me.cbo_データ_個別指定_号棟杭番1 = New System.Windows.Forms.ComboBox
        Me.cbo_データ_個別指定_号棟杭番2 = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.pnl_データ_範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_データ_範囲指定_号棟杭番_終了 = New System.Windows.Forms.ComboBox
        Me.cbo_データ_範囲指定_号棟杭番_開始 = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.rdo_データ_個別指定 = New System.Windows.Forms.RadioButton
        Me.rdo_データ_範囲指定 = New System.Windows.Forms.RadioButton
        Me.btn_データ_項目設定 = New System.Windows.Forms.Button
        Me.btn_データ_ページ設定 = New System.Windows.Forms.Button
        Me.chk_データ_印刷する = New System.Windows.Forms.CheckBox
        Me.tab_施工グラフ = New System.Windows.Forms.TabPage
        Me.pnl_施工グラフ = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.grp_グラフ_表記 = New System.Windows.Forms.GroupBox
        Me.btn_グラフ_表記_設定 = New System.Windows.Forms.Button
        Me.chk_グラフ_表記_変更 = New System.Windows.Forms.CheckBox
        Me.chk_グラフ_ページ番号を描画 = New System.Windows.Forms.CheckBox
        Me.grp_グラフ_印刷対象 = New System.Windows.Forms.GroupBox
        Me.pnl_グラフ_日付範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_グラフ_日付終了 = New System.Windows.Forms.ComboBox
        Me.cbo_グラフ_日付開始 = New System.Windows.Forms.ComboBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.rdo_グラフ_日付範囲指定 = New System.Windows.Forms.RadioButton
        Me.Label64 = New System.Windows.Forms.Label
        Me.rdo_グラフ_全て = New System.Windows.Forms.RadioButton
        Me.pnl_グラフ_個別指定 = New System.Windows.Forms.Panel
        Me.cbo_グラフ_個別指定_号棟杭番4 = New System.Windows.Forms.ComboBox
        Me.cbo_グラフ_個別指定_号棟杭番3 = New System.Windows.Forms.ComboBox
        Me.cbo_グラフ_個別指定_号棟杭番2 = New System.Windows.Forms.ComboBox
        Me.cbo_グラフ_個別指定_号棟杭番1 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.pnl_グラフ_範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_グラフ_範囲指定_号棟杭番_終了 = New System.Windows.Forms.ComboBox
        Me.cbo_グラフ_範囲指定_号棟杭番_開始 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.rdo_グラフ_個別指定 = New System.Windows.Forms.RadioButton
        Me.rdo_グラフ_範囲指定 = New System.Windows.Forms.RadioButton
        Me.grp_グラフ_印刷の方法 = New System.Windows.Forms.GroupBox
        Me.pic_グラフ_方法2 = New MyPicBox
        Me.pic_グラフ_方法1 = New MyPicBox
        Me.lbl_グラフ_方法2 = New System.Windows.Forms.Label
        Me.lbl_グラフ_方法1 = New System.Windows.Forms.Label
        Me.btn_グラフ_ページ設定 = New System.Windows.Forms.Button
        Me.btn_グラフ_項目設定 = New System.Windows.Forms.Button
        Me.chk_グラフ_印刷する = New System.Windows.Forms.CheckBox
        Me.tab_区間グラフ = New System.Windows.Forms.TabPage
        Me.pnl_区間グラフ = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.chk_区間_ページ番号を描画 = New System.Windows.Forms.CheckBox
        Me.grp_区間_印刷対象 = New System.Windows.Forms.GroupBox
        Me.pnl_区間_日付範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_区間_日付開始 = New System.Windows.Forms.ComboBox
        Me.cbo_区間_日付終了 = New System.Windows.Forms.ComboBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.rdo_区間_日付範囲指定 = New System.Windows.Forms.RadioButton
        Me.Label65 = New System.Windows.Forms.Label
        Me.rdo_区間_全て = New System.Windows.Forms.RadioButton
        Me.pnl_区間_個別指定 = New System.Windows.Forms.Panel
        Me.cbo_区間_個別指定_号棟杭番3 = New System.Windows.Forms.ComboBox
        Me.cbo_区間_個別指定_号棟杭番4 = New System.Windows.Forms.ComboBox
        Me.cbo_区間_個別指定_号棟杭番2 = New System.Windows.Forms.ComboBox
        Me.cbo_区間_個別指定_号棟杭番1 = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.pnl_区間_範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_区間_範囲指定_号棟杭番_終了 = New System.Windows.Forms.ComboBox
        Me.cbo_区間_範囲指定_号棟杭番_開始 = New System.Windows.Forms.ComboBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.rdo_区間_個別指定 = New System.Windows.Forms.RadioButton
        Me.rdo_区間_範囲指定 = New System.Windows.Forms.RadioButton
        Me.grp_区間_印刷の方法 = New System.Windows.Forms.GroupBox
        Me.pic_区間_方法2 = New MyPicBox
        Me.pic_区間_方法1 = New MyPicBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.btn_区間_ページ設定 = New System.Windows.Forms.Button
        Me.btn_区間_項目設定 = New System.Windows.Forms.Button
        Me.chk_区間_印刷する = New System.Windows.Forms.CheckBox
        Me.tab_階層グラフ = New System.Windows.Forms.TabPage
        Me.pnl_階層_グラフ = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.chk_階層_グラフ_ページ番号を描画 = New System.Windows.Forms.CheckBox
        Me.grp_階層_グラフ_印刷対象 = New System.Windows.Forms.GroupBox
        Me.pnl_階層_グラフ_日付範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_階層_グラフ_日付終了 = New System.Windows.Forms.ComboBox
        Me.cbo_階層_グラフ_日付開始 = New System.Windows.Forms.ComboBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.rdo_階層_グラフ_日付範囲指定 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.rdo_階層_グラフ_全て = New System.Windows.Forms.RadioButton
        Me.pnl_階層_グラフ_個別指定 = New System.Windows.Forms.Panel
        Me.cbo_階層_グラフ_個別指定_号棟杭番3 = New System.Windows.Forms.ComboBox
        Me.cbo_階層_グラフ_個別指定_号棟杭番4 = New System.Windows.Forms.ComboBox
        Me.cbo_階層_グラフ_個別指定_号棟杭番2 = New System.Windows.Forms.ComboBox
        Me.cbo_階層_グラフ_個別指定_号棟杭番1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.pnl_階層_グラフ_範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_階層_グラフ_範囲指定_号棟杭番_終了 = New System.Windows.Forms.ComboBox
        Me.cbo_階層_グラフ_範囲指定_号棟杭番_開始 = New System.Windows.Forms.ComboBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.rdo_階層_グラフ_個別指定 = New System.Windows.Forms.RadioButton
        Me.rdo_階層_グラフ_範囲指定 = New System.Windows.Forms.RadioButton
        Me.btn_階層_グラフ_ページ設定 = New System.Windows.Forms.Button
        Me.btn_階層_グラフ_項目設定 = New System.Windows.Forms.Button
        Me.chk_階層_グラフ_印刷する = New System.Windows.Forms.CheckBox
        Me.tab_杭打設結果表 = New System.Windows.Forms.TabPage
        Me.pnl_杭打設結果表 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.grp_多層_グラフ_印刷対象 = New System.Windows.Forms.GroupBox
        Me.pnl_多層_グラフ_日付範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_多層_グラフ_日付終了 = New System.Windows.Forms.ComboBox
        Me.cbo_多層_グラフ_日付開始 = New System.Windows.Forms.ComboBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.rdo_多層_グラフ_日付範囲指定 = New System.Windows.Forms.RadioButton
        Me.Label96 = New System.Windows.Forms.Label
        Me.rdo_多層_グラフ_全て = New System.Windows.Forms.RadioButton
        Me.pnl_多層_グラフ_個別指定 = New System.Windows.Forms.Panel
        Me.cbo_多層_グラフ_個別指定_号棟杭番3 = New System.Windows.Forms.ComboBox
        Me.cbo_多層_グラフ_個別指定_号棟杭番4 = New System.Windows.Forms.ComboBox
        Me.cbo_多層_グラフ_個別指定_号棟杭番2 = New System.Windows.Forms.ComboBox
        Me.cbo_多層_グラフ_個別指定_号棟杭番1 = New System.Windows.Forms.ComboBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.pnl_多層_グラフ_範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_多層_グラフ_範囲指定_号棟杭番_終了 = New System.Windows.Forms.ComboBox
        Me.cbo_多層_グラフ_範囲指定_号棟杭番_開始 = New System.Windows.Forms.ComboBox
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.rdo_多層_グラフ_個別指定 = New System.Windows.Forms.RadioButton
        Me.rdo_多層_グラフ_範囲指定 = New System.Windows.Forms.RadioButton
        Me.chk_多層_グラフ_ページ番号を描画 = New System.Windows.Forms.CheckBox
        Me.btn_多層_グラフ_ページ設定 = New System.Windows.Forms.Button
        Me.btn_多層_グラフ_項目設定 = New System.Windows.Forms.Button
        Me.chk_多層_グラフ_印刷する = New System.Windows.Forms.CheckBox
        Me.tab_杭打設日報 = New System.Windows.Forms.TabPage
        Me.pnl_杭打設日報 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.grp_多層日報_グラフ_印刷対象 = New System.Windows.Forms.GroupBox
        Me.pnl_多層日報_グラフ_個別指定 = New System.Windows.Forms.Panel
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番3 = New System.Windows.Forms.ComboBox
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番4 = New System.Windows.Forms.ComboBox
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番2 = New System.Windows.Forms.ComboBox
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番1 = New System.Windows.Forms.ComboBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.pnl_多層日報_グラフ_範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_終了 = New System.Windows.Forms.ComboBox
        Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_開始 = New System.Windows.Forms.ComboBox
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.rdo_多層日報_グラフ_個別指定 = New System.Windows.Forms.RadioButton
        Me.rdo_多層日報_グラフ_範囲指定 = New System.Windows.Forms.RadioButton
        Me.pnl_多層日報_グラフ_日付範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_多層日報_グラフ_日付終了 = New System.Windows.Forms.ComboBox
        Me.cbo_多層日報_グラフ_日付開始 = New System.Windows.Forms.ComboBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.rdo_多層日報_グラフ_日付範囲指定 = New System.Windows.Forms.RadioButton
        Me.rdo_多層日報_グラフ_全て = New System.Windows.Forms.RadioButton
        Me.chk_多層日報_グラフ_ページ番号を描画 = New System.Windows.Forms.CheckBox
        Me.btn_多層日報_グラフ_ページ設定 = New System.Windows.Forms.Button
        Me.btn_多層日報_グラフ_項目設定 = New System.Windows.Forms.Button
        Me.chk_多層日報_グラフ_印刷する = New System.Windows.Forms.CheckBox
        Me.tab_杭打設総括表 = New System.Windows.Forms.TabPage
        Me.pnl_杭打設総括表 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.grp_総括表_グラフ_印刷対象 = New System.Windows.Forms.GroupBox
        Me.pnl_総括表_グラフ_日付範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_総括表_グラフ_日付終了 = New System.Windows.Forms.ComboBox
        Me.cbo_総括表_グラフ_日付開始 = New System.Windows.Forms.ComboBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.rdo_総括表_グラフ_日付範囲指定 = New System.Windows.Forms.RadioButton
        Me.rdo_総括表_グラフ_全て = New System.Windows.Forms.RadioButton
        Me.chk_総括表_グラフ_ページ番号を描画 = New System.Windows.Forms.CheckBox
        Me.btn_総括表_グラフ_ページ設定 = New System.Windows.Forms.Button
        Me.btn_総括表_グラフ_項目設定 = New System.Windows.Forms.Button
        Me.chk_総括表_グラフ_印刷する = New System.Windows.Forms.CheckBox
        Me.iml_Tab = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_プリンタ設定 = New System.Windows.Forms.Button
        Me.btn_キャンセル = New System.Windows.Forms.Button
        Me.btn_印刷 = New System.Windows.Forms.Button
        Me.btn_プレビュー = New System.Windows.Forms.Button
        Me.fnd_Main = New System.Windows.Forms.FontDialog
        Me.tlt_Main = New System.Windows.Forms.ToolTip(Me.components)
        Me.cld_a = New System.Windows.Forms.ColorDialog
        Me.tbc_Main.SuspendLayout()
        Me.tab_杭一覧.SuspendLayout()
        Me.pnl_杭一覧.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnl_杭一覧_色ライン.SuspendLayout()
        Me.grp_杭一覧_表記.SuspendLayout()
        Me.grp_杭一覧_フォント.SuspendLayout()
        Me.grp_杭一覧_ヘッダー.SuspendLayout()
        Me.tab_施工データ.SuspendLayout()
        Me.pnl_施工データ.SuspendLayout()
        Me.grp_データ_表記.SuspendLayout()
        Me.grp_データ_表示深度間隔.SuspendLayout()
        CType(Me.num_施工_データ_深度間隔_対象外_cm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_データ_表示深度間隔, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_区間指定.SuspendLayout()
        CType(Me.num_データ_区間指定間隔, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_データ_フォント.SuspendLayout()
        Me.grp_データ_施工種別.SuspendLayout()
        Me.grp_データ_印刷対象.SuspendLayout()
        Me.pnl_データ_日付範囲指定.SuspendLayout()
        Me.pnl_データ_個別指定.SuspendLayout()
        Me.pnl_データ_範囲指定.SuspendLayout()
        Me.tab_施工グラフ.SuspendLayout()
        Me.pnl_施工グラフ.SuspendLayout()
        Me.grp_グラフ_表記.SuspendLayout()
        Me.grp_グラフ_印刷対象.SuspendLayout()
        Me.pnl_グラフ_日付範囲指定.SuspendLayout()
        Me.pnl_グラフ_個別指定.SuspendLayout()
        Me.pnl_グラフ_範囲指定.SuspendLayout()
        Me.grp_グラフ_印刷の方法.SuspendLayout()
        CType(Me.pic_グラフ_方法2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_グラフ_方法1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_区間グラフ.SuspendLayout()
        Me.pnl_区間グラフ.SuspendLayout()
        Me.grp_区間_印刷対象.SuspendLayout()
        Me.pnl_区間_日付範囲指定.SuspendLayout()
        Me.pnl_区間_個別指定.SuspendLayout()
        Me.pnl_区間_範囲指定.SuspendLayout()
        Me.grp_区間_印刷の方法.SuspendLayout()
        CType(Me.pic_区間_方法2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_区間_方法1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_階層グラフ.SuspendLayout()
        Me.pnl_階層_グラフ.SuspendLayout()
        Me.grp_階層_グラフ_印刷対象.SuspendLayout()
        Me.pnl_階層_グラフ_日付範囲指定.SuspendLayout()
        Me.pnl_階層_グラフ_個別指定.SuspendLayout()
        Me.pnl_階層_グラフ_範囲指定.SuspendLayout()
        Me.tab_杭打設結果表.SuspendLayout()
        Me.pnl_杭打設結果表.SuspendLayout()
        Me.grp_多層_グラフ_印刷対象.SuspendLayout()
        Me.pnl_多層_グラフ_日付範囲指定.SuspendLayout()
        Me.pnl_多層_グラフ_個別指定.SuspendLayout()
        Me.pnl_多層_グラフ_範囲指定.SuspendLayout()
        Me.tab_杭打設日報.SuspendLayout()
        Me.pnl_杭打設日報.SuspendLayout()
        Me.grp_多層日報_グラフ_印刷対象.SuspendLayout()
        Me.pnl_多層日報_グラフ_個別指定.SuspendLayout()
        Me.pnl_多層日報_グラフ_範囲指定.SuspendLayout()
        Me.pnl_多層日報_グラフ_日付範囲指定.SuspendLayout()
        Me.tab_杭打設総括表.SuspendLayout()
        Me.pnl_杭打設総括表.SuspendLayout()
        Me.grp_総括表_グラフ_印刷対象.SuspendLayout()
        Me.pnl_総括表_グラフ_日付範囲指定.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbc_Main
        '
        resources.ApplyResources(Me.tbc_Main, "tbc_Main")
        Me.tbc_Main.Controls.Add(Me.tab_杭一覧)
        Me.tbc_Main.Controls.Add(Me.tab_施工データ)
        Me.tbc_Main.Controls.Add(Me.tab_施工グラフ)
        Me.tbc_Main.Controls.Add(Me.tab_区間グラフ)
        Me.tbc_Main.Controls.Add(Me.tab_階層グラフ)
        Me.tbc_Main.Controls.Add(Me.tab_杭打設結果表)
        Me.tbc_Main.Controls.Add(Me.tab_杭打設日報)
        Me.tbc_Main.Controls.Add(Me.tab_杭打設総括表)
        Me.tbc_Main.ImageList = Me.iml_Tab
        Me.tbc_Main.Name = "tbc_Main"
        Me.tbc_Main.SelectedIndex = 0
        '
        'tab_杭一覧
        '
        Me.tab_杭一覧.BackColor = System.Drawing.SystemColors.Control
        Me.tab_杭一覧.Controls.Add(Me.pnl_杭一覧)
        Me.tab_杭一覧.Controls.Add(Me.chk_杭一覧_印刷する)
        resources.ApplyResources(Me.tab_杭一覧, "tab_杭一覧")
        Me.tab_杭一覧.Name = "tab_杭一覧"
        '
        'pnl_杭一覧
        '
        Me.pnl_杭一覧.Controls.Add(Me.GroupBox1)
        Me.pnl_杭一覧.Controls.Add(Me.grp_杭一覧_表記)
        Me.pnl_杭一覧.Controls.Add(Me.btn_杭一覧_杭一覧設定)
        Me.pnl_杭一覧.Controls.Add(Me.Label41)
        Me.pnl_杭一覧.Controls.Add(Me.chk_杭一覧_均等割り)
        Me.pnl_杭一覧.Controls.Add(Me.chk_杭一覧_ページ番号を描画)
        Me.pnl_杭一覧.Controls.Add(Me.cbo_杭一覧_リスト位置)
        Me.pnl_杭一覧.Controls.Add(Me.Label37)
        Me.pnl_杭一覧.Controls.Add(Me.grp_杭一覧_フォント)
        Me.pnl_杭一覧.Controls.Add(Me.grp_杭一覧_ヘッダー)
        Me.pnl_杭一覧.Controls.Add(Me.btn_杭一覧_ページ設定)
        resources.ApplyResources(Me.pnl_杭一覧, "pnl_杭一覧")
        Me.pnl_杭一覧.EndColor = System.Drawing.Color.Empty
        Me.pnl_杭一覧.Gradient = False
        Me.pnl_杭一覧.GradientMode = CType(4, TELVOTOR.LanriVik.Control.ExtGradientMode)
        Me.pnl_杭一覧.Name = "pnl_杭一覧"
        Me.pnl_杭一覧.StartColor = System.Drawing.Color.Empty
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pnl_杭一覧_色ライン)
        Me.GroupBox1.Controls.Add(Me.chk_杭一覧_色ライン)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'pnl_杭一覧_色ライン
        '
        Me.pnl_杭一覧_色ライン.Controls.Add(Me.lbl_杭一覧_色ライン色)
        Me.pnl_杭一覧_色ライン.Controls.Add(Me.cbo_杭一覧_色ライン項目)
        Me.pnl_杭一覧_色ライン.Controls.Add(Me.Label89)
        resources.ApplyResources(Me.pnl_杭一覧_色ライン, "pnl_杭一覧_色ライン")
        Me.pnl_杭一覧_色ライン.Name = "pnl_杭一覧_色ライン"
        '
        'lbl_杭一覧_色ライン色
        '
        Me.lbl_杭一覧_色ライン色.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_杭一覧_色ライン色, "lbl_杭一覧_色ライン色")
        Me.lbl_杭一覧_色ライン色.Name = "lbl_杭一覧_色ライン色"
        '
        'cbo_杭一覧_色ライン項目
        '
        Me.cbo_杭一覧_色ライン項目.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_杭一覧_色ライン項目.FormattingEnabled = True
        resources.ApplyResources(Me.cbo_杭一覧_色ライン項目, "cbo_杭一覧_色ライン項目")
        Me.cbo_杭一覧_色ライン項目.Name = "cbo_杭一覧_色ライン項目"
        '
        'Label89
        '
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        '
        'chk_杭一覧_色ライン
        '
        resources.ApplyResources(Me.chk_杭一覧_色ライン, "chk_杭一覧_色ライン")
        Me.chk_杭一覧_色ライン.Name = "chk_杭一覧_色ライン"
        Me.chk_杭一覧_色ライン.UseVisualStyleBackColor = True
        '
        'grp_杭一覧_表記
        '
        Me.grp_杭一覧_表記.Controls.Add(Me.btn_杭一覧_表記_設定)
        Me.grp_杭一覧_表記.Controls.Add(Me.chk_杭一覧_表記_変更)
        resources.ApplyResources(Me.grp_杭一覧_表記, "grp_杭一覧_表記")
        Me.grp_杭一覧_表記.Name = "grp_杭一覧_表記"
        Me.grp_杭一覧_表記.TabStop = False
        '
        'btn_杭一覧_表記_設定
        '
        resources.ApplyResources(Me.btn_杭一覧_表記_設定, "btn_杭一覧_表記_設定")
        Me.btn_杭一覧_表記_設定.Name = "btn_杭一覧_表記_設定"
        Me.btn_杭一覧_表記_設定.UseVisualStyleBackColor = True
        '
        'chk_杭一覧_表記_変更
        '
        resources.ApplyResources(Me.chk_杭一覧_表記_変更, "chk_杭一覧_表記_変更")
        Me.chk_杭一覧_表記_変更.Name = "chk_杭一覧_表記_変更"
        Me.chk_杭一覧_表記_変更.UseVisualStyleBackColor = True
        '
        'btn_杭一覧_杭一覧設定
        '
        resources.ApplyResources(Me.btn_杭一覧_杭一覧設定, "btn_杭一覧_杭一覧設定")
        Me.btn_杭一覧_杭一覧設定.Name = "btn_杭一覧_杭一覧設定"
        Me.btn_杭一覧_杭一覧設定.UseVisualStyleBackColor = True
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.ForeColor = System.Drawing.Color.Red
        Me.Label41.Name = "Label41"
        '
        'chk_杭一覧_均等割り
        '
        resources.ApplyResources(Me.chk_杭一覧_均等割り, "chk_杭一覧_均等割り")
        Me.chk_杭一覧_均等割り.Name = "chk_杭一覧_均等割り"
        Me.chk_杭一覧_均等割り.UseVisualStyleBackColor = True
        '
        'chk_杭一覧_ページ番号を描画
        '
        resources.ApplyResources(Me.chk_杭一覧_ページ番号を描画, "chk_杭一覧_ページ番号を描画")
        Me.chk_杭一覧_ページ番号を描画.Name = "chk_杭一覧_ページ番号を描画"
        Me.chk_杭一覧_ページ番号を描画.UseVisualStyleBackColor = True
        '
        'cbo_杭一覧_リスト位置
        '
        Me.cbo_杭一覧_リスト位置.CancelKeypressEnabled = True
        Me.cbo_杭一覧_リスト位置.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_杭一覧_リスト位置.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_杭一覧_リスト位置.FocusedColoring = False
        Me.cbo_杭一覧_リスト位置.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_杭一覧_リスト位置.FormattingEnabled = True
        Me.cbo_杭一覧_リスト位置.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.cbo_杭一覧_リスト位置, "cbo_杭一覧_リスト位置")
        Me.cbo_杭一覧_リスト位置.Name = "cbo_杭一覧_リスト位置"
        Me.cbo_杭一覧_リスト位置.SelectAllAtMouseClick = False
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'grp_杭一覧_フォント
        '
        Me.grp_杭一覧_フォント.Controls.Add(Me.btn_杭一覧_カラム)
        Me.grp_杭一覧_フォント.Controls.Add(Me.btn_杭一覧_ページ番号)
        Me.grp_杭一覧_フォント.Controls.Add(Me.btn_杭一覧_リスト)
        Me.grp_杭一覧_フォント.Controls.Add(Me.btn_杭一覧_ヘッダー)
        Me.grp_杭一覧_フォント.Controls.Add(Me.chk_杭一覧_自動フォントサイズ)
        Me.grp_杭一覧_フォント.Controls.Add(Me.btn_杭一覧_タイトル)
        resources.ApplyResources(Me.grp_杭一覧_フォント, "grp_杭一覧_フォント")
        Me.grp_杭一覧_フォント.Name = "grp_杭一覧_フォント"
        Me.grp_杭一覧_フォント.TabStop = False
        '
        'btn_杭一覧_カラム
        '
        resources.ApplyResources(Me.btn_杭一覧_カラム, "btn_杭一覧_カラム")
        Me.btn_杭一覧_カラム.Name = "btn_杭一覧_カラム"
        Me.btn_杭一覧_カラム.UseVisualStyleBackColor = True
        '
        'btn_杭一覧_ページ番号
        '
        resources.ApplyResources(Me.btn_杭一覧_ページ番号, "btn_杭一覧_ページ番号")
        Me.btn_杭一覧_ページ番号.Name = "btn_杭一覧_ページ番号"
        Me.btn_杭一覧_ページ番号.UseVisualStyleBackColor = True
        '
        'btn_杭一覧_リスト
        '
        resources.ApplyResources(Me.btn_杭一覧_リスト, "btn_杭一覧_リスト")
        Me.btn_杭一覧_リスト.Name = "btn_杭一覧_リスト"
        Me.btn_杭一覧_リスト.UseVisualStyleBackColor = True
        '
        'btn_杭一覧_ヘッダー
        '
        resources.ApplyResources(Me.btn_杭一覧_ヘッダー, "btn_杭一覧_ヘッダー")
        Me.btn_杭一覧_ヘッダー.Name = "btn_杭一覧_ヘッダー"
        Me.btn_杭一覧_ヘッダー.UseVisualStyleBackColor = True
        '
        'chk_杭一覧_自動フォントサイズ
        '
        resources.ApplyResources(Me.chk_杭一覧_自動フォントサイズ, "chk_杭一覧_自動フォントサイズ")
        Me.chk_杭一覧_自動フォントサイズ.Name = "chk_杭一覧_自動フォントサイズ"
        Me.chk_杭一覧_自動フォントサイズ.UseVisualStyleBackColor = True
        '
        'btn_杭一覧_タイトル
        '
        resources.ApplyResources(Me.btn_杭一覧_タイトル, "btn_杭一覧_タイトル")
        Me.btn_杭一覧_タイトル.Name = "btn_杭一覧_タイトル"
        Me.btn_杭一覧_タイトル.UseVisualStyleBackColor = True
        '
        'grp_杭一覧_ヘッダー
        '
        Me.grp_杭一覧_ヘッダー.Controls.Add(Me.chk_杭一覧_杭総延長)
        Me.grp_杭一覧_ヘッダー.Controls.Add(Me.chk_杭一覧_トータル流量)
        Me.grp_杭一覧_ヘッダー.Controls.Add(Me.chk_杭一覧_備考)
        Me.grp_杭一覧_ヘッダー.Controls.Add(Me.chk_杭一覧_施工期間)
        Me.grp_杭一覧_ヘッダー.Controls.Add(Me.chk_杭一覧_担当者)
        Me.grp_杭一覧_ヘッダー.Controls.Add(Me.chk_杭一覧_住所)
        Me.grp_杭一覧_ヘッダー.Controls.Add(Me.chk_杭一覧_現場名)
        resources.ApplyResources(Me.grp_杭一覧_ヘッダー, "grp_杭一覧_ヘッダー")
        Me.grp_杭一覧_ヘッダー.Name = "grp_杭一覧_ヘッダー"
        Me.grp_杭一覧_ヘッダー.TabStop = False
        '
        'chk_杭一覧_杭総延長
        '
        resources.ApplyResources(Me.chk_杭一覧_杭総延長, "chk_杭一覧_杭総延長")
        Me.chk_杭一覧_杭総延長.Name = "chk_杭一覧_杭総延長"
        Me.chk_杭一覧_杭総延長.UseVisualStyleBackColor = True
        '
        'chk_杭一覧_トータル流量
        '
        resources.ApplyResources(Me.chk_杭一覧_トータル流量, "chk_杭一覧_トータル流量")
        Me.chk_杭一覧_トータル流量.Name = "chk_杭一覧_トータル流量"
        Me.chk_杭一覧_トータル流量.UseVisualStyleBackColor = True
        '
        'chk_杭一覧_備考
        '
        resources.ApplyResources(Me.chk_杭一覧_備考, "chk_杭一覧_備考")
        Me.chk_杭一覧_備考.Name = "chk_杭一覧_備考"
        Me.chk_杭一覧_備考.UseVisualStyleBackColor = True
        '
        'chk_杭一覧_施工期間
        '
        resources.ApplyResources(Me.chk_杭一覧_施工期間, "chk_杭一覧_施工期間")
        Me.chk_杭一覧_施工期間.Name = "chk_杭一覧_施工期間"
        Me.chk_杭一覧_施工期間.UseVisualStyleBackColor = True
        '
        'chk_杭一覧_担当者
        '
        resources.ApplyResources(Me.chk_杭一覧_担当者, "chk_杭一覧_担当者")
        Me.chk_杭一覧_担当者.Name = "chk_杭一覧_担当者"
        Me.chk_杭一覧_担当者.UseVisualStyleBackColor = True
        '
        'chk_杭一覧_住所
        '
        resources.ApplyResources(Me.chk_杭一覧_住所, "chk_杭一覧_住所")
        Me.chk_杭一覧_住所.Name = "chk_杭一覧_住所"
        Me.chk_杭一覧_住所.UseVisualStyleBackColor = True
        '
        'chk_杭一覧_現場名
        '
        resources.ApplyResources(Me.chk_杭一覧_現場名, "chk_杭一覧_現場名")
        Me.chk_杭一覧_現場名.Name = "chk_杭一覧_現場名"
        Me.chk_杭一覧_現場名.UseVisualStyleBackColor = True
        '
        'btn_杭一覧_ページ設定
        '
        resources.ApplyResources(Me.btn_杭一覧_ページ設定, "btn_杭一覧_ページ設定")
        Me.btn_杭一覧_ページ設定.Name = "btn_杭一覧_ページ設定"
        Me.btn_杭一覧_ページ設定.UseVisualStyleBackColor = True
        '
        'chk_杭一覧_印刷する
        '
        resources.ApplyResources(Me.chk_杭一覧_印刷する, "chk_杭一覧_印刷する")
        Me.chk_杭一覧_印刷する.Name = "chk_杭一覧_印刷する"
        Me.chk_杭一覧_印刷する.UseVisualStyleBackColor = True
        '
        'tab_施工データ
        '
        Me.tab_施工データ.BackColor = System.Drawing.SystemColors.Control
        Me.tab_施工データ.Controls.Add(Me.pnl_施工データ)
        Me.tab_施工データ.Controls.Add(Me.chk_データ_印刷する)
        resources.ApplyResources(Me.tab_施工データ, "tab_施工データ")
        Me.tab_施工データ.Name = "tab_施工データ"
        '
        'pnl_施工データ
        '
        Me.pnl_施工データ.Controls.Add(Me.grp_データ_表記)
        Me.pnl_施工データ.Controls.Add(Me.Label42)
        Me.pnl_施工データ.Controls.Add(Me.chk_データ_均等割り)
        Me.pnl_施工データ.Controls.Add(Me.chk_データ_ページ番号を描画)
        Me.pnl_施工データ.Controls.Add(Me.cbo_データ_リスト位置)
        Me.pnl_施工データ.Controls.Add(Me.Label40)
        Me.pnl_施工データ.Controls.Add(Me.grp_データ_表示深度間隔)
        Me.pnl_施工データ.Controls.Add(Me.grp_区間指定)
        Me.pnl_施工データ.Controls.Add(Me.grp_データ_フォント)
        Me.pnl_施工データ.Controls.Add(Me.grp_データ_施工種別)
        Me.pnl_施工データ.Controls.Add(Me.grp_データ_印刷対象)
        Me.pnl_施工データ.Controls.Add(Me.btn_データ_項目設定)
        Me.pnl_施工データ.Controls.Add(Me.btn_データ_ページ設定)
        resources.ApplyResources(Me.pnl_施工データ, "pnl_施工データ")
        Me.pnl_施工データ.EndColor = System.Drawing.Color.Empty
        Me.pnl_施工データ.Gradient = False
        Me.pnl_施工データ.GradientMode = CType(4, TELVOTOR.LanriVik.Control.ExtGradientMode)
        Me.pnl_施工データ.Name = "pnl_施工データ"
        Me.pnl_施工データ.StartColor = System.Drawing.Color.Empty
        '
        'grp_データ_表記
        '
        Me.grp_データ_表記.Controls.Add(Me.btn_データ_表記_設定)
        Me.grp_データ_表記.Controls.Add(Me.chk_データ_表記_変更)
        resources.ApplyResources(Me.grp_データ_表記, "grp_データ_表記")
        Me.grp_データ_表記.Name = "grp_データ_表記"
        Me.grp_データ_表記.TabStop = False
        '
        'btn_データ_表記_設定
        '
        resources.ApplyResources(Me.btn_データ_表記_設定, "btn_データ_表記_設定")
        Me.btn_データ_表記_設定.Name = "btn_データ_表記_設定"
        Me.btn_データ_表記_設定.UseVisualStyleBackColor = True
        '
        'chk_データ_表記_変更
        '
        resources.ApplyResources(Me.chk_データ_表記_変更, "chk_データ_表記_変更")
        Me.chk_データ_表記_変更.Name = "chk_データ_表記_変更"
        Me.chk_データ_表記_変更.UseVisualStyleBackColor = True
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.Color.Red
        Me.Label42.Name = "Label42"
        '
        'chk_データ_均等割り
        '
        resources.ApplyResources(Me.chk_データ_均等割り, "chk_データ_均等割り")
        Me.chk_データ_均等割り.Name = "chk_データ_均等割り"
        Me.chk_データ_均等割り.UseVisualStyleBackColor = True
        '
        'chk_データ_ページ番号を描画
        '
        resources.ApplyResources(Me.chk_データ_ページ番号を描画, "chk_データ_ページ番号を描画")
        Me.chk_データ_ページ番号を描画.Name = "chk_データ_ページ番号を描画"
        Me.chk_データ_ページ番号を描画.UseVisualStyleBackColor = True
        '
        'cbo_データ_リスト位置
        '
        Me.cbo_データ_リスト位置.CancelKeypressEnabled = True
        Me.cbo_データ_リスト位置.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_データ_リスト位置.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_データ_リスト位置.FocusedColoring = False
        Me.cbo_データ_リスト位置.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_データ_リスト位置.FormattingEnabled = True
        Me.cbo_データ_リスト位置.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.cbo_データ_リスト位置, "cbo_データ_リスト位置")
        Me.cbo_データ_リスト位置.Name = "cbo_データ_リスト位置"
        Me.cbo_データ_リスト位置.SelectAllAtMouseClick = False
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'grp_データ_表示深度間隔
        '
        Me.grp_データ_表示深度間隔.Controls.Add(Me.chk_施工_任意データ)
        Me.grp_データ_表示深度間隔.Controls.Add(Me.Label90)
        Me.grp_データ_表示深度間隔.Controls.Add(Me.num_施工_データ_深度間隔_対象外_cm)
        Me.grp_データ_表示深度間隔.Controls.Add(Me.chk_施工_データ_深度間隔_対象外)
        Me.grp_データ_表示深度間隔.Controls.Add(Me.btn_データ_頂点表示設定)
        Me.grp_データ_表示深度間隔.Controls.Add(Me.chk_データ_深度頂点)
        Me.grp_データ_表示深度間隔.Controls.Add(Me.rdo_データ_0m基準)
        Me.grp_データ_表示深度間隔.Controls.Add(Me.rdo_データ_開始位置基準)
        Me.grp_データ_表示深度間隔.Controls.Add(Me.chk_データ_表示深度間隔)
        Me.grp_データ_表示深度間隔.Controls.Add(Me.Label39)
        Me.grp_データ_表示深度間隔.Controls.Add(Me.num_データ_表示深度間隔)
        resources.ApplyResources(Me.grp_データ_表示深度間隔, "grp_データ_表示深度間隔")
        Me.grp_データ_表示深度間隔.Name = "grp_データ_表示深度間隔"
        Me.grp_データ_表示深度間隔.TabStop = False
        '
        'chk_施工_任意データ
        '
        resources.ApplyResources(Me.chk_施工_任意データ, "chk_施工_任意データ")
        Me.chk_施工_任意データ.Name = "chk_施工_任意データ"
        Me.chk_施工_任意データ.UseVisualStyleBackColor = True
        '
        'Label90
        '
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.Name = "Label90"
        '
        'num_施工_データ_深度間隔_対象外_cm
        '
        resources.ApplyResources(Me.num_施工_データ_深度間隔_対象外_cm, "num_施工_データ_深度間隔_対象外_cm")
        Me.num_施工_データ_深度間隔_対象外_cm.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_施工_データ_深度間隔_対象外_cm.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me.num_施工_データ_深度間隔_対象外_cm.Name = "num_施工_データ_深度間隔_対象外_cm"
        '
        'chk_施工_データ_深度間隔_対象外
        '
        resources.ApplyResources(Me.chk_施工_データ_深度間隔_対象外, "chk_施工_データ_深度間隔_対象外")
        Me.chk_施工_データ_深度間隔_対象外.Name = "chk_施工_データ_深度間隔_対象外"
        Me.chk_施工_データ_深度間隔_対象外.UseVisualStyleBackColor = True
        '
        'btn_データ_頂点表示設定
        '
        resources.ApplyResources(Me.btn_データ_頂点表示設定, "btn_データ_頂点表示設定")
        Me.btn_データ_頂点表示設定.Name = "btn_データ_頂点表示設定"
        Me.btn_データ_頂点表示設定.UseVisualStyleBackColor = True
        '
        'chk_データ_深度頂点
        '
        resources.ApplyResources(Me.chk_データ_深度頂点, "chk_データ_深度頂点")
        Me.chk_データ_深度頂点.Name = "chk_データ_深度頂点"
        Me.chk_データ_深度頂点.UseVisualStyleBackColor = True
        '
        'rdo_データ_0m基準
        '
        resources.ApplyResources(Me.rdo_データ_0m基準, "rdo_データ_0m基準")
        Me.rdo_データ_0m基準.Name = "rdo_データ_0m基準"
        Me.rdo_データ_0m基準.TabStop = True
        Me.rdo_データ_0m基準.UseVisualStyleBackColor = True
        '
        'rdo_データ_開始位置基準
        '
        resources.ApplyResources(Me.rdo_データ_開始位置基準, "rdo_データ_開始位置基準")
        Me.rdo_データ_開始位置基準.Name = "rdo_データ_開始位置基準"
        Me.rdo_データ_開始位置基準.TabStop = True
        Me.rdo_データ_開始位置基準.UseVisualStyleBackColor = True
        '
        'chk_データ_表示深度間隔
        '
        resources.ApplyResources(Me.chk_データ_表示深度間隔, "chk_データ_表示深度間隔")
        Me.chk_データ_表示深度間隔.Name = "chk_データ_表示深度間隔"
        Me.chk_データ_表示深度間隔.UseVisualStyleBackColor = True
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Name = "Label39"
        '
        'num_データ_表示深度間隔
        '
        resources.ApplyResources(Me.num_データ_表示深度間隔, "num_データ_表示深度間隔")
        Me.num_データ_表示深度間隔.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_データ_表示深度間隔.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me.num_データ_表示深度間隔.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.num_データ_表示深度間隔.Name = "num_データ_表示深度間隔"
        Me.num_データ_表示深度間隔.Value = New Decimal(New Integer() {990, 0, 0, 0})
        '
        'grp_区間指定
        '
        Me.grp_区間指定.Controls.Add(Me.Label38)
        Me.grp_区間指定.Controls.Add(Me.num_データ_区間指定間隔)
        resources.ApplyResources(Me.grp_区間指定, "grp_区間指定")
        Me.grp_区間指定.Name = "grp_区間指定"
        Me.grp_区間指定.TabStop = False
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Name = "Label38"
        '
        'num_データ_区間指定間隔
        '
        Me.num_データ_区間指定間隔.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.num_データ_区間指定間隔, "num_データ_区間指定間隔")
        Me.num_データ_区間指定間隔.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me.num_データ_区間指定間隔.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_データ_区間指定間隔.Name = "num_データ_区間指定間隔"
        Me.num_データ_区間指定間隔.Value = New Decimal(New Integer() {990, 0, 0, 0})
        '
        'grp_データ_フォント
        '
        Me.grp_データ_フォント.Controls.Add(Me.btn_データ_カラム)
        Me.grp_データ_フォント.Controls.Add(Me.btn_データ_ページ番号)
        Me.grp_データ_フォント.Controls.Add(Me.btn_データ_リスト)
        Me.grp_データ_フォント.Controls.Add(Me.btn_データ_ヘッダー)
        Me.grp_データ_フォント.Controls.Add(Me.chk_データ_自動フォントサイズ)
        Me.grp_データ_フォント.Controls.Add(Me.btn_データ_タイトル)
        resources.ApplyResources(Me.grp_データ_フォント, "grp_データ_フォント")
        Me.grp_データ_フォント.Name = "grp_データ_フォント"
        Me.grp_データ_フォント.TabStop = False
        '
        'btn_データ_カラム
        '
        resources.ApplyResources(Me.btn_データ_カラム, "btn_データ_カラム")
        Me.btn_データ_カラム.Name = "btn_データ_カラム"
        Me.btn_データ_カラム.UseVisualStyleBackColor = True
        '
        'btn_データ_ページ番号
        '
        resources.ApplyResources(Me.btn_データ_ページ番号, "btn_データ_ページ番号")
        Me.btn_データ_ページ番号.Name = "btn_データ_ページ番号"
        Me.btn_データ_ページ番号.UseVisualStyleBackColor = True
        '
        'btn_データ_リスト
        '
        resources.ApplyResources(Me.btn_データ_リスト, "btn_データ_リスト")
        Me.btn_データ_リスト.Name = "btn_データ_リスト"
        Me.btn_データ_リスト.UseVisualStyleBackColor = True
        '
        'btn_データ_ヘッダー
        '
        resources.ApplyResources(Me.btn_データ_ヘッダー, "btn_データ_ヘッダー")
        Me.btn_データ_ヘッダー.Name = "btn_データ_ヘッダー"
        Me.btn_データ_ヘッダー.UseVisualStyleBackColor = True
        '
        'chk_データ_自動フォントサイズ
        '
        resources.ApplyResources(Me.chk_データ_自動フォントサイズ, "chk_データ_自動フォントサイズ")
        Me.chk_データ_自動フォントサイズ.Name = "chk_データ_自動フォントサイズ"
        Me.chk_データ_自動フォントサイズ.UseVisualStyleBackColor = True
        '
        'btn_データ_タイトル
        '
        resources.ApplyResources(Me.btn_データ_タイトル, "btn_データ_タイトル")
        Me.btn_データ_タイトル.Name = "btn_データ_タイトル"
        Me.btn_データ_タイトル.UseVisualStyleBackColor = True
        '
        'grp_データ_施工種別
        '
        Me.grp_データ_施工種別.Controls.Add(Me.rdo_データ_鋼管)
        Me.grp_データ_施工種別.Controls.Add(Me.rdo_データ_柱状)
        resources.ApplyResources(Me.grp_データ_施工種別, "grp_データ_施工種別")
        Me.grp_データ_施工種別.Name = "grp_データ_施工種別"
        Me.grp_データ_施工種別.TabStop = False
        '
        'rdo_データ_鋼管
        '
        resources.ApplyResources(Me.rdo_データ_鋼管, "rdo_データ_鋼管")
        Me.rdo_データ_鋼管.ForeColor = System.Drawing.Color.Black
        Me.rdo_データ_鋼管.Name = "rdo_データ_鋼管"
        Me.rdo_データ_鋼管.UseVisualStyleBackColor = True
        '
        'rdo_データ_柱状
        '
        resources.ApplyResources(Me.rdo_データ_柱状, "rdo_データ_柱状")
        Me.rdo_データ_柱状.Checked = True
        Me.rdo_データ_柱状.ForeColor = System.Drawing.Color.Black
        Me.rdo_データ_柱状.Name = "rdo_データ_柱状"
        Me.rdo_データ_柱状.TabStop = True
        Me.rdo_データ_柱状.UseVisualStyleBackColor = True
        '
        'grp_データ_印刷対象
        '
        Me.grp_データ_印刷対象.Controls.Add(Me.pnl_データ_日付範囲指定)
        Me.grp_データ_印刷対象.Controls.Add(Me.rdo_データ_日付範囲指定)
        Me.grp_データ_印刷対象.Controls.Add(Me.Label63)
        Me.grp_データ_印刷対象.Controls.Add(Me.rdo_データ_全て)
        Me.grp_データ_印刷対象.Controls.Add(Me.pnl_データ_個別指定)
        Me.grp_データ_印刷対象.Controls.Add(Me.pnl_データ_範囲指定)
        Me.grp_データ_印刷対象.Controls.Add(Me.rdo_データ_個別指定)
        Me.grp_データ_印刷対象.Controls.Add(Me.rdo_データ_範囲指定)
        resources.ApplyResources(Me.grp_データ_印刷対象, "grp_データ_印刷対象")
        Me.grp_データ_印刷対象.Name = "grp_データ_印刷対象"
        Me.grp_データ_印刷対象.TabStop = False
        '
        'pnl_データ_日付範囲指定
        '
        Me.pnl_データ_日付範囲指定.Controls.Add(Me.cbo_データ_日付終了)
        Me.pnl_データ_日付範囲指定.Controls.Add(Me.cbo_データ_日付開始)
        Me.pnl_データ_日付範囲指定.Controls.Add(Me.Label69)
        Me.pnl_データ_日付範囲指定.Controls.Add(Me.Label71)
        Me.pnl_データ_日付範囲指定.Controls.Add(Me.Label72)
        Me.pnl_データ_日付範囲指定.Controls.Add(Me.Label73)
        Me.pnl_データ_日付範囲指定.Controls.Add(Me.Label74)
        resources.ApplyResources(Me.pnl_データ_日付範囲指定, "pnl_データ_日付範囲指定")
        Me.pnl_データ_日付範囲指定.Name = "pnl_データ_日付範囲指定"
        '
        'cbo_データ_日付終了
        '
        Me.cbo_データ_日付終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_データ_日付終了, "cbo_データ_日付終了")
        Me.cbo_データ_日付終了.FormattingEnabled = True
        Me.cbo_データ_日付終了.Name = "cbo_データ_日付終了"
        '
        'cbo_データ_日付開始
        '
        Me.cbo_データ_日付開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_データ_日付開始, "cbo_データ_日付開始")
        Me.cbo_データ_日付開始.FormattingEnabled = True
        Me.cbo_データ_日付開始.Name = "cbo_データ_日付開始"
        '
        'Label69
        '
        Me.Label69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'Label72
        '
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'Label74
        '
        Me.Label74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'rdo_データ_日付範囲指定
        '
        resources.ApplyResources(Me.rdo_データ_日付範囲指定, "rdo_データ_日付範囲指定")
        Me.rdo_データ_日付範囲指定.Name = "rdo_データ_日付範囲指定"
        Me.rdo_データ_日付範囲指定.TabStop = True
        Me.rdo_データ_日付範囲指定.UseVisualStyleBackColor = True
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.ForeColor = System.Drawing.Color.Blue
        Me.Label63.Name = "Label63"
        '
        'rdo_データ_全て
        '
        resources.ApplyResources(Me.rdo_データ_全て, "rdo_データ_全て")
        Me.rdo_データ_全て.Checked = True
        Me.rdo_データ_全て.Name = "rdo_データ_全て"
        Me.rdo_データ_全て.TabStop = True
        Me.rdo_データ_全て.UseVisualStyleBackColor = True
        '
        'pnl_データ_個別指定
        '
        Me.pnl_データ_個別指定.Controls.Add(Me.cbo_データ_個別指定_号棟杭番4)
        Me.pnl_データ_個別指定.Controls.Add(Me.cbo_データ_個別指定_号棟杭番3)
        Me.pnl_データ_個別指定.Controls.Add(Me.cbo_データ_個別指定_号棟杭番1)
        Me.pnl_データ_個別指定.Controls.Add(Me.cbo_データ_個別指定_号棟杭番2)
        Me.pnl_データ_個別指定.Controls.Add(Me.Label20)
        Me.pnl_データ_個別指定.Controls.Add(Me.Label21)
        Me.pnl_データ_個別指定.Controls.Add(Me.Label23)
        Me.pnl_データ_個別指定.Controls.Add(Me.Label24)
        Me.pnl_データ_個別指定.Controls.Add(Me.Label25)
        Me.pnl_データ_個別指定.Controls.Add(Me.Label26)
        Me.pnl_データ_個別指定.Controls.Add(Me.Label27)
        Me.pnl_データ_個別指定.Controls.Add(Me.Label28)
        Me.pnl_データ_個別指定.Controls.Add(Me.Label29)
        resources.ApplyResources(Me.pnl_データ_個別指定, "pnl_データ_個別指定")
        Me.pnl_データ_個別指定.Name = "pnl_データ_個別指定"
        '
        'cbo_データ_個別指定_号棟杭番4
        '
        Me.cbo_データ_個別指定_号棟杭番4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_データ_個別指定_号棟杭番4, "cbo_データ_個別指定_号棟杭番4")
        Me.cbo_データ_個別指定_号棟杭番4.FormattingEnabled = True
        Me.cbo_データ_個別指定_号棟杭番4.Name = "cbo_データ_個別指定_号棟杭番4"
        '
        'cbo_データ_個別指定_号棟杭番3
        '
        Me.cbo_データ_個別指定_号棟杭番3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_データ_個別指定_号棟杭番3, "cbo_データ_個別指定_号棟杭番3")
        Me.cbo_データ_個別指定_号棟杭番3.FormattingEnabled = True
        Me.cbo_データ_個別指定_号棟杭番3.Name = "cbo_データ_個別指定_号棟杭番3"
        '
        'cbo_データ_個別指定_号棟杭番1
        '
        Me.cbo_データ_個別指定_号棟杭番1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_データ_個別指定_号棟杭番1, "cbo_データ_個別指定_号棟杭番1")
        Me.cbo_データ_個別指定_号棟杭番1.FormattingEnabled = True
        Me.cbo_データ_個別指定_号棟杭番1.Name = "cbo_データ_個別指定_号棟杭番1"
        '
        'cbo_データ_個別指定_号棟杭番2
        '
        Me.cbo_データ_個別指定_号棟杭番2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_データ_個別指定_号棟杭番2, "cbo_データ_個別指定_号棟杭番2")
        Me.cbo_データ_個別指定_号棟杭番2.FormattingEnabled = True
        Me.cbo_データ_個別指定_号棟杭番2.Name = "cbo_データ_個別指定_号棟杭番2"
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Label29
        '
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'pnl_データ_範囲指定
        '
        Me.pnl_データ_範囲指定.Controls.Add(Me.cbo_データ_範囲指定_号棟杭番_終了)
        Me.pnl_データ_範囲指定.Controls.Add(Me.cbo_データ_範囲指定_号棟杭番_開始)
        Me.pnl_データ_範囲指定.Controls.Add(Me.Label31)
        Me.pnl_データ_範囲指定.Controls.Add(Me.Label33)
        Me.pnl_データ_範囲指定.Controls.Add(Me.Label34)
        Me.pnl_データ_範囲指定.Controls.Add(Me.Label35)
        Me.pnl_データ_範囲指定.Controls.Add(Me.Label36)
        resources.ApplyResources(Me.pnl_データ_範囲指定, "pnl_データ_範囲指定")
        Me.pnl_データ_範囲指定.Name = "pnl_データ_範囲指定"
        '
        'cbo_データ_範囲指定_号棟杭番_終了
        '
        Me.cbo_データ_範囲指定_号棟杭番_終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_データ_範囲指定_号棟杭番_終了, "cbo_データ_範囲指定_号棟杭番_終了")
        Me.cbo_データ_範囲指定_号棟杭番_終了.FormattingEnabled = True
        Me.cbo_データ_範囲指定_号棟杭番_終了.Name = "cbo_データ_範囲指定_号棟杭番_終了"
        '
        'cbo_データ_範囲指定_号棟杭番_開始
        '
        Me.cbo_データ_範囲指定_号棟杭番_開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_データ_範囲指定_号棟杭番_開始, "cbo_データ_範囲指定_号棟杭番_開始")
        Me.cbo_データ_範囲指定_号棟杭番_開始.FormattingEnabled = True
        Me.cbo_データ_範囲指定_号棟杭番_開始.Name = "cbo_データ_範囲指定_号棟杭番_開始"
        '
        'Label31
        '
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label36
        '
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'rdo_データ_個別指定
        '
        resources.ApplyResources(Me.rdo_データ_個別指定, "rdo_データ_個別指定")
        Me.rdo_データ_個別指定.Name = "rdo_データ_個別指定"
        Me.rdo_データ_個別指定.UseVisualStyleBackColor = True
        '
        'rdo_データ_範囲指定
        '
        resources.ApplyResources(Me.rdo_データ_範囲指定, "rdo_データ_範囲指定")
        Me.rdo_データ_範囲指定.Name = "rdo_データ_範囲指定"
        Me.tlt_Main.SetToolTip(Me.rdo_データ_範囲指定, resources.GetString("rdo_データ_範囲指定.ToolTip"))
        Me.rdo_データ_範囲指定.UseVisualStyleBackColor = True
        '
        'btn_データ_項目設定
        '
        resources.ApplyResources(Me.btn_データ_項目設定, "btn_データ_項目設定")
        Me.btn_データ_項目設定.Name = "btn_データ_項目設定"
        Me.btn_データ_項目設定.UseVisualStyleBackColor = True
        '
        'btn_データ_ページ設定
        '
        resources.ApplyResources(Me.btn_データ_ページ設定, "btn_データ_ページ設定")
        Me.btn_データ_ページ設定.Name = "btn_データ_ページ設定"
        Me.btn_データ_ページ設定.UseVisualStyleBackColor = True
        '
        'chk_データ_印刷する
        '
        resources.ApplyResources(Me.chk_データ_印刷する, "chk_データ_印刷する")
        Me.chk_データ_印刷する.Name = "chk_データ_印刷する"
        Me.chk_データ_印刷する.UseVisualStyleBackColor = True
        '
        'tab_施工グラフ
        '
        Me.tab_施工グラフ.BackColor = System.Drawing.SystemColors.Control
        Me.tab_施工グラフ.Controls.Add(Me.pnl_施工グラフ)
        Me.tab_施工グラフ.Controls.Add(Me.chk_グラフ_印刷する)
        resources.ApplyResources(Me.tab_施工グラフ, "tab_施工グラフ")
        Me.tab_施工グラフ.Name = "tab_施工グラフ"
        '
        'pnl_施工グラフ
        '
        Me.pnl_施工グラフ.Controls.Add(Me.grp_グラフ_表記)
        Me.pnl_施工グラフ.Controls.Add(Me.chk_グラフ_ページ番号を描画)
        Me.pnl_施工グラフ.Controls.Add(Me.grp_グラフ_印刷対象)
        Me.pnl_施工グラフ.Controls.Add(Me.grp_グラフ_印刷の方法)
        Me.pnl_施工グラフ.Controls.Add(Me.btn_グラフ_ページ設定)
        Me.pnl_施工グラフ.Controls.Add(Me.btn_グラフ_項目設定)
        resources.ApplyResources(Me.pnl_施工グラフ, "pnl_施工グラフ")
        Me.pnl_施工グラフ.EndColor = System.Drawing.Color.Empty
        Me.pnl_施工グラフ.Gradient = False
        Me.pnl_施工グラフ.GradientMode = CType(4, TELVOTOR.LanriVik.Control.ExtGradientMode)
        Me.pnl_施工グラフ.Name = "pnl_施工グラフ"
        Me.pnl_施工グラフ.StartColor = System.Drawing.Color.Empty
        '
        'grp_グラフ_表記
        '
        Me.grp_グラフ_表記.Controls.Add(Me.btn_グラフ_表記_設定)
        Me.grp_グラフ_表記.Controls.Add(Me.chk_グラフ_表記_変更)
        resources.ApplyResources(Me.grp_グラフ_表記, "grp_グラフ_表記")
        Me.grp_グラフ_表記.Name = "grp_グラフ_表記"
        Me.grp_グラフ_表記.TabStop = False
        '
        'btn_グラフ_表記_設定
        '
        resources.ApplyResources(Me.btn_グラフ_表記_設定, "btn_グラフ_表記_設定")
        Me.btn_グラフ_表記_設定.Name = "btn_グラフ_表記_設定"
        Me.btn_グラフ_表記_設定.UseVisualStyleBackColor = True
        '
        'chk_グラフ_表記_変更
        '
        resources.ApplyResources(Me.chk_グラフ_表記_変更, "chk_グラフ_表記_変更")
        Me.chk_グラフ_表記_変更.Name = "chk_グラフ_表記_変更"
        Me.chk_グラフ_表記_変更.UseVisualStyleBackColor = True
        '
        'chk_グラフ_ページ番号を描画
        '
        resources.ApplyResources(Me.chk_グラフ_ページ番号を描画, "chk_グラフ_ページ番号を描画")
        Me.chk_グラフ_ページ番号を描画.Name = "chk_グラフ_ページ番号を描画"
        Me.chk_グラフ_ページ番号を描画.UseVisualStyleBackColor = True
        '
        'grp_グラフ_印刷対象
        '
        Me.grp_グラフ_印刷対象.Controls.Add(Me.pnl_グラフ_日付範囲指定)
        Me.grp_グラフ_印刷対象.Controls.Add(Me.rdo_グラフ_日付範囲指定)
        Me.grp_グラフ_印刷対象.Controls.Add(Me.Label64)
        Me.grp_グラフ_印刷対象.Controls.Add(Me.rdo_グラフ_全て)
        Me.grp_グラフ_印刷対象.Controls.Add(Me.pnl_グラフ_個別指定)
        Me.grp_グラフ_印刷対象.Controls.Add(Me.pnl_グラフ_範囲指定)
        Me.grp_グラフ_印刷対象.Controls.Add(Me.rdo_グラフ_個別指定)
        Me.grp_グラフ_印刷対象.Controls.Add(Me.rdo_グラフ_範囲指定)
        resources.ApplyResources(Me.grp_グラフ_印刷対象, "grp_グラフ_印刷対象")
        Me.grp_グラフ_印刷対象.Name = "grp_グラフ_印刷対象"
        Me.grp_グラフ_印刷対象.TabStop = False
        '
        'pnl_グラフ_日付範囲指定
        '
        Me.pnl_グラフ_日付範囲指定.Controls.Add(Me.cbo_グラフ_日付終了)
        Me.pnl_グラフ_日付範囲指定.Controls.Add(Me.cbo_グラフ_日付開始)
        Me.pnl_グラフ_日付範囲指定.Controls.Add(Me.Label70)
        Me.pnl_グラフ_日付範囲指定.Controls.Add(Me.Label75)
        Me.pnl_グラフ_日付範囲指定.Controls.Add(Me.Label76)
        Me.pnl_グラフ_日付範囲指定.Controls.Add(Me.Label77)
        Me.pnl_グラフ_日付範囲指定.Controls.Add(Me.Label78)
        resources.ApplyResources(Me.pnl_グラフ_日付範囲指定, "pnl_グラフ_日付範囲指定")
        Me.pnl_グラフ_日付範囲指定.Name = "pnl_グラフ_日付範囲指定"
        '
        'cbo_グラフ_日付終了
        '
        Me.cbo_グラフ_日付終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_グラフ_日付終了, "cbo_グラフ_日付終了")
        Me.cbo_グラフ_日付終了.FormattingEnabled = True
        Me.cbo_グラフ_日付終了.Name = "cbo_グラフ_日付終了"
        '
        'cbo_グラフ_日付開始
        '
        Me.cbo_グラフ_日付開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_グラフ_日付開始, "cbo_グラフ_日付開始")
        Me.cbo_グラフ_日付開始.FormattingEnabled = True
        Me.cbo_グラフ_日付開始.Name = "cbo_グラフ_日付開始"
        '
        'Label70
        '
        Me.Label70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        '
        'Label76
        '
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.Name = "Label77"
        '
        'Label78
        '
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.Name = "Label78"
        '
        'rdo_グラフ_日付範囲指定
        '
        resources.ApplyResources(Me.rdo_グラフ_日付範囲指定, "rdo_グラフ_日付範囲指定")
        Me.rdo_グラフ_日付範囲指定.Name = "rdo_グラフ_日付範囲指定"
        Me.rdo_グラフ_日付範囲指定.TabStop = True
        Me.rdo_グラフ_日付範囲指定.UseVisualStyleBackColor = True
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.ForeColor = System.Drawing.Color.Blue
        Me.Label64.Name = "Label64"
        '
        'rdo_グラフ_全て
        '
        resources.ApplyResources(Me.rdo_グラフ_全て, "rdo_グラフ_全て")
        Me.rdo_グラフ_全て.Checked = True
        Me.rdo_グラフ_全て.Name = "rdo_グラフ_全て"
        Me.rdo_グラフ_全て.TabStop = True
        Me.rdo_グラフ_全て.UseVisualStyleBackColor = True
        '
        'pnl_グラフ_個別指定
        '
        Me.pnl_グラフ_個別指定.Controls.Add(Me.cbo_グラフ_個別指定_号棟杭番4)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.cbo_グラフ_個別指定_号棟杭番3)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.cbo_グラフ_個別指定_号棟杭番2)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.cbo_グラフ_個別指定_号棟杭番1)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.Label17)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.Label14)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.Label11)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.Label18)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.Label15)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.Label10)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.Label9)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.Label16)
        Me.pnl_グラフ_個別指定.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.pnl_グラフ_個別指定, "pnl_グラフ_個別指定")
        Me.pnl_グラフ_個別指定.Name = "pnl_グラフ_個別指定"
        '
        'cbo_グラフ_個別指定_号棟杭番4
        '
        Me.cbo_グラフ_個別指定_号棟杭番4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_グラフ_個別指定_号棟杭番4, "cbo_グラフ_個別指定_号棟杭番4")
        Me.cbo_グラフ_個別指定_号棟杭番4.FormattingEnabled = True
        Me.cbo_グラフ_個別指定_号棟杭番4.Name = "cbo_グラフ_個別指定_号棟杭番4"
        '
        'cbo_グラフ_個別指定_号棟杭番3
        '
        Me.cbo_グラフ_個別指定_号棟杭番3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_グラフ_個別指定_号棟杭番3, "cbo_グラフ_個別指定_号棟杭番3")
        Me.cbo_グラフ_個別指定_号棟杭番3.FormattingEnabled = True
        Me.cbo_グラフ_個別指定_号棟杭番3.Name = "cbo_グラフ_個別指定_号棟杭番3"
        '
        'cbo_グラフ_個別指定_号棟杭番2
        '
        Me.cbo_グラフ_個別指定_号棟杭番2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_グラフ_個別指定_号棟杭番2, "cbo_グラフ_個別指定_号棟杭番2")
        Me.cbo_グラフ_個別指定_号棟杭番2.FormattingEnabled = True
        Me.cbo_グラフ_個別指定_号棟杭番2.Name = "cbo_グラフ_個別指定_号棟杭番2"
        '
        'cbo_グラフ_個別指定_号棟杭番1
        '
        Me.cbo_グラフ_個別指定_号棟杭番1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_グラフ_個別指定_号棟杭番1, "cbo_グラフ_個別指定_号棟杭番1")
        Me.cbo_グラフ_個別指定_号棟杭番1.FormattingEnabled = True
        Me.cbo_グラフ_個別指定_号棟杭番1.Name = "cbo_グラフ_個別指定_号棟杭番1"
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'pnl_グラフ_範囲指定
        '
        Me.pnl_グラフ_範囲指定.Controls.Add(Me.cbo_グラフ_範囲指定_号棟杭番_終了)
        Me.pnl_グラフ_範囲指定.Controls.Add(Me.cbo_グラフ_範囲指定_号棟杭番_開始)
        Me.pnl_グラフ_範囲指定.Controls.Add(Me.Label1)
        Me.pnl_グラフ_範囲指定.Controls.Add(Me.Label4)
        Me.pnl_グラフ_範囲指定.Controls.Add(Me.Label6)
        Me.pnl_グラフ_範囲指定.Controls.Add(Me.Label5)
        Me.pnl_グラフ_範囲指定.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.pnl_グラフ_範囲指定, "pnl_グラフ_範囲指定")
        Me.pnl_グラフ_範囲指定.Name = "pnl_グラフ_範囲指定"
        '
        'cbo_グラフ_範囲指定_号棟杭番_終了
        '
        Me.cbo_グラフ_範囲指定_号棟杭番_終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_グラフ_範囲指定_号棟杭番_終了, "cbo_グラフ_範囲指定_号棟杭番_終了")
        Me.cbo_グラフ_範囲指定_号棟杭番_終了.FormattingEnabled = True
        Me.cbo_グラフ_範囲指定_号棟杭番_終了.Name = "cbo_グラフ_範囲指定_号棟杭番_終了"
        '
        'cbo_グラフ_範囲指定_号棟杭番_開始
        '
        Me.cbo_グラフ_範囲指定_号棟杭番_開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_グラフ_範囲指定_号棟杭番_開始, "cbo_グラフ_範囲指定_号棟杭番_開始")
        Me.cbo_グラフ_範囲指定_号棟杭番_開始.FormattingEnabled = True
        Me.cbo_グラフ_範囲指定_号棟杭番_開始.Name = "cbo_グラフ_範囲指定_号棟杭番_開始"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'rdo_グラフ_個別指定
        '
        resources.ApplyResources(Me.rdo_グラフ_個別指定, "rdo_グラフ_個別指定")
        Me.rdo_グラフ_個別指定.Name = "rdo_グラフ_個別指定"
        Me.rdo_グラフ_個別指定.UseVisualStyleBackColor = True
        '
        'rdo_グラフ_範囲指定
        '
        resources.ApplyResources(Me.rdo_グラフ_範囲指定, "rdo_グラフ_範囲指定")
        Me.rdo_グラフ_範囲指定.Name = "rdo_グラフ_範囲指定"
        Me.tlt_Main.SetToolTip(Me.rdo_グラフ_範囲指定, resources.GetString("rdo_グラフ_範囲指定.ToolTip"))
        Me.rdo_グラフ_範囲指定.UseVisualStyleBackColor = True
        '
        'grp_グラフ_印刷の方法
        '
        Me.grp_グラフ_印刷の方法.Controls.Add(Me.pic_グラフ_方法2)
        Me.grp_グラフ_印刷の方法.Controls.Add(Me.pic_グラフ_方法1)
        Me.grp_グラフ_印刷の方法.Controls.Add(Me.lbl_グラフ_方法2)
        Me.grp_グラフ_印刷の方法.Controls.Add(Me.lbl_グラフ_方法1)
        resources.ApplyResources(Me.grp_グラフ_印刷の方法, "grp_グラフ_印刷の方法")
        Me.grp_グラフ_印刷の方法.Name = "grp_グラフ_印刷の方法"
        Me.grp_グラフ_印刷の方法.TabStop = False
        '
        'pic_グラフ_方法2
        '
        Me.pic_グラフ_方法2.Image = My.Resources.Resources.prt2
        resources.ApplyResources(Me.pic_グラフ_方法2, "pic_グラフ_方法2")
        Me.pic_グラフ_方法2.Name = "pic_グラフ_方法2"
        Me.pic_グラフ_方法2.TabStop = False
        Me.tlt_Main.SetToolTip(Me.pic_グラフ_方法2, resources.GetString("pic_グラフ_方法2.ToolTip"))
        '
        'pic_グラフ_方法1
        '
        Me.pic_グラフ_方法1.Image = My.Resources.Resources.prt1
        resources.ApplyResources(Me.pic_グラフ_方法1, "pic_グラフ_方法1")
        Me.pic_グラフ_方法1.Name = "pic_グラフ_方法1"
        Me.pic_グラフ_方法1.TabStop = False
        Me.tlt_Main.SetToolTip(Me.pic_グラフ_方法1, resources.GetString("pic_グラフ_方法1.ToolTip"))
        '
        'lbl_グラフ_方法2
        '
        resources.ApplyResources(Me.lbl_グラフ_方法2, "lbl_グラフ_方法2")
        Me.lbl_グラフ_方法2.Name = "lbl_グラフ_方法2"
        '
        'lbl_グラフ_方法1
        '
        resources.ApplyResources(Me.lbl_グラフ_方法1, "lbl_グラフ_方法1")
        Me.lbl_グラフ_方法1.Name = "lbl_グラフ_方法1"
        '
        'btn_グラフ_ページ設定
        '
        resources.ApplyResources(Me.btn_グラフ_ページ設定, "btn_グラフ_ページ設定")
        Me.btn_グラフ_ページ設定.Name = "btn_グラフ_ページ設定"
        Me.btn_グラフ_ページ設定.UseVisualStyleBackColor = True
        '
        'btn_グラフ_項目設定
        '
        resources.ApplyResources(Me.btn_グラフ_項目設定, "btn_グラフ_項目設定")
        Me.btn_グラフ_項目設定.Name = "btn_グラフ_項目設定"
        Me.btn_グラフ_項目設定.UseVisualStyleBackColor = True
        '
        'chk_グラフ_印刷する
        '
        resources.ApplyResources(Me.chk_グラフ_印刷する, "chk_グラフ_印刷する")
        Me.chk_グラフ_印刷する.Name = "chk_グラフ_印刷する"
        Me.chk_グラフ_印刷する.UseVisualStyleBackColor = True
        '
        'tab_区間グラフ
        '
        Me.tab_区間グラフ.BackColor = System.Drawing.SystemColors.Control
        Me.tab_区間グラフ.Controls.Add(Me.pnl_区間グラフ)
        Me.tab_区間グラフ.Controls.Add(Me.chk_区間_印刷する)
        resources.ApplyResources(Me.tab_区間グラフ, "tab_区間グラフ")
        Me.tab_区間グラフ.Name = "tab_区間グラフ"
        '
        'pnl_区間グラフ
        '
        Me.pnl_区間グラフ.Controls.Add(Me.chk_区間_ページ番号を描画)
        Me.pnl_区間グラフ.Controls.Add(Me.grp_区間_印刷対象)
        Me.pnl_区間グラフ.Controls.Add(Me.grp_区間_印刷の方法)
        Me.pnl_区間グラフ.Controls.Add(Me.btn_区間_ページ設定)
        Me.pnl_区間グラフ.Controls.Add(Me.btn_区間_項目設定)
        resources.ApplyResources(Me.pnl_区間グラフ, "pnl_区間グラフ")
        Me.pnl_区間グラフ.EndColor = System.Drawing.Color.Empty
        Me.pnl_区間グラフ.Gradient = False
        Me.pnl_区間グラフ.GradientMode = CType(4, TELVOTOR.LanriVik.Control.ExtGradientMode)
        Me.pnl_区間グラフ.Name = "pnl_区間グラフ"
        Me.pnl_区間グラフ.StartColor = System.Drawing.Color.Empty
        '
        'chk_区間_ページ番号を描画
        '
        resources.ApplyResources(Me.chk_区間_ページ番号を描画, "chk_区間_ページ番号を描画")
        Me.chk_区間_ページ番号を描画.Name = "chk_区間_ページ番号を描画"
        Me.chk_区間_ページ番号を描画.UseVisualStyleBackColor = True
        '
        'grp_区間_印刷対象
        '
        Me.grp_区間_印刷対象.Controls.Add(Me.pnl_区間_日付範囲指定)
        Me.grp_区間_印刷対象.Controls.Add(Me.rdo_区間_日付範囲指定)
        Me.grp_区間_印刷対象.Controls.Add(Me.Label65)
        Me.grp_区間_印刷対象.Controls.Add(Me.rdo_区間_全て)
        Me.grp_区間_印刷対象.Controls.Add(Me.pnl_区間_個別指定)
        Me.grp_区間_印刷対象.Controls.Add(Me.pnl_区間_範囲指定)
        Me.grp_区間_印刷対象.Controls.Add(Me.rdo_区間_個別指定)
        Me.grp_区間_印刷対象.Controls.Add(Me.rdo_区間_範囲指定)
        resources.ApplyResources(Me.grp_区間_印刷対象, "grp_区間_印刷対象")
        Me.grp_区間_印刷対象.Name = "grp_区間_印刷対象"
        Me.grp_区間_印刷対象.TabStop = False
        '
        'pnl_区間_日付範囲指定
        '
        Me.pnl_区間_日付範囲指定.Controls.Add(Me.cbo_区間_日付開始)
        Me.pnl_区間_日付範囲指定.Controls.Add(Me.cbo_区間_日付終了)
        Me.pnl_区間_日付範囲指定.Controls.Add(Me.Label79)
        Me.pnl_区間_日付範囲指定.Controls.Add(Me.Label80)
        Me.pnl_区間_日付範囲指定.Controls.Add(Me.Label81)
        Me.pnl_区間_日付範囲指定.Controls.Add(Me.Label82)
        Me.pnl_区間_日付範囲指定.Controls.Add(Me.Label83)
        resources.ApplyResources(Me.pnl_区間_日付範囲指定, "pnl_区間_日付範囲指定")
        Me.pnl_区間_日付範囲指定.Name = "pnl_区間_日付範囲指定"
        '
        'cbo_区間_日付開始
        '
        Me.cbo_区間_日付開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_区間_日付開始, "cbo_区間_日付開始")
        Me.cbo_区間_日付開始.FormattingEnabled = True
        Me.cbo_区間_日付開始.Name = "cbo_区間_日付開始"
        '
        'cbo_区間_日付終了
        '
        Me.cbo_区間_日付終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_区間_日付終了, "cbo_区間_日付終了")
        Me.cbo_区間_日付終了.FormattingEnabled = True
        Me.cbo_区間_日付終了.Name = "cbo_区間_日付終了"
        '
        'Label79
        '
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'Label80
        '
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.Name = "Label80"
        '
        'Label81
        '
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        '
        'Label82
        '
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        '
        'Label83
        '
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.Name = "Label83"
        '
        'rdo_区間_日付範囲指定
        '
        resources.ApplyResources(Me.rdo_区間_日付範囲指定, "rdo_区間_日付範囲指定")
        Me.rdo_区間_日付範囲指定.Name = "rdo_区間_日付範囲指定"
        Me.rdo_区間_日付範囲指定.TabStop = True
        Me.rdo_区間_日付範囲指定.UseVisualStyleBackColor = True
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.ForeColor = System.Drawing.Color.Blue
        Me.Label65.Name = "Label65"
        '
        'rdo_区間_全て
        '
        resources.ApplyResources(Me.rdo_区間_全て, "rdo_区間_全て")
        Me.rdo_区間_全て.Checked = True
        Me.rdo_区間_全て.Name = "rdo_区間_全て"
        Me.rdo_区間_全て.TabStop = True
        Me.rdo_区間_全て.UseVisualStyleBackColor = True
        '
        'pnl_区間_個別指定
        '
        Me.pnl_区間_個別指定.Controls.Add(Me.cbo_区間_個別指定_号棟杭番3)
        Me.pnl_区間_個別指定.Controls.Add(Me.cbo_区間_個別指定_号棟杭番4)
        Me.pnl_区間_個別指定.Controls.Add(Me.cbo_区間_個別指定_号棟杭番2)
        Me.pnl_区間_個別指定.Controls.Add(Me.cbo_区間_個別指定_号棟杭番1)
        Me.pnl_区間_個別指定.Controls.Add(Me.Label44)
        Me.pnl_区間_個別指定.Controls.Add(Me.Label45)
        Me.pnl_区間_個別指定.Controls.Add(Me.Label47)
        Me.pnl_区間_個別指定.Controls.Add(Me.Label48)
        Me.pnl_区間_個別指定.Controls.Add(Me.Label49)
        Me.pnl_区間_個別指定.Controls.Add(Me.Label50)
        Me.pnl_区間_個別指定.Controls.Add(Me.Label51)
        Me.pnl_区間_個別指定.Controls.Add(Me.Label52)
        Me.pnl_区間_個別指定.Controls.Add(Me.Label53)
        resources.ApplyResources(Me.pnl_区間_個別指定, "pnl_区間_個別指定")
        Me.pnl_区間_個別指定.Name = "pnl_区間_個別指定"
        '
        'cbo_区間_個別指定_号棟杭番3
        '
        Me.cbo_区間_個別指定_号棟杭番3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_区間_個別指定_号棟杭番3, "cbo_区間_個別指定_号棟杭番3")
        Me.cbo_区間_個別指定_号棟杭番3.FormattingEnabled = True
        Me.cbo_区間_個別指定_号棟杭番3.Name = "cbo_区間_個別指定_号棟杭番3"
        '
        'cbo_区間_個別指定_号棟杭番4
        '
        Me.cbo_区間_個別指定_号棟杭番4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_区間_個別指定_号棟杭番4, "cbo_区間_個別指定_号棟杭番4")
        Me.cbo_区間_個別指定_号棟杭番4.FormattingEnabled = True
        Me.cbo_区間_個別指定_号棟杭番4.Name = "cbo_区間_個別指定_号棟杭番4"
        '
        'cbo_区間_個別指定_号棟杭番2
        '
        Me.cbo_区間_個別指定_号棟杭番2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_区間_個別指定_号棟杭番2, "cbo_区間_個別指定_号棟杭番2")
        Me.cbo_区間_個別指定_号棟杭番2.FormattingEnabled = True
        Me.cbo_区間_個別指定_号棟杭番2.Name = "cbo_区間_個別指定_号棟杭番2"
        '
        'cbo_区間_個別指定_号棟杭番1
        '
        Me.cbo_区間_個別指定_号棟杭番1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_区間_個別指定_号棟杭番1, "cbo_区間_個別指定_号棟杭番1")
        Me.cbo_区間_個別指定_号棟杭番1.FormattingEnabled = True
        Me.cbo_区間_個別指定_号棟杭番1.Name = "cbo_区間_個別指定_号棟杭番1"
        '
        'Label44
        '
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label45
        '
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label49
        '
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'Label50
        '
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'Label53
        '
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'pnl_区間_範囲指定
        '
        Me.pnl_区間_範囲指定.Controls.Add(Me.cbo_区間_範囲指定_号棟杭番_終了)
        Me.pnl_区間_範囲指定.Controls.Add(Me.cbo_区間_範囲指定_号棟杭番_開始)
        Me.pnl_区間_範囲指定.Controls.Add(Me.Label55)
        Me.pnl_区間_範囲指定.Controls.Add(Me.Label57)
        Me.pnl_区間_範囲指定.Controls.Add(Me.Label58)
        Me.pnl_区間_範囲指定.Controls.Add(Me.Label59)
        Me.pnl_区間_範囲指定.Controls.Add(Me.Label60)
        resources.ApplyResources(Me.pnl_区間_範囲指定, "pnl_区間_範囲指定")
        Me.pnl_区間_範囲指定.Name = "pnl_区間_範囲指定"
        '
        'cbo_区間_範囲指定_号棟杭番_終了
        '
        Me.cbo_区間_範囲指定_号棟杭番_終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_区間_範囲指定_号棟杭番_終了, "cbo_区間_範囲指定_号棟杭番_終了")
        Me.cbo_区間_範囲指定_号棟杭番_終了.FormattingEnabled = True
        Me.cbo_区間_範囲指定_号棟杭番_終了.Name = "cbo_区間_範囲指定_号棟杭番_終了"
        '
        'cbo_区間_範囲指定_号棟杭番_開始
        '
        Me.cbo_区間_範囲指定_号棟杭番_開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_区間_範囲指定_号棟杭番_開始, "cbo_区間_範囲指定_号棟杭番_開始")
        Me.cbo_区間_範囲指定_号棟杭番_開始.FormattingEnabled = True
        Me.cbo_区間_範囲指定_号棟杭番_開始.Name = "cbo_区間_範囲指定_号棟杭番_開始"
        '
        'Label55
        '
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'Label58
        '
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'Label60
        '
        Me.Label60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'rdo_区間_個別指定
        '
        resources.ApplyResources(Me.rdo_区間_個別指定, "rdo_区間_個別指定")
        Me.rdo_区間_個別指定.Name = "rdo_区間_個別指定"
        Me.rdo_区間_個別指定.UseVisualStyleBackColor = True
        '
        'rdo_区間_範囲指定
        '
        resources.ApplyResources(Me.rdo_区間_範囲指定, "rdo_区間_範囲指定")
        Me.rdo_区間_範囲指定.Name = "rdo_区間_範囲指定"
        Me.tlt_Main.SetToolTip(Me.rdo_区間_範囲指定, resources.GetString("rdo_区間_範囲指定.ToolTip"))
        Me.rdo_区間_範囲指定.UseVisualStyleBackColor = True
        '
        'grp_区間_印刷の方法
        '
        Me.grp_区間_印刷の方法.Controls.Add(Me.pic_区間_方法2)
        Me.grp_区間_印刷の方法.Controls.Add(Me.pic_区間_方法1)
        Me.grp_区間_印刷の方法.Controls.Add(Me.Label61)
        Me.grp_区間_印刷の方法.Controls.Add(Me.Label62)
        resources.ApplyResources(Me.grp_区間_印刷の方法, "grp_区間_印刷の方法")
        Me.grp_区間_印刷の方法.Name = "grp_区間_印刷の方法"
        Me.grp_区間_印刷の方法.TabStop = False
        '
        'pic_区間_方法2
        '
        Me.pic_区間_方法2.Image = My.Resources.Resources.prt6
        resources.ApplyResources(Me.pic_区間_方法2, "pic_区間_方法2")
        Me.pic_区間_方法2.Name = "pic_区間_方法2"
        Me.pic_区間_方法2.TabStop = False
        Me.tlt_Main.SetToolTip(Me.pic_区間_方法2, resources.GetString("pic_区間_方法2.ToolTip"))
        '
        'pic_区間_方法1
        '
        Me.pic_区間_方法1.Image = My.Resources.Resources.prt5
        resources.ApplyResources(Me.pic_区間_方法1, "pic_区間_方法1")
        Me.pic_区間_方法1.Name = "pic_区間_方法1"
        Me.pic_区間_方法1.TabStop = False
        Me.tlt_Main.SetToolTip(Me.pic_区間_方法1, resources.GetString("pic_区間_方法1.ToolTip"))
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'btn_区間_ページ設定
        '
        resources.ApplyResources(Me.btn_区間_ページ設定, "btn_区間_ページ設定")
        Me.btn_区間_ページ設定.Name = "btn_区間_ページ設定"
        Me.btn_区間_ページ設定.UseVisualStyleBackColor = True
        '
        'btn_区間_項目設定
        '
        resources.ApplyResources(Me.btn_区間_項目設定, "btn_区間_項目設定")
        Me.btn_区間_項目設定.Name = "btn_区間_項目設定"
        Me.btn_区間_項目設定.UseVisualStyleBackColor = True
        '
        'chk_区間_印刷する
        '
        resources.ApplyResources(Me.chk_区間_印刷する, "chk_区間_印刷する")
        Me.chk_区間_印刷する.Name = "chk_区間_印刷する"
        Me.chk_区間_印刷する.UseVisualStyleBackColor = True
        '
        'tab_階層グラフ
        '
        Me.tab_階層グラフ.BackColor = System.Drawing.SystemColors.Control
        Me.tab_階層グラフ.Controls.Add(Me.pnl_階層_グラフ)
        Me.tab_階層グラフ.Controls.Add(Me.chk_階層_グラフ_印刷する)
        resources.ApplyResources(Me.tab_階層グラフ, "tab_階層グラフ")
        Me.tab_階層グラフ.Name = "tab_階層グラフ"
        '
        'pnl_階層_グラフ
        '
        Me.pnl_階層_グラフ.Controls.Add(Me.chk_階層_グラフ_ページ番号を描画)
        Me.pnl_階層_グラフ.Controls.Add(Me.grp_階層_グラフ_印刷対象)
        Me.pnl_階層_グラフ.Controls.Add(Me.btn_階層_グラフ_ページ設定)
        Me.pnl_階層_グラフ.Controls.Add(Me.btn_階層_グラフ_項目設定)
        resources.ApplyResources(Me.pnl_階層_グラフ, "pnl_階層_グラフ")
        Me.pnl_階層_グラフ.EndColor = System.Drawing.Color.Empty
        Me.pnl_階層_グラフ.Gradient = False
        Me.pnl_階層_グラフ.GradientMode = CType(4, TELVOTOR.LanriVik.Control.ExtGradientMode)
        Me.pnl_階層_グラフ.Name = "pnl_階層_グラフ"
        Me.pnl_階層_グラフ.StartColor = System.Drawing.Color.Empty
        '
        'chk_階層_グラフ_ページ番号を描画
        '
        resources.ApplyResources(Me.chk_階層_グラフ_ページ番号を描画, "chk_階層_グラフ_ページ番号を描画")
        Me.chk_階層_グラフ_ページ番号を描画.Name = "chk_階層_グラフ_ページ番号を描画"
        Me.chk_階層_グラフ_ページ番号を描画.UseVisualStyleBackColor = True
        '
        'grp_階層_グラフ_印刷対象
        '
        Me.grp_階層_グラフ_印刷対象.Controls.Add(Me.pnl_階層_グラフ_日付範囲指定)
        Me.grp_階層_グラフ_印刷対象.Controls.Add(Me.rdo_階層_グラフ_日付範囲指定)
        Me.grp_階層_グラフ_印刷対象.Controls.Add(Me.Label2)
        Me.grp_階層_グラフ_印刷対象.Controls.Add(Me.rdo_階層_グラフ_全て)
        Me.grp_階層_グラフ_印刷対象.Controls.Add(Me.pnl_階層_グラフ_個別指定)
        Me.grp_階層_グラフ_印刷対象.Controls.Add(Me.pnl_階層_グラフ_範囲指定)
        Me.grp_階層_グラフ_印刷対象.Controls.Add(Me.rdo_階層_グラフ_個別指定)
        Me.grp_階層_グラフ_印刷対象.Controls.Add(Me.rdo_階層_グラフ_範囲指定)
        resources.ApplyResources(Me.grp_階層_グラフ_印刷対象, "grp_階層_グラフ_印刷対象")
        Me.grp_階層_グラフ_印刷対象.Name = "grp_階層_グラフ_印刷対象"
        Me.grp_階層_グラフ_印刷対象.TabStop = False
        '
        'pnl_階層_グラフ_日付範囲指定
        '
        Me.pnl_階層_グラフ_日付範囲指定.Controls.Add(Me.cbo_階層_グラフ_日付終了)
        Me.pnl_階層_グラフ_日付範囲指定.Controls.Add(Me.cbo_階層_グラフ_日付開始)
        Me.pnl_階層_グラフ_日付範囲指定.Controls.Add(Me.Label84)
        Me.pnl_階層_グラフ_日付範囲指定.Controls.Add(Me.Label85)
        Me.pnl_階層_グラフ_日付範囲指定.Controls.Add(Me.Label86)
        Me.pnl_階層_グラフ_日付範囲指定.Controls.Add(Me.Label87)
        Me.pnl_階層_グラフ_日付範囲指定.Controls.Add(Me.Label88)
        resources.ApplyResources(Me.pnl_階層_グラフ_日付範囲指定, "pnl_階層_グラフ_日付範囲指定")
        Me.pnl_階層_グラフ_日付範囲指定.Name = "pnl_階層_グラフ_日付範囲指定"
        '
        'cbo_階層_グラフ_日付終了
        '
        Me.cbo_階層_グラフ_日付終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_階層_グラフ_日付終了, "cbo_階層_グラフ_日付終了")
        Me.cbo_階層_グラフ_日付終了.FormattingEnabled = True
        Me.cbo_階層_グラフ_日付終了.Name = "cbo_階層_グラフ_日付終了"
        '
        'cbo_階層_グラフ_日付開始
        '
        Me.cbo_階層_グラフ_日付開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_階層_グラフ_日付開始, "cbo_階層_グラフ_日付開始")
        Me.cbo_階層_グラフ_日付開始.FormattingEnabled = True
        Me.cbo_階層_グラフ_日付開始.Name = "cbo_階層_グラフ_日付開始"
        '
        'Label84
        '
        Me.Label84.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.Name = "Label84"
        '
        'Label85
        '
        resources.ApplyResources(Me.Label85, "Label85")
        Me.Label85.Name = "Label85"
        '
        'Label86
        '
        Me.Label86.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.Name = "Label86"
        '
        'Label87
        '
        resources.ApplyResources(Me.Label87, "Label87")
        Me.Label87.Name = "Label87"
        '
        'Label88
        '
        Me.Label88.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        '
        'rdo_階層_グラフ_日付範囲指定
        '
        resources.ApplyResources(Me.rdo_階層_グラフ_日付範囲指定, "rdo_階層_グラフ_日付範囲指定")
        Me.rdo_階層_グラフ_日付範囲指定.Name = "rdo_階層_グラフ_日付範囲指定"
        Me.rdo_階層_グラフ_日付範囲指定.TabStop = True
        Me.rdo_階層_グラフ_日付範囲指定.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Name = "Label2"
        '
        'rdo_階層_グラフ_全て
        '
        resources.ApplyResources(Me.rdo_階層_グラフ_全て, "rdo_階層_グラフ_全て")
        Me.rdo_階層_グラフ_全て.Checked = True
        Me.rdo_階層_グラフ_全て.Name = "rdo_階層_グラフ_全て"
        Me.rdo_階層_グラフ_全て.TabStop = True
        Me.rdo_階層_グラフ_全て.UseVisualStyleBackColor = True
        '
        'pnl_階層_グラフ_個別指定
        '
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.cbo_階層_グラフ_個別指定_号棟杭番3)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.cbo_階層_グラフ_個別指定_号棟杭番4)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.cbo_階層_グラフ_個別指定_号棟杭番2)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.cbo_階層_グラフ_個別指定_号棟杭番1)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.Label3)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.Label12)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.Label13)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.Label19)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.Label22)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.Label30)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.Label32)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.Label43)
        Me.pnl_階層_グラフ_個別指定.Controls.Add(Me.Label46)
        resources.ApplyResources(Me.pnl_階層_グラフ_個別指定, "pnl_階層_グラフ_個別指定")
        Me.pnl_階層_グラフ_個別指定.Name = "pnl_階層_グラフ_個別指定"
        '
        'cbo_階層_グラフ_個別指定_号棟杭番3
        '
        Me.cbo_階層_グラフ_個別指定_号棟杭番3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_階層_グラフ_個別指定_号棟杭番3, "cbo_階層_グラフ_個別指定_号棟杭番3")
        Me.cbo_階層_グラフ_個別指定_号棟杭番3.FormattingEnabled = True
        Me.cbo_階層_グラフ_個別指定_号棟杭番3.Name = "cbo_階層_グラフ_個別指定_号棟杭番3"
        '
        'cbo_階層_グラフ_個別指定_号棟杭番4
        '
        Me.cbo_階層_グラフ_個別指定_号棟杭番4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_階層_グラフ_個別指定_号棟杭番4, "cbo_階層_グラフ_個別指定_号棟杭番4")
        Me.cbo_階層_グラフ_個別指定_号棟杭番4.FormattingEnabled = True
        Me.cbo_階層_グラフ_個別指定_号棟杭番4.Name = "cbo_階層_グラフ_個別指定_号棟杭番4"
        '
        'cbo_階層_グラフ_個別指定_号棟杭番2
        '
        Me.cbo_階層_グラフ_個別指定_号棟杭番2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_階層_グラフ_個別指定_号棟杭番2, "cbo_階層_グラフ_個別指定_号棟杭番2")
        Me.cbo_階層_グラフ_個別指定_号棟杭番2.FormattingEnabled = True
        Me.cbo_階層_グラフ_個別指定_号棟杭番2.Name = "cbo_階層_グラフ_個別指定_号棟杭番2"
        '
        'cbo_階層_グラフ_個別指定_号棟杭番1
        '
        Me.cbo_階層_グラフ_個別指定_号棟杭番1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_階層_グラフ_個別指定_号棟杭番1, "cbo_階層_グラフ_個別指定_号棟杭番1")
        Me.cbo_階層_グラフ_個別指定_号棟杭番1.FormattingEnabled = True
        Me.cbo_階層_グラフ_個別指定_号棟杭番1.Name = "cbo_階層_グラフ_個別指定_号棟杭番1"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label30
        '
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'Label46
        '
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'pnl_階層_グラフ_範囲指定
        '
        Me.pnl_階層_グラフ_範囲指定.Controls.Add(Me.cbo_階層_グラフ_範囲指定_号棟杭番_終了)
        Me.pnl_階層_グラフ_範囲指定.Controls.Add(Me.cbo_階層_グラフ_範囲指定_号棟杭番_開始)
        Me.pnl_階層_グラフ_範囲指定.Controls.Add(Me.Label54)
        Me.pnl_階層_グラフ_範囲指定.Controls.Add(Me.Label56)
        Me.pnl_階層_グラフ_範囲指定.Controls.Add(Me.Label66)
        Me.pnl_階層_グラフ_範囲指定.Controls.Add(Me.Label67)
        Me.pnl_階層_グラフ_範囲指定.Controls.Add(Me.Label68)
        resources.ApplyResources(Me.pnl_階層_グラフ_範囲指定, "pnl_階層_グラフ_範囲指定")
        Me.pnl_階層_グラフ_範囲指定.Name = "pnl_階層_グラフ_範囲指定"
        '
        'cbo_階層_グラフ_範囲指定_号棟杭番_終了
        '
        Me.cbo_階層_グラフ_範囲指定_号棟杭番_終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_階層_グラフ_範囲指定_号棟杭番_終了, "cbo_階層_グラフ_範囲指定_号棟杭番_終了")
        Me.cbo_階層_グラフ_範囲指定_号棟杭番_終了.FormattingEnabled = True
        Me.cbo_階層_グラフ_範囲指定_号棟杭番_終了.Name = "cbo_階層_グラフ_範囲指定_号棟杭番_終了"
        '
        'cbo_階層_グラフ_範囲指定_号棟杭番_開始
        '
        Me.cbo_階層_グラフ_範囲指定_号棟杭番_開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_階層_グラフ_範囲指定_号棟杭番_開始, "cbo_階層_グラフ_範囲指定_号棟杭番_開始")
        Me.cbo_階層_グラフ_範囲指定_号棟杭番_開始.FormattingEnabled = True
        Me.cbo_階層_グラフ_範囲指定_号棟杭番_開始.Name = "cbo_階層_グラフ_範囲指定_号棟杭番_開始"
        '
        'Label54
        '
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'Label66
        '
        Me.Label66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'Label68
        '
        Me.Label68.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'rdo_階層_グラフ_個別指定
        '
        resources.ApplyResources(Me.rdo_階層_グラフ_個別指定, "rdo_階層_グラフ_個別指定")
        Me.rdo_階層_グラフ_個別指定.Name = "rdo_階層_グラフ_個別指定"
        Me.rdo_階層_グラフ_個別指定.UseVisualStyleBackColor = True
        '
        'rdo_階層_グラフ_範囲指定
        '
        resources.ApplyResources(Me.rdo_階層_グラフ_範囲指定, "rdo_階層_グラフ_範囲指定")
        Me.rdo_階層_グラフ_範囲指定.Name = "rdo_階層_グラフ_範囲指定"
        Me.tlt_Main.SetToolTip(Me.rdo_階層_グラフ_範囲指定, resources.GetString("rdo_階層_グラフ_範囲指定.ToolTip"))
        Me.rdo_階層_グラフ_範囲指定.UseVisualStyleBackColor = True
        '
        'btn_階層_グラフ_ページ設定
        '
        resources.ApplyResources(Me.btn_階層_グラフ_ページ設定, "btn_階層_グラフ_ページ設定")
        Me.btn_階層_グラフ_ページ設定.Name = "btn_階層_グラフ_ページ設定"
        Me.btn_階層_グラフ_ページ設定.UseVisualStyleBackColor = True
        '
        'btn_階層_グラフ_項目設定
        '
        resources.ApplyResources(Me.btn_階層_グラフ_項目設定, "btn_階層_グラフ_項目設定")
        Me.btn_階層_グラフ_項目設定.Name = "btn_階層_グラフ_項目設定"
        Me.btn_階層_グラフ_項目設定.UseVisualStyleBackColor = True
        '
        'chk_階層_グラフ_印刷する
        '
        resources.ApplyResources(Me.chk_階層_グラフ_印刷する, "chk_階層_グラフ_印刷する")
        Me.chk_階層_グラフ_印刷する.Name = "chk_階層_グラフ_印刷する"
        Me.chk_階層_グラフ_印刷する.UseVisualStyleBackColor = True
        '
        'tab_杭打設結果表
        '
        Me.tab_杭打設結果表.BackColor = System.Drawing.SystemColors.Control
        Me.tab_杭打設結果表.Controls.Add(Me.pnl_杭打設結果表)
        Me.tab_杭打設結果表.Controls.Add(Me.chk_多層_グラフ_印刷する)
        resources.ApplyResources(Me.tab_杭打設結果表, "tab_杭打設結果表")
        Me.tab_杭打設結果表.Name = "tab_杭打設結果表"
        '
        'pnl_杭打設結果表
        '
        Me.pnl_杭打設結果表.Controls.Add(Me.grp_多層_グラフ_印刷対象)
        Me.pnl_杭打設結果表.Controls.Add(Me.chk_多層_グラフ_ページ番号を描画)
        Me.pnl_杭打設結果表.Controls.Add(Me.btn_多層_グラフ_ページ設定)
        Me.pnl_杭打設結果表.Controls.Add(Me.btn_多層_グラフ_項目設定)
        resources.ApplyResources(Me.pnl_杭打設結果表, "pnl_杭打設結果表")
        Me.pnl_杭打設結果表.EndColor = System.Drawing.Color.Empty
        Me.pnl_杭打設結果表.Gradient = False
        Me.pnl_杭打設結果表.GradientMode = CType(4, TELVOTOR.LanriVik.Control.ExtGradientMode)
        Me.pnl_杭打設結果表.Name = "pnl_杭打設結果表"
        Me.pnl_杭打設結果表.StartColor = System.Drawing.Color.Empty
        '
        'grp_多層_グラフ_印刷対象
        '
        Me.grp_多層_グラフ_印刷対象.Controls.Add(Me.pnl_多層_グラフ_日付範囲指定)
        Me.grp_多層_グラフ_印刷対象.Controls.Add(Me.rdo_多層_グラフ_日付範囲指定)
        Me.grp_多層_グラフ_印刷対象.Controls.Add(Me.Label96)
        Me.grp_多層_グラフ_印刷対象.Controls.Add(Me.rdo_多層_グラフ_全て)
        Me.grp_多層_グラフ_印刷対象.Controls.Add(Me.pnl_多層_グラフ_個別指定)
        Me.grp_多層_グラフ_印刷対象.Controls.Add(Me.pnl_多層_グラフ_範囲指定)
        Me.grp_多層_グラフ_印刷対象.Controls.Add(Me.rdo_多層_グラフ_個別指定)
        Me.grp_多層_グラフ_印刷対象.Controls.Add(Me.rdo_多層_グラフ_範囲指定)
        resources.ApplyResources(Me.grp_多層_グラフ_印刷対象, "grp_多層_グラフ_印刷対象")
        Me.grp_多層_グラフ_印刷対象.Name = "grp_多層_グラフ_印刷対象"
        Me.grp_多層_グラフ_印刷対象.TabStop = False
        '
        'pnl_多層_グラフ_日付範囲指定
        '
        Me.pnl_多層_グラフ_日付範囲指定.Controls.Add(Me.cbo_多層_グラフ_日付終了)
        Me.pnl_多層_グラフ_日付範囲指定.Controls.Add(Me.cbo_多層_グラフ_日付開始)
        Me.pnl_多層_グラフ_日付範囲指定.Controls.Add(Me.Label91)
        Me.pnl_多層_グラフ_日付範囲指定.Controls.Add(Me.Label92)
        Me.pnl_多層_グラフ_日付範囲指定.Controls.Add(Me.Label93)
        Me.pnl_多層_グラフ_日付範囲指定.Controls.Add(Me.Label94)
        Me.pnl_多層_グラフ_日付範囲指定.Controls.Add(Me.Label95)
        resources.ApplyResources(Me.pnl_多層_グラフ_日付範囲指定, "pnl_多層_グラフ_日付範囲指定")
        Me.pnl_多層_グラフ_日付範囲指定.Name = "pnl_多層_グラフ_日付範囲指定"
        '
        'cbo_多層_グラフ_日付終了
        '
        Me.cbo_多層_グラフ_日付終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層_グラフ_日付終了, "cbo_多層_グラフ_日付終了")
        Me.cbo_多層_グラフ_日付終了.FormattingEnabled = True
        Me.cbo_多層_グラフ_日付終了.Name = "cbo_多層_グラフ_日付終了"
        '
        'cbo_多層_グラフ_日付開始
        '
        Me.cbo_多層_グラフ_日付開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層_グラフ_日付開始, "cbo_多層_グラフ_日付開始")
        Me.cbo_多層_グラフ_日付開始.FormattingEnabled = True
        Me.cbo_多層_グラフ_日付開始.Name = "cbo_多層_グラフ_日付開始"
        '
        'Label91
        '
        Me.Label91.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.Name = "Label91"
        '
        'Label92
        '
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.Name = "Label92"
        '
        'Label93
        '
        Me.Label93.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.Name = "Label93"
        '
        'Label94
        '
        resources.ApplyResources(Me.Label94, "Label94")
        Me.Label94.Name = "Label94"
        '
        'Label95
        '
        Me.Label95.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label95, "Label95")
        Me.Label95.Name = "Label95"
        '
        'rdo_多層_グラフ_日付範囲指定
        '
        resources.ApplyResources(Me.rdo_多層_グラフ_日付範囲指定, "rdo_多層_グラフ_日付範囲指定")
        Me.rdo_多層_グラフ_日付範囲指定.Name = "rdo_多層_グラフ_日付範囲指定"
        Me.rdo_多層_グラフ_日付範囲指定.TabStop = True
        Me.rdo_多層_グラフ_日付範囲指定.UseVisualStyleBackColor = True
        '
        'Label96
        '
        resources.ApplyResources(Me.Label96, "Label96")
        Me.Label96.ForeColor = System.Drawing.Color.Blue
        Me.Label96.Name = "Label96"
        '
        'rdo_多層_グラフ_全て
        '
        resources.ApplyResources(Me.rdo_多層_グラフ_全て, "rdo_多層_グラフ_全て")
        Me.rdo_多層_グラフ_全て.Checked = True
        Me.rdo_多層_グラフ_全て.Name = "rdo_多層_グラフ_全て"
        Me.rdo_多層_グラフ_全て.TabStop = True
        Me.rdo_多層_グラフ_全て.UseVisualStyleBackColor = True
        '
        'pnl_多層_グラフ_個別指定
        '
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.cbo_多層_グラフ_個別指定_号棟杭番3)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.cbo_多層_グラフ_個別指定_号棟杭番4)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.cbo_多層_グラフ_個別指定_号棟杭番2)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.cbo_多層_グラフ_個別指定_号棟杭番1)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.Label97)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.Label98)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.Label99)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.Label100)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.Label101)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.Label102)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.Label103)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.Label104)
        Me.pnl_多層_グラフ_個別指定.Controls.Add(Me.Label105)
        resources.ApplyResources(Me.pnl_多層_グラフ_個別指定, "pnl_多層_グラフ_個別指定")
        Me.pnl_多層_グラフ_個別指定.Name = "pnl_多層_グラフ_個別指定"
        '
        'cbo_多層_グラフ_個別指定_号棟杭番3
        '
        Me.cbo_多層_グラフ_個別指定_号棟杭番3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層_グラフ_個別指定_号棟杭番3, "cbo_多層_グラフ_個別指定_号棟杭番3")
        Me.cbo_多層_グラフ_個別指定_号棟杭番3.FormattingEnabled = True
        Me.cbo_多層_グラフ_個別指定_号棟杭番3.Name = "cbo_多層_グラフ_個別指定_号棟杭番3"
        '
        'cbo_多層_グラフ_個別指定_号棟杭番4
        '
        Me.cbo_多層_グラフ_個別指定_号棟杭番4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層_グラフ_個別指定_号棟杭番4, "cbo_多層_グラフ_個別指定_号棟杭番4")
        Me.cbo_多層_グラフ_個別指定_号棟杭番4.FormattingEnabled = True
        Me.cbo_多層_グラフ_個別指定_号棟杭番4.Name = "cbo_多層_グラフ_個別指定_号棟杭番4"
        '
        'cbo_多層_グラフ_個別指定_号棟杭番2
        '
        Me.cbo_多層_グラフ_個別指定_号棟杭番2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層_グラフ_個別指定_号棟杭番2, "cbo_多層_グラフ_個別指定_号棟杭番2")
        Me.cbo_多層_グラフ_個別指定_号棟杭番2.FormattingEnabled = True
        Me.cbo_多層_グラフ_個別指定_号棟杭番2.Name = "cbo_多層_グラフ_個別指定_号棟杭番2"
        '
        'cbo_多層_グラフ_個別指定_号棟杭番1
        '
        Me.cbo_多層_グラフ_個別指定_号棟杭番1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層_グラフ_個別指定_号棟杭番1, "cbo_多層_グラフ_個別指定_号棟杭番1")
        Me.cbo_多層_グラフ_個別指定_号棟杭番1.FormattingEnabled = True
        Me.cbo_多層_グラフ_個別指定_号棟杭番1.Name = "cbo_多層_グラフ_個別指定_号棟杭番1"
        '
        'Label97
        '
        Me.Label97.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label97, "Label97")
        Me.Label97.Name = "Label97"
        '
        'Label98
        '
        Me.Label98.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label98, "Label98")
        Me.Label98.Name = "Label98"
        '
        'Label99
        '
        resources.ApplyResources(Me.Label99, "Label99")
        Me.Label99.Name = "Label99"
        '
        'Label100
        '
        resources.ApplyResources(Me.Label100, "Label100")
        Me.Label100.Name = "Label100"
        '
        'Label101
        '
        Me.Label101.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.Name = "Label101"
        '
        'Label102
        '
        Me.Label102.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label102, "Label102")
        Me.Label102.Name = "Label102"
        '
        'Label103
        '
        resources.ApplyResources(Me.Label103, "Label103")
        Me.Label103.Name = "Label103"
        '
        'Label104
        '
        resources.ApplyResources(Me.Label104, "Label104")
        Me.Label104.Name = "Label104"
        '
        'Label105
        '
        Me.Label105.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label105, "Label105")
        Me.Label105.Name = "Label105"
        '
        'pnl_多層_グラフ_範囲指定
        '
        Me.pnl_多層_グラフ_範囲指定.Controls.Add(Me.cbo_多層_グラフ_範囲指定_号棟杭番_終了)
        Me.pnl_多層_グラフ_範囲指定.Controls.Add(Me.cbo_多層_グラフ_範囲指定_号棟杭番_開始)
        Me.pnl_多層_グラフ_範囲指定.Controls.Add(Me.Label106)
        Me.pnl_多層_グラフ_範囲指定.Controls.Add(Me.Label107)
        Me.pnl_多層_グラフ_範囲指定.Controls.Add(Me.Label108)
        Me.pnl_多層_グラフ_範囲指定.Controls.Add(Me.Label109)
        Me.pnl_多層_グラフ_範囲指定.Controls.Add(Me.Label110)
        resources.ApplyResources(Me.pnl_多層_グラフ_範囲指定, "pnl_多層_グラフ_範囲指定")
        Me.pnl_多層_グラフ_範囲指定.Name = "pnl_多層_グラフ_範囲指定"
        '
        'cbo_多層_グラフ_範囲指定_号棟杭番_終了
        '
        Me.cbo_多層_グラフ_範囲指定_号棟杭番_終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層_グラフ_範囲指定_号棟杭番_終了, "cbo_多層_グラフ_範囲指定_号棟杭番_終了")
        Me.cbo_多層_グラフ_範囲指定_号棟杭番_終了.FormattingEnabled = True
        Me.cbo_多層_グラフ_範囲指定_号棟杭番_終了.Name = "cbo_多層_グラフ_範囲指定_号棟杭番_終了"
        '
        'cbo_多層_グラフ_範囲指定_号棟杭番_開始
        '
        Me.cbo_多層_グラフ_範囲指定_号棟杭番_開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層_グラフ_範囲指定_号棟杭番_開始, "cbo_多層_グラフ_範囲指定_号棟杭番_開始")
        Me.cbo_多層_グラフ_範囲指定_号棟杭番_開始.FormattingEnabled = True
        Me.cbo_多層_グラフ_範囲指定_号棟杭番_開始.Name = "cbo_多層_グラフ_範囲指定_号棟杭番_開始"
        '
        'Label106
        '
        Me.Label106.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label106, "Label106")
        Me.Label106.Name = "Label106"
        '
        'Label107
        '
        resources.ApplyResources(Me.Label107, "Label107")
        Me.Label107.Name = "Label107"
        '
        'Label108
        '
        Me.Label108.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label108, "Label108")
        Me.Label108.Name = "Label108"
        '
        'Label109
        '
        resources.ApplyResources(Me.Label109, "Label109")
        Me.Label109.Name = "Label109"
        '
        'Label110
        '
        Me.Label110.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label110, "Label110")
        Me.Label110.Name = "Label110"
        '
        'rdo_多層_グラフ_個別指定
        '
        resources.ApplyResources(Me.rdo_多層_グラフ_個別指定, "rdo_多層_グラフ_個別指定")
        Me.rdo_多層_グラフ_個別指定.Name = "rdo_多層_グラフ_個別指定"
        Me.rdo_多層_グラフ_個別指定.UseVisualStyleBackColor = True
        '
        'rdo_多層_グラフ_範囲指定
        '
        resources.ApplyResources(Me.rdo_多層_グラフ_範囲指定, "rdo_多層_グラフ_範囲指定")
        Me.rdo_多層_グラフ_範囲指定.Name = "rdo_多層_グラフ_範囲指定"
        Me.tlt_Main.SetToolTip(Me.rdo_多層_グラフ_範囲指定, resources.GetString("rdo_多層_グラフ_範囲指定.ToolTip"))
        Me.rdo_多層_グラフ_範囲指定.UseVisualStyleBackColor = True
        '
        'chk_多層_グラフ_ページ番号を描画
        '
        resources.ApplyResources(Me.chk_多層_グラフ_ページ番号を描画, "chk_多層_グラフ_ページ番号を描画")
        Me.chk_多層_グラフ_ページ番号を描画.Name = "chk_多層_グラフ_ページ番号を描画"
        Me.chk_多層_グラフ_ページ番号を描画.UseVisualStyleBackColor = True
        '
        'btn_多層_グラフ_ページ設定
        '
        resources.ApplyResources(Me.btn_多層_グラフ_ページ設定, "btn_多層_グラフ_ページ設定")
        Me.btn_多層_グラフ_ページ設定.Name = "btn_多層_グラフ_ページ設定"
        Me.btn_多層_グラフ_ページ設定.UseVisualStyleBackColor = True
        '
        'btn_多層_グラフ_項目設定
        '
        resources.ApplyResources(Me.btn_多層_グラフ_項目設定, "btn_多層_グラフ_項目設定")
        Me.btn_多層_グラフ_項目設定.Name = "btn_多層_グラフ_項目設定"
        Me.btn_多層_グラフ_項目設定.UseVisualStyleBackColor = True
        '
        'chk_多層_グラフ_印刷する
        '
        resources.ApplyResources(Me.chk_多層_グラフ_印刷する, "chk_多層_グラフ_印刷する")
        Me.chk_多層_グラフ_印刷する.Name = "chk_多層_グラフ_印刷する"
        Me.chk_多層_グラフ_印刷する.UseVisualStyleBackColor = True
        '
        'tab_杭打設日報
        '
        Me.tab_杭打設日報.BackColor = System.Drawing.SystemColors.Control
        Me.tab_杭打設日報.Controls.Add(Me.pnl_杭打設日報)
        Me.tab_杭打設日報.Controls.Add(Me.chk_多層日報_グラフ_印刷する)
        resources.ApplyResources(Me.tab_杭打設日報, "tab_杭打設日報")
        Me.tab_杭打設日報.Name = "tab_杭打設日報"
        '
        'pnl_杭打設日報
        '
        Me.pnl_杭打設日報.Controls.Add(Me.grp_多層日報_グラフ_印刷対象)
        Me.pnl_杭打設日報.Controls.Add(Me.chk_多層日報_グラフ_ページ番号を描画)
        Me.pnl_杭打設日報.Controls.Add(Me.btn_多層日報_グラフ_ページ設定)
        Me.pnl_杭打設日報.Controls.Add(Me.btn_多層日報_グラフ_項目設定)
        resources.ApplyResources(Me.pnl_杭打設日報, "pnl_杭打設日報")
        Me.pnl_杭打設日報.EndColor = System.Drawing.Color.Empty
        Me.pnl_杭打設日報.Gradient = False
        Me.pnl_杭打設日報.GradientMode = CType(4, TELVOTOR.LanriVik.Control.ExtGradientMode)
        Me.pnl_杭打設日報.Name = "pnl_杭打設日報"
        Me.pnl_杭打設日報.StartColor = System.Drawing.Color.Empty
        '
        'grp_多層日報_グラフ_印刷対象
        '
        Me.grp_多層日報_グラフ_印刷対象.Controls.Add(Me.pnl_多層日報_グラフ_個別指定)
        Me.grp_多層日報_グラフ_印刷対象.Controls.Add(Me.pnl_多層日報_グラフ_範囲指定)
        Me.grp_多層日報_グラフ_印刷対象.Controls.Add(Me.rdo_多層日報_グラフ_個別指定)
        Me.grp_多層日報_グラフ_印刷対象.Controls.Add(Me.rdo_多層日報_グラフ_範囲指定)
        Me.grp_多層日報_グラフ_印刷対象.Controls.Add(Me.pnl_多層日報_グラフ_日付範囲指定)
        Me.grp_多層日報_グラフ_印刷対象.Controls.Add(Me.rdo_多層日報_グラフ_日付範囲指定)
        Me.grp_多層日報_グラフ_印刷対象.Controls.Add(Me.rdo_多層日報_グラフ_全て)
        resources.ApplyResources(Me.grp_多層日報_グラフ_印刷対象, "grp_多層日報_グラフ_印刷対象")
        Me.grp_多層日報_グラフ_印刷対象.Name = "grp_多層日報_グラフ_印刷対象"
        Me.grp_多層日報_グラフ_印刷対象.TabStop = False
        '
        'pnl_多層日報_グラフ_個別指定
        '
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.cbo_多層日報_グラフ_個別指定_号棟杭番3)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.cbo_多層日報_グラフ_個別指定_号棟杭番4)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.cbo_多層日報_グラフ_個別指定_号棟杭番2)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.cbo_多層日報_グラフ_個別指定_号棟杭番1)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.Label121)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.Label122)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.Label123)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.Label124)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.Label125)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.Label126)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.Label127)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.Label128)
        Me.pnl_多層日報_グラフ_個別指定.Controls.Add(Me.Label129)
        resources.ApplyResources(Me.pnl_多層日報_グラフ_個別指定, "pnl_多層日報_グラフ_個別指定")
        Me.pnl_多層日報_グラフ_個別指定.Name = "pnl_多層日報_グラフ_個別指定"
        '
        'cbo_多層日報_グラフ_個別指定_号棟杭番3
        '
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層日報_グラフ_個別指定_号棟杭番3, "cbo_多層日報_グラフ_個別指定_号棟杭番3")
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番3.FormattingEnabled = True
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番3.Name = "cbo_多層日報_グラフ_個別指定_号棟杭番3"
        '
        'cbo_多層日報_グラフ_個別指定_号棟杭番4
        '
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層日報_グラフ_個別指定_号棟杭番4, "cbo_多層日報_グラフ_個別指定_号棟杭番4")
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番4.FormattingEnabled = True
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番4.Name = "cbo_多層日報_グラフ_個別指定_号棟杭番4"
        '
        'cbo_多層日報_グラフ_個別指定_号棟杭番2
        '
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層日報_グラフ_個別指定_号棟杭番2, "cbo_多層日報_グラフ_個別指定_号棟杭番2")
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番2.FormattingEnabled = True
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番2.Name = "cbo_多層日報_グラフ_個別指定_号棟杭番2"
        '
        'cbo_多層日報_グラフ_個別指定_号棟杭番1
        '
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層日報_グラフ_個別指定_号棟杭番1, "cbo_多層日報_グラフ_個別指定_号棟杭番1")
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番1.FormattingEnabled = True
        Me.cbo_多層日報_グラフ_個別指定_号棟杭番1.Name = "cbo_多層日報_グラフ_個別指定_号棟杭番1"
        '
        'Label121
        '
        Me.Label121.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label121, "Label121")
        Me.Label121.Name = "Label121"
        '
        'Label122
        '
        Me.Label122.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label122, "Label122")
        Me.Label122.Name = "Label122"
        '
        'Label123
        '
        resources.ApplyResources(Me.Label123, "Label123")
        Me.Label123.Name = "Label123"
        '
        'Label124
        '
        resources.ApplyResources(Me.Label124, "Label124")
        Me.Label124.Name = "Label124"
        '
        'Label125
        '
        Me.Label125.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label125, "Label125")
        Me.Label125.Name = "Label125"
        '
        'Label126
        '
        Me.Label126.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label126, "Label126")
        Me.Label126.Name = "Label126"
        '
        'Label127
        '
        resources.ApplyResources(Me.Label127, "Label127")
        Me.Label127.Name = "Label127"
        '
        'Label128
        '
        resources.ApplyResources(Me.Label128, "Label128")
        Me.Label128.Name = "Label128"
        '
        'Label129
        '
        Me.Label129.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label129, "Label129")
        Me.Label129.Name = "Label129"
        '
        'pnl_多層日報_グラフ_範囲指定
        '
        Me.pnl_多層日報_グラフ_範囲指定.Controls.Add(Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_終了)
        Me.pnl_多層日報_グラフ_範囲指定.Controls.Add(Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_開始)
        Me.pnl_多層日報_グラフ_範囲指定.Controls.Add(Me.Label130)
        Me.pnl_多層日報_グラフ_範囲指定.Controls.Add(Me.Label131)
        Me.pnl_多層日報_グラフ_範囲指定.Controls.Add(Me.Label132)
        Me.pnl_多層日報_グラフ_範囲指定.Controls.Add(Me.Label133)
        Me.pnl_多層日報_グラフ_範囲指定.Controls.Add(Me.Label134)
        resources.ApplyResources(Me.pnl_多層日報_グラフ_範囲指定, "pnl_多層日報_グラフ_範囲指定")
        Me.pnl_多層日報_グラフ_範囲指定.Name = "pnl_多層日報_グラフ_範囲指定"
        '
        'cbo_多層日報_グラフ_範囲指定_号棟杭番_終了
        '
        Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_終了, "cbo_多層日報_グラフ_範囲指定_号棟杭番_終了")
        Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_終了.FormattingEnabled = True
        Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_終了.Name = "cbo_多層日報_グラフ_範囲指定_号棟杭番_終了"
        '
        'cbo_多層日報_グラフ_範囲指定_号棟杭番_開始
        '
        Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_開始, "cbo_多層日報_グラフ_範囲指定_号棟杭番_開始")
        Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_開始.FormattingEnabled = True
        Me.cbo_多層日報_グラフ_範囲指定_号棟杭番_開始.Name = "cbo_多層日報_グラフ_範囲指定_号棟杭番_開始"
        '
        'Label130
        '
        Me.Label130.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label130, "Label130")
        Me.Label130.Name = "Label130"
        '
        'Label131
        '
        resources.ApplyResources(Me.Label131, "Label131")
        Me.Label131.Name = "Label131"
        '
        'Label132
        '
        Me.Label132.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label132, "Label132")
        Me.Label132.Name = "Label132"
        '
        'Label133
        '
        resources.ApplyResources(Me.Label133, "Label133")
        Me.Label133.Name = "Label133"
        '
        'Label134
        '
        Me.Label134.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label134, "Label134")
        Me.Label134.Name = "Label134"
        '
        'rdo_多層日報_グラフ_個別指定
        '
        resources.ApplyResources(Me.rdo_多層日報_グラフ_個別指定, "rdo_多層日報_グラフ_個別指定")
        Me.rdo_多層日報_グラフ_個別指定.Name = "rdo_多層日報_グラフ_個別指定"
        Me.rdo_多層日報_グラフ_個別指定.UseVisualStyleBackColor = True
        '
        'rdo_多層日報_グラフ_範囲指定
        '
        resources.ApplyResources(Me.rdo_多層日報_グラフ_範囲指定, "rdo_多層日報_グラフ_範囲指定")
        Me.rdo_多層日報_グラフ_範囲指定.Name = "rdo_多層日報_グラフ_範囲指定"
        Me.tlt_Main.SetToolTip(Me.rdo_多層日報_グラフ_範囲指定, resources.GetString("rdo_多層日報_グラフ_範囲指定.ToolTip"))
        Me.rdo_多層日報_グラフ_範囲指定.UseVisualStyleBackColor = True
        '
        'pnl_多層日報_グラフ_日付範囲指定
        '
        Me.pnl_多層日報_グラフ_日付範囲指定.Controls.Add(Me.cbo_多層日報_グラフ_日付終了)
        Me.pnl_多層日報_グラフ_日付範囲指定.Controls.Add(Me.cbo_多層日報_グラフ_日付開始)
        Me.pnl_多層日報_グラフ_日付範囲指定.Controls.Add(Me.Label111)
        Me.pnl_多層日報_グラフ_日付範囲指定.Controls.Add(Me.Label112)
        Me.pnl_多層日報_グラフ_日付範囲指定.Controls.Add(Me.Label113)
        Me.pnl_多層日報_グラフ_日付範囲指定.Controls.Add(Me.Label114)
        Me.pnl_多層日報_グラフ_日付範囲指定.Controls.Add(Me.Label115)
        resources.ApplyResources(Me.pnl_多層日報_グラフ_日付範囲指定, "pnl_多層日報_グラフ_日付範囲指定")
        Me.pnl_多層日報_グラフ_日付範囲指定.Name = "pnl_多層日報_グラフ_日付範囲指定"
        '
        'cbo_多層日報_グラフ_日付終了
        '
        Me.cbo_多層日報_グラフ_日付終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層日報_グラフ_日付終了, "cbo_多層日報_グラフ_日付終了")
        Me.cbo_多層日報_グラフ_日付終了.FormattingEnabled = True
        Me.cbo_多層日報_グラフ_日付終了.Name = "cbo_多層日報_グラフ_日付終了"
        '
        'cbo_多層日報_グラフ_日付開始
        '
        Me.cbo_多層日報_グラフ_日付開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_多層日報_グラフ_日付開始, "cbo_多層日報_グラフ_日付開始")
        Me.cbo_多層日報_グラフ_日付開始.FormattingEnabled = True
        Me.cbo_多層日報_グラフ_日付開始.Name = "cbo_多層日報_グラフ_日付開始"
        '
        'Label111
        '
        Me.Label111.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label111, "Label111")
        Me.Label111.Name = "Label111"
        '
        'Label112
        '
        resources.ApplyResources(Me.Label112, "Label112")
        Me.Label112.Name = "Label112"
        '
        'Label113
        '
        Me.Label113.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label113, "Label113")
        Me.Label113.Name = "Label113"
        '
        'Label114
        '
        resources.ApplyResources(Me.Label114, "Label114")
        Me.Label114.Name = "Label114"
        '
        'Label115
        '
        Me.Label115.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label115, "Label115")
        Me.Label115.Name = "Label115"
        '
        'rdo_多層日報_グラフ_日付範囲指定
        '
        resources.ApplyResources(Me.rdo_多層日報_グラフ_日付範囲指定, "rdo_多層日報_グラフ_日付範囲指定")
        Me.rdo_多層日報_グラフ_日付範囲指定.Name = "rdo_多層日報_グラフ_日付範囲指定"
        Me.rdo_多層日報_グラフ_日付範囲指定.TabStop = True
        Me.rdo_多層日報_グラフ_日付範囲指定.UseVisualStyleBackColor = True
        '
        'rdo_多層日報_グラフ_全て
        '
        resources.ApplyResources(Me.rdo_多層日報_グラフ_全て, "rdo_多層日報_グラフ_全て")
        Me.rdo_多層日報_グラフ_全て.Checked = True
        Me.rdo_多層日報_グラフ_全て.Name = "rdo_多層日報_グラフ_全て"
        Me.rdo_多層日報_グラフ_全て.TabStop = True
        Me.rdo_多層日報_グラフ_全て.UseVisualStyleBackColor = True
        '
        'chk_多層日報_グラフ_ページ番号を描画
        '
        resources.ApplyResources(Me.chk_多層日報_グラフ_ページ番号を描画, "chk_多層日報_グラフ_ページ番号を描画")
        Me.chk_多層日報_グラフ_ページ番号を描画.Name = "chk_多層日報_グラフ_ページ番号を描画"
        Me.chk_多層日報_グラフ_ページ番号を描画.UseVisualStyleBackColor = True
        '
        'btn_多層日報_グラフ_ページ設定
        '
        resources.ApplyResources(Me.btn_多層日報_グラフ_ページ設定, "btn_多層日報_グラフ_ページ設定")
        Me.btn_多層日報_グラフ_ページ設定.Name = "btn_多層日報_グラフ_ページ設定"
        Me.btn_多層日報_グラフ_ページ設定.UseVisualStyleBackColor = True
        '
        'btn_多層日報_グラフ_項目設定
        '
        resources.ApplyResources(Me.btn_多層日報_グラフ_項目設定, "btn_多層日報_グラフ_項目設定")
        Me.btn_多層日報_グラフ_項目設定.Name = "btn_多層日報_グラフ_項目設定"
        Me.btn_多層日報_グラフ_項目設定.UseVisualStyleBackColor = True
        '
        'chk_多層日報_グラフ_印刷する
        '
        resources.ApplyResources(Me.chk_多層日報_グラフ_印刷する, "chk_多層日報_グラフ_印刷する")
        Me.chk_多層日報_グラフ_印刷する.Name = "chk_多層日報_グラフ_印刷する"
        Me.chk_多層日報_グラフ_印刷する.UseVisualStyleBackColor = True
        '
        'tab_杭打設総括表
        '
        Me.tab_杭打設総括表.BackColor = System.Drawing.SystemColors.Control
        Me.tab_杭打設総括表.Controls.Add(Me.pnl_杭打設総括表)
        Me.tab_杭打設総括表.Controls.Add(Me.chk_総括表_グラフ_印刷する)
        resources.ApplyResources(Me.tab_杭打設総括表, "tab_杭打設総括表")
        Me.tab_杭打設総括表.Name = "tab_杭打設総括表"
        '
        'pnl_杭打設総括表
        '
        Me.pnl_杭打設総括表.Controls.Add(Me.grp_総括表_グラフ_印刷対象)
        Me.pnl_杭打設総括表.Controls.Add(Me.chk_総括表_グラフ_ページ番号を描画)
        Me.pnl_杭打設総括表.Controls.Add(Me.btn_総括表_グラフ_ページ設定)
        Me.pnl_杭打設総括表.Controls.Add(Me.btn_総括表_グラフ_項目設定)
        resources.ApplyResources(Me.pnl_杭打設総括表, "pnl_杭打設総括表")
        Me.pnl_杭打設総括表.EndColor = System.Drawing.Color.Empty
        Me.pnl_杭打設総括表.Gradient = False
        Me.pnl_杭打設総括表.GradientMode = CType(4, TELVOTOR.LanriVik.Control.ExtGradientMode)
        Me.pnl_杭打設総括表.Name = "pnl_杭打設総括表"
        Me.pnl_杭打設総括表.StartColor = System.Drawing.Color.Empty
        '
        'grp_総括表_グラフ_印刷対象
        '
        Me.grp_総括表_グラフ_印刷対象.Controls.Add(Me.pnl_総括表_グラフ_日付範囲指定)
        Me.grp_総括表_グラフ_印刷対象.Controls.Add(Me.rdo_総括表_グラフ_日付範囲指定)
        Me.grp_総括表_グラフ_印刷対象.Controls.Add(Me.rdo_総括表_グラフ_全て)
        resources.ApplyResources(Me.grp_総括表_グラフ_印刷対象, "grp_総括表_グラフ_印刷対象")
        Me.grp_総括表_グラフ_印刷対象.Name = "grp_総括表_グラフ_印刷対象"
        Me.grp_総括表_グラフ_印刷対象.TabStop = False
        '
        'pnl_総括表_グラフ_日付範囲指定
        '
        Me.pnl_総括表_グラフ_日付範囲指定.Controls.Add(Me.cbo_総括表_グラフ_日付終了)
        Me.pnl_総括表_グラフ_日付範囲指定.Controls.Add(Me.cbo_総括表_グラフ_日付開始)
        Me.pnl_総括表_グラフ_日付範囲指定.Controls.Add(Me.Label116)
        Me.pnl_総括表_グラフ_日付範囲指定.Controls.Add(Me.Label117)
        Me.pnl_総括表_グラフ_日付範囲指定.Controls.Add(Me.Label118)
        Me.pnl_総括表_グラフ_日付範囲指定.Controls.Add(Me.Label119)
        Me.pnl_総括表_グラフ_日付範囲指定.Controls.Add(Me.Label120)
        resources.ApplyResources(Me.pnl_総括表_グラフ_日付範囲指定, "pnl_総括表_グラフ_日付範囲指定")
        Me.pnl_総括表_グラフ_日付範囲指定.Name = "pnl_総括表_グラフ_日付範囲指定"
        '
        'cbo_総括表_グラフ_日付終了
        '
        Me.cbo_総括表_グラフ_日付終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_総括表_グラフ_日付終了, "cbo_総括表_グラフ_日付終了")
        Me.cbo_総括表_グラフ_日付終了.FormattingEnabled = True
        Me.cbo_総括表_グラフ_日付終了.Name = "cbo_総括表_グラフ_日付終了"
        '
        'cbo_総括表_グラフ_日付開始
        '
        Me.cbo_総括表_グラフ_日付開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_総括表_グラフ_日付開始, "cbo_総括表_グラフ_日付開始")
        Me.cbo_総括表_グラフ_日付開始.FormattingEnabled = True
        Me.cbo_総括表_グラフ_日付開始.Name = "cbo_総括表_グラフ_日付開始"
        '
        'Label116
        '
        Me.Label116.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label116, "Label116")
        Me.Label116.Name = "Label116"
        '
        'Label117
        '
        resources.ApplyResources(Me.Label117, "Label117")
        Me.Label117.Name = "Label117"
        '
        'Label118
        '
        Me.Label118.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label118, "Label118")
        Me.Label118.Name = "Label118"
        '
        'Label119
        '
        resources.ApplyResources(Me.Label119, "Label119")
        Me.Label119.Name = "Label119"
        '
        'Label120
        '
        Me.Label120.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label120, "Label120")
        Me.Label120.Name = "Label120"
        '
        'rdo_総括表_グラフ_日付範囲指定
        '
        resources.ApplyResources(Me.rdo_総括表_グラフ_日付範囲指定, "rdo_総括表_グラフ_日付範囲指定")
        Me.rdo_総括表_グラフ_日付範囲指定.Name = "rdo_総括表_グラフ_日付範囲指定"
        Me.rdo_総括表_グラフ_日付範囲指定.TabStop = True
        Me.rdo_総括表_グラフ_日付範囲指定.UseVisualStyleBackColor = True
        '
        'rdo_総括表_グラフ_全て
        '
        resources.ApplyResources(Me.rdo_総括表_グラフ_全て, "rdo_総括表_グラフ_全て")
        Me.rdo_総括表_グラフ_全て.Checked = True
        Me.rdo_総括表_グラフ_全て.Name = "rdo_総括表_グラフ_全て"
        Me.rdo_総括表_グラフ_全て.TabStop = True
        Me.rdo_総括表_グラフ_全て.UseVisualStyleBackColor = True
        '
        'chk_総括表_グラフ_ページ番号を描画
        '
        resources.ApplyResources(Me.chk_総括表_グラフ_ページ番号を描画, "chk_総括表_グラフ_ページ番号を描画")
        Me.chk_総括表_グラフ_ページ番号を描画.Name = "chk_総括表_グラフ_ページ番号を描画"
        Me.chk_総括表_グラフ_ページ番号を描画.UseVisualStyleBackColor = True
        '
        'btn_総括表_グラフ_ページ設定
        '
        resources.ApplyResources(Me.btn_総括表_グラフ_ページ設定, "btn_総括表_グラフ_ページ設定")
        Me.btn_総括表_グラフ_ページ設定.Name = "btn_総括表_グラフ_ページ設定"
        Me.btn_総括表_グラフ_ページ設定.UseVisualStyleBackColor = True
        '
        'btn_総括表_グラフ_項目設定
        '
        resources.ApplyResources(Me.btn_総括表_グラフ_項目設定, "btn_総括表_グラフ_項目設定")
        Me.btn_総括表_グラフ_項目設定.Name = "btn_総括表_グラフ_項目設定"
        Me.btn_総括表_グラフ_項目設定.UseVisualStyleBackColor = True
        '
        'chk_総括表_グラフ_印刷する
        '
        resources.ApplyResources(Me.chk_総括表_グラフ_印刷する, "chk_総括表_グラフ_印刷する")
        Me.chk_総括表_グラフ_印刷する.Name = "chk_総括表_グラフ_印刷する"
        Me.chk_総括表_グラフ_印刷する.UseVisualStyleBackColor = True
        '
        'iml_Tab
        '
        Me.iml_Tab.ImageStream = CType(resources.GetObject("iml_Tab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Tab.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Tab.Images.SetKeyName(0, "graph.ico")
        Me.iml_Tab.Images.SetKeyName(1, "data.ico")
        Me.iml_Tab.Images.SetKeyName(2, "field.ico")
        Me.iml_Tab.Images.SetKeyName(3, "kukan.ico")
        Me.iml_Tab.Images.SetKeyName(4, "treat.ico")
        Me.iml_Tab.Images.SetKeyName(5, "apps_journal_16x16.ico")
        Me.iml_Tab.Images.SetKeyName(6, "actions_edit-select-all-3_16x16.ico")
        Me.iml_Tab.Images.SetKeyName(7, "actions_view-list-text_48x48.ico")
        '
        'btn_プリンタ設定
        '
        resources.ApplyResources(Me.btn_プリンタ設定, "btn_プリンタ設定")
        Me.btn_プリンタ設定.Name = "btn_プリンタ設定"
        Me.btn_プリンタ設定.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        resources.ApplyResources(Me.btn_キャンセル, "btn_キャンセル")
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'btn_印刷
        '
        resources.ApplyResources(Me.btn_印刷, "btn_印刷")
        Me.btn_印刷.Name = "btn_印刷"
        Me.btn_印刷.UseVisualStyleBackColor = True
        '
        'btn_プレビュー
        '
        resources.ApplyResources(Me.btn_プレビュー, "btn_プレビュー")
        Me.btn_プレビュー.Name = "btn_プレビュー"
        Me.btn_プレビュー.UseVisualStyleBackColor = True
        '
        'tlt_Main
        '
        Me.tlt_Main.IsBalloon = True
        '
        'PrintForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_プレビュー)
        Me.Controls.Add(Me.btn_印刷)
        Me.Controls.Add(Me.btn_プリンタ設定)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.tbc_Main)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintForm"
        Me.tbc_Main.ResumeLayout(False)
        Me.tab_杭一覧.ResumeLayout(False)
        Me.tab_杭一覧.PerformLayout()
        Me.pnl_杭一覧.ResumeLayout(False)
        Me.pnl_杭一覧.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnl_杭一覧_色ライン.ResumeLayout(False)
        Me.pnl_杭一覧_色ライン.PerformLayout()
        Me.grp_杭一覧_表記.ResumeLayout(False)
        Me.grp_杭一覧_表記.PerformLayout()
        Me.grp_杭一覧_フォント.ResumeLayout(False)
        Me.grp_杭一覧_フォント.PerformLayout()
        Me.grp_杭一覧_ヘッダー.ResumeLayout(False)
        Me.grp_杭一覧_ヘッダー.PerformLayout()
        Me.tab_施工データ.ResumeLayout(False)
        Me.tab_施工データ.PerformLayout()
        Me.pnl_施工データ.ResumeLayout(False)
        Me.pnl_施工データ.PerformLayout()
        Me.grp_データ_表記.ResumeLayout(False)
        Me.grp_データ_表記.PerformLayout()
        Me.grp_データ_表示深度間隔.ResumeLayout(False)
        Me.grp_データ_表示深度間隔.PerformLayout()
        CType(Me.num_施工_データ_深度間隔_対象外_cm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_データ_表示深度間隔, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_区間指定.ResumeLayout(False)
        Me.grp_区間指定.PerformLayout()
        CType(Me.num_データ_区間指定間隔, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_データ_フォント.ResumeLayout(False)
        Me.grp_データ_フォント.PerformLayout()
        Me.grp_データ_施工種別.ResumeLayout(False)
        Me.grp_データ_施工種別.PerformLayout()
        Me.grp_データ_印刷対象.ResumeLayout(False)
        Me.grp_データ_印刷対象.PerformLayout()
        Me.pnl_データ_日付範囲指定.ResumeLayout(False)
        Me.pnl_データ_日付範囲指定.PerformLayout()
        Me.pnl_データ_個別指定.ResumeLayout(False)
        Me.pnl_データ_個別指定.PerformLayout()
        Me.pnl_データ_範囲指定.ResumeLayout(False)
        Me.pnl_データ_範囲指定.PerformLayout()
        Me.tab_施工グラフ.ResumeLayout(False)
        Me.tab_施工グラフ.PerformLayout()
        Me.pnl_施工グラフ.ResumeLayout(False)
        Me.pnl_施工グラフ.PerformLayout()
        Me.grp_グラフ_表記.ResumeLayout(False)
        Me.grp_グラフ_表記.PerformLayout()
        Me.grp_グラフ_印刷対象.ResumeLayout(False)
        Me.grp_グラフ_印刷対象.PerformLayout()
        Me.pnl_グラフ_日付範囲指定.ResumeLayout(False)
        Me.pnl_グラフ_日付範囲指定.PerformLayout()
        Me.pnl_グラフ_個別指定.ResumeLayout(False)
        Me.pnl_グラフ_個別指定.PerformLayout()
        Me.pnl_グラフ_範囲指定.ResumeLayout(False)
        Me.pnl_グラフ_範囲指定.PerformLayout()
        Me.grp_グラフ_印刷の方法.ResumeLayout(False)
        CType(Me.pic_グラフ_方法2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_グラフ_方法1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_区間グラフ.ResumeLayout(False)
        Me.tab_区間グラフ.PerformLayout()
        Me.pnl_区間グラフ.ResumeLayout(False)
        Me.pnl_区間グラフ.PerformLayout()
        Me.grp_区間_印刷対象.ResumeLayout(False)
        Me.grp_区間_印刷対象.PerformLayout()
        Me.pnl_区間_日付範囲指定.ResumeLayout(False)
        Me.pnl_区間_日付範囲指定.PerformLayout()
        Me.pnl_区間_個別指定.ResumeLayout(False)
        Me.pnl_区間_個別指定.PerformLayout()
        Me.pnl_区間_範囲指定.ResumeLayout(False)
        Me.pnl_区間_範囲指定.PerformLayout()
        Me.grp_区間_印刷の方法.ResumeLayout(False)
        CType(Me.pic_区間_方法2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_区間_方法1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_階層グラフ.ResumeLayout(False)
        Me.tab_階層グラフ.PerformLayout()
        Me.pnl_階層_グラフ.ResumeLayout(False)
        Me.pnl_階層_グラフ.PerformLayout()
        Me.grp_階層_グラフ_印刷対象.ResumeLayout(False)
        Me.grp_階層_グラフ_印刷対象.PerformLayout()
        Me.pnl_階層_グラフ_日付範囲指定.ResumeLayout(False)
        Me.pnl_階層_グラフ_日付範囲指定.PerformLayout()
        Me.pnl_階層_グラフ_個別指定.ResumeLayout(False)
        Me.pnl_階層_グラフ_個別指定.PerformLayout()
        Me.pnl_階層_グラフ_範囲指定.ResumeLayout(False)
        Me.pnl_階層_グラフ_範囲指定.PerformLayout()
        Me.tab_杭打設結果表.ResumeLayout(False)
        Me.tab_杭打設結果表.PerformLayout()
        Me.pnl_杭打設結果表.ResumeLayout(False)
        Me.pnl_杭打設結果表.PerformLayout()
        Me.grp_多層_グラフ_印刷対象.ResumeLayout(False)
        Me.grp_多層_グラフ_印刷対象.PerformLayout()
        Me.pnl_多層_グラフ_日付範囲指定.ResumeLayout(False)
        Me.pnl_多層_グラフ_日付範囲指定.PerformLayout()
        Me.pnl_多層_グラフ_個別指定.ResumeLayout(False)
        Me.pnl_多層_グラフ_個別指定.PerformLayout()
        Me.pnl_多層_グラフ_範囲指定.ResumeLayout(False)
        Me.pnl_多層_グラフ_範囲指定.PerformLayout()
        Me.tab_杭打設日報.ResumeLayout(False)
        Me.tab_杭打設日報.PerformLayout()
        Me.pnl_杭打設日報.ResumeLayout(False)
        Me.pnl_杭打設日報.PerformLayout()
        Me.grp_多層日報_グラフ_印刷対象.ResumeLayout(False)
        Me.grp_多層日報_グラフ_印刷対象.PerformLayout()
        Me.pnl_多層日報_グラフ_個別指定.ResumeLayout(False)
        Me.pnl_多層日報_グラフ_個別指定.PerformLayout()
        Me.pnl_多層日報_グラフ_範囲指定.ResumeLayout(False)
        Me.pnl_多層日報_グラフ_範囲指定.PerformLayout()
        Me.pnl_多層日報_グラフ_日付範囲指定.ResumeLayout(False)
        Me.pnl_多層日報_グラフ_日付範囲指定.PerformLayout()
        Me.tab_杭打設総括表.ResumeLayout(False)
        Me.tab_杭打設総括表.PerformLayout()
        Me.pnl_杭打設総括表.ResumeLayout(False)
        Me.pnl_杭打設総括表.PerformLayout()
        Me.grp_総括表_グラフ_印刷対象.ResumeLayout(False)
        Me.grp_総括表_グラフ_印刷対象.PerformLayout()
        Me.pnl_総括表_グラフ_日付範囲指定.ResumeLayout(False)
        Me.pnl_総括表_グラフ_日付範囲指定.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
