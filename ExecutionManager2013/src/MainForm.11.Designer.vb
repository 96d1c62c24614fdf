Partial Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Sheet4 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txt_CF鋼管_施工終了日 As TELVOTOR.LanriVik.Control.DateTextBox
    Friend WithEvents txt_CF鋼管_施工開始日 As TELVOTOR.LanriVik.Control.DateTextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btn_CF鋼管_住所 As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents sht_CF鋼管_読込 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents btn_CF鋼管_全削除 As System.Windows.Forms.Button
    Friend WithEvents btn_CF鋼管_削除 As System.Windows.Forms.Button
    Friend WithEvents btn_CF鋼管_全追加 As System.Windows.Forms.Button
    Friend WithEvents btn_CF鋼管_追加 As System.Windows.Forms.Button
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents sht_CF鋼管_保存 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents txt_CF鋼管_現場No As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents btn_CF鋼管_検索 As System.Windows.Forms.Button
    Friend WithEvents SuperLabel6 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents SuperLabel7 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents SuperLabel9 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents SuperLabel10 As TELVOTOR.LanriVik.Control.SuperLabel
    Friend WithEvents txt_現場検索_現場名 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_現場検索_住所 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_現場検索_備考 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents cbo_現場検索_担当者名 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents txt_CF柱状_備考 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents cbo_CF柱状_担当者名 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents txt_CF柱状_住所 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_CF柱状_現場名 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_CF鋼管_備考 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents cbo_CF鋼管_担当者名 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents txt_CF鋼管_住所 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_CF鋼管_現場名 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents btn_現場検索_並べ替え As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_杭一覧_並べ替え As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_CF鋼管_クリア As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_CF柱状_クリア As System.Windows.Forms.ToolStripButton
End Class
