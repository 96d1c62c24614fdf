Partial Class PrintForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents chk_杭一覧_自動フォントサイズ As System.Windows.Forms.CheckBox
    Friend WithEvents grp_杭一覧_ヘッダー As System.Windows.Forms.GroupBox
    Friend WithEvents chk_杭一覧_現場名 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_杭一覧_住所 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_杭一覧_トータル流量 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_杭一覧_備考 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_杭一覧_施工期間 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_杭一覧_担当者 As System.Windows.Forms.CheckBox
    Friend WithEvents grp_杭一覧_フォント As System.Windows.Forms.GroupBox
    Friend WithEvents btn_杭一覧_リスト As System.Windows.Forms.Button
    Friend WithEvents btn_杭一覧_ヘッダー As System.Windows.Forms.Button
    Friend WithEvents btn_杭一覧_タイトル As System.Windows.Forms.Button
    Friend WithEvents btn_杭一覧_ページ番号 As System.Windows.Forms.Button
    Friend WithEvents grp_データ_フォント As System.Windows.Forms.GroupBox
    Friend WithEvents btn_データ_ページ番号 As System.Windows.Forms.Button
    Friend WithEvents btn_データ_リスト As System.Windows.Forms.Button
    Friend WithEvents btn_データ_ヘッダー As System.Windows.Forms.Button
    Friend WithEvents chk_データ_自動フォントサイズ As System.Windows.Forms.CheckBox
    Friend WithEvents btn_データ_タイトル As System.Windows.Forms.Button
    Friend WithEvents iml_Tab As System.Windows.Forms.ImageList
    Friend WithEvents fnd_Main As System.Windows.Forms.FontDialog
    Friend WithEvents btn_杭一覧_カラム As System.Windows.Forms.Button
    Friend WithEvents btn_データ_カラム As System.Windows.Forms.Button
    Friend WithEvents grp_区間指定 As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents num_データ_区間指定間隔 As System.Windows.Forms.NumericUpDown
    Friend WithEvents grp_データ_表示深度間隔 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_データ_0m基準 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_データ_開始位置基準 As System.Windows.Forms.RadioButton
    Friend WithEvents chk_データ_表示深度間隔 As System.Windows.Forms.CheckBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents num_データ_表示深度間隔 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cbo_杭一覧_リスト位置 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents cbo_データ_リスト位置 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents chk_杭一覧_杭総延長 As System.Windows.Forms.CheckBox
    Friend WithEvents tlt_Main As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_グラフ_方法2 As System.Windows.Forms.Label
    Friend WithEvents lbl_グラフ_方法1 As System.Windows.Forms.Label
    Friend WithEvents chk_杭一覧_ページ番号を描画 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_データ_ページ番号を描画 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_グラフ_ページ番号を描画 As System.Windows.Forms.CheckBox
    Friend WithEvents rdo_データ_全て As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_グラフ_全て As System.Windows.Forms.RadioButton
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents chk_杭一覧_均等割り As System.Windows.Forms.CheckBox

End Class
