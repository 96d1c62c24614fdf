Partial Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SuperLabel12 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents sht_メモリ柱状_読込 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents btn_メモリ柱状_全削除 As System.Windows.Forms.Button
    Friend WithEvents btn_メモリ柱状_削除 As System.Windows.Forms.Button
    Friend WithEvents btn_メモリ柱状_全追加 As System.Windows.Forms.Button
    Friend WithEvents btn_メモリ柱状_追加 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents SuperLabel13 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents sht_メモリ柱状_保存 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents pnl_メモリ鋼管 As TELVOTOR.LanriVik.Control.SuperPanel
    Friend WithEvents txt_メモリ鋼管_備考 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents cbo_メモリ鋼管_担当者名 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents txt_メモリ鋼管_住所 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_メモリ鋼管_現場名 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_メモリ鋼管_現場No As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents btn_メモリ鋼管_検索 As System.Windows.Forms.Button
    Friend WithEvents txt_メモリ鋼管_施工終了日 As TELVOTOR.LanriVik.Control.DateTextBox
    Friend WithEvents txt_メモリ鋼管_施工開始日 As TELVOTOR.LanriVik.Control.DateTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btn_メモリ鋼管_住所 As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents SuperLabel15 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents sht_メモリ鋼管_読込 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents btn_メモリ鋼管_全削除 As System.Windows.Forms.Button
    Friend WithEvents btn_メモリ鋼管_削除 As System.Windows.Forms.Button
    Friend WithEvents btn_メモリ鋼管_全追加 As System.Windows.Forms.Button
    Friend WithEvents btn_メモリ鋼管_追加 As System.Windows.Forms.Button
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents SuperLabel16 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents sht_メモリ鋼管_保存 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents tol_メモリ鋼管 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_メモリ鋼管_表示 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_メモリ鋼管_DB保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_メモリ鋼管_クリア As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_メモリ鋼管_並べ替え As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_メモリ鋼管_読込先 As System.Windows.Forms.ToolStripButton
End Class
