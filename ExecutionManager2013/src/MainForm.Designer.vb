Partial Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmn_現場検索 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_現場検索_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_現場検索_現場データを開く = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_現場検索_追記_CF柱状 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_現場検索_追記_CF鋼管 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_現場検索_追記_メモリ柱状 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_現場検索_追記_メモリ鋼管 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmn_杭一覧 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_杭一覧_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_杭一覧_下セル連続コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.cmn_CF柱状_読込先 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_CF柱状_読込先_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_CF柱状_読込先_貼り付け = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_CF柱状_区間データ出力 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_CF柱状_ファイルをメモ帳で開く = New System.Windows.Forms.ToolStripMenuItem
        Me.cmn_CF柱状_保存先 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_CF柱状_保存先_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_CF柱状_保存先_貼り付け = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_CF柱状_保存先_ファイルをメモ帳で開く = New System.Windows.Forms.ToolStripMenuItem
        Me.cmn_メモリ柱状_読込先 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_メモリ柱状_読込先_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_メモリ柱状_読込先_貼り付け = New System.Windows.Forms.ToolStripMenuItem
        Me.cmn_メモリ柱状_保存先 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_メモリ柱状_保存先_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_メモリ柱状_保存先_貼り付け = New System.Windows.Forms.ToolStripMenuItem
        Me.cmn_CF鋼管_読込先 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_CF鋼管_読込先_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_CF鋼管_読込先_貼り付け = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_CF鋼管_読込先_ファイルをメモ帳で開く = New System.Windows.Forms.ToolStripMenuItem
        Me.cmn_CF鋼管_保存先 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_CF鋼管_保存先_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_CF鋼管_保存先_貼り付け = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_CF鋼管_保存先_ファイルをメモ帳で開く = New System.Windows.Forms.ToolStripMenuItem
        Me.cmn_メモリ鋼管_読込先 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_メモリ鋼管_読込先_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_メモリ鋼管_読込先_貼り付け = New System.Windows.Forms.ToolStripMenuItem
        Me.cmn_メモリ鋼管_保存先 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_メモリ鋼管_保存先_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_メモリ鋼管_保存先_貼り付け = New System.Windows.Forms.ToolStripMenuItem
        Me.timer_Watch = New System.Windows.Forms.Timer(Me.components)
        Me.iml_Tab = New System.Windows.Forms.ImageList(Me.components)
        Me.pnl_現場検索 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.tlp_現場検索 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_現場検索_上 = New System.Windows.Forms.Panel
        Me.rdo_現場検索_詳細条件 = New System.Windows.Forms.RadioButton
        Me.rdo_現場検索_１か月以内 = New System.Windows.Forms.RadioButton
        Me.grp_現場検索_詳細条件 = New System.Windows.Forms.GroupBox
        Me.cbo_現場検索_機種名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label106 = New System.Windows.Forms.Label
        Me.btn_現場検索_住所 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_現場検索_施工開始日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.cbo_現場検索_担当者名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_現場検索_住所 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_現場検索_施工終了日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btn_現場検索_施工終了日 = New System.Windows.Forms.Button
        Me.txt_現場検索_備考 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_現場検索_現場名 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.btn_現場検索_施工開始日 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.rdo_現場検索_全て = New System.Windows.Forms.RadioButton
        Me.rdo_現場検索_３か月以内 = New System.Windows.Forms.RadioButton
        Me.lbl_現場検索_検索条件 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.sht_現場一覧 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel2 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.tol_現場検索 = New System.Windows.Forms.ToolStrip
        Me.btn_現場検索_検索 = New System.Windows.Forms.ToolStripButton
        Me.btn_現場検索_クリア = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_現場検索_並べ替え = New System.Windows.Forms.ToolStripButton
        Me.btn_現場検索_削除 = New System.Windows.Forms.ToolStripButton
        Me.btn_現場検索_上部切替 = New System.Windows.Forms.ToolStripButton
        Me.tol_杭一覧 = New System.Windows.Forms.ToolStrip
        Me.btn_杭一覧_保存 = New System.Windows.Forms.ToolStripButton
        Me.btn_杭一覧_元に戻す = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_杭一覧_印刷 = New System.Windows.Forms.ToolStripButton
        Me.btn_杭一覧_杭一覧行削除 = New System.Windows.Forms.ToolStripButton
        Me.btn_杭一覧_追記 = New System.Windows.Forms.ToolStripSplitButton
        Me.mnu_杭一覧_追記_CF鋼管 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_杭一覧_追記_CF柱状 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_杭一覧_追記_メモリ柱状 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_杭一覧_追記_メモリ鋼管 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_杭一覧_追記_GIタッチパネル = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_杭一覧_現場データ削除 = New System.Windows.Forms.ToolStripButton
        Me.btn_杭一覧_並べ替え = New System.Windows.Forms.ToolStripButton
        Me.btn_杭一覧_項目設定 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_杭一覧_高度な操作 = New System.Windows.Forms.ToolStripSplitButton
        Me.mnu_杭一覧_現場の結合 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_杭一覧_現場の複製 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_杭一覧_杭を別の現場へ移動 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_杭一覧_アライブExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_杭一覧_XL = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_杭一覧_その他操作 = New System.Windows.Forms.ToolStripSplitButton
        Me.mnu_杭一覧_空の杭を１本作成 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_杭一覧_杭の結合 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_杭一覧_元CSVファイル生成 = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_杭一覧_上部切替 = New System.Windows.Forms.ToolStripButton
        Me.pnl_新タッチパネル = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.tlp_新タッチパネル = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_新タッチパネル_上 = New System.Windows.Forms.Panel
        Me.Label108 = New System.Windows.Forms.Label
        Me.cbo_新タッチパネル_機種名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.nud_新タッチパネル_羽根枚数 = New System.Windows.Forms.NumericUpDown
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.btn_新タッチパネル_現場no = New System.Windows.Forms.Button
        Me.txt_新タッチパネル_配合比 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.txt_新タッチパネル_セメント比重 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.btn_新タッチパネル_住所 = New System.Windows.Forms.Button
        Me.txt_新タッチパネル_現場No = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.SuperLabel22 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Label90 = New System.Windows.Forms.Label
        Me.txt_新タッチパネル_備考 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.cbo_新タッチパネル_担当者名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.txt_新タッチパネル_住所 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.txt_新タッチパネル_現場名 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_新タッチパネル_施工終了日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.txt_新タッチパネル_施工開始日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.btn_新タッチパネル_検索 = New System.Windows.Forms.Button
        Me.Panel36 = New System.Windows.Forms.Panel
        Me.Button26 = New System.Windows.Forms.Button
        Me.Label95 = New System.Windows.Forms.Label
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel37 = New System.Windows.Forms.Panel
        Me.sht_新タッチパネル_読込 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.cmn_タッチパネル_読込先 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_タッチパネル_読込先_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_タッチパネル_読込先_貼付 = New System.Windows.Forms.ToolStripMenuItem
        Me.SuperLabel23 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Panel38 = New System.Windows.Forms.Panel
        Me.tlp_新タッチパネル_移動 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_新タッチパネル_移動 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.btn_新タッチパネル柱状_全削除 = New System.Windows.Forms.Button
        Me.btn_新タッチパネル柱状_追加 = New System.Windows.Forms.Button
        Me.btn_新タッチパネル柱状_全追加 = New System.Windows.Forms.Button
        Me.btn_新タッチパネル柱状_削除 = New System.Windows.Forms.Button
        Me.Panel43 = New System.Windows.Forms.Panel
        Me.sht_新タッチパネル_保存 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.cmn_タッチパネル_保存先 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_タッチパネル_保存先_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_タッチパネル_保存先_貼付 = New System.Windows.Forms.ToolStripMenuItem
        Me.SuperLabel24 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.tol_新タッチパネル = New System.Windows.Forms.ToolStrip
        Me.btn_新タッチパネル_表示 = New System.Windows.Forms.ToolStripButton
        Me.btn_新タッチパネル_DB保存 = New System.Windows.Forms.ToolStripButton
        Me.btn_新タッチパネル_クリア = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_新タッチパネル_並べ替え = New System.Windows.Forms.ToolStripButton
        Me.btn_新タッチパネル_読込先 = New System.Windows.Forms.ToolStripButton
        Me.btn_新タッチパネル_カード情報 = New System.Windows.Forms.ToolStripButton
        Me.btn_新タッチパネル_エラー一覧 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_新タッチパネル_フォーマット = New System.Windows.Forms.ToolStripButton
        Me.btn_新タッチパネル_上部切替 = New System.Windows.Forms.ToolStripButton
        Me.pnl_CF柱状 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.tlp_CF柱状 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_CF柱状_上 = New System.Windows.Forms.Panel
        Me.Label109 = New System.Windows.Forms.Label
        Me.cbo_CF柱状_機種名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.nud_CF柱状_羽根枚数 = New System.Windows.Forms.NumericUpDown
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btn_CF柱状_現場no = New System.Windows.Forms.Button
        Me.txt_CF柱状_配合比 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txt_CF柱状_セメント比重 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.btn_CF柱状_住所 = New System.Windows.Forms.Button
        Me.txt_CF柱状_現場No = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.SuperLabel5 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Label17 = New System.Windows.Forms.Label
        Me.txt_CF柱状_備考 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbo_CF柱状_担当者名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_CF柱状_住所 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_CF柱状_現場名 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_CF柱状_施工終了日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txt_CF柱状_施工開始日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.btn_CF柱状_検索 = New System.Windows.Forms.Button
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.Label61 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.sht_CF柱状_読込 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel6 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.tlp_CF柱状_移動 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_CF柱状_移動 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.btn_CF柱状_全削除 = New System.Windows.Forms.Button
        Me.btn_CF柱状_追加 = New System.Windows.Forms.Button
        Me.btn_CF柱状_全追加 = New System.Windows.Forms.Button
        Me.btn_CF柱状_削除 = New System.Windows.Forms.Button
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.sht_CF柱状_保存 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel7 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.tol_CF柱状 = New System.Windows.Forms.ToolStrip
        Me.btn_CF柱状_表示 = New System.Windows.Forms.ToolStripButton
        Me.btn_CF柱状_DB保存 = New System.Windows.Forms.ToolStripButton
        Me.btn_CF柱状_クリア = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_CF柱状_並べ替え = New System.Windows.Forms.ToolStripButton
        Me.btn_CF柱状_読込先 = New System.Windows.Forms.ToolStripButton
        Me.btn_CF柱状_データ形式 = New System.Windows.Forms.ToolStripButton
        Me.btn_CF柱状_カード情報 = New System.Windows.Forms.ToolStripButton
        Me.btn_CF柱状_エラー一覧 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_CF柱状_フォーマット = New System.Windows.Forms.ToolStripButton
        Me.btn_CF柱状_上部切替 = New System.Windows.Forms.ToolStripButton
        Me.pnl_CF鋼管 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.tlp_CF鋼管 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_CF鋼管_上 = New System.Windows.Forms.Panel
        Me.Label110 = New System.Windows.Forms.Label
        Me.cbo_CF鋼管_機種名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.nud_CF鋼管_羽根枚数 = New System.Windows.Forms.NumericUpDown
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.btn_CF鋼管_現場no = New System.Windows.Forms.Button
        Me.txt_CF鋼管_配合比 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txt_CF鋼管_セメント比重 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txt_CF鋼管_備考 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.btn_CF鋼管_住所 = New System.Windows.Forms.Button
        Me.SuperLabel8 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.cbo_CF鋼管_担当者名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.txt_CF鋼管_住所 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txt_CF鋼管_現場名 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txt_CF鋼管_現場No = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txt_CF鋼管_施工終了日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txt_CF鋼管_施工開始日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.btn_CF鋼管_検索 = New System.Windows.Forms.Button
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.btn_CF鋼管_継ぎ杭ヘルプ = New System.Windows.Forms.Button
        Me.Label63 = New System.Windows.Forms.Label
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.sht_CF鋼管_読込 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel9 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.tlp_CF鋼管_移動 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_CF鋼管_移動 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.btn_CF鋼管_全削除 = New System.Windows.Forms.Button
        Me.btn_CF鋼管_追加 = New System.Windows.Forms.Button
        Me.btn_CF鋼管_全追加 = New System.Windows.Forms.Button
        Me.btn_CF鋼管_削除 = New System.Windows.Forms.Button
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.sht_CF鋼管_保存 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel10 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.tol_CF鋼管 = New System.Windows.Forms.ToolStrip
        Me.btn_CF鋼管_表示 = New System.Windows.Forms.ToolStripButton
        Me.btn_CF鋼管_DB保存 = New System.Windows.Forms.ToolStripButton
        Me.btn_CF鋼管_クリア = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_CF鋼管_並べ替え = New System.Windows.Forms.ToolStripButton
        Me.btn_CF鋼管_読込先 = New System.Windows.Forms.ToolStripButton
        Me.btn_CF鋼管_データ形式 = New System.Windows.Forms.ToolStripButton
        Me.btn_CF鋼管_カード情報 = New System.Windows.Forms.ToolStripButton
        Me.btn_CF鋼管_エラー一覧 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_CF鋼管_フォーマット = New System.Windows.Forms.ToolStripButton
        Me.btn_CF鋼管_上部切替 = New System.Windows.Forms.ToolStripButton
        Me.pnl_メモリ柱状 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.tlp_メモリ柱状 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_メモリ柱状_上 = New System.Windows.Forms.Panel
        Me.Label111 = New System.Windows.Forms.Label
        Me.cbo_メモリ柱状_機種名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.nud_メモリ柱状_羽根枚数 = New System.Windows.Forms.NumericUpDown
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.btn_メモリ柱状_現場no = New System.Windows.Forms.Button
        Me.txt_メモリ柱状_配合比 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txt_メモリ柱状_セメント比重 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.btn_メモリ柱状_住所 = New System.Windows.Forms.Button
        Me.txt_メモリ柱状_現場No = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.SuperLabel11 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Label22 = New System.Windows.Forms.Label
        Me.txt_メモリ柱状_備考 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cbo_メモリ柱状_担当者名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txt_メモリ柱状_住所 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_メモリ柱状_現場名 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_メモリ柱状_施工終了日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_メモリ柱状_施工開始日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.btn_メモリ柱状_検索 = New System.Windows.Forms.Button
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.Label62 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.sht_メモリ柱状_読込 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel12 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tlp_メモリ柱状_移動 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_メモリ柱状_移動 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.btn_メモリ柱状_全削除 = New System.Windows.Forms.Button
        Me.btn_メモリ柱状_追加 = New System.Windows.Forms.Button
        Me.btn_メモリ柱状_全追加 = New System.Windows.Forms.Button
        Me.btn_メモリ柱状_削除 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.sht_メモリ柱状_保存 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel13 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.tol_メモリ柱状 = New System.Windows.Forms.ToolStrip
        Me.btn_メモリ柱状_表示 = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ柱状_DB保存 = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ柱状_クリア = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_メモリ柱状_並べ替え = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ柱状_読込先 = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ柱状_データ形式 = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ柱状_カード情報 = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ柱状_エラー一覧 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_メモリ柱状_フォーマット = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ柱状_取り出し = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_メモリ柱状_ダンプ = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ柱状_上部切替 = New System.Windows.Forms.ToolStripButton
        Me.pnl_メモリ鋼管 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.tlp_メモリ鋼管 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_メモリ鋼管_上 = New System.Windows.Forms.Panel
        Me.Label112 = New System.Windows.Forms.Label
        Me.cbo_メモリ鋼管_機種名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.nud_メモリ鋼管_羽根枚数 = New System.Windows.Forms.NumericUpDown
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.btn_メモリ鋼管_現場no = New System.Windows.Forms.Button
        Me.txt_メモリ鋼管_配合比 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.txt_メモリ鋼管_セメント比重 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.btn_メモリ鋼管_住所 = New System.Windows.Forms.Button
        Me.txt_メモリ鋼管_備考 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.SuperLabel14 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.cbo_メモリ鋼管_担当者名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.txt_メモリ鋼管_住所 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txt_メモリ鋼管_現場名 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txt_メモリ鋼管_現場No = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txt_メモリ鋼管_施工終了日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txt_メモリ鋼管_施工開始日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.btn_メモリ鋼管_検索 = New System.Windows.Forms.Button
        Me.Panel27 = New System.Windows.Forms.Panel
        Me.btn_メモリ鋼管_継ぎ杭ヘルプ = New System.Windows.Forms.Button
        Me.Label64 = New System.Windows.Forms.Label
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.sht_メモリ鋼管_読込 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel15 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.tlp_メモリ鋼管_移動 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_メモリ鋼管_移動 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.btn_メモリ鋼管_全削除 = New System.Windows.Forms.Button
        Me.btn_メモリ鋼管_追加 = New System.Windows.Forms.Button
        Me.btn_メモリ鋼管_全追加 = New System.Windows.Forms.Button
        Me.btn_メモリ鋼管_削除 = New System.Windows.Forms.Button
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.sht_メモリ鋼管_保存 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel16 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.tol_メモリ鋼管 = New System.Windows.Forms.ToolStrip
        Me.btn_メモリ鋼管_表示 = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ鋼管_DB保存 = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ鋼管_クリア = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_メモリ鋼管_並べ替え = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ鋼管_読込先 = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ鋼管_データ形式 = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ鋼管_カード情報 = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ鋼管_エラー一覧 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_メモリ鋼管_フォーマット = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ鋼管_取り出し = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_メモリ鋼管_ダンプ = New System.Windows.Forms.ToolStripButton
        Me.btn_メモリ鋼管_上部切替 = New System.Windows.Forms.ToolStripButton
        Me.sht_担当者M = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.cmn_担当者M = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_担当者M_コピー = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_担当者M_貼り付け = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_担当者M_行追加 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_担当者M_行挿入 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_担当者M_行削除 = New System.Windows.Forms.ToolStripMenuItem
        Me.tol_担当者M = New System.Windows.Forms.ToolStrip
        Me.btn_担当者M_保存 = New System.Windows.Forms.ToolStripButton
        Me.btn_担当者M_クリア = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_担当者M_コピー = New System.Windows.Forms.ToolStripButton
        Me.btn_担当者M_貼り付け = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_担当者M_行追加 = New System.Windows.Forms.ToolStripButton
        Me.btn_担当者M_行挿入 = New System.Windows.Forms.ToolStripButton
        Me.btn_担当者M_行削除 = New System.Windows.Forms.ToolStripButton
        Me.Label29 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label34 = New System.Windows.Forms.Label
        Me.Sheet3 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Sheet4 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.Label35 = New System.Windows.Forms.Label
        Me.tlt_Main = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.SuperTextBox1 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.SuperTextBox5 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.SuperTextBox9 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.Button32 = New System.Windows.Forms.Button
        Me.Button33 = New System.Windows.Forms.Button
        Me.rdo_杭一覧_未編集優先 = New System.Windows.Forms.RadioButton
        Me.rdo_杭一覧_編集済み優先 = New System.Windows.Forms.RadioButton
        Me.btn_杭一覧_杭一覧行削除2 = New System.Windows.Forms.Button
        Me.btn_杭一覧_印刷可否反転 = New System.Windows.Forms.Button
        Me.btn_杭一覧_項目設定2 = New System.Windows.Forms.Button
        Me.btn_杭一覧_並べ替え2 = New System.Windows.Forms.Button
        Me.btn_現場_検索 = New System.Windows.Forms.Button
        Me.txt_杭一覧_現場No = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.btn_杭一覧_住所 = New System.Windows.Forms.Button
        Me.btn_杭一覧_現場no = New System.Windows.Forms.Button
        Me.DateTextBox3 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.DateTextBox4 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.NumberTextBox1 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.tim_更新通知 = New System.Windows.Forms.Timer(Me.components)
        Me.tim_toolTipClose = New System.Windows.Forms.Timer(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.SuperPanel1 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.NumberTextBox2 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.NumberTextBox3 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.SuperLabel1 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Label70 = New System.Windows.Forms.Label
        Me.SuperTextBox2 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.SuperComboBox1 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.SuperTextBox3 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.SuperTextBox4 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.DateTextBox1 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.DateTextBox2 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.Label75 = New System.Windows.Forms.Label
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.Sheet1 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel17 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Panel26 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.SuperPanel2 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.Panel28 = New System.Windows.Forms.Panel
        Me.Sheet2 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel18 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.SuperPanel3 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.NumberTextBox4 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.NumberTextBox5 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.SuperLabel19 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Label80 = New System.Windows.Forms.Label
        Me.SuperTextBox6 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.SuperComboBox2 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.SuperTextBox7 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.SuperTextBox8 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.DateTextBox5 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.DateTextBox6 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Panel30 = New System.Windows.Forms.Panel
        Me.Label85 = New System.Windows.Forms.Label
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel31 = New System.Windows.Forms.Panel
        Me.Sheet5 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel20 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Panel32 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.SuperPanel4 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.Panel33 = New System.Windows.Forms.Panel
        Me.Sheet6 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel21 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.SuperPanel6 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel34 = New System.Windows.Forms.Panel
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.NumberTextBox6 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.NumberTextBox7 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.SuperLabel25 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Label100 = New System.Windows.Forms.Label
        Me.SuperTextBox10 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label101 = New System.Windows.Forms.Label
        Me.SuperComboBox3 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.SuperTextBox11 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.SuperTextBox12 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.DateTextBox7 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.DateTextBox8 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Panel39 = New System.Windows.Forms.Panel
        Me.Label105 = New System.Windows.Forms.Label
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel40 = New System.Windows.Forms.Panel
        Me.Sheet9 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel26 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.Panel41 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel
        Me.SuperPanel7 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.Panel42 = New System.Windows.Forms.Panel
        Me.Sheet10 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.SuperLabel27 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.rbn_Main = New C1.Win.C1Ribbon.C1Ribbon
        Me.ram_Main = New C1.Win.C1Ribbon.RibbonApplicationMenu
        Me.rbtn_side_終了 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonBottomToolBar1 = New C1.Win.C1Ribbon.RibbonBottomToolBar
        Me.RibbonConfigToolBar1 = New C1.Win.C1Ribbon.RibbonConfigToolBar
        Me.RibbonQat1 = New C1.Win.C1Ribbon.RibbonQat
        Me.rbtn_終了 = New C1.Win.C1Ribbon.RibbonButton
        Me.rbtn_設定 = New C1.Win.C1Ribbon.RibbonButton
        Me.rtab_ファイル = New C1.Win.C1Ribbon.RibbonTab
        Me.rgrp_終了 = New C1.Win.C1Ribbon.RibbonGroup
        Me.rgrp_空白 = New C1.Win.C1Ribbon.RibbonGroup
        Me.rgrp_インポート = New C1.Win.C1Ribbon.RibbonGroup
        Me.btn_インポート_2013形式 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator3 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.btn_インポート_2007形式 = New C1.Win.C1Ribbon.RibbonButton
        Me.btn_インポート_旧形式 = New C1.Win.C1Ribbon.RibbonButton
        Me.btn_インポート_旧形式_単一現場 = New C1.Win.C1Ribbon.RibbonButton
        Me.rgrp_エクスポート = New C1.Win.C1Ribbon.RibbonGroup
        Me.btn_エクスポート_2013形式 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator7 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.btn_エクスポート2007形式 = New C1.Win.C1Ribbon.RibbonButton
        Me.btn_エクスポート_旧形式 = New C1.Win.C1Ribbon.RibbonButton
        Me.rgrp_データベース = New C1.Win.C1Ribbon.RibbonGroup
        Me.rbtn_圧縮 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator6 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.rbnt_全現場消去 = New C1.Win.C1Ribbon.RibbonButton
        Me.rtab_ツール = New C1.Win.C1Ribbon.RibbonTab
        Me.rgrp_設定 = New C1.Win.C1Ribbon.RibbonGroup
        Me.rgrp_データ形式 = New C1.Win.C1Ribbon.RibbonGroup
        Me.rbtn_データ形式 = New C1.Win.C1Ribbon.RibbonButton
        Me.rgrp_施工条件登録 = New C1.Win.C1Ribbon.RibbonGroup
        Me.rbtn_施工条件登録 = New C1.Win.C1Ribbon.RibbonButton
        Me.rgrp_自動運転ツール = New C1.Win.C1Ribbon.RibbonGroup
        Me.rbtn_自動運転ツール = New C1.Win.C1Ribbon.RibbonButton
        Me.rtab_ヘルプ = New C1.Win.C1Ribbon.RibbonTab
        Me.rgrp_操作手順 = New C1.Win.C1Ribbon.RibbonGroup
        Me.rbtn_チュートリアル = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator4 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.rbtn_マニュアル = New C1.Win.C1Ribbon.RibbonButton
        Me.rgrp_サポート = New C1.Win.C1Ribbon.RibbonGroup
        Me.rbtn_最新版のダウンロード = New C1.Win.C1Ribbon.RibbonButton
        Me.rbtn_サポートホームページ = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator2 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.rbtn_Webお問い合わせ = New C1.Win.C1Ribbon.RibbonButton
        Me.rbtn_リモートサポート = New C1.Win.C1Ribbon.RibbonButton
        Me.rgrp_バージョン情報 = New C1.Win.C1Ribbon.RibbonGroup
        Me.rbtn_バージョン情報 = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonTopToolBar1 = New C1.Win.C1Ribbon.RibbonTopToolBar
        Me.dtbc_Main = New C1.Win.C1Command.C1DockingTab
        Me.dtab_現場検索 = New C1.Win.C1Command.C1DockingTabPage
        Me.dtab_杭一覧 = New C1.Win.C1Command.C1DockingTabPage
        Me.pnl_杭一覧 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.pnl_杭一覧_杭一覧 = New TELVOTOR.LanriVik.Control.SuperPanel
        Me.tlp_杭一覧 = New System.Windows.Forms.TableLayoutPanel
        Me.pnl_杭一覧_上 = New System.Windows.Forms.Panel
        Me.cbo_杭一覧_機種名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label107 = New System.Windows.Forms.Label
        Me.nud_杭一覧_羽根枚数 = New System.Windows.Forms.NumericUpDown
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_杭一覧_配合比 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txt_杭一覧_セメント比重 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txt_杭一覧_備考 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.SuperLabel4 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.cbo_杭一覧_担当者名 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.txt_杭一覧_住所 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt_杭一覧_現場名 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_杭一覧_施工開始日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.txt_杭一覧_施工終了日 = New TELVOTOR.LanriVik.Control.DateTextBox
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.tlp_杭一覧_杭一覧 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.sht_杭一覧 = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.pnl_杭一覧_日付範囲指定 = New System.Windows.Forms.Panel
        Me.cbo_杭一覧_日付終了 = New System.Windows.Forms.ComboBox
        Me.cbo_杭一覧_日付開始 = New System.Windows.Forms.ComboBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.rdo_杭一覧_日付_範囲指定 = New System.Windows.Forms.RadioButton
        Me.rdo_杭一覧_日付_全て = New System.Windows.Forms.RadioButton
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox杭一覧_優先順位 = New System.Windows.Forms.GroupBox
        Me.pnl_杭一覧2 = New System.Windows.Forms.Panel
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.pnl_杭一覧_固化材使用量 = New System.Windows.Forms.Panel
        Me.lbl_杭一覧_固化材使用量_単位 = New System.Windows.Forms.Label
        Me.lbl_杭一覧_固化材使用量 = New System.Windows.Forms.Label
        Me.txt_杭一覧_固化材使用量 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.pnl_杭一覧_トータル流量 = New System.Windows.Forms.Panel
        Me.lbl_杭一覧_トータル流量 = New System.Windows.Forms.Label
        Me.txt_杭一覧_トータル流量 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.lbl_杭一覧_トータル流量_単位 = New System.Windows.Forms.Label
        Me.pnl_杭一覧_杭総延長 = New System.Windows.Forms.Panel
        Me.Label55 = New System.Windows.Forms.Label
        Me.txt_杭一覧_杭総延長 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.SuperLabel3 = New TELVOTOR.LanriVik.Control.SuperLabel
        Me.dtab_GIタッチパネルデータ読込 = New C1.Win.C1Command.C1DockingTabPage
        Me.dtbc_柱状_CFカード読込 = New C1.Win.C1Command.C1DockingTabPage
        Me.dtbc_鋼管_CFカード読込 = New C1.Win.C1Command.C1DockingTabPage
        Me.dtbc_柱状_RS232メモリーカード読込 = New C1.Win.C1Command.C1DockingTabPage
        Me.dtbc_鋼管_RS232メモリーカード読込 = New C1.Win.C1Command.C1DockingTabPage
        Me.dtbc_担当者登録 = New C1.Win.C1Command.C1DockingTabPage
        Me.dtbc_機種登録 = New C1.Win.C1Command.C1DockingTabPage
        Me.sht_機種M = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.tol_機種M = New System.Windows.Forms.ToolStrip
        Me.btn_機種M_保存 = New System.Windows.Forms.ToolStripButton
        Me.btn_機種M_クリア = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_機種M_コピー = New System.Windows.Forms.ToolStripButton
        Me.btn_機種M_貼り付け = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_機種M_行追加 = New System.Windows.Forms.ToolStripButton
        Me.btn_機種M_行挿入 = New System.Windows.Forms.ToolStripButton
        Me.btn_機種M_行削除 = New System.Windows.Forms.ToolStripButton
        Me.sts_Main = New C1.Win.C1Ribbon.C1StatusBar
        Me.stlbl_データ形式 = New C1.Win.C1Ribbon.RibbonLabel
        Me.RibbonSeparator1 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.stlbl_メッセージ = New C1.Win.C1Ribbon.RibbonLabel
        Me.stprg_進捗 = New C1.Win.C1Ribbon.RibbonProgressBar
        Me.stlbl_日付 = New C1.Win.C1Ribbon.RibbonLabel
        Me.stlbl_時刻 = New C1.Win.C1Ribbon.RibbonLabel
        Me.cmn_現場検索.SuspendLayout()
        Me.cmn_杭一覧.SuspendLayout()
        Me.cmn_CF柱状_読込先.SuspendLayout()
        Me.cmn_CF柱状_保存先.SuspendLayout()
        Me.cmn_メモリ柱状_読込先.SuspendLayout()
        Me.cmn_メモリ柱状_保存先.SuspendLayout()
        Me.cmn_CF鋼管_読込先.SuspendLayout()
        Me.cmn_CF鋼管_保存先.SuspendLayout()
        Me.cmn_メモリ鋼管_読込先.SuspendLayout()
        Me.cmn_メモリ鋼管_保存先.SuspendLayout()
        CType(Me.pnl_現場検索, System.Windows.Forms.Control).SuspendLayout()
        Me.tlp_現場検索.SuspendLayout()
        Me.pnl_現場検索_上.SuspendLayout()
        Me.grp_現場検索_詳細条件.SuspendLayout()
        Me.Panel17.SuspendLayout()
        CType(Me.sht_現場一覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tol_現場検索.SuspendLayout()
        Me.tol_杭一覧.SuspendLayout()
        CType(Me.pnl_新タッチパネル, System.Windows.Forms.Control).SuspendLayout()
        Me.tlp_新タッチパネル.SuspendLayout()
        Me.pnl_新タッチパネル_上.SuspendLayout()
        CType(Me.nud_新タッチパネル_羽根枚数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel36.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.Panel37.SuspendLayout()
        CType(Me.sht_新タッチパネル_読込, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_タッチパネル_読込先.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.tlp_新タッチパネル_移動.SuspendLayout()
        CType(Me.pnl_新タッチパネル_移動, System.Windows.Forms.Control).SuspendLayout()
        Me.Panel43.SuspendLayout()
        CType(Me.sht_新タッチパネル_保存, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_タッチパネル_保存先.SuspendLayout()
        Me.tol_新タッチパネル.SuspendLayout()
        CType(Me.pnl_CF柱状, System.Windows.Forms.Control).SuspendLayout()
        Me.tlp_CF柱状.SuspendLayout()
        Me.pnl_CF柱状_上.SuspendLayout()
        CType(Me.nud_CF柱状_羽根枚数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel21.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.sht_CF柱状_読込, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.tlp_CF柱状_移動.SuspendLayout()
        CType(Me.pnl_CF柱状_移動, System.Windows.Forms.Control).SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.sht_CF柱状_保存, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tol_CF柱状.SuspendLayout()
        CType(Me.pnl_CF鋼管, System.Windows.Forms.Control).SuspendLayout()
        Me.tlp_CF鋼管.SuspendLayout()
        Me.pnl_CF鋼管_上.SuspendLayout()
        CType(Me.nud_CF鋼管_羽根枚数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel25.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.sht_CF鋼管_読込, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.tlp_CF鋼管_移動.SuspendLayout()
        CType(Me.pnl_CF鋼管_移動, System.Windows.Forms.Control).SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.sht_CF鋼管_保存, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tol_CF鋼管.SuspendLayout()
        CType(Me.pnl_メモリ柱状, System.Windows.Forms.Control).SuspendLayout()
        Me.tlp_メモリ柱状.SuspendLayout()
        Me.pnl_メモリ柱状_上.SuspendLayout()
        CType(Me.nud_メモリ柱状_羽根枚数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
    End Sub

End Class
