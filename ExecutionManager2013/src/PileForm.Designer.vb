Partial Class PileForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PileForm))
        Me.spl_施工 = New System.Windows.Forms.SplitContainer()
        Me.pnl_施工_上 = New TELVOTOR.LanriVik.Control.SuperPanel()
        Me.tlp_データ = New System.Windows.Forms.TableLayoutPanel()
        Me.tol_施工_データ = New System.Windows.Forms.ToolStrip()
        Me.btn_施工_データ編集開始 = New System.Windows.Forms.ToolStripButton()
        Me.btn_Excel連携 = New System.Windows.Forms.ToolStripButton()
        Me.tolsep_施工データ_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_施工_データ_コピー = New System.Windows.Forms.ToolStripButton()
        Me.btn_施工_データ_貼り付け = New System.Windows.Forms.ToolStripButton()
        Me.tolsep_施工データ_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_施工_行追加 = New System.Windows.Forms.ToolStripButton()
        Me.btn_施工_行挿入 = New System.Windows.Forms.ToolStripButton()
        Me.btn_施工_行削除 = New System.Windows.Forms.ToolStripButton()
        Me.tolsep_施工データ_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_施工_データ_元CSVデータ生成 = New System.Windows.Forms.ToolStripButton()
        Me.btn_施工_旧データ入出力 = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnu_施工_旧施工管理システム編集データ形式で出力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_施工_旧施工管理システム編集データ形式で入力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_施工_時間一括 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_施工_指定間隔_背景色 = New System.Windows.Forms.ToolStripButton()
        Me.btn_施工_指定間隔_クリア = New System.Windows.Forms.ToolStripButton()
        Me.pnl_データ = New System.Windows.Forms.Panel()
        Me.chk_施工_グラフ選択点 = New System.Windows.Forms.CheckBox()
        Me.grp_施工_データ_区間指定 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.num_施工_データ_区間指定間隔 = New System.Windows.Forms.NumericUpDown()
        Me.grp_施工_データ_表示深度間隔 = New System.Windows.Forms.GroupBox()
        Me.chk_施工_任意データ = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chk_施工_開始終了データ = New System.Windows.Forms.CheckBox()
        Me.num_施工_データ_深度間隔_対象外_cm = New System.Windows.Forms.NumericUpDown()
        Me.chk_施工_データ_深度間隔_対象外 = New System.Windows.Forms.CheckBox()
        Me.btn_施工_データ_頂点表示設定 = New System.Windows.Forms.Button()
        Me.chk_施工_データ_深度頂点 = New System.Windows.Forms.CheckBox()
        Me.rdo_施工_データ_0m基準 = New System.Windows.Forms.RadioButton()
        Me.rdo_施工_データ_開始位置基準 = New System.Windows.Forms.RadioButton()
        Me.chk_施工_データ_表示深度間隔 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.num_施工_データ_表示深度間隔 = New System.Windows.Forms.NumericUpDown()
        Me.grp_施工_データ_施工種別 = New System.Windows.Forms.GroupBox()
        Me.rdo_施工_鋼管 = New System.Windows.Forms.RadioButton()
        Me.rdo_施工_柱状 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.sht_施工 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.cmn_施工_データ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_データ_コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_データ_貼り付け = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_行追加 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_行挿入 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_行削除 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btn_施工_データ_最大値_圧入力 = New System.Windows.Forms.Button()
        Me.btn_施工_データ_最大値_回転トルク = New System.Windows.Forms.Button()
        Me.btn_施工_データ_最大値_積算回転数 = New System.Windows.Forms.Button()
        Me.btn_施工_データ_最大値_積算流量 = New System.Windows.Forms.Button()
        Me.btn_施工_データ_最大値_深度 = New System.Windows.Forms.Button()
        Me.txt_施工_データ_最大値_圧入力 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.txt_施工_データ_最大値_回転トルク = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.txt_施工_データ_最大値_積算回転数 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.txt_施工_データ_最大値_積算流量 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.txt_施工_データ_最大値_深度 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pic_施工 = New System.Windows.Forms.PictureBox()
        Me.cmn_施工_グラフ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_グラフ_コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_グラフ_ファイル出力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tol_施工_グラフ = New System.Windows.Forms.ToolStrip()
        Me.btn_施工_グラフ_コピー = New System.Windows.Forms.ToolStripButton()
        Me.btn_施工_グラフ_出力 = New System.Windows.Forms.ToolStripButton()
        Me.txt_現場名 = New System.Windows.Forms.TextBox()
        Me.txt_担当者名 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tol_Main = New System.Windows.Forms.ToolStrip()
        Me.btn_閉じる = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Up = New System.Windows.Forms.ToolStripButton()
        Me.btn_Down = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.btn_データ表示 = New System.Windows.Forms.ToolStripButton()
        Me.btn_グラフ表示 = New System.Windows.Forms.ToolStripButton()
        Me.btn_グラフとデータ表示 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_項目 = New System.Windows.Forms.ToolStripButton()
        Me.btn_印刷 = New System.Windows.Forms.ToolStripButton()
        Me.cmn_施工_データ_読取 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_データ_読取_コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.sts_Main = New System.Windows.Forms.StatusStrip()
        Me.stlbl_メッセージ = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stprg_進捗 = New System.Windows.Forms.ToolStripProgressBar()
        Me.tbc_main = New System.Windows.Forms.TabControl()
        Me.tab_施工 = New System.Windows.Forms.TabPage()
        Me.tab_区間 = New System.Windows.Forms.TabPage()
        Me.spl_区間 = New System.Windows.Forms.SplitContainer()
        Me.pnl_区間_上 = New System.Windows.Forms.Panel()
        Me.sht_区間 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.cmn_区間_データ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_区間_コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_区間_貼付 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tol_区間_データ = New System.Windows.Forms.ToolStrip()
        Me.btn_区間_データ_コピー = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbl_区間_空掘長 = New System.Windows.Forms.ToolStripLabel()
        Me.txt_区間_空掘長 = New System.Windows.Forms.ToolStripTextBox()
        Me.lbl_区間_cm = New System.Windows.Forms.ToolStripLabel()
        Me.pnl_区間_下 = New System.Windows.Forms.Panel()
        Me.pic_区間 = New System.Windows.Forms.PictureBox()
        Me.cmn_区間_グラフ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_区間_グラフ_コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_区間_グラフ_出力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tol_区間_グラフ = New System.Windows.Forms.ToolStrip()
        Me.btn_区間_グラフ_コピー = New System.Windows.Forms.ToolStripButton()
        Me.btn_区間_グラフ_出力 = New System.Windows.Forms.ToolStripButton()
        Me.tab_階層 = New System.Windows.Forms.TabPage()
        Me.spl_階層 = New System.Windows.Forms.SplitContainer()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.sht_階層_編集用 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.cmn_階層_データ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_階層_コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_階層_貼付 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sht_階層 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.tol_階層_データ = New System.Windows.Forms.ToolStrip()
        Me.btn_階層_データ_コピー = New System.Windows.Forms.ToolStripButton()
        Me.btn_NullVisible = New System.Windows.Forms.ToolStripButton()
        Me.btn_NullInVisible = New System.Windows.Forms.ToolStripButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.pic_階層 = New System.Windows.Forms.PictureBox()
        Me.cmn_階層_グラフ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_階層_グラフ_コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_階層_グラフ_出力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tol_階層_グラフ = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cbo_階層_グラフ_ズーム = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_階層_グラフ_コピー = New System.Windows.Forms.ToolStripButton()
        Me.btn_階層_グラフ_出力 = New System.Windows.Forms.ToolStripButton()
        Me.tab_杭打設結果表 = New System.Windows.Forms.TabPage()
        Me.pnl_杭打設結果表 = New System.Windows.Forms.Panel()
        Me.spl_多層 = New System.Windows.Forms.SplitContainer()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.sht_多層 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.tol_多層_データ = New System.Windows.Forms.ToolStrip()
        Me.btn_多層_データ_コピー = New System.Windows.Forms.ToolStripButton()
        Me.btn_多層_NullVisible = New System.Windows.Forms.ToolStripButton()
        Me.btn_多層_NullInVisible = New System.Windows.Forms.ToolStripButton()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.pic_多層 = New System.Windows.Forms.PictureBox()
        Me.cmn_多層_グラフ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_多層_グラフ_コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_多層_グラフ_出力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tol_多層_グラフ = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.cbo_多層_グラフ_ズーム = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_多層_グラフ_コピー = New System.Windows.Forms.ToolStripButton()
        Me.btn_多層_グラフ_出力 = New System.Windows.Forms.ToolStripButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.tlp_保存 = New System.Windows.Forms.ToolStrip()
        Me.btn_施工_データ_未編集保存 = New System.Windows.Forms.ToolStripButton()
        Me.btn_施工_施工データを保存 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.spl_施工, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spl_施工.Panel1.SuspendLayout()
        Me.spl_施工.Panel2.SuspendLayout()
        Me.spl_施工.SuspendLayout()
        Me.pnl_施工_上.SuspendLayout()
        Me.tlp_データ.SuspendLayout()
        Me.tol_施工_データ.SuspendLayout()
        Me.pnl_データ.SuspendLayout()
        Me.grp_施工_データ_区間指定.SuspendLayout()
        CType(Me.num_施工_データ_区間指定間隔, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_施工_データ_表示深度間隔.SuspendLayout()
        CType(Me.num_施工_データ_深度間隔_対象外_cm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_施工_データ_表示深度間隔, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_施工_データ_施工種別.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.sht_施工, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_施工_データ.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pic_施工, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_施工_グラフ.SuspendLayout()
        Me.tol_施工_グラフ.SuspendLayout()
        Me.tol_Main.SuspendLayout()
        Me.cmn_施工_データ_読取.SuspendLayout()
        Me.sts_Main.SuspendLayout()
        Me.tbc_main.SuspendLayout()
        Me.tab_施工.SuspendLayout()
        Me.tab_区間.SuspendLayout()
        CType(Me.spl_区間, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spl_区間.Panel1.SuspendLayout()
        Me.spl_区間.Panel2.SuspendLayout()
        Me.spl_区間.SuspendLayout()
        Me.pnl_区間_上.SuspendLayout()
        CType(Me.sht_区間, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_区間_データ.SuspendLayout()
        Me.tol_区間_データ.SuspendLayout()
        Me.pnl_区間_下.SuspendLayout()
        CType(Me.pic_区間, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_区間_グラフ.SuspendLayout()
        Me.tol_区間_グラフ.SuspendLayout()
        Me.tab_階層.SuspendLayout()
        CType(Me.spl_階層, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spl_階層.Panel1.SuspendLayout()
        Me.spl_階層.Panel2.SuspendLayout()
        Me.spl_階層.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.sht_階層_編集用, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_階層_データ.SuspendLayout()
        CType(Me.sht_階層, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tol_階層_データ.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.pic_階層, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_階層_グラフ.SuspendLayout()
        Me.tol_階層_グラフ.SuspendLayout()
        Me.tab_杭打設結果表.SuspendLayout()
        Me.pnl_杭打設結果表.SuspendLayout()
        CType(Me.spl_多層, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spl_多層.Panel1.SuspendLayout()
        Me.spl_多層.Panel2.SuspendLayout()
        Me.spl_多層.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.sht_多層, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tol_多層_データ.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.pic_多層, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_多層_グラフ.SuspendLayout()
        Me.tol_多層_グラフ.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tlp_保存.SuspendLayout()
        Me.SuspendLayout()
        '
        'spl_施工
        '
        Me.spl_施工.BackColor = System.Drawing.Color.Transparent
        Me.spl_施工.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spl_施工, "spl_施工")
        Me.spl_施工.Name = "spl_施工"
        '
        'spl_施工.Panel1
        '
        Me.spl_施工.Panel1.Controls.Add(Me.pnl_施工_上)
        '
        'spl_施工.Panel2
        '
        Me.spl_施工.Panel2.Controls.Add(Me.Panel2)
        Me.spl_施工.TabStop = False
        '
        'pnl_施工_上
        '
        Me.pnl_施工_上.Controls.Add(Me.tlp_データ)
        resources.ApplyResources(Me.pnl_施工_上, "pnl_施工_上")
        Me.pnl_施工_上.EndColor = System.Drawing.Color.Empty
        Me.pnl_施工_上.Gradient = False
        Me.pnl_施工_上.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Horizontal
        Me.pnl_施工_上.Name = "pnl_施工_上"
        Me.pnl_施工_上.StartColor = System.Drawing.Color.Empty
        '
        'tlp_データ
        '
        resources.ApplyResources(Me.tlp_データ, "tlp_データ")
        Me.tlp_データ.Controls.Add(Me.tol_施工_データ, 0, 0)
        Me.tlp_データ.Controls.Add(Me.pnl_データ, 0, 1)
        Me.tlp_データ.Controls.Add(Me.Panel1, 0, 2)
        Me.tlp_データ.Controls.Add(Me.Panel8, 0, 3)
        Me.tlp_データ.Name = "tlp_データ"
        '
        'tol_施工_データ
        '
        resources.ApplyResources(Me.tol_施工_データ, "tol_施工_データ")
        Me.tol_施工_データ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_施工_データ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_施工_データ編集開始, Me.btn_Excel連携, Me.tolsep_施工データ_1, Me.btn_施工_データ_コピー, Me.btn_施工_データ_貼り付け, Me.tolsep_施工データ_2, Me.btn_施工_行追加, Me.btn_施工_行挿入, Me.btn_施工_行削除, Me.tolsep_施工データ_3, Me.btn_施工_データ_元CSVデータ生成, Me.btn_施工_旧データ入出力, Me.ToolStripSeparator3, Me.btn_施工_時間一括, Me.ToolStripSeparator9, Me.btn_施工_指定間隔_背景色, Me.btn_施工_指定間隔_クリア})
        Me.tol_施工_データ.Name = "tol_施工_データ"
        Me.tol_施工_データ.Stretch = True
        '
        'btn_施工_データ編集開始
        '
        resources.ApplyResources(Me.btn_施工_データ編集開始, "btn_施工_データ編集開始")
        Me.btn_施工_データ編集開始.Name = "btn_施工_データ編集開始"
        '
        'btn_Excel連携
        '
        resources.ApplyResources(Me.btn_Excel連携, "btn_Excel連携")
        Me.btn_Excel連携.Name = "btn_Excel連携"
        '
        'tolsep_施工データ_1
        '
        Me.tolsep_施工データ_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tolsep_施工データ_1.Name = "tolsep_施工データ_1"
        resources.ApplyResources(Me.tolsep_施工データ_1, "tolsep_施工データ_1")
        '
        'btn_施工_データ_コピー
        '
        Me.btn_施工_データ_コピー.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_施工_データ_コピー, "btn_施工_データ_コピー")
        Me.btn_施工_データ_コピー.Name = "btn_施工_データ_コピー"
        '
        'btn_施工_データ_貼り付け
        '
        Me.btn_施工_データ_貼り付け.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_施工_データ_貼り付け, "btn_施工_データ_貼り付け")
        Me.btn_施工_データ_貼り付け.Name = "btn_施工_データ_貼り付け"
        '
        'tolsep_施工データ_2
        '
        Me.tolsep_施工データ_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tolsep_施工データ_2.Name = "tolsep_施工データ_2"
        resources.ApplyResources(Me.tolsep_施工データ_2, "tolsep_施工データ_2")
        '
        'btn_施工_行追加
        '
        resources.ApplyResources(Me.btn_施工_行追加, "btn_施工_行追加")
        Me.btn_施工_行追加.Name = "btn_施工_行追加"
        '
        'btn_施工_行挿入
        '
        resources.ApplyResources(Me.btn_施工_行挿入, "btn_施工_行挿入")
        Me.btn_施工_行挿入.Name = "btn_施工_行挿入"
        '
        'btn_施工_行削除
        '
        resources.ApplyResources(Me.btn_施工_行削除, "btn_施工_行削除")
        Me.btn_施工_行削除.Name = "btn_施工_行削除"
        '
        'tolsep_施工データ_3
        '
        Me.tolsep_施工データ_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tolsep_施工データ_3.Name = "tolsep_施工データ_3"
        resources.ApplyResources(Me.tolsep_施工データ_3, "tolsep_施工データ_3")
        '
        'btn_施工_データ_元CSVデータ生成
        '
        resources.ApplyResources(Me.btn_施工_データ_元CSVデータ生成, "btn_施工_データ_元CSVデータ生成")
        Me.btn_施工_データ_元CSVデータ生成.Name = "btn_施工_データ_元CSVデータ生成"
        '
        'btn_施工_旧データ入出力
        '
        Me.btn_施工_旧データ入出力.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_施工_旧施工管理システム編集データ形式で出力, Me.mnu_施工_旧施工管理システム編集データ形式で入力})
        resources.ApplyResources(Me.btn_施工_旧データ入出力, "btn_施工_旧データ入出力")
        Me.btn_施工_旧データ入出力.Name = "btn_施工_旧データ入出力"
        '
        'mnu_施工_旧施工管理システム編集データ形式で出力
        '
        Me.mnu_施工_旧施工管理システム編集データ形式で出力.Name = "mnu_施工_旧施工管理システム編集データ形式で出力"
        resources.ApplyResources(Me.mnu_施工_旧施工管理システム編集データ形式で出力, "mnu_施工_旧施工管理システム編集データ形式で出力")
        '
        'mnu_施工_旧施工管理システム編集データ形式で入力
        '
        Me.mnu_施工_旧施工管理システム編集データ形式で入力.Name = "mnu_施工_旧施工管理システム編集データ形式で入力"
        resources.ApplyResources(Me.mnu_施工_旧施工管理システム編集データ形式で入力, "mnu_施工_旧施工管理システム編集データ形式で入力")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'btn_施工_時間一括
        '
        resources.ApplyResources(Me.btn_施工_時間一括, "btn_施工_時間一括")
        Me.btn_施工_時間一括.Name = "btn_施工_時間一括"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'btn_施工_指定間隔_背景色
        '
        resources.ApplyResources(Me.btn_施工_指定間隔_背景色, "btn_施工_指定間隔_背景色")
        Me.btn_施工_指定間隔_背景色.Name = "btn_施工_指定間隔_背景色"
        '
        'btn_施工_指定間隔_クリア
        '
        Me.btn_施工_指定間隔_クリア.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_施工_指定間隔_クリア, "btn_施工_指定間隔_クリア")
        Me.btn_施工_指定間隔_クリア.Name = "btn_施工_指定間隔_クリア"
        '
        'pnl_データ
        '
        Me.pnl_データ.Controls.Add(Me.chk_施工_グラフ選択点)
        Me.pnl_データ.Controls.Add(Me.grp_施工_データ_区間指定)
        Me.pnl_データ.Controls.Add(Me.grp_施工_データ_表示深度間隔)
        Me.pnl_データ.Controls.Add(Me.grp_施工_データ_施工種別)
        resources.ApplyResources(Me.pnl_データ, "pnl_データ")
        Me.pnl_データ.Name = "pnl_データ"
        '
        'chk_施工_グラフ選択点
        '
        resources.ApplyResources(Me.chk_施工_グラフ選択点, "chk_施工_グラフ選択点")
        Me.chk_施工_グラフ選択点.Name = "chk_施工_グラフ選択点"
        Me.chk_施工_グラフ選択点.UseVisualStyleBackColor = True
        '
        'grp_施工_データ_区間指定
        '
        Me.grp_施工_データ_区間指定.Controls.Add(Me.Label3)
        Me.grp_施工_データ_区間指定.Controls.Add(Me.num_施工_データ_区間指定間隔)
        resources.ApplyResources(Me.grp_施工_データ_区間指定, "grp_施工_データ_区間指定")
        Me.grp_施工_データ_区間指定.Name = "grp_施工_データ_区間指定"
        Me.grp_施工_データ_区間指定.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'num_施工_データ_区間指定間隔
        '
        resources.ApplyResources(Me.num_施工_データ_区間指定間隔, "num_施工_データ_区間指定間隔")
        Me.num_施工_データ_区間指定間隔.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_施工_データ_区間指定間隔.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me.num_施工_データ_区間指定間隔.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_施工_データ_区間指定間隔.Name = "num_施工_データ_区間指定間隔"
        Me.num_施工_データ_区間指定間隔.Value = New Decimal(New Integer() {990, 0, 0, 0})
        '
        'grp_施工_データ_表示深度間隔
        '
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.chk_施工_任意データ)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.Label4)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.chk_施工_開始終了データ)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.num_施工_データ_深度間隔_対象外_cm)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.chk_施工_データ_深度間隔_対象外)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.btn_施工_データ_頂点表示設定)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.chk_施工_データ_深度頂点)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.rdo_施工_データ_0m基準)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.rdo_施工_データ_開始位置基準)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.chk_施工_データ_表示深度間隔)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.Label1)
        Me.grp_施工_データ_表示深度間隔.Controls.Add(Me.num_施工_データ_表示深度間隔)
        resources.ApplyResources(Me.grp_施工_データ_表示深度間隔, "grp_施工_データ_表示深度間隔")
        Me.grp_施工_データ_表示深度間隔.Name = "grp_施工_データ_表示深度間隔"
        Me.grp_施工_データ_表示深度間隔.TabStop = False
        '
        'chk_施工_任意データ
        '
        resources.ApplyResources(Me.chk_施工_任意データ, "chk_施工_任意データ")
        Me.chk_施工_任意データ.Name = "chk_施工_任意データ"
        Me.chk_施工_任意データ.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'chk_施工_開始終了データ
        '
        resources.ApplyResources(Me.chk_施工_開始終了データ, "chk_施工_開始終了データ")
        Me.chk_施工_開始終了データ.Name = "chk_施工_開始終了データ"
        Me.chk_施工_開始終了データ.UseVisualStyleBackColor = True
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
        'btn_施工_データ_頂点表示設定
        '
        resources.ApplyResources(Me.btn_施工_データ_頂点表示設定, "btn_施工_データ_頂点表示設定")
        Me.btn_施工_データ_頂点表示設定.Name = "btn_施工_データ_頂点表示設定"
        Me.btn_施工_データ_頂点表示設定.UseVisualStyleBackColor = True
        '
        'chk_施工_データ_深度頂点
        '
        resources.ApplyResources(Me.chk_施工_データ_深度頂点, "chk_施工_データ_深度頂点")
        Me.chk_施工_データ_深度頂点.Name = "chk_施工_データ_深度頂点"
        Me.chk_施工_データ_深度頂点.UseVisualStyleBackColor = True
        '
        'rdo_施工_データ_0m基準
        '
        resources.ApplyResources(Me.rdo_施工_データ_0m基準, "rdo_施工_データ_0m基準")
        Me.rdo_施工_データ_0m基準.Name = "rdo_施工_データ_0m基準"
        Me.rdo_施工_データ_0m基準.TabStop = True
        Me.rdo_施工_データ_0m基準.UseVisualStyleBackColor = True
        '
        'rdo_施工_データ_開始位置基準
        '
        resources.ApplyResources(Me.rdo_施工_データ_開始位置基準, "rdo_施工_データ_開始位置基準")
        Me.rdo_施工_データ_開始位置基準.Name = "rdo_施工_データ_開始位置基準"
        Me.rdo_施工_データ_開始位置基準.TabStop = True
        Me.rdo_施工_データ_開始位置基準.UseVisualStyleBackColor = True
        '
        'chk_施工_データ_表示深度間隔
        '
        resources.ApplyResources(Me.chk_施工_データ_表示深度間隔, "chk_施工_データ_表示深度間隔")
        Me.chk_施工_データ_表示深度間隔.Name = "chk_施工_データ_表示深度間隔"
        Me.chk_施工_データ_表示深度間隔.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'num_施工_データ_表示深度間隔
        '
        resources.ApplyResources(Me.num_施工_データ_表示深度間隔, "num_施工_データ_表示深度間隔")
        Me.num_施工_データ_表示深度間隔.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_施工_データ_表示深度間隔.Maximum = New Decimal(New Integer() {990, 0, 0, 0})
        Me.num_施工_データ_表示深度間隔.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.num_施工_データ_表示深度間隔.Name = "num_施工_データ_表示深度間隔"
        Me.num_施工_データ_表示深度間隔.Value = New Decimal(New Integer() {990, 0, 0, 0})
        '
        'grp_施工_データ_施工種別
        '
        Me.grp_施工_データ_施工種別.Controls.Add(Me.rdo_施工_鋼管)
        Me.grp_施工_データ_施工種別.Controls.Add(Me.rdo_施工_柱状)
        resources.ApplyResources(Me.grp_施工_データ_施工種別, "grp_施工_データ_施工種別")
        Me.grp_施工_データ_施工種別.Name = "grp_施工_データ_施工種別"
        Me.grp_施工_データ_施工種別.TabStop = False
        '
        'rdo_施工_鋼管
        '
        resources.ApplyResources(Me.rdo_施工_鋼管, "rdo_施工_鋼管")
        Me.rdo_施工_鋼管.ForeColor = System.Drawing.Color.Black
        Me.rdo_施工_鋼管.Name = "rdo_施工_鋼管"
        Me.rdo_施工_鋼管.TabStop = True
        Me.rdo_施工_鋼管.UseVisualStyleBackColor = True
        '
        'rdo_施工_柱状
        '
        resources.ApplyResources(Me.rdo_施工_柱状, "rdo_施工_柱状")
        Me.rdo_施工_柱状.Checked = True
        Me.rdo_施工_柱状.ForeColor = System.Drawing.Color.Black
        Me.rdo_施工_柱状.Name = "rdo_施工_柱状"
        Me.rdo_施工_柱状.TabStop = True
        Me.rdo_施工_柱状.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.sht_施工)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'sht_施工
        '
        Me.sht_施工.ContextMenuStrip = Me.cmn_施工_データ
        Me.sht_施工.Data = CType(resources.GetObject("sht_施工.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_施工, "sht_施工")
        Me.sht_施工.Name = "sht_施工"
        '
        'cmn_施工_データ
        '
        Me.cmn_施工_データ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_データ_コピー, Me.mnu_データ_貼り付け, Me.ToolStripSeparator5, Me.mnu_行追加, Me.mnu_行挿入, Me.mnu_行削除})
        Me.cmn_施工_データ.Name = "cmn_施工データ"
        resources.ApplyResources(Me.cmn_施工_データ, "cmn_施工_データ")
        '
        'mnu_データ_コピー
        '
        resources.ApplyResources(Me.mnu_データ_コピー, "mnu_データ_コピー")
        Me.mnu_データ_コピー.Name = "mnu_データ_コピー"
        '
        'mnu_データ_貼り付け
        '
        resources.ApplyResources(Me.mnu_データ_貼り付け, "mnu_データ_貼り付け")
        Me.mnu_データ_貼り付け.Name = "mnu_データ_貼り付け"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'mnu_行追加
        '
        resources.ApplyResources(Me.mnu_行追加, "mnu_行追加")
        Me.mnu_行追加.Name = "mnu_行追加"
        '
        'mnu_行挿入
        '
        resources.ApplyResources(Me.mnu_行挿入, "mnu_行挿入")
        Me.mnu_行挿入.Name = "mnu_行挿入"
        '
        'mnu_行削除
        '
        resources.ApplyResources(Me.mnu_行削除, "mnu_行削除")
        Me.mnu_行削除.Name = "mnu_行削除"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btn_施工_データ_最大値_圧入力)
        Me.Panel8.Controls.Add(Me.btn_施工_データ_最大値_回転トルク)
        Me.Panel8.Controls.Add(Me.btn_施工_データ_最大値_積算回転数)
        Me.Panel8.Controls.Add(Me.btn_施工_データ_最大値_積算流量)
        Me.Panel8.Controls.Add(Me.btn_施工_データ_最大値_深度)
        Me.Panel8.Controls.Add(Me.txt_施工_データ_最大値_圧入力)
        Me.Panel8.Controls.Add(Me.txt_施工_データ_最大値_回転トルク)
        Me.Panel8.Controls.Add(Me.txt_施工_データ_最大値_積算回転数)
        Me.Panel8.Controls.Add(Me.txt_施工_データ_最大値_積算流量)
        Me.Panel8.Controls.Add(Me.txt_施工_データ_最大値_深度)
        Me.Panel8.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'btn_施工_データ_最大値_圧入力
        '
        resources.ApplyResources(Me.btn_施工_データ_最大値_圧入力, "btn_施工_データ_最大値_圧入力")
        Me.btn_施工_データ_最大値_圧入力.Name = "btn_施工_データ_最大値_圧入力"
        Me.btn_施工_データ_最大値_圧入力.UseVisualStyleBackColor = True
        '
        'btn_施工_データ_最大値_回転トルク
        '
        resources.ApplyResources(Me.btn_施工_データ_最大値_回転トルク, "btn_施工_データ_最大値_回転トルク")
        Me.btn_施工_データ_最大値_回転トルク.Name = "btn_施工_データ_最大値_回転トルク"
        Me.btn_施工_データ_最大値_回転トルク.UseVisualStyleBackColor = True
        '
        'btn_施工_データ_最大値_積算回転数
        '
        resources.ApplyResources(Me.btn_施工_データ_最大値_積算回転数, "btn_施工_データ_最大値_積算回転数")
        Me.btn_施工_データ_最大値_積算回転数.Name = "btn_施工_データ_最大値_積算回転数"
        Me.btn_施工_データ_最大値_積算回転数.UseVisualStyleBackColor = True
        '
        'btn_施工_データ_最大値_積算流量
        '
        resources.ApplyResources(Me.btn_施工_データ_最大値_積算流量, "btn_施工_データ_最大値_積算流量")
        Me.btn_施工_データ_最大値_積算流量.Name = "btn_施工_データ_最大値_積算流量"
        Me.btn_施工_データ_最大値_積算流量.UseVisualStyleBackColor = True
        '
        'btn_施工_データ_最大値_深度
        '
        resources.ApplyResources(Me.btn_施工_データ_最大値_深度, "btn_施工_データ_最大値_深度")
        Me.btn_施工_データ_最大値_深度.Name = "btn_施工_データ_最大値_深度"
        Me.btn_施工_データ_最大値_深度.UseVisualStyleBackColor = True
        '
        'txt_施工_データ_最大値_圧入力
        '
        Me.txt_施工_データ_最大値_圧入力.AllowDecimal = True
        Me.txt_施工_データ_最大値_圧入力.ColoringOnEdit = False
        Me.txt_施工_データ_最大値_圧入力.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工_データ_最大値_圧入力.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工_データ_最大値_圧入力.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工_データ_最大値_圧入力.ColumnsLimitLineCount = 48
        Me.txt_施工_データ_最大値_圧入力.ColumnsLimitLineVisible = False
        Me.txt_施工_データ_最大値_圧入力.Comma = False
        Me.txt_施工_データ_最大値_圧入力.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Return}
        Me.txt_施工_データ_最大値_圧入力.DoNotChangeColorAtDisable = False
        Me.txt_施工_データ_最大値_圧入力.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工_データ_最大値_圧入力.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工_データ_最大値_圧入力.FixOddOrEvenValid = False
        Me.txt_施工_データ_最大値_圧入力.FixPlace = 2
        Me.txt_施工_データ_最大値_圧入力.FixPlaceValid = True
        Me.txt_施工_データ_最大値_圧入力.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工_データ_最大値_圧入力.FocusedColoring = False
        Me.txt_施工_データ_最大値_圧入力.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工_データ_最大値_圧入力, "txt_施工_データ_最大値_圧入力")
        Me.txt_施工_データ_最大値_圧入力.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.NumberOnly
        Me.txt_施工_データ_最大値_圧入力.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工_データ_最大値_圧入力.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工_データ_最大値_圧入力.Name = "txt_施工_データ_最大値_圧入力"
        Me.txt_施工_データ_最大値_圧入力.ReadOnly = True
        Me.txt_施工_データ_最大値_圧入力.SelectAllAtMouseClick = False
        Me.txt_施工_データ_最大値_圧入力.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工_データ_最大値_圧入力.YenMark = False
        '
        'txt_施工_データ_最大値_回転トルク
        '
        Me.txt_施工_データ_最大値_回転トルク.AllowDecimal = True
        Me.txt_施工_データ_最大値_回転トルク.ColoringOnEdit = False
        Me.txt_施工_データ_最大値_回転トルク.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工_データ_最大値_回転トルク.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工_データ_最大値_回転トルク.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工_データ_最大値_回転トルク.ColumnsLimitLineCount = 48
        Me.txt_施工_データ_最大値_回転トルク.ColumnsLimitLineVisible = False
        Me.txt_施工_データ_最大値_回転トルク.Comma = False
        Me.txt_施工_データ_最大値_回転トルク.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Return}
        Me.txt_施工_データ_最大値_回転トルク.DoNotChangeColorAtDisable = False
        Me.txt_施工_データ_最大値_回転トルク.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工_データ_最大値_回転トルク.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工_データ_最大値_回転トルク.FixOddOrEvenValid = False
        Me.txt_施工_データ_最大値_回転トルク.FixPlace = 2
        Me.txt_施工_データ_最大値_回転トルク.FixPlaceValid = True
        Me.txt_施工_データ_最大値_回転トルク.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工_データ_最大値_回転トルク.FocusedColoring = False
        Me.txt_施工_データ_最大値_回転トルク.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工_データ_最大値_回転トルク, "txt_施工_データ_最大値_回転トルク")
        Me.txt_施工_データ_最大値_回転トルク.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.NumberOnly
        Me.txt_施工_データ_最大値_回転トルク.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工_データ_最大値_回転トルク.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工_データ_最大値_回転トルク.Name = "txt_施工_データ_最大値_回転トルク"
        Me.txt_施工_データ_最大値_回転トルク.ReadOnly = True
        Me.txt_施工_データ_最大値_回転トルク.SelectAllAtMouseClick = False
        Me.txt_施工_データ_最大値_回転トルク.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工_データ_最大値_回転トルク.YenMark = False
        '
        'txt_施工_データ_最大値_積算回転数
        '
        Me.txt_施工_データ_最大値_積算回転数.AllowDecimal = True
        Me.txt_施工_データ_最大値_積算回転数.ColoringOnEdit = False
        Me.txt_施工_データ_最大値_積算回転数.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工_データ_最大値_積算回転数.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工_データ_最大値_積算回転数.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工_データ_最大値_積算回転数.ColumnsLimitLineCount = 48
        Me.txt_施工_データ_最大値_積算回転数.ColumnsLimitLineVisible = False
        Me.txt_施工_データ_最大値_積算回転数.Comma = False
        Me.txt_施工_データ_最大値_積算回転数.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Return}
        Me.txt_施工_データ_最大値_積算回転数.DoNotChangeColorAtDisable = False
        Me.txt_施工_データ_最大値_積算回転数.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工_データ_最大値_積算回転数.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工_データ_最大値_積算回転数.FixOddOrEvenValid = False
        Me.txt_施工_データ_最大値_積算回転数.FixPlace = 0
        Me.txt_施工_データ_最大値_積算回転数.FixPlaceValid = False
        Me.txt_施工_データ_最大値_積算回転数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工_データ_最大値_積算回転数.FocusedColoring = False
        Me.txt_施工_データ_最大値_積算回転数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工_データ_最大値_積算回転数, "txt_施工_データ_最大値_積算回転数")
        Me.txt_施工_データ_最大値_積算回転数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.NumberOnly
        Me.txt_施工_データ_最大値_積算回転数.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工_データ_最大値_積算回転数.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工_データ_最大値_積算回転数.Name = "txt_施工_データ_最大値_積算回転数"
        Me.txt_施工_データ_最大値_積算回転数.ReadOnly = True
        Me.txt_施工_データ_最大値_積算回転数.SelectAllAtMouseClick = False
        Me.txt_施工_データ_最大値_積算回転数.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工_データ_最大値_積算回転数.YenMark = False
        '
        'txt_施工_データ_最大値_積算流量
        '
        Me.txt_施工_データ_最大値_積算流量.AllowDecimal = True
        Me.txt_施工_データ_最大値_積算流量.ColoringOnEdit = False
        Me.txt_施工_データ_最大値_積算流量.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工_データ_最大値_積算流量.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工_データ_最大値_積算流量.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工_データ_最大値_積算流量.ColumnsLimitLineCount = 48
        Me.txt_施工_データ_最大値_積算流量.ColumnsLimitLineVisible = False
        Me.txt_施工_データ_最大値_積算流量.Comma = False
        Me.txt_施工_データ_最大値_積算流量.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Return}
        Me.txt_施工_データ_最大値_積算流量.DoNotChangeColorAtDisable = False
        Me.txt_施工_データ_最大値_積算流量.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工_データ_最大値_積算流量.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工_データ_最大値_積算流量.FixOddOrEvenValid = False
        Me.txt_施工_データ_最大値_積算流量.FixPlace = 0
        Me.txt_施工_データ_最大値_積算流量.FixPlaceValid = False
        Me.txt_施工_データ_最大値_積算流量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工_データ_最大値_積算流量.FocusedColoring = False
        Me.txt_施工_データ_最大値_積算流量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工_データ_最大値_積算流量, "txt_施工_データ_最大値_積算流量")
        Me.txt_施工_データ_最大値_積算流量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.NumberOnly
        Me.txt_施工_データ_最大値_積算流量.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工_データ_最大値_積算流量.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工_データ_最大値_積算流量.Name = "txt_施工_データ_最大値_積算流量"
        Me.txt_施工_データ_最大値_積算流量.ReadOnly = True
        Me.txt_施工_データ_最大値_積算流量.SelectAllAtMouseClick = False
        Me.txt_施工_データ_最大値_積算流量.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工_データ_最大値_積算流量.YenMark = False
        '
        'txt_施工_データ_最大値_深度
        '
        Me.txt_施工_データ_最大値_深度.AllowDecimal = True
        Me.txt_施工_データ_最大値_深度.ColoringOnEdit = False
        Me.txt_施工_データ_最大値_深度.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工_データ_最大値_深度.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工_データ_最大値_深度.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工_データ_最大値_深度.ColumnsLimitLineCount = 48
        Me.txt_施工_データ_最大値_深度.ColumnsLimitLineVisible = False
        Me.txt_施工_データ_最大値_深度.Comma = False
        Me.txt_施工_データ_最大値_深度.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Return}
        Me.txt_施工_データ_最大値_深度.DoNotChangeColorAtDisable = False
        Me.txt_施工_データ_最大値_深度.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工_データ_最大値_深度.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工_データ_最大値_深度.FixOddOrEvenValid = False
        Me.txt_施工_データ_最大値_深度.FixPlace = 2
        Me.txt_施工_データ_最大値_深度.FixPlaceValid = True
        Me.txt_施工_データ_最大値_深度.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工_データ_最大値_深度.FocusedColoring = False
        Me.txt_施工_データ_最大値_深度.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工_データ_最大値_深度, "txt_施工_データ_最大値_深度")
        Me.txt_施工_データ_最大値_深度.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.NumberOnly
        Me.txt_施工_データ_最大値_深度.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工_データ_最大値_深度.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工_データ_最大値_深度.Name = "txt_施工_データ_最大値_深度"
        Me.txt_施工_データ_最大値_深度.ReadOnly = True
        Me.txt_施工_データ_最大値_深度.SelectAllAtMouseClick = False
        Me.txt_施工_データ_最大値_深度.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工_データ_最大値_深度.YenMark = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pic_施工)
        Me.Panel2.Controls.Add(Me.tol_施工_グラフ)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'pic_施工
        '
        Me.pic_施工.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pic_施工.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_施工.ContextMenuStrip = Me.cmn_施工_グラフ
        resources.ApplyResources(Me.pic_施工, "pic_施工")
        Me.pic_施工.Name = "pic_施工"
        Me.pic_施工.TabStop = False
        '
        'cmn_施工_グラフ
        '
        Me.cmn_施工_グラフ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_グラフ_コピー, Me.mnu_グラフ_ファイル出力})
        Me.cmn_施工_グラフ.Name = "cmn_施工グラフ"
        resources.ApplyResources(Me.cmn_施工_グラフ, "cmn_施工_グラフ")
        '
        'mnu_グラフ_コピー
        '
        resources.ApplyResources(Me.mnu_グラフ_コピー, "mnu_グラフ_コピー")
        Me.mnu_グラフ_コピー.Name = "mnu_グラフ_コピー"
        '
        'mnu_グラフ_ファイル出力
        '
        resources.ApplyResources(Me.mnu_グラフ_ファイル出力, "mnu_グラフ_ファイル出力")
        Me.mnu_グラフ_ファイル出力.Name = "mnu_グラフ_ファイル出力"
        '
        'tol_施工_グラフ
        '
        Me.tol_施工_グラフ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_施工_グラフ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_施工_グラフ_コピー, Me.btn_施工_グラフ_出力})
        resources.ApplyResources(Me.tol_施工_グラフ, "tol_施工_グラフ")
        Me.tol_施工_グラフ.Name = "tol_施工_グラフ"
        '
        'btn_施工_グラフ_コピー
        '
        resources.ApplyResources(Me.btn_施工_グラフ_コピー, "btn_施工_グラフ_コピー")
        Me.btn_施工_グラフ_コピー.Name = "btn_施工_グラフ_コピー"
        '
        'btn_施工_グラフ_出力
        '
        resources.ApplyResources(Me.btn_施工_グラフ_出力, "btn_施工_グラフ_出力")
        Me.btn_施工_グラフ_出力.Name = "btn_施工_グラフ_出力"
        '
        'txt_現場名
        '
        resources.ApplyResources(Me.txt_現場名, "txt_現場名")
        Me.txt_現場名.Name = "txt_現場名"
        Me.txt_現場名.ReadOnly = True
        '
        'txt_担当者名
        '
        resources.ApplyResources(Me.txt_担当者名, "txt_担当者名")
        Me.txt_担当者名.Name = "txt_担当者名"
        Me.txt_担当者名.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'tol_Main
        '
        Me.tol_Main.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_閉じる, Me.ToolStripSeparator8, Me.btn_Up, Me.btn_Down, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.btn_データ表示, Me.btn_グラフ表示, Me.btn_グラフとデータ表示, Me.ToolStripSeparator4, Me.btn_項目, Me.btn_印刷})
        resources.ApplyResources(Me.tol_Main, "tol_Main")
        Me.tol_Main.Name = "tol_Main"
        Me.tol_Main.Stretch = True
        '
        'btn_閉じる
        '
        resources.ApplyResources(Me.btn_閉じる, "btn_閉じる")
        Me.btn_閉じる.Name = "btn_閉じる"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'btn_Up
        '
        Me.btn_Up.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_Up, "btn_Up")
        Me.btn_Up.Name = "btn_Up"
        '
        'btn_Down
        '
        Me.btn_Down.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_Down, "btn_Down")
        Me.btn_Down.Name = "btn_Down"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'btn_データ表示
        '
        Me.btn_データ表示.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_データ表示, "btn_データ表示")
        Me.btn_データ表示.Name = "btn_データ表示"
        '
        'btn_グラフ表示
        '
        Me.btn_グラフ表示.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_グラフ表示, "btn_グラフ表示")
        Me.btn_グラフ表示.Name = "btn_グラフ表示"
        '
        'btn_グラフとデータ表示
        '
        Me.btn_グラフとデータ表示.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_グラフとデータ表示, "btn_グラフとデータ表示")
        Me.btn_グラフとデータ表示.Name = "btn_グラフとデータ表示"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'btn_項目
        '
        resources.ApplyResources(Me.btn_項目, "btn_項目")
        Me.btn_項目.Name = "btn_項目"
        '
        'btn_印刷
        '
        resources.ApplyResources(Me.btn_印刷, "btn_印刷")
        Me.btn_印刷.Name = "btn_印刷"
        '
        'cmn_施工_データ_読取
        '
        Me.cmn_施工_データ_読取.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_データ_読取_コピー})
        Me.cmn_施工_データ_読取.Name = "cmn_施工データ"
        resources.ApplyResources(Me.cmn_施工_データ_読取, "cmn_施工_データ_読取")
        '
        'mnu_データ_読取_コピー
        '
        resources.ApplyResources(Me.mnu_データ_読取_コピー, "mnu_データ_読取_コピー")
        Me.mnu_データ_読取_コピー.Name = "mnu_データ_読取_コピー"
        '
        'sts_Main
        '
        Me.sts_Main.BackColor = System.Drawing.SystemColors.Control
        Me.sts_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stlbl_メッセージ, Me.stprg_進捗})
        resources.ApplyResources(Me.sts_Main, "sts_Main")
        Me.sts_Main.Name = "sts_Main"
        '
        'stlbl_メッセージ
        '
        Me.stlbl_メッセージ.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stlbl_メッセージ.Name = "stlbl_メッセージ"
        resources.ApplyResources(Me.stlbl_メッセージ, "stlbl_メッセージ")
        Me.stlbl_メッセージ.Spring = True
        '
        'stprg_進捗
        '
        Me.stprg_進捗.Name = "stprg_進捗"
        resources.ApplyResources(Me.stprg_進捗, "stprg_進捗")
        '
        'tbc_main
        '
        Me.tbc_main.Controls.Add(Me.tab_施工)
        Me.tbc_main.Controls.Add(Me.tab_区間)
        Me.tbc_main.Controls.Add(Me.tab_階層)
        Me.tbc_main.Controls.Add(Me.tab_杭打設結果表)
        resources.ApplyResources(Me.tbc_main, "tbc_main")
        Me.tbc_main.ImageList = Me.ImageList1
        Me.tbc_main.Name = "tbc_main"
        Me.tbc_main.SelectedIndex = 0
        '
        'tab_施工
        '
        Me.tab_施工.BackColor = System.Drawing.SystemColors.Control
        Me.tab_施工.Controls.Add(Me.spl_施工)
        resources.ApplyResources(Me.tab_施工, "tab_施工")
        Me.tab_施工.Name = "tab_施工"
        '
        'tab_区間
        '
        Me.tab_区間.BackColor = System.Drawing.SystemColors.Control
        Me.tab_区間.Controls.Add(Me.spl_区間)
        resources.ApplyResources(Me.tab_区間, "tab_区間")
        Me.tab_区間.Name = "tab_区間"
        '
        'spl_区間
        '
        Me.spl_区間.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spl_区間, "spl_区間")
        Me.spl_区間.Name = "spl_区間"
        '
        'spl_区間.Panel1
        '
        Me.spl_区間.Panel1.Controls.Add(Me.pnl_区間_上)
        '
        'spl_区間.Panel2
        '
        Me.spl_区間.Panel2.Controls.Add(Me.pnl_区間_下)
        '
        'pnl_区間_上
        '
        Me.pnl_区間_上.Controls.Add(Me.sht_区間)
        Me.pnl_区間_上.Controls.Add(Me.tol_区間_データ)
        resources.ApplyResources(Me.pnl_区間_上, "pnl_区間_上")
        Me.pnl_区間_上.Name = "pnl_区間_上"
        '
        'sht_区間
        '
        Me.sht_区間.ContextMenuStrip = Me.cmn_区間_データ
        Me.sht_区間.Data = CType(resources.GetObject("sht_区間.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_区間, "sht_区間")
        Me.sht_区間.Name = "sht_区間"
        '
        'cmn_区間_データ
        '
        Me.cmn_区間_データ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_区間_コピー, Me.mnu_区間_貼付})
        Me.cmn_区間_データ.Name = "cmn_施工データ"
        resources.ApplyResources(Me.cmn_区間_データ, "cmn_区間_データ")
        '
        'mnu_区間_コピー
        '
        resources.ApplyResources(Me.mnu_区間_コピー, "mnu_区間_コピー")
        Me.mnu_区間_コピー.Name = "mnu_区間_コピー"
        '
        'mnu_区間_貼付
        '
        resources.ApplyResources(Me.mnu_区間_貼付, "mnu_区間_貼付")
        Me.mnu_区間_貼付.Name = "mnu_区間_貼付"
        '
        'tol_区間_データ
        '
        Me.tol_区間_データ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_区間_データ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_区間_データ_コピー, Me.ToolStripSeparator7, Me.lbl_区間_空掘長, Me.txt_区間_空掘長, Me.lbl_区間_cm})
        resources.ApplyResources(Me.tol_区間_データ, "tol_区間_データ")
        Me.tol_区間_データ.Name = "tol_区間_データ"
        '
        'btn_区間_データ_コピー
        '
        Me.btn_区間_データ_コピー.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_区間_データ_コピー, "btn_区間_データ_コピー")
        Me.btn_区間_データ_コピー.Name = "btn_区間_データ_コピー"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'lbl_区間_空掘長
        '
        Me.lbl_区間_空掘長.Name = "lbl_区間_空掘長"
        resources.ApplyResources(Me.lbl_区間_空掘長, "lbl_区間_空掘長")
        '
        'txt_区間_空掘長
        '
        resources.ApplyResources(Me.txt_区間_空掘長, "txt_区間_空掘長")
        Me.txt_区間_空掘長.Name = "txt_区間_空掘長"
        '
        'lbl_区間_cm
        '
        Me.lbl_区間_cm.Name = "lbl_区間_cm"
        resources.ApplyResources(Me.lbl_区間_cm, "lbl_区間_cm")
        '
        'pnl_区間_下
        '
        Me.pnl_区間_下.Controls.Add(Me.pic_区間)
        Me.pnl_区間_下.Controls.Add(Me.tol_区間_グラフ)
        resources.ApplyResources(Me.pnl_区間_下, "pnl_区間_下")
        Me.pnl_区間_下.Name = "pnl_区間_下"
        '
        'pic_区間
        '
        Me.pic_区間.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pic_区間.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_区間.ContextMenuStrip = Me.cmn_区間_グラフ
        resources.ApplyResources(Me.pic_区間, "pic_区間")
        Me.pic_区間.Name = "pic_区間"
        Me.pic_区間.TabStop = False
        '
        'cmn_区間_グラフ
        '
        Me.cmn_区間_グラフ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_区間_グラフ_コピー, Me.mnu_区間_グラフ_出力})
        Me.cmn_区間_グラフ.Name = "cmn_施工グラフ"
        resources.ApplyResources(Me.cmn_区間_グラフ, "cmn_区間_グラフ")
        '
        'mnu_区間_グラフ_コピー
        '
        resources.ApplyResources(Me.mnu_区間_グラフ_コピー, "mnu_区間_グラフ_コピー")
        Me.mnu_区間_グラフ_コピー.Name = "mnu_区間_グラフ_コピー"
        '
        'mnu_区間_グラフ_出力
        '
        resources.ApplyResources(Me.mnu_区間_グラフ_出力, "mnu_区間_グラフ_出力")
        Me.mnu_区間_グラフ_出力.Name = "mnu_区間_グラフ_出力"
        '
        'tol_区間_グラフ
        '
        Me.tol_区間_グラフ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_区間_グラフ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_区間_グラフ_コピー, Me.btn_区間_グラフ_出力})
        resources.ApplyResources(Me.tol_区間_グラフ, "tol_区間_グラフ")
        Me.tol_区間_グラフ.Name = "tol_区間_グラフ"
        '
        'btn_区間_グラフ_コピー
        '
        resources.ApplyResources(Me.btn_区間_グラフ_コピー, "btn_区間_グラフ_コピー")
        Me.btn_区間_グラフ_コピー.Name = "btn_区間_グラフ_コピー"
        '
        'btn_区間_グラフ_出力
        '
        resources.ApplyResources(Me.btn_区間_グラフ_出力, "btn_区間_グラフ_出力")
        Me.btn_区間_グラフ_出力.Name = "btn_区間_グラフ_出力"
        '
        'tab_階層
        '
        Me.tab_階層.BackColor = System.Drawing.SystemColors.Control
        Me.tab_階層.Controls.Add(Me.spl_階層)
        resources.ApplyResources(Me.tab_階層, "tab_階層")
        Me.tab_階層.Name = "tab_階層"
        '
        'spl_階層
        '
        Me.spl_階層.BackColor = System.Drawing.SystemColors.Control
        Me.spl_階層.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spl_階層, "spl_階層")
        Me.spl_階層.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.spl_階層.Name = "spl_階層"
        '
        'spl_階層.Panel1
        '
        Me.spl_階層.Panel1.Controls.Add(Me.Panel5)
        '
        'spl_階層.Panel2
        '
        Me.spl_階層.Panel2.Controls.Add(Me.Panel6)
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.sht_階層_編集用)
        Me.Panel5.Controls.Add(Me.sht_階層)
        Me.Panel5.Controls.Add(Me.tol_階層_データ)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'sht_階層_編集用
        '
        Me.sht_階層_編集用.ContextMenuStrip = Me.cmn_階層_データ
        Me.sht_階層_編集用.Data = CType(resources.GetObject("sht_階層_編集用.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_階層_編集用, "sht_階層_編集用")
        Me.sht_階層_編集用.Name = "sht_階層_編集用"
        '
        'cmn_階層_データ
        '
        Me.cmn_階層_データ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_階層_コピー, Me.mnu_階層_貼付})
        Me.cmn_階層_データ.Name = "cmn_施工データ"
        resources.ApplyResources(Me.cmn_階層_データ, "cmn_階層_データ")
        '
        'mnu_階層_コピー
        '
        resources.ApplyResources(Me.mnu_階層_コピー, "mnu_階層_コピー")
        Me.mnu_階層_コピー.Name = "mnu_階層_コピー"
        '
        'mnu_階層_貼付
        '
        resources.ApplyResources(Me.mnu_階層_貼付, "mnu_階層_貼付")
        Me.mnu_階層_貼付.Name = "mnu_階層_貼付"
        '
        'sht_階層
        '
        Me.sht_階層.Data = CType(resources.GetObject("sht_階層.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_階層, "sht_階層")
        Me.sht_階層.Name = "sht_階層"
        '
        'tol_階層_データ
        '
        Me.tol_階層_データ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_階層_データ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_階層_データ_コピー, Me.btn_NullVisible, Me.btn_NullInVisible})
        resources.ApplyResources(Me.tol_階層_データ, "tol_階層_データ")
        Me.tol_階層_データ.Name = "tol_階層_データ"
        '
        'btn_階層_データ_コピー
        '
        Me.btn_階層_データ_コピー.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_階層_データ_コピー, "btn_階層_データ_コピー")
        Me.btn_階層_データ_コピー.Name = "btn_階層_データ_コピー"
        '
        'btn_NullVisible
        '
        Me.btn_NullVisible.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_NullVisible, "btn_NullVisible")
        Me.btn_NullVisible.Name = "btn_NullVisible"
        '
        'btn_NullInVisible
        '
        Me.btn_NullInVisible.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_NullInVisible, "btn_NullInVisible")
        Me.btn_NullInVisible.Name = "btn_NullInVisible"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.tol_階層_グラフ)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'Panel7
        '
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel7.Controls.Add(Me.pic_階層)
        Me.Panel7.Name = "Panel7"
        '
        'pic_階層
        '
        Me.pic_階層.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pic_階層.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_階層.ContextMenuStrip = Me.cmn_階層_グラフ
        resources.ApplyResources(Me.pic_階層, "pic_階層")
        Me.pic_階層.Name = "pic_階層"
        Me.pic_階層.TabStop = False
        '
        'cmn_階層_グラフ
        '
        Me.cmn_階層_グラフ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_階層_グラフ_コピー, Me.mnu_階層_グラフ_出力})
        Me.cmn_階層_グラフ.Name = "cmn_施工グラフ"
        resources.ApplyResources(Me.cmn_階層_グラフ, "cmn_階層_グラフ")
        '
        'mnu_階層_グラフ_コピー
        '
        resources.ApplyResources(Me.mnu_階層_グラフ_コピー, "mnu_階層_グラフ_コピー")
        Me.mnu_階層_グラフ_コピー.Name = "mnu_階層_グラフ_コピー"
        '
        'mnu_階層_グラフ_出力
        '
        resources.ApplyResources(Me.mnu_階層_グラフ_出力, "mnu_階層_グラフ_出力")
        Me.mnu_階層_グラフ_出力.Name = "mnu_階層_グラフ_出力"
        '
        'tol_階層_グラフ
        '
        Me.tol_階層_グラフ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_階層_グラフ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.cbo_階層_グラフ_ズーム, Me.ToolStripSeparator1, Me.btn_階層_グラフ_コピー, Me.btn_階層_グラフ_出力})
        resources.ApplyResources(Me.tol_階層_グラフ, "tol_階層_グラフ")
        Me.tol_階層_グラフ.Name = "tol_階層_グラフ"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'cbo_階層_グラフ_ズーム
        '
        Me.cbo_階層_グラフ_ズーム.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_階層_グラフ_ズーム.Name = "cbo_階層_グラフ_ズーム"
        resources.ApplyResources(Me.cbo_階層_グラフ_ズーム, "cbo_階層_グラフ_ズーム")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'btn_階層_グラフ_コピー
        '
        resources.ApplyResources(Me.btn_階層_グラフ_コピー, "btn_階層_グラフ_コピー")
        Me.btn_階層_グラフ_コピー.Name = "btn_階層_グラフ_コピー"
        '
        'btn_階層_グラフ_出力
        '
        resources.ApplyResources(Me.btn_階層_グラフ_出力, "btn_階層_グラフ_出力")
        Me.btn_階層_グラフ_出力.Name = "btn_階層_グラフ_出力"
        '
        'tab_杭打設結果表
        '
        Me.tab_杭打設結果表.Controls.Add(Me.pnl_杭打設結果表)
        resources.ApplyResources(Me.tab_杭打設結果表, "tab_杭打設結果表")
        Me.tab_杭打設結果表.Name = "tab_杭打設結果表"
        Me.tab_杭打設結果表.UseVisualStyleBackColor = True
        '
        'pnl_杭打設結果表
        '
        Me.pnl_杭打設結果表.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnl_杭打設結果表.Controls.Add(Me.spl_多層)
        resources.ApplyResources(Me.pnl_杭打設結果表, "pnl_杭打設結果表")
        Me.pnl_杭打設結果表.Name = "pnl_杭打設結果表"
        '
        'spl_多層
        '
        Me.spl_多層.BackColor = System.Drawing.SystemColors.Control
        Me.spl_多層.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spl_多層, "spl_多層")
        Me.spl_多層.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.spl_多層.Name = "spl_多層"
        '
        'spl_多層.Panel1
        '
        Me.spl_多層.Panel1.Controls.Add(Me.Panel9)
        '
        'spl_多層.Panel2
        '
        Me.spl_多層.Panel2.Controls.Add(Me.Panel10)
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.sht_多層)
        Me.Panel9.Controls.Add(Me.tol_多層_データ)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'sht_多層
        '
        Me.sht_多層.Data = CType(resources.GetObject("sht_多層.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_多層, "sht_多層")
        Me.sht_多層.Name = "sht_多層"
        '
        'tol_多層_データ
        '
        Me.tol_多層_データ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_多層_データ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_多層_データ_コピー, Me.btn_多層_NullVisible, Me.btn_多層_NullInVisible})
        resources.ApplyResources(Me.tol_多層_データ, "tol_多層_データ")
        Me.tol_多層_データ.Name = "tol_多層_データ"
        '
        'btn_多層_データ_コピー
        '
        Me.btn_多層_データ_コピー.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_多層_データ_コピー, "btn_多層_データ_コピー")
        Me.btn_多層_データ_コピー.Name = "btn_多層_データ_コピー"
        '
        'btn_多層_NullVisible
        '
        Me.btn_多層_NullVisible.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_多層_NullVisible, "btn_多層_NullVisible")
        Me.btn_多層_NullVisible.Name = "btn_多層_NullVisible"
        '
        'btn_多層_NullInVisible
        '
        Me.btn_多層_NullInVisible.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_多層_NullInVisible, "btn_多層_NullInVisible")
        Me.btn_多層_NullInVisible.Name = "btn_多層_NullInVisible"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.tol_多層_グラフ)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'Panel11
        '
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel11.Controls.Add(Me.pic_多層)
        Me.Panel11.Name = "Panel11"
        '
        'pic_多層
        '
        Me.pic_多層.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pic_多層.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_多層.ContextMenuStrip = Me.cmn_多層_グラフ
        resources.ApplyResources(Me.pic_多層, "pic_多層")
        Me.pic_多層.Name = "pic_多層"
        Me.pic_多層.TabStop = False
        '
        'cmn_多層_グラフ
        '
        Me.cmn_多層_グラフ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_多層_グラフ_コピー, Me.mnu_多層_グラフ_出力})
        Me.cmn_多層_グラフ.Name = "cmn_施工データ"
        resources.ApplyResources(Me.cmn_多層_グラフ, "cmn_多層_グラフ")
        '
        'mnu_多層_グラフ_コピー
        '
        resources.ApplyResources(Me.mnu_多層_グラフ_コピー, "mnu_多層_グラフ_コピー")
        Me.mnu_多層_グラフ_コピー.Name = "mnu_多層_グラフ_コピー"
        '
        'mnu_多層_グラフ_出力
        '
        resources.ApplyResources(Me.mnu_多層_グラフ_出力, "mnu_多層_グラフ_出力")
        Me.mnu_多層_グラフ_出力.Name = "mnu_多層_グラフ_出力"
        '
        'tol_多層_グラフ
        '
        Me.tol_多層_グラフ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_多層_グラフ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.cbo_多層_グラフ_ズーム, Me.ToolStripSeparator10, Me.btn_多層_グラフ_コピー, Me.btn_多層_グラフ_出力})
        resources.ApplyResources(Me.tol_多層_グラフ, "tol_多層_グラフ")
        Me.tol_多層_グラフ.Name = "tol_多層_グラフ"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'cbo_多層_グラフ_ズーム
        '
        Me.cbo_多層_グラフ_ズーム.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_多層_グラフ_ズーム.Name = "cbo_多層_グラフ_ズーム"
        resources.ApplyResources(Me.cbo_多層_グラフ_ズーム, "cbo_多層_グラフ_ズーム")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'btn_多層_グラフ_コピー
        '
        resources.ApplyResources(Me.btn_多層_グラフ_コピー, "btn_多層_グラフ_コピー")
        Me.btn_多層_グラフ_コピー.Name = "btn_多層_グラフ_コピー"
        '
        'btn_多層_グラフ_出力
        '
        resources.ApplyResources(Me.btn_多層_グラフ_出力, "btn_多層_グラフ_出力")
        Me.btn_多層_グラフ_出力.Name = "btn_多層_グラフ_出力"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "seko.ico")
        Me.ImageList1.Images.SetKeyName(1, "kukan.ico")
        Me.ImageList1.Images.SetKeyName(2, "treat.ico")
        Me.ImageList1.Images.SetKeyName(3, "actions_edit-select-all-3_16x16.ico")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.txt_現場名)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.txt_担当者名)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.tbc_main)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'tlp_保存
        '
        Me.tlp_保存.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tlp_保存.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_施工_データ_未編集保存, Me.btn_施工_施工データを保存, Me.ToolStripSeparator6})
        resources.ApplyResources(Me.tlp_保存, "tlp_保存")
        Me.tlp_保存.Name = "tlp_保存"
        Me.tlp_保存.Stretch = True
        '
        'btn_施工_データ_未編集保存
        '
        resources.ApplyResources(Me.btn_施工_データ_未編集保存, "btn_施工_データ_未編集保存")
        Me.btn_施工_データ_未編集保存.Name = "btn_施工_データ_未編集保存"
        '
        'btn_施工_施工データを保存
        '
        resources.ApplyResources(Me.btn_施工_施工データを保存, "btn_施工_施工データを保存")
        Me.btn_施工_施工データを保存.Name = "btn_施工_施工データを保存"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'PileForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.sts_Main)
        Me.Controls.Add(Me.tlp_保存)
        Me.Controls.Add(Me.tol_Main)
        Me.KeyPreview = True
        Me.Name = "PileForm"
        Me.spl_施工.Panel1.ResumeLayout(False)
        Me.spl_施工.Panel2.ResumeLayout(False)
        CType(Me.spl_施工, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spl_施工.ResumeLayout(False)
        Me.pnl_施工_上.ResumeLayout(False)
        Me.tlp_データ.ResumeLayout(False)
        Me.tlp_データ.PerformLayout()
        Me.tol_施工_データ.ResumeLayout(False)
        Me.tol_施工_データ.PerformLayout()
        Me.pnl_データ.ResumeLayout(False)
        Me.pnl_データ.PerformLayout()
        Me.grp_施工_データ_区間指定.ResumeLayout(False)
        Me.grp_施工_データ_区間指定.PerformLayout()
        CType(Me.num_施工_データ_区間指定間隔, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_施工_データ_表示深度間隔.ResumeLayout(False)
        Me.grp_施工_データ_表示深度間隔.PerformLayout()
        CType(Me.num_施工_データ_深度間隔_対象外_cm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_施工_データ_表示深度間隔, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_施工_データ_施工種別.ResumeLayout(False)
        Me.grp_施工_データ_施工種別.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.sht_施工, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_施工_データ.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pic_施工, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_施工_グラフ.ResumeLayout(False)
        Me.tol_施工_グラフ.ResumeLayout(False)
        Me.tol_施工_グラフ.PerformLayout()
        Me.tol_Main.ResumeLayout(False)
        Me.tol_Main.PerformLayout()
        Me.cmn_施工_データ_読取.ResumeLayout(False)
        Me.sts_Main.ResumeLayout(False)
        Me.sts_Main.PerformLayout()
        Me.tbc_main.ResumeLayout(False)
        Me.tab_施工.ResumeLayout(False)
        Me.tab_区間.ResumeLayout(False)
        Me.spl_区間.Panel1.ResumeLayout(False)
        Me.spl_区間.Panel2.ResumeLayout(False)
        CType(Me.spl_区間, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spl_区間.ResumeLayout(False)
        Me.pnl_区間_上.ResumeLayout(False)
        Me.pnl_区間_上.PerformLayout()
        CType(Me.sht_区間, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_区間_データ.ResumeLayout(False)
        Me.tol_区間_データ.ResumeLayout(False)
        Me.tol_区間_データ.PerformLayout()
        Me.pnl_区間_下.ResumeLayout(False)
        Me.pnl_区間_下.PerformLayout()
        CType(Me.pic_区間, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_区間_グラフ.ResumeLayout(False)
        Me.tol_区間_グラフ.ResumeLayout(False)
        Me.tol_区間_グラフ.PerformLayout()
        Me.tab_階層.ResumeLayout(False)
        Me.spl_階層.Panel1.ResumeLayout(False)
        Me.spl_階層.Panel2.ResumeLayout(False)
        CType(Me.spl_階層, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spl_階層.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.sht_階層_編集用, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_階層_データ.ResumeLayout(False)
        CType(Me.sht_階層, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tol_階層_データ.ResumeLayout(False)
        Me.tol_階層_データ.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        CType(Me.pic_階層, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_階層_グラフ.ResumeLayout(False)
        Me.tol_階層_グラフ.ResumeLayout(False)
        Me.tol_階層_グラフ.PerformLayout()
        Me.tab_杭打設結果表.ResumeLayout(False)
        Me.pnl_杭打設結果表.ResumeLayout(False)
        Me.spl_多層.Panel1.ResumeLayout(False)
        Me.spl_多層.Panel2.ResumeLayout(False)
        CType(Me.spl_多層, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spl_多層.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.sht_多層, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tol_多層_データ.ResumeLayout(False)
        Me.tol_多層_データ.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        CType(Me.pic_多層, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_多層_グラフ.ResumeLayout(False)
        Me.tol_多層_グラフ.ResumeLayout(False)
        Me.tol_多層_グラフ.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.tlp_保存.ResumeLayout(False)
        Me.tlp_保存.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
