Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        CType(Me.sht_メモリ柱状_読込, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.tlp_メモリ柱状_移動.SuspendLayout()
        Me.pnl_メモリ柱状_移動.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.sht_メモリ柱状_保存, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tol_メモリ柱状.SuspendLayout()
        Me.pnl_メモリ鋼管.SuspendLayout()
        Me.tlp_メモリ鋼管.SuspendLayout()
        Me.pnl_メモリ鋼管_上.SuspendLayout()
        CType(Me.nud_メモリ鋼管_羽根枚数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel27.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.sht_メモリ鋼管_読込, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        Me.tlp_メモリ鋼管_移動.SuspendLayout()
        Me.pnl_メモリ鋼管_移動.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.sht_メモリ鋼管_保存, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tol_メモリ鋼管.SuspendLayout()
        CType(Me.sht_担当者M, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_担当者M.SuspendLayout()
        Me.tol_担当者M.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.Sheet3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.Sheet4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel20.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel22.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel24.SuspendLayout()
        CType(Me.Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel26.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.SuperPanel2.SuspendLayout()
        Me.Panel28.SuspendLayout()
        CType(Me.Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperPanel3.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel29.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel30.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.Panel31.SuspendLayout()
        CType(Me.Sheet5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel32.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.SuperPanel4.SuspendLayout()
        Me.Panel33.SuspendLayout()
        CType(Me.Sheet6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel34.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel39.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.Panel40.SuspendLayout()
        CType(Me.Sheet9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel41.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.SuperPanel7.SuspendLayout()
        Me.Panel42.SuspendLayout()
        CType(Me.Sheet10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbn_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtbc_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dtbc_Main.SuspendLayout()
        Me.dtab_現場検索.SuspendLayout()
        Me.dtab_杭一覧.SuspendLayout()
        Me.pnl_杭一覧.SuspendLayout()
        Me.pnl_杭一覧_杭一覧.SuspendLayout()
        Me.tlp_杭一覧.SuspendLayout()
        Me.pnl_杭一覧_上.SuspendLayout()
        CType(Me.nud_杭一覧_羽根枚数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        Me.tlp_杭一覧_杭一覧.SuspendLayout()
        Me.Panel16.SuspendLayout()
        CType(Me.sht_杭一覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel18.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnl_杭一覧_日付範囲指定.SuspendLayout()
        Me.GroupBox杭一覧_優先順位.SuspendLayout()
        Me.pnl_杭一覧2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnl_杭一覧_固化材使用量.SuspendLayout()
        Me.pnl_杭一覧_トータル流量.SuspendLayout()
        Me.pnl_杭一覧_杭総延長.SuspendLayout()
        Me.dtab_GIタッチパネルデータ読込.SuspendLayout()
        Me.dtbc_柱状_CFカード読込.SuspendLayout()
        Me.dtbc_鋼管_CFカード読込.SuspendLayout()
        Me.dtbc_柱状_RS232メモリーカード読込.SuspendLayout()
        Me.dtbc_鋼管_RS232メモリーカード読込.SuspendLayout()
        Me.dtbc_担当者登録.SuspendLayout()
        Me.dtbc_機種登録.SuspendLayout()
        CType(Me.sht_機種M, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tol_機種M.SuspendLayout()
        CType(Me.sts_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmn_現場検索
        '
        Me.cmn_現場検索.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_現場検索_コピー, Me.ToolStripSeparator3, Me.mnu_現場検索_現場データを開く, Me.mnu_現場検索_追記_CF柱状, Me.mnu_現場検索_追記_CF鋼管, Me.mnu_現場検索_追記_メモリ柱状, Me.mnu_現場検索_追記_メモリ鋼管})
        Me.cmn_現場検索.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_現場検索, "cmn_現場検索")
        '
        'mnu_現場検索_コピー
        '
        resources.ApplyResources(Me.mnu_現場検索_コピー, "mnu_現場検索_コピー")
        Me.mnu_現場検索_コピー.Name = "mnu_現場検索_コピー"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'mnu_現場検索_現場データを開く
        '
        resources.ApplyResources(Me.mnu_現場検索_現場データを開く, "mnu_現場検索_現場データを開く")
        Me.mnu_現場検索_現場データを開く.Name = "mnu_現場検索_現場データを開く"
        '
        'mnu_現場検索_追記_CF柱状
        '
        resources.ApplyResources(Me.mnu_現場検索_追記_CF柱状, "mnu_現場検索_追記_CF柱状")
        Me.mnu_現場検索_追記_CF柱状.Name = "mnu_現場検索_追記_CF柱状"
        '
        'mnu_現場検索_追記_CF鋼管
        '
        resources.ApplyResources(Me.mnu_現場検索_追記_CF鋼管, "mnu_現場検索_追記_CF鋼管")
        Me.mnu_現場検索_追記_CF鋼管.Name = "mnu_現場検索_追記_CF鋼管"
        '
        'mnu_現場検索_追記_メモリ柱状
        '
        resources.ApplyResources(Me.mnu_現場検索_追記_メモリ柱状, "mnu_現場検索_追記_メモリ柱状")
        Me.mnu_現場検索_追記_メモリ柱状.Name = "mnu_現場検索_追記_メモリ柱状"
        '
        'mnu_現場検索_追記_メモリ鋼管
        '
        resources.ApplyResources(Me.mnu_現場検索_追記_メモリ鋼管, "mnu_現場検索_追記_メモリ鋼管")
        Me.mnu_現場検索_追記_メモリ鋼管.Name = "mnu_現場検索_追記_メモリ鋼管"
        '
        'cmn_杭一覧
        '
        Me.cmn_杭一覧.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_杭一覧_コピー, Me.ToolStripSeparator4, Me.mnu_杭一覧_下セル連続コピー})
        Me.cmn_杭一覧.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_杭一覧, "cmn_杭一覧")
        '
        'mnu_杭一覧_コピー
        '
        resources.ApplyResources(Me.mnu_杭一覧_コピー, "mnu_杭一覧_コピー")
        Me.mnu_杭一覧_コピー.Name = "mnu_杭一覧_コピー"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'mnu_杭一覧_下セル連続コピー
        '
        resources.ApplyResources(Me.mnu_杭一覧_下セル連続コピー, "mnu_杭一覧_下セル連続コピー")
        Me.mnu_杭一覧_下セル連続コピー.Name = "mnu_杭一覧_下セル連続コピー"
        '
        'cmn_CF柱状_読込先
        '
        Me.cmn_CF柱状_読込先.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_CF柱状_読込先_コピー, Me.mnu_CF柱状_読込先_貼り付け, Me.ToolStripSeparator25, Me.mnu_CF柱状_区間データ出力, Me.mnu_CF柱状_ファイルをメモ帳で開く})
        Me.cmn_CF柱状_読込先.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_CF柱状_読込先, "cmn_CF柱状_読込先")
        '
        'mnu_CF柱状_読込先_コピー
        '
        resources.ApplyResources(Me.mnu_CF柱状_読込先_コピー, "mnu_CF柱状_読込先_コピー")
        Me.mnu_CF柱状_読込先_コピー.Name = "mnu_CF柱状_読込先_コピー"
        '
        'mnu_CF柱状_読込先_貼り付け
        '
        resources.ApplyResources(Me.mnu_CF柱状_読込先_貼り付け, "mnu_CF柱状_読込先_貼り付け")
        Me.mnu_CF柱状_読込先_貼り付け.Name = "mnu_CF柱状_読込先_貼り付け"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        resources.ApplyResources(Me.ToolStripSeparator25, "ToolStripSeparator25")
        '
        'mnu_CF柱状_区間データ出力
        '
        Me.mnu_CF柱状_区間データ出力.Name = "mnu_CF柱状_区間データ出力"
        resources.ApplyResources(Me.mnu_CF柱状_区間データ出力, "mnu_CF柱状_区間データ出力")
        '
        'mnu_CF柱状_ファイルをメモ帳で開く
        '
        Me.mnu_CF柱状_ファイルをメモ帳で開く.Name = "mnu_CF柱状_ファイルをメモ帳で開く"
        resources.ApplyResources(Me.mnu_CF柱状_ファイルをメモ帳で開く, "mnu_CF柱状_ファイルをメモ帳で開く")
        '
        'cmn_CF柱状_保存先
        '
        Me.cmn_CF柱状_保存先.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_CF柱状_保存先_コピー, Me.mnu_CF柱状_保存先_貼り付け, Me.ToolStripSeparator26, Me.mnu_CF柱状_保存先_ファイルをメモ帳で開く})
        Me.cmn_CF柱状_保存先.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_CF柱状_保存先, "cmn_CF柱状_保存先")
        '
        'mnu_CF柱状_保存先_コピー
        '
        resources.ApplyResources(Me.mnu_CF柱状_保存先_コピー, "mnu_CF柱状_保存先_コピー")
        Me.mnu_CF柱状_保存先_コピー.Name = "mnu_CF柱状_保存先_コピー"
        '
        'mnu_CF柱状_保存先_貼り付け
        '
        resources.ApplyResources(Me.mnu_CF柱状_保存先_貼り付け, "mnu_CF柱状_保存先_貼り付け")
        Me.mnu_CF柱状_保存先_貼り付け.Name = "mnu_CF柱状_保存先_貼り付け"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        resources.ApplyResources(Me.ToolStripSeparator26, "ToolStripSeparator26")
        '
        'mnu_CF柱状_保存先_ファイルをメモ帳で開く
        '
        Me.mnu_CF柱状_保存先_ファイルをメモ帳で開く.Name = "mnu_CF柱状_保存先_ファイルをメモ帳で開く"
        resources.ApplyResources(Me.mnu_CF柱状_保存先_ファイルをメモ帳で開く, "mnu_CF柱状_保存先_ファイルをメモ帳で開く")
        '
        'cmn_メモリ柱状_読込先
        '
        Me.cmn_メモリ柱状_読込先.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_メモリ柱状_読込先_コピー, Me.mnu_メモリ柱状_読込先_貼り付け})
        Me.cmn_メモリ柱状_読込先.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_メモリ柱状_読込先, "cmn_メモリ柱状_読込先")
        '
        'mnu_メモリ柱状_読込先_コピー
        '
        resources.ApplyResources(Me.mnu_メモリ柱状_読込先_コピー, "mnu_メモリ柱状_読込先_コピー")
        Me.mnu_メモリ柱状_読込先_コピー.Name = "mnu_メモリ柱状_読込先_コピー"
        '
        'mnu_メモリ柱状_読込先_貼り付け
        '
        resources.ApplyResources(Me.mnu_メモリ柱状_読込先_貼り付け, "mnu_メモリ柱状_読込先_貼り付け")
        Me.mnu_メモリ柱状_読込先_貼り付け.Name = "mnu_メモリ柱状_読込先_貼り付け"
        '
        'cmn_メモリ柱状_保存先
        '
        Me.cmn_メモリ柱状_保存先.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_メモリ柱状_保存先_コピー, Me.mnu_メモリ柱状_保存先_貼り付け})
        Me.cmn_メモリ柱状_保存先.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_メモリ柱状_保存先, "cmn_メモリ柱状_保存先")
        '
        'mnu_メモリ柱状_保存先_コピー
        '
        resources.ApplyResources(Me.mnu_メモリ柱状_保存先_コピー, "mnu_メモリ柱状_保存先_コピー")
        Me.mnu_メモリ柱状_保存先_コピー.Name = "mnu_メモリ柱状_保存先_コピー"
        '
        'mnu_メモリ柱状_保存先_貼り付け
        '
        resources.ApplyResources(Me.mnu_メモリ柱状_保存先_貼り付け, "mnu_メモリ柱状_保存先_貼り付け")
        Me.mnu_メモリ柱状_保存先_貼り付け.Name = "mnu_メモリ柱状_保存先_貼り付け"
        '
        'cmn_CF鋼管_読込先
        '
        Me.cmn_CF鋼管_読込先.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_CF鋼管_読込先_コピー, Me.mnu_CF鋼管_読込先_貼り付け, Me.ToolStripSeparator27, Me.mnu_CF鋼管_読込先_ファイルをメモ帳で開く})
        Me.cmn_CF鋼管_読込先.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_CF鋼管_読込先, "cmn_CF鋼管_読込先")
        '
        'mnu_CF鋼管_読込先_コピー
        '
        resources.ApplyResources(Me.mnu_CF鋼管_読込先_コピー, "mnu_CF鋼管_読込先_コピー")
        Me.mnu_CF鋼管_読込先_コピー.Name = "mnu_CF鋼管_読込先_コピー"
        '
        'mnu_CF鋼管_読込先_貼り付け
        '
        resources.ApplyResources(Me.mnu_CF鋼管_読込先_貼り付け, "mnu_CF鋼管_読込先_貼り付け")
        Me.mnu_CF鋼管_読込先_貼り付け.Name = "mnu_CF鋼管_読込先_貼り付け"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        resources.ApplyResources(Me.ToolStripSeparator27, "ToolStripSeparator27")
        '
        'mnu_CF鋼管_読込先_ファイルをメモ帳で開く
        '
        Me.mnu_CF鋼管_読込先_ファイルをメモ帳で開く.Name = "mnu_CF鋼管_読込先_ファイルをメモ帳で開く"
        resources.ApplyResources(Me.mnu_CF鋼管_読込先_ファイルをメモ帳で開く, "mnu_CF鋼管_読込先_ファイルをメモ帳で開く")
        '
        'cmn_CF鋼管_保存先
        '
        Me.cmn_CF鋼管_保存先.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_CF鋼管_保存先_コピー, Me.mnu_CF鋼管_保存先_貼り付け, Me.ToolStripSeparator21, Me.mnu_CF鋼管_保存先_ファイルをメモ帳で開く})
        Me.cmn_CF鋼管_保存先.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_CF鋼管_保存先, "cmn_CF鋼管_保存先")
        '
        'mnu_CF鋼管_保存先_コピー
        '
        resources.ApplyResources(Me.mnu_CF鋼管_保存先_コピー, "mnu_CF鋼管_保存先_コピー")
        Me.mnu_CF鋼管_保存先_コピー.Name = "mnu_CF鋼管_保存先_コピー"
        '
        'mnu_CF鋼管_保存先_貼り付け
        '
        resources.ApplyResources(Me.mnu_CF鋼管_保存先_貼り付け, "mnu_CF鋼管_保存先_貼り付け")
        Me.mnu_CF鋼管_保存先_貼り付け.Name = "mnu_CF鋼管_保存先_貼り付け"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        resources.ApplyResources(Me.ToolStripSeparator21, "ToolStripSeparator21")
        '
        'mnu_CF鋼管_保存先_ファイルをメモ帳で開く
        '
        Me.mnu_CF鋼管_保存先_ファイルをメモ帳で開く.Name = "mnu_CF鋼管_保存先_ファイルをメモ帳で開く"
        resources.ApplyResources(Me.mnu_CF鋼管_保存先_ファイルをメモ帳で開く, "mnu_CF鋼管_保存先_ファイルをメモ帳で開く")
        '
        'cmn_メモリ鋼管_読込先
        '
        Me.cmn_メモリ鋼管_読込先.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_メモリ鋼管_読込先_コピー, Me.mnu_メモリ鋼管_読込先_貼り付け})
        Me.cmn_メモリ鋼管_読込先.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_メモリ鋼管_読込先, "cmn_メモリ鋼管_読込先")
        '
        'mnu_メモリ鋼管_読込先_コピー
        '
        resources.ApplyResources(Me.mnu_メモリ鋼管_読込先_コピー, "mnu_メモリ鋼管_読込先_コピー")
        Me.mnu_メモリ鋼管_読込先_コピー.Name = "mnu_メモリ鋼管_読込先_コピー"
        '
        'mnu_メモリ鋼管_読込先_貼り付け
        '
        resources.ApplyResources(Me.mnu_メモリ鋼管_読込先_貼り付け, "mnu_メモリ鋼管_読込先_貼り付け")
        Me.mnu_メモリ鋼管_読込先_貼り付け.Name = "mnu_メモリ鋼管_読込先_貼り付け"
        '
        'cmn_メモリ鋼管_保存先
        '
        Me.cmn_メモリ鋼管_保存先.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_メモリ鋼管_保存先_コピー, Me.mnu_メモリ鋼管_保存先_貼り付け})
        Me.cmn_メモリ鋼管_保存先.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_メモリ鋼管_保存先, "cmn_メモリ鋼管_保存先")
        '
        'mnu_メモリ鋼管_保存先_コピー
        '
        resources.ApplyResources(Me.mnu_メモリ鋼管_保存先_コピー, "mnu_メモリ鋼管_保存先_コピー")
        Me.mnu_メモリ鋼管_保存先_コピー.Name = "mnu_メモリ鋼管_保存先_コピー"
        '
        'mnu_メモリ鋼管_保存先_貼り付け
        '
        resources.ApplyResources(Me.mnu_メモリ鋼管_保存先_貼り付け, "mnu_メモリ鋼管_保存先_貼り付け")
        Me.mnu_メモリ鋼管_保存先_貼り付け.Name = "mnu_メモリ鋼管_保存先_貼り付け"
        '
        'timer_Watch
        '
        Me.timer_Watch.Interval = 10000
        '
        'iml_Tab
        '
        Me.iml_Tab.ImageStream = CType(resources.GetObject("iml_Tab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Tab.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Tab.Images.SetKeyName(0, "search2.ico")
        Me.iml_Tab.Images.SetKeyName(1, "field.ico")
        Me.iml_Tab.Images.SetKeyName(2, "cf.ico")
        Me.iml_Tab.Images.SetKeyName(3, "card.ico")
        Me.iml_Tab.Images.SetKeyName(4, "dbbackup.ico")
        Me.iml_Tab.Images.SetKeyName(5, "dbrestore.ico")
        Me.iml_Tab.Images.SetKeyName(6, "account.ico")
        Me.iml_Tab.Images.SetKeyName(7, "gi_icon2.ico")
        Me.iml_Tab.Images.SetKeyName(8, "repair.ico")
        '
        'pnl_現場検索
        '
        Me.pnl_現場検索.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_現場検索.Controls.Add(Me.tlp_現場検索)
        resources.ApplyResources(Me.pnl_現場検索, "pnl_現場検索")
        Me.pnl_現場検索.EndColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.pnl_現場検索.Gradient = False
        Me.pnl_現場検索.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.pnl_現場検索.Name = "pnl_現場検索"
        Me.pnl_現場検索.StartColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(249, Byte), Integer))
        '
        'tlp_現場検索
        '
        resources.ApplyResources(Me.tlp_現場検索, "tlp_現場検索")
        Me.tlp_現場検索.Controls.Add(Me.pnl_現場検索_上, 0, 0)
        Me.tlp_現場検索.Controls.Add(Me.Panel17, 0, 1)
        Me.tlp_現場検索.Name = "tlp_現場検索"
        '
        'pnl_現場検索_上
        '
        Me.pnl_現場検索_上.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_現場検索_上.Controls.Add(Me.rdo_現場検索_詳細条件)
        Me.pnl_現場検索_上.Controls.Add(Me.rdo_現場検索_１か月以内)
        Me.pnl_現場検索_上.Controls.Add(Me.grp_現場検索_詳細条件)
        Me.pnl_現場検索_上.Controls.Add(Me.rdo_現場検索_全て)
        Me.pnl_現場検索_上.Controls.Add(Me.rdo_現場検索_３か月以内)
        Me.pnl_現場検索_上.Controls.Add(Me.lbl_現場検索_検索条件)
        resources.ApplyResources(Me.pnl_現場検索_上, "pnl_現場検索_上")
        Me.pnl_現場検索_上.Name = "pnl_現場検索_上"
        '
        'rdo_現場検索_詳細条件
        '
        resources.ApplyResources(Me.rdo_現場検索_詳細条件, "rdo_現場検索_詳細条件")
        Me.rdo_現場検索_詳細条件.Name = "rdo_現場検索_詳細条件"
        Me.rdo_現場検索_詳細条件.UseVisualStyleBackColor = True
        '
        'rdo_現場検索_１か月以内
        '
        resources.ApplyResources(Me.rdo_現場検索_１か月以内, "rdo_現場検索_１か月以内")
        Me.rdo_現場検索_１か月以内.Name = "rdo_現場検索_１か月以内"
        Me.rdo_現場検索_１か月以内.UseVisualStyleBackColor = True
        '
        'grp_現場検索_詳細条件
        '
        resources.ApplyResources(Me.grp_現場検索_詳細条件, "grp_現場検索_詳細条件")
        Me.grp_現場検索_詳細条件.Controls.Add(Me.cbo_現場検索_機種名)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.Label106)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.btn_現場検索_住所)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.Label6)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.txt_現場検索_施工開始日)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.cbo_現場検索_担当者名)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.Label5)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.txt_現場検索_住所)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.txt_現場検索_施工終了日)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.Label4)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.btn_現場検索_施工終了日)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.txt_現場検索_備考)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.Label7)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.txt_現場検索_現場名)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.btn_現場検索_施工開始日)
        Me.grp_現場検索_詳細条件.Controls.Add(Me.Label2)
        Me.grp_現場検索_詳細条件.Name = "grp_現場検索_詳細条件"
        Me.grp_現場検索_詳細条件.TabStop = False
        '
        'cbo_現場検索_機種名
        '
        resources.ApplyResources(Me.cbo_現場検索_機種名, "cbo_現場検索_機種名")
        Me.cbo_現場検索_機種名.CancelKeypressEnabled = True
        Me.cbo_現場検索_機種名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_現場検索_機種名.FocusedColoring = True
        Me.cbo_現場検索_機種名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_現場検索_機種名.FormattingEnabled = True
        Me.cbo_現場検索_機種名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.cbo_現場検索_機種名.Name = "cbo_現場検索_機種名"
        Me.cbo_現場検索_機種名.SelectAllAtMouseClick = False
        '
        'Label106
        '
        resources.ApplyResources(Me.Label106, "Label106")
        Me.Label106.ForeColor = System.Drawing.Color.Black
        Me.Label106.Name = "Label106"
        '
        'btn_現場検索_住所
        '
        resources.ApplyResources(Me.btn_現場検索_住所, "btn_現場検索_住所")
        Me.btn_現場検索_住所.Name = "btn_現場検索_住所"
        Me.tlt_Main.SetToolTip(Me.btn_現場検索_住所, resources.GetString("btn_現場検索_住所.ToolTip"))
        Me.btn_現場検索_住所.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'txt_現場検索_施工開始日
        '
        Me.txt_現場検索_施工開始日.ColoringOnEdit = False
        Me.txt_現場検索_施工開始日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_現場検索_施工開始日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_現場検索_施工開始日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_現場検索_施工開始日.ColumnsLimitLineCount = 48
        Me.txt_現場検索_施工開始日.ColumnsLimitLineVisible = False
        Me.txt_現場検索_施工開始日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_現場検索_施工開始日.Date = New Date(2013, 12, 23, 0, 0, 0, 0)
        Me.txt_現場検索_施工開始日.DoNotChangeColorAtDisable = False
        Me.txt_現場検索_施工開始日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_現場検索_施工開始日.FocusedColoring = True
        Me.txt_現場検索_施工開始日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_現場検索_施工開始日, "txt_現場検索_施工開始日")
        Me.txt_現場検索_施工開始日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.DateTimeOnly
        Me.txt_現場検索_施工開始日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        Me.txt_現場検索_施工開始日.Name = "txt_現場検索_施工開始日"
        Me.txt_現場検索_施工開始日.SelectAllAtMouseClick = False
        Me.txt_現場検索_施工開始日.ShowDatePicker = True
        '
        'cbo_現場検索_担当者名
        '
        Me.cbo_現場検索_担当者名.CancelKeypressEnabled = True
        Me.cbo_現場検索_担当者名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_現場検索_担当者名.FocusedColoring = True
        Me.cbo_現場検索_担当者名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.cbo_現場検索_担当者名, "cbo_現場検索_担当者名")
        Me.cbo_現場検索_担当者名.FormattingEnabled = True
        Me.cbo_現場検索_担当者名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.cbo_現場検索_担当者名.Name = "cbo_現場検索_担当者名"
        Me.cbo_現場検索_担当者名.SelectAllAtMouseClick = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'txt_現場検索_住所
        '
        resources.ApplyResources(Me.txt_現場検索_住所, "txt_現場検索_住所")
        Me.txt_現場検索_住所.ColoringOnEdit = False
        Me.txt_現場検索_住所.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_現場検索_住所.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_現場検索_住所.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_現場検索_住所.ColumnsLimitLineCount = 48
        Me.txt_現場検索_住所.ColumnsLimitLineVisible = False
        Me.txt_現場検索_住所.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_現場検索_住所.DoNotChangeColorAtDisable = False
        Me.txt_現場検索_住所.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_現場検索_住所.FocusedColoring = True
        Me.txt_現場検索_住所.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_現場検索_住所.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_現場検索_住所.Name = "txt_現場検索_住所"
        Me.txt_現場検索_住所.SelectAllAtMouseClick = False
        '
        'txt_現場検索_施工終了日
        '
        Me.txt_現場検索_施工終了日.ColoringOnEdit = False
        Me.txt_現場検索_施工終了日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_現場検索_施工終了日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_現場検索_施工終了日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_現場検索_施工終了日.ColumnsLimitLineCount = 48
        Me.txt_現場検索_施工終了日.ColumnsLimitLineVisible = False
        Me.txt_現場検索_施工終了日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_現場検索_施工終了日.Date = New Date(CType(0, Long))
        Me.txt_現場検索_施工終了日.DoNotChangeColorAtDisable = False
        Me.txt_現場検索_施工終了日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_現場検索_施工終了日.FocusedColoring = True
        Me.txt_現場検索_施工終了日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_現場検索_施工終了日, "txt_現場検索_施工終了日")
        Me.txt_現場検索_施工終了日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.DateTimeOnly
        Me.txt_現場検索_施工終了日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        Me.txt_現場検索_施工終了日.Name = "txt_現場検索_施工終了日"
        Me.txt_現場検索_施工終了日.SelectAllAtMouseClick = False
        Me.txt_現場検索_施工終了日.ShowDatePicker = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        '
        'btn_現場検索_施工終了日
        '
        resources.ApplyResources(Me.btn_現場検索_施工終了日, "btn_現場検索_施工終了日")
        Me.btn_現場検索_施工終了日.Name = "btn_現場検索_施工終了日"
        Me.btn_現場検索_施工終了日.UseVisualStyleBackColor = True
        '
        'txt_現場検索_備考
        '
        resources.ApplyResources(Me.txt_現場検索_備考, "txt_現場検索_備考")
        Me.txt_現場検索_備考.ColoringOnEdit = False
        Me.txt_現場検索_備考.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_現場検索_備考.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_現場検索_備考.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_現場検索_備考.ColumnsLimitLineCount = 48
        Me.txt_現場検索_備考.ColumnsLimitLineVisible = False
        Me.txt_現場検索_備考.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_現場検索_備考.DoNotChangeColorAtDisable = False
        Me.txt_現場検索_備考.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_現場検索_備考.FocusedColoring = True
        Me.txt_現場検索_備考.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_現場検索_備考.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_現場検索_備考.Name = "txt_現場検索_備考"
        Me.txt_現場検索_備考.SelectAllAtMouseClick = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        '
        'txt_現場検索_現場名
        '
        Me.txt_現場検索_現場名.ColoringOnEdit = False
        Me.txt_現場検索_現場名.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_現場検索_現場名.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_現場検索_現場名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_現場検索_現場名.ColumnsLimitLineCount = 48
        Me.txt_現場検索_現場名.ColumnsLimitLineVisible = False
        Me.txt_現場検索_現場名.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_現場検索_現場名.DoNotChangeColorAtDisable = False
        Me.txt_現場検索_現場名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_現場検索_現場名.FocusedColoring = True
        Me.txt_現場検索_現場名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_現場検索_現場名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_現場検索_現場名, "txt_現場検索_現場名")
        Me.txt_現場検索_現場名.Name = "txt_現場検索_現場名"
        Me.txt_現場検索_現場名.SelectAllAtMouseClick = False
        '
        'btn_現場検索_施工開始日
        '
        resources.ApplyResources(Me.btn_現場検索_施工開始日, "btn_現場検索_施工開始日")
        Me.btn_現場検索_施工開始日.Name = "btn_現場検索_施工開始日"
        Me.btn_現場検索_施工開始日.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'rdo_現場検索_全て
        '
        resources.ApplyResources(Me.rdo_現場検索_全て, "rdo_現場検索_全て")
        Me.rdo_現場検索_全て.Checked = True
        Me.rdo_現場検索_全て.Name = "rdo_現場検索_全て"
        Me.rdo_現場検索_全て.TabStop = True
        Me.rdo_現場検索_全て.UseVisualStyleBackColor = True
        '
        'rdo_現場検索_３か月以内
        '
        resources.ApplyResources(Me.rdo_現場検索_３か月以内, "rdo_現場検索_３か月以内")
        Me.rdo_現場検索_３か月以内.Name = "rdo_現場検索_３か月以内"
        Me.rdo_現場検索_３か月以内.UseVisualStyleBackColor = True
        '
        'lbl_現場検索_検索条件
        '
        Me.lbl_現場検索_検索条件.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbl_現場検索_検索条件, "lbl_現場検索_検索条件")
        Me.lbl_現場検索_検索条件.EndColor = System.Drawing.Color.Gainsboro
        Me.lbl_現場検索_検索条件.ForeColor = System.Drawing.Color.Black
        Me.lbl_現場検索_検索条件.Gradient = True
        Me.lbl_現場検索_検索条件.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.lbl_現場検索_検索条件.Name = "lbl_現場検索_検索条件"
        Me.lbl_現場検索_検索条件.StartColor = System.Drawing.Color.DarkGray
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.sht_現場一覧)
        Me.Panel17.Controls.Add(Me.SuperLabel2)
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.Name = "Panel17"
        '
        'sht_現場一覧
        '
        Me.sht_現場一覧.ContextMenuStrip = Me.cmn_現場検索
        Me.sht_現場一覧.Data = CType(resources.GetObject("sht_現場一覧.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_現場一覧, "sht_現場一覧")
        Me.sht_現場一覧.Name = "sht_現場一覧"
        '
        'SuperLabel2
        '
        Me.SuperLabel2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel2, "SuperLabel2")
        Me.SuperLabel2.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel2.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel2.Gradient = True
        Me.SuperLabel2.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel2.Name = "SuperLabel2"
        Me.SuperLabel2.StartColor = System.Drawing.Color.DarkGray
        '
        'tol_現場検索
        '
        Me.tol_現場検索.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.tol_現場検索.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_現場検索.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_現場検索_検索, Me.btn_現場検索_クリア, Me.ToolStripSeparator7, Me.btn_現場検索_並べ替え, Me.btn_現場検索_削除, Me.btn_現場検索_上部切替})
        resources.ApplyResources(Me.tol_現場検索, "tol_現場検索")
        Me.tol_現場検索.Name = "tol_現場検索"
        '
        'btn_現場検索_検索
        '
        resources.ApplyResources(Me.btn_現場検索_検索, "btn_現場検索_検索")
        Me.btn_現場検索_検索.Name = "btn_現場検索_検索"
        '
        'btn_現場検索_クリア
        '
        Me.btn_現場検索_クリア.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_現場検索_クリア, "btn_現場検索_クリア")
        Me.btn_現場検索_クリア.Name = "btn_現場検索_クリア"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'btn_現場検索_並べ替え
        '
        Me.btn_現場検索_並べ替え.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_現場検索_並べ替え, "btn_現場検索_並べ替え")
        Me.btn_現場検索_並べ替え.Name = "btn_現場検索_並べ替え"
        '
        'btn_現場検索_削除
        '
        resources.ApplyResources(Me.btn_現場検索_削除, "btn_現場検索_削除")
        Me.btn_現場検索_削除.Name = "btn_現場検索_削除"
        '
        'btn_現場検索_上部切替
        '
        Me.btn_現場検索_上部切替.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_現場検索_上部切替.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_現場検索_上部切替.Image = Global.ExecutionManager2013.My.Resources.Resources.upper_hidden
        resources.ApplyResources(Me.btn_現場検索_上部切替, "btn_現場検索_上部切替")
        Me.btn_現場検索_上部切替.Name = "btn_現場検索_上部切替"
        '
        'tol_杭一覧
        '
        Me.tol_杭一覧.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.tol_杭一覧.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_杭一覧.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_杭一覧_保存, Me.btn_杭一覧_元に戻す, Me.toolStripSeparator2, Me.btn_杭一覧_印刷, Me.btn_杭一覧_杭一覧行削除, Me.btn_杭一覧_追記, Me.btn_杭一覧_現場データ削除, Me.btn_杭一覧_並べ替え, Me.btn_杭一覧_項目設定, Me.ToolStripSeparator8, Me.btn_杭一覧_高度な操作, Me.btn_杭一覧_その他操作, Me.btn_杭一覧_上部切替})
        resources.ApplyResources(Me.tol_杭一覧, "tol_杭一覧")
        Me.tol_杭一覧.Name = "tol_杭一覧"
        '
        'btn_杭一覧_保存
        '
        resources.ApplyResources(Me.btn_杭一覧_保存, "btn_杭一覧_保存")
        Me.btn_杭一覧_保存.Name = "btn_杭一覧_保存"
        '
        'btn_杭一覧_元に戻す
        '
        resources.ApplyResources(Me.btn_杭一覧_元に戻す, "btn_杭一覧_元に戻す")
        Me.btn_杭一覧_元に戻す.Name = "btn_杭一覧_元に戻す"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        resources.ApplyResources(Me.toolStripSeparator2, "toolStripSeparator2")
        '
        'btn_杭一覧_印刷
        '
        resources.ApplyResources(Me.btn_杭一覧_印刷, "btn_杭一覧_印刷")
        Me.btn_杭一覧_印刷.Name = "btn_杭一覧_印刷"
        '
        'btn_杭一覧_杭一覧行削除
        '
        resources.ApplyResources(Me.btn_杭一覧_杭一覧行削除, "btn_杭一覧_杭一覧行削除")
        Me.btn_杭一覧_杭一覧行削除.Name = "btn_杭一覧_杭一覧行削除"
        '
        'btn_杭一覧_追記
        '
        Me.btn_杭一覧_追記.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_杭一覧_追記_CF鋼管, Me.mnu_杭一覧_追記_CF柱状, Me.mnu_杭一覧_追記_メモリ柱状, Me.mnu_杭一覧_追記_メモリ鋼管, Me.mnu_杭一覧_追記_GIタッチパネル})
        resources.ApplyResources(Me.btn_杭一覧_追記, "btn_杭一覧_追記")
        Me.btn_杭一覧_追記.Name = "btn_杭一覧_追記"
        '
        'mnu_杭一覧_追記_CF鋼管
        '
        resources.ApplyResources(Me.mnu_杭一覧_追記_CF鋼管, "mnu_杭一覧_追記_CF鋼管")
        Me.mnu_杭一覧_追記_CF鋼管.Name = "mnu_杭一覧_追記_CF鋼管"
        '
        'mnu_杭一覧_追記_CF柱状
        '
        resources.ApplyResources(Me.mnu_杭一覧_追記_CF柱状, "mnu_杭一覧_追記_CF柱状")
        Me.mnu_杭一覧_追記_CF柱状.Name = "mnu_杭一覧_追記_CF柱状"
        '
        'mnu_杭一覧_追記_メモリ柱状
        '
        resources.ApplyResources(Me.mnu_杭一覧_追記_メモリ柱状, "mnu_杭一覧_追記_メモリ柱状")
        Me.mnu_杭一覧_追記_メモリ柱状.Name = "mnu_杭一覧_追記_メモリ柱状"
        '
        'mnu_杭一覧_追記_メモリ鋼管
        '
        resources.ApplyResources(Me.mnu_杭一覧_追記_メモリ鋼管, "mnu_杭一覧_追記_メモリ鋼管")
        Me.mnu_杭一覧_追記_メモリ鋼管.Name = "mnu_杭一覧_追記_メモリ鋼管"
        '
        'mnu_杭一覧_追記_GIタッチパネル
        '
        resources.ApplyResources(Me.mnu_杭一覧_追記_GIタッチパネル, "mnu_杭一覧_追記_GIタッチパネル")
        Me.mnu_杭一覧_追記_GIタッチパネル.Name = "mnu_杭一覧_追記_GIタッチパネル"
        '
        'btn_杭一覧_現場データ削除
        '
        resources.ApplyResources(Me.btn_杭一覧_現場データ削除, "btn_杭一覧_現場データ削除")
        Me.btn_杭一覧_現場データ削除.Name = "btn_杭一覧_現場データ削除"
        '
        'btn_杭一覧_並べ替え
        '
        resources.ApplyResources(Me.btn_杭一覧_並べ替え, "btn_杭一覧_並べ替え")
        Me.btn_杭一覧_並べ替え.Name = "btn_杭一覧_並べ替え"
        '
        'btn_杭一覧_項目設定
        '
        resources.ApplyResources(Me.btn_杭一覧_項目設定, "btn_杭一覧_項目設定")
        Me.btn_杭一覧_項目設定.Name = "btn_杭一覧_項目設定"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'btn_杭一覧_高度な操作
        '
        Me.btn_杭一覧_高度な操作.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_杭一覧_現場の結合, Me.mnu_杭一覧_現場の複製, Me.mnu_杭一覧_杭を別の現場へ移動, Me.mnu_杭一覧_アライブExcel, Me.btn_杭一覧_XL})
        resources.ApplyResources(Me.btn_杭一覧_高度な操作, "btn_杭一覧_高度な操作")
        Me.btn_杭一覧_高度な操作.Name = "btn_杭一覧_高度な操作"
        '
        'mnu_杭一覧_現場の結合
        '
        Me.mnu_杭一覧_現場の結合.Name = "mnu_杭一覧_現場の結合"
        resources.ApplyResources(Me.mnu_杭一覧_現場の結合, "mnu_杭一覧_現場の結合")
        '
        'mnu_杭一覧_現場の複製
        '
        Me.mnu_杭一覧_現場の複製.Name = "mnu_杭一覧_現場の複製"
        resources.ApplyResources(Me.mnu_杭一覧_現場の複製, "mnu_杭一覧_現場の複製")
        '
        'mnu_杭一覧_杭を別の現場へ移動
        '
        Me.mnu_杭一覧_杭を別の現場へ移動.Name = "mnu_杭一覧_杭を別の現場へ移動"
        resources.ApplyResources(Me.mnu_杭一覧_杭を別の現場へ移動, "mnu_杭一覧_杭を別の現場へ移動")
        '
        'mnu_杭一覧_アライブExcel
        '
        resources.ApplyResources(Me.mnu_杭一覧_アライブExcel, "mnu_杭一覧_アライブExcel")
        Me.mnu_杭一覧_アライブExcel.Name = "mnu_杭一覧_アライブExcel"
        '
        'btn_杭一覧_XL
        '
        Me.btn_杭一覧_XL.Name = "btn_杭一覧_XL"
        resources.ApplyResources(Me.btn_杭一覧_XL, "btn_杭一覧_XL")
        '
        'btn_杭一覧_その他操作
        '
        Me.btn_杭一覧_その他操作.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_杭一覧_空の杭を１本作成, Me.mnu_杭一覧_杭の結合, Me.mnu_杭一覧_元CSVファイル生成})
        resources.ApplyResources(Me.btn_杭一覧_その他操作, "btn_杭一覧_その他操作")
        Me.btn_杭一覧_その他操作.Name = "btn_杭一覧_その他操作"
        '
        'mnu_杭一覧_空の杭を１本作成
        '
        Me.mnu_杭一覧_空の杭を１本作成.Name = "mnu_杭一覧_空の杭を１本作成"
        resources.ApplyResources(Me.mnu_杭一覧_空の杭を１本作成, "mnu_杭一覧_空の杭を１本作成")
        '
        'mnu_杭一覧_杭の結合
        '
        Me.mnu_杭一覧_杭の結合.Name = "mnu_杭一覧_杭の結合"
        resources.ApplyResources(Me.mnu_杭一覧_杭の結合, "mnu_杭一覧_杭の結合")
        '
        'mnu_杭一覧_元CSVファイル生成
        '
        resources.ApplyResources(Me.mnu_杭一覧_元CSVファイル生成, "mnu_杭一覧_元CSVファイル生成")
        Me.mnu_杭一覧_元CSVファイル生成.Name = "mnu_杭一覧_元CSVファイル生成"
        '
        'btn_杭一覧_上部切替
        '
        Me.btn_杭一覧_上部切替.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_杭一覧_上部切替.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_杭一覧_上部切替.Image = Global.ExecutionManager2013.My.Resources.Resources.upper_hidden
        resources.ApplyResources(Me.btn_杭一覧_上部切替, "btn_杭一覧_上部切替")
        Me.btn_杭一覧_上部切替.Name = "btn_杭一覧_上部切替"
        '
        'pnl_新タッチパネル
        '
        Me.pnl_新タッチパネル.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_新タッチパネル.Controls.Add(Me.tlp_新タッチパネル)
        resources.ApplyResources(Me.pnl_新タッチパネル, "pnl_新タッチパネル")
        Me.pnl_新タッチパネル.EndColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.pnl_新タッチパネル.Gradient = False
        Me.pnl_新タッチパネル.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.pnl_新タッチパネル.Name = "pnl_新タッチパネル"
        Me.pnl_新タッチパネル.StartColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(249, Byte), Integer))
        '
        'tlp_新タッチパネル
        '
        resources.ApplyResources(Me.tlp_新タッチパネル, "tlp_新タッチパネル")
        Me.tlp_新タッチパネル.Controls.Add(Me.pnl_新タッチパネル_上, 0, 0)
        Me.tlp_新タッチパネル.Controls.Add(Me.Panel36, 0, 1)
        Me.tlp_新タッチパネル.Name = "tlp_新タッチパネル"
        '
        'pnl_新タッチパネル_上
        '
        Me.pnl_新タッチパネル_上.BackColor = System.Drawing.Color.Bisque
        Me.pnl_新タッチパネル_上.Controls.Add(Me.Label108)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.cbo_新タッチパネル_機種名)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.nud_新タッチパネル_羽根枚数)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.Label86)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.Label87)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.btn_新タッチパネル_現場no)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.txt_新タッチパネル_配合比)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.Label88)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.txt_新タッチパネル_セメント比重)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.Label89)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.btn_新タッチパネル_住所)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.txt_新タッチパネル_現場No)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.SuperLabel22)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.Label90)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.txt_新タッチパネル_備考)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.Label91)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.cbo_新タッチパネル_担当者名)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.Label92)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.txt_新タッチパネル_住所)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.Label93)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.txt_新タッチパネル_現場名)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.txt_新タッチパネル_施工終了日)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.Label94)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.txt_新タッチパネル_施工開始日)
        Me.pnl_新タッチパネル_上.Controls.Add(Me.btn_新タッチパネル_検索)
        resources.ApplyResources(Me.pnl_新タッチパネル_上, "pnl_新タッチパネル_上")
        Me.pnl_新タッチパネル_上.Name = "pnl_新タッチパネル_上"
        '
        'Label108
        '
        resources.ApplyResources(Me.Label108, "Label108")
        Me.Label108.ForeColor = System.Drawing.Color.Black
        Me.Label108.Name = "Label108"
        '
        'cbo_新タッチパネル_機種名
        '
        resources.ApplyResources(Me.cbo_新タッチパネル_機種名, "cbo_新タッチパネル_機種名")
        Me.cbo_新タッチパネル_機種名.CancelKeypressEnabled = True
        Me.cbo_新タッチパネル_機種名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_新タッチパネル_機種名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_新タッチパネル_機種名.FocusedColoring = True
        Me.cbo_新タッチパネル_機種名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_新タッチパネル_機種名.FormattingEnabled = True
        Me.cbo_新タッチパネル_機種名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.cbo_新タッチパネル_機種名.Name = "cbo_新タッチパネル_機種名"
        Me.cbo_新タッチパネル_機種名.SelectAllAtMouseClick = False
        '
        'nud_新タッチパネル_羽根枚数
        '
        resources.ApplyResources(Me.nud_新タッチパネル_羽根枚数, "nud_新タッチパネル_羽根枚数")
        Me.nud_新タッチパネル_羽根枚数.Name = "nud_新タッチパネル_羽根枚数"
        Me.nud_新タッチパネル_羽根枚数.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label86
        '
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.Name = "Label86"
        '
        'Label87
        '
        resources.ApplyResources(Me.Label87, "Label87")
        Me.Label87.ForeColor = System.Drawing.Color.Black
        Me.Label87.Name = "Label87"
        '
        'btn_新タッチパネル_現場no
        '
        resources.ApplyResources(Me.btn_新タッチパネル_現場no, "btn_新タッチパネル_現場no")
        Me.btn_新タッチパネル_現場no.Name = "btn_新タッチパネル_現場no"
        Me.tlt_Main.SetToolTip(Me.btn_新タッチパネル_現場no, resources.GetString("btn_新タッチパネル_現場no.ToolTip"))
        Me.btn_新タッチパネル_現場no.UseVisualStyleBackColor = True
        '
        'txt_新タッチパネル_配合比
        '
        Me.txt_新タッチパネル_配合比.AllowDecimal = True
        Me.txt_新タッチパネル_配合比.ColoringOnEdit = False
        Me.txt_新タッチパネル_配合比.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_新タッチパネル_配合比.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_新タッチパネル_配合比.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_新タッチパネル_配合比.ColumnsLimitLineCount = 48
        Me.txt_新タッチパネル_配合比.ColumnsLimitLineVisible = False
        Me.txt_新タッチパネル_配合比.Comma = False
        Me.txt_新タッチパネル_配合比.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_新タッチパネル_配合比.DoNotChangeColorAtDisable = False
        Me.txt_新タッチパネル_配合比.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_新タッチパネル_配合比.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_新タッチパネル_配合比.FixOddOrEvenValid = False
        Me.txt_新タッチパネル_配合比.FixPlace = 2
        Me.txt_新タッチパネル_配合比.FixPlaceValid = False
        Me.txt_新タッチパネル_配合比.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_新タッチパネル_配合比.FocusedColoring = True
        Me.txt_新タッチパネル_配合比.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_新タッチパネル_配合比, "txt_新タッチパネル_配合比")
        Me.txt_新タッチパネル_配合比.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.NumericAll
        Me.txt_新タッチパネル_配合比.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_新タッチパネル_配合比.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_新タッチパネル_配合比.Name = "txt_新タッチパネル_配合比"
        Me.txt_新タッチパネル_配合比.SelectAllAtMouseClick = False
        Me.txt_新タッチパネル_配合比.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_新タッチパネル_配合比.YenMark = False
        '
        'Label88
        '
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        '
        'txt_新タッチパネル_セメント比重
        '
        Me.txt_新タッチパネル_セメント比重.AllowDecimal = True
        Me.txt_新タッチパネル_セメント比重.ColoringOnEdit = False
        Me.txt_新タッチパネル_セメント比重.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_新タッチパネル_セメント比重.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_新タッチパネル_セメント比重.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_新タッチパネル_セメント比重.ColumnsLimitLineCount = 48
        Me.txt_新タッチパネル_セメント比重.ColumnsLimitLineVisible = False
        Me.txt_新タッチパネル_セメント比重.Comma = False
        Me.txt_新タッチパネル_セメント比重.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_新タッチパネル_セメント比重.DoNotChangeColorAtDisable = False
        Me.txt_新タッチパネル_セメント比重.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_新タッチパネル_セメント比重.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_新タッチパネル_セメント比重.FixOddOrEvenValid = False
        Me.txt_新タッチパネル_セメント比重.FixPlace = 2
        Me.txt_新タッチパネル_セメント比重.FixPlaceValid = False
        Me.txt_新タッチパネル_セメント比重.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_新タッチパネル_セメント比重.FocusedColoring = True
        Me.txt_新タッチパネル_セメント比重.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_新タッチパネル_セメント比重, "txt_新タッチパネル_セメント比重")
        Me.txt_新タッチパネル_セメント比重.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.NumericAll
        Me.txt_新タッチパネル_セメント比重.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_新タッチパネル_セメント比重.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_新タッチパネル_セメント比重.Name = "txt_新タッチパネル_セメント比重"
        Me.txt_新タッチパネル_セメント比重.SelectAllAtMouseClick = False
        Me.txt_新タッチパネル_セメント比重.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_新タッチパネル_セメント比重.YenMark = False
        '
        'Label89
        '
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        '
        'btn_新タッチパネル_住所
        '
        resources.ApplyResources(Me.btn_新タッチパネル_住所, "btn_新タッチパネル_住所")
        Me.btn_新タッチパネル_住所.Name = "btn_新タッチパネル_住所"
        Me.tlt_Main.SetToolTip(Me.btn_新タッチパネル_住所, resources.GetString("btn_新タッチパネル_住所.ToolTip"))
        Me.btn_新タッチパネル_住所.UseVisualStyleBackColor = True
        '
        'txt_新タッチパネル_現場No
        '
        Me.txt_新タッチパネル_現場No.ColoringOnEdit = False
        Me.txt_新タッチパネル_現場No.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_新タッチパネル_現場No.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_新タッチパネル_現場No.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_新タッチパネル_現場No.ColumnsLimitLineCount = 48
        Me.txt_新タッチパネル_現場No.ColumnsLimitLineVisible = False
        Me.txt_新タッチパネル_現場No.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_新タッチパネル_現場No.DoNotChangeColorAtDisable = False
        Me.txt_新タッチパネル_現場No.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_新タッチパネル_現場No.FocusedColoring = True
        Me.txt_新タッチパネル_現場No.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_新タッチパネル_現場No, "txt_新タッチパネル_現場No")
        Me.txt_新タッチパネル_現場No.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.DateTimeOnly
        Me.txt_新タッチパネル_現場No.Name = "txt_新タッチパネル_現場No"
        Me.txt_新タッチパネル_現場No.SelectAllAtMouseClick = False
        Me.tlt_Main.SetToolTip(Me.txt_新タッチパネル_現場No, resources.GetString("txt_新タッチパネル_現場No.ToolTip"))
        '
        'SuperLabel22
        '
        Me.SuperLabel22.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel22, "SuperLabel22")
        Me.SuperLabel22.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel22.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel22.Gradient = True
        Me.SuperLabel22.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel22.Name = "SuperLabel22"
        Me.SuperLabel22.StartColor = System.Drawing.Color.DarkGray
        '
        'Label90
        '
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.ForeColor = System.Drawing.Color.Black
        Me.Label90.Name = "Label90"
        '
        'txt_新タッチパネル_備考
        '
        resources.ApplyResources(Me.txt_新タッチパネル_備考, "txt_新タッチパネル_備考")
        Me.txt_新タッチパネル_備考.ColoringOnEdit = False
        Me.txt_新タッチパネル_備考.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_新タッチパネル_備考.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_新タッチパネル_備考.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_新タッチパネル_備考.ColumnsLimitLineCount = 48
        Me.txt_新タッチパネル_備考.ColumnsLimitLineVisible = False
        Me.txt_新タッチパネル_備考.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_新タッチパネル_備考.DoNotChangeColorAtDisable = False
        Me.txt_新タッチパネル_備考.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_新タッチパネル_備考.FocusedColoring = True
        Me.txt_新タッチパネル_備考.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_新タッチパネル_備考.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_新タッチパネル_備考.Name = "txt_新タッチパネル_備考"
        Me.txt_新タッチパネル_備考.SelectAllAtMouseClick = False
        '
        'Label91
        '
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.ForeColor = System.Drawing.Color.Black
        Me.Label91.Name = "Label91"
        '
        'cbo_新タッチパネル_担当者名
        '
        Me.cbo_新タッチパネル_担当者名.CancelKeypressEnabled = True
        Me.cbo_新タッチパネル_担当者名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_新タッチパネル_担当者名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_新タッチパネル_担当者名.FocusedColoring = True
        Me.cbo_新タッチパネル_担当者名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_新タッチパネル_担当者名.FormattingEnabled = True
        Me.cbo_新タッチパネル_担当者名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.cbo_新タッチパネル_担当者名, "cbo_新タッチパネル_担当者名")
        Me.cbo_新タッチパネル_担当者名.Name = "cbo_新タッチパネル_担当者名"
        Me.cbo_新タッチパネル_担当者名.SelectAllAtMouseClick = False
        '
        'Label92
        '
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.ForeColor = System.Drawing.Color.Black
        Me.Label92.Name = "Label92"
        '
        'txt_新タッチパネル_住所
        '
        resources.ApplyResources(Me.txt_新タッチパネル_住所, "txt_新タッチパネル_住所")
        Me.txt_新タッチパネル_住所.ColoringOnEdit = False
        Me.txt_新タッチパネル_住所.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_新タッチパネル_住所.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_新タッチパネル_住所.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_新タッチパネル_住所.ColumnsLimitLineCount = 48
        Me.txt_新タッチパネル_住所.ColumnsLimitLineVisible = False
        Me.txt_新タッチパネル_住所.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_新タッチパネル_住所.DoNotChangeColorAtDisable = False
        Me.txt_新タッチパネル_住所.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_新タッチパネル_住所.FocusedColoring = True
        Me.txt_新タッチパネル_住所.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_新タッチパネル_住所.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_新タッチパネル_住所.Name = "txt_新タッチパネル_住所"
        Me.txt_新タッチパネル_住所.SelectAllAtMouseClick = False
        '
        'Label93
        '
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.ForeColor = System.Drawing.Color.Black
        Me.Label93.Name = "Label93"
        '
        'txt_新タッチパネル_現場名
        '
        Me.txt_新タッチパネル_現場名.ColoringOnEdit = False
        Me.txt_新タッチパネル_現場名.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_新タッチパネル_現場名.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_新タッチパネル_現場名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_新タッチパネル_現場名.ColumnsLimitLineCount = 48
        Me.txt_新タッチパネル_現場名.ColumnsLimitLineVisible = False
        Me.txt_新タッチパネル_現場名.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_新タッチパネル_現場名.DoNotChangeColorAtDisable = False
        Me.txt_新タッチパネル_現場名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_新タッチパネル_現場名.FocusedColoring = True
        Me.txt_新タッチパネル_現場名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_新タッチパネル_現場名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_新タッチパネル_現場名, "txt_新タッチパネル_現場名")
        Me.txt_新タッチパネル_現場名.Name = "txt_新タッチパネル_現場名"
        Me.txt_新タッチパネル_現場名.SelectAllAtMouseClick = False
        '
        'txt_新タッチパネル_施工終了日
        '
        Me.txt_新タッチパネル_施工終了日.ColoringOnEdit = False
        Me.txt_新タッチパネル_施工終了日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
    End Sub

End Class
