Imports TELVOTOR.LanriVik.Control

Partial Class PrintForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents chk_データ_均等割り As System.Windows.Forms.CheckBox
    Friend WithEvents tab_区間グラフ As System.Windows.Forms.TabPage
    Friend WithEvents chk_区間_印刷する As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_区間グラフ As TELVOTOR.LanriVik.Control.SuperPanel
    Friend WithEvents chk_区間_ページ番号を描画 As System.Windows.Forms.CheckBox
    Friend WithEvents grp_区間_印刷対象 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_区間_全て As System.Windows.Forms.RadioButton
    Friend WithEvents pnl_区間_個別指定 As System.Windows.Forms.Panel
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents pnl_区間_範囲指定 As System.Windows.Forms.Panel
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents rdo_区間_個別指定 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_区間_範囲指定 As System.Windows.Forms.RadioButton
    Friend WithEvents grp_区間_印刷の方法 As System.Windows.Forms.GroupBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents btn_区間_ページ設定 As System.Windows.Forms.Button
    Friend WithEvents btn_区間_項目設定 As System.Windows.Forms.Button
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents btn_杭一覧_杭一覧設定 As System.Windows.Forms.Button
    Friend WithEvents cbo_データ_個別指定_号棟杭番3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_データ_個別指定_号棟杭番1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_データ_個別指定_号棟杭番2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_データ_範囲指定_号棟杭番_終了 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_データ_範囲指定_号棟杭番_開始 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_データ_個別指定_号棟杭番4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_グラフ_個別指定_号棟杭番1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_グラフ_範囲指定_号棟杭番_終了 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_グラフ_範囲指定_号棟杭番_開始 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_グラフ_個別指定_号棟杭番4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_グラフ_個別指定_号棟杭番3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_グラフ_個別指定_号棟杭番2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_区間_個別指定_号棟杭番1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_区間_範囲指定_号棟杭番_終了 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_区間_範囲指定_号棟杭番_開始 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_区間_個別指定_号棟杭番3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_区間_個別指定_号棟杭番4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_区間_個別指定_号棟杭番2 As System.Windows.Forms.ComboBox
    Friend WithEvents chk_データ_深度頂点 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_データ_頂点表示設定 As System.Windows.Forms.Button
    Friend WithEvents pic_グラフ_方法1 As ExecutionManager2013.MyPicBox
    Friend WithEvents pic_グラフ_方法2 As ExecutionManager2013.MyPicBox
    Friend WithEvents pic_区間_方法2 As ExecutionManager2013.MyPicBox
    Friend WithEvents pic_区間_方法1 As ExecutionManager2013.MyPicBox
End Class
