Partial Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents btn_メモリ鋼管_ダンプ As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_杭一覧_高度な操作 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnu_杭一覧_現場の結合 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_杭一覧_現場の複製 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_杭一覧_杭を別の現場へ移動 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_現場検索_施工開始日 As System.Windows.Forms.Button
    Friend WithEvents btn_現場検索_施工終了日 As System.Windows.Forms.Button
    Friend WithEvents mnu_CF柱状_区間データ出力 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nud_CF柱状_羽根枚数 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents nud_CF鋼管_羽根枚数 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents nud_メモリ柱状_羽根枚数 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents nud_メモリ鋼管_羽根枚数 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents rdo_現場検索_詳細条件 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_現場検索_全て As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_現場検索_３か月以内 As System.Windows.Forms.RadioButton
    Friend WithEvents grp_現場検索_詳細条件 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_現場検索_１か月以内 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_杭一覧_その他操作 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnu_杭一覧_空の杭を１本作成 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tim_toolTipClose As System.Windows.Forms.Timer
    Friend WithEvents btn_杭一覧_元に戻す As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_杭一覧_アライブExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents btn_CF鋼管_継ぎ杭ヘルプ As System.Windows.Forms.Button
    Friend WithEvents btn_メモリ鋼管_継ぎ杭ヘルプ As System.Windows.Forms.Button
    Friend WithEvents mnu_杭一覧_杭の結合 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF柱状_ファイルをメモ帳で開く As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF鋼管_保存先_ファイルをメモ帳で開く As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF柱状_保存先_ファイルをメモ帳で開く As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF鋼管_読込先_ファイルをメモ帳で開く As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_現場検索_上部切替 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_杭一覧_上部切替 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_CF柱状_上部切替 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_CF鋼管_上部切替 As System.Windows.Forms.ToolStripButton
End Class
