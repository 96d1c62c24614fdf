Partial Class SettingsForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.tbc_Main = New System.Windows.Forms.TabControl
        Me.tab_使用メディア = New System.Windows.Forms.TabPage
        Me.grp_γデータ = New System.Windows.Forms.GroupBox
        Me.chk_γデータ_破損データの補正 = New System.Windows.Forms.CheckBox
        Me.chk_新タッチパネルデータ利用 = New System.Windows.Forms.CheckBox
        Me.cbo_階層_ファイルパターン = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.grp_CFカード = New System.Windows.Forms.GroupBox
        Me.chk_その他_読込時エラー無視 = New System.Windows.Forms.CheckBox
        Me.chk_破損データの補正 = New System.Windows.Forms.CheckBox
        Me.lbl_階層_ファイルパターン = New System.Windows.Forms.Label
        Me.cbo_区間_ファイルパターン = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.chk_CFカードを利用する = New System.Windows.Forms.CheckBox
        Me.lbl_区間_ファイルパターン = New System.Windows.Forms.Label
        Me.grp_メモリカード = New System.Windows.Forms.GroupBox
        Me.chk_メモリ_アドレス補正 = New System.Windows.Forms.CheckBox
        Me.btn_接続ポート検索 = New System.Windows.Forms.Button
        Me.cbo_SerialPort = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grp_メモリ_アドレス補正 = New System.Windows.Forms.GroupBox
        Me.chk_メモリ_常に補正 = New System.Windows.Forms.CheckBox
        Me.chk_メモリ_補正不能削除 = New System.Windows.Forms.CheckBox
        Me.chk_メモリカードを利用する = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbo_ファイルパターン = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.tab_表示 = New System.Windows.Forms.TabPage
        Me.grp_外観 = New System.Windows.Forms.GroupBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.cbo_リボンテーマ = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.chk_起動時にリストアップ = New System.Windows.Forms.CheckBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.grp_表示_号棟杭番別名表示 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.txt_表示_別名杭番 = New System.Windows.Forms.TextBox
        Me.txt_表示_別名号棟 = New System.Windows.Forms.TextBox
        Me.chk_表示_号棟杭番別名表示 = New System.Windows.Forms.CheckBox
        Me.chk_表示_日時 = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.chk_表示_IMEの制御 = New System.Windows.Forms.CheckBox
        Me.chk_グラデーション = New System.Windows.Forms.CheckBox
        Me.cbo_文字の大きさ = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbo_タブの概観 = New System.Windows.Forms.ComboBox
        Me.chk_ツールバーボタン文字 = New System.Windows.Forms.CheckBox
        Me.tab_フィルタリング = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lst_フィルタリング_優先順位 = New System.Windows.Forms.ListBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btn_フィルタリング_優先順位_下 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.btn_フィルタリング_優先順位_上 = New System.Windows.Forms.Button
        Me.chk_フィルタリング_時間重複_有効 = New System.Windows.Forms.CheckBox
        Me.grp_フィルタリング_フィード速度 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt_フィルタリング_フィード速度_置換 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.rdo_フィルタリング_フィード速度_置換 = New System.Windows.Forms.RadioButton
        Me.rdo_フィルタリング_フィード速度_消す = New System.Windows.Forms.RadioButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_フィルタリング_フィード速度_条件 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.chk_フィルタリング_フィード速度_有効 = New System.Windows.Forms.CheckBox
        Me.grp_フィルタリング_深度 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_フィルタリング_深度_置換 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.rdo_フィルタリング_深度_置換 = New System.Windows.Forms.RadioButton
        Me.rdo_フィルタリング_深度_消す = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_フィルタリング_深度_条件 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chk_フィルタリング_深度_有効 = New System.Windows.Forms.CheckBox
        Me.tab_杭一覧 = New System.Windows.Forms.TabPage
        Me.chk_杭一覧_引抜除外 = New System.Windows.Forms.CheckBox
        Me.lbl_着底範囲 = New System.Windows.Forms.Label
        Me.cbo_杭一覧_着底範囲 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.cbo_杭一覧_断面積_小数点桁数 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.cbo_杭一覧_断面積_小数点処理 = New TELVOTOR.LanriVik.Control.SuperComboBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.chk_杭一覧_セメント比重編集 = New System.Windows.Forms.CheckBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.chk_杭一覧_目標設定 = New System.Windows.Forms.CheckBox
        Me.cbo_杭一覧_深度最大種類 = New System.Windows.Forms.ComboBox
        Me.chk_杭一覧_自動杭番 = New System.Windows.Forms.CheckBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.chk_杭一覧_着点最大値 = New System.Windows.Forms.CheckBox
        Me.chk_杭一覧の最大値表示の除外深度設定 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.grp_杭一覧の最大値表示の除外深度設定 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_杭一覧_深度開始 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txt_杭一覧_深度終了 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.chk_杭一覧_号棟杭番編集可 = New System.Windows.Forms.CheckBox
        Me.tab_区間 = New System.Windows.Forms.TabPage
        Me.Label30 = New System.Windows.Forms.Label
        Me.chk_区間_グラフ表示 = New System.Windows.Forms.CheckBox
        Me.tab_階層 = New System.Windows.Forms.TabPage
        Me.chk_階層_回転トルク値を1回降りるときのみの値にする = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.chk_階層_小数点位置調整 = New System.Windows.Forms.CheckBox
        Me.tab_DB設定 = New System.Windows.Forms.TabPage
        Me.btn_共有設定_初期化 = New System.Windows.Forms.Button
        Me.btn_共有設定_ファイルの場所を開く = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.btn_SQLite_Datasource = New System.Windows.Forms.Button
        Me.txt_SQLite_Datasource = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.tab_その他 = New System.Windows.Forms.TabPage
        Me.chk_施工データ編集リアルタイムグラフ描画 = New System.Windows.Forms.CheckBox
        Me.chk_その他_開発者モード = New System.Windows.Forms.CheckBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.cbo_その他_更新確認間隔 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.chk_更新通知 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chk_その他_旧施工管理システム連携 = New System.Windows.Forms.CheckBox
        Me.grp_その他_固化材使用量 = New System.Windows.Forms.GroupBox
        Me.txt_その他_配合比 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.txt_その他_セメント比重 = New TELVOTOR.LanriVik.Control.NumberTextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.num_その他_羽根枚数 = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_キャンセル = New System.Windows.Forms.Button
        Me.tlt_Main = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_インポート = New System.Windows.Forms.Button
        Me.btn_エクスポート = New System.Windows.Forms.Button
        Me.sfd_export = New System.Windows.Forms.SaveFileDialog
        Me.ofd_import = New System.Windows.Forms.OpenFileDialog
        Me.btn_初期化 = New System.Windows.Forms.Button
        Me.ofd_FB_Database = New System.Windows.Forms.OpenFileDialog
        Me.ofd_SQLite_Datasource = New System.Windows.Forms.OpenFileDialog
        Me.tbc_Main.SuspendLayout()
        Me.tab_使用メディア.SuspendLayout()
        Me.grp_γデータ.SuspendLayout()
        Me.grp_CFカード.SuspendLayout()
        Me.grp_メモリカード.SuspendLayout()
        Me.grp_メモリ_アドレス補正.SuspendLayout()
        Me.tab_表示.SuspendLayout()
        Me.grp_外観.SuspendLayout()
        Me.grp_表示_号棟杭番別名表示.SuspendLayout()
        Me.tab_フィルタリング.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grp_フィルタリング_フィード速度.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grp_フィルタリング_深度.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tab_杭一覧.SuspendLayout()
        Me.grp_杭一覧の最大値表示の除外深度設定.SuspendLayout()
        Me.tab_区間.SuspendLayout()
        Me.tab_階層.SuspendLayout()
        Me.tab_DB設定.SuspendLayout()
        Me.tab_その他.SuspendLayout()
        Me.grp_その他_固化材使用量.SuspendLayout()
        CType(Me.num_その他_羽根枚数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbc_Main
        '
        resources.ApplyResources(Me.tbc_Main, "tbc_Main")
        Me.tbc_Main.Controls.Add(Me.tab_使用メディア)
        Me.tbc_Main.Controls.Add(Me.tab_表示)
        Me.tbc_Main.Controls.Add(Me.tab_フィルタリング)
        Me.tbc_Main.Controls.Add(Me.tab_杭一覧)
        Me.tbc_Main.Controls.Add(Me.tab_区間)
        Me.tbc_Main.Controls.Add(Me.tab_階層)
        Me.tbc_Main.Controls.Add(Me.tab_DB設定)
        Me.tbc_Main.Controls.Add(Me.tab_その他)
        Me.tbc_Main.Name = "tbc_Main"
        Me.tbc_Main.SelectedIndex = 0
        '
        'tab_使用メディア
        '
        Me.tab_使用メディア.BackColor = System.Drawing.SystemColors.Control
        Me.tab_使用メディア.Controls.Add(Me.grp_γデータ)
        Me.tab_使用メディア.Controls.Add(Me.chk_新タッチパネルデータ利用)
        Me.tab_使用メディア.Controls.Add(Me.cbo_階層_ファイルパターン)
        Me.tab_使用メディア.Controls.Add(Me.grp_CFカード)
        Me.tab_使用メディア.Controls.Add(Me.lbl_階層_ファイルパターン)
        Me.tab_使用メディア.Controls.Add(Me.cbo_区間_ファイルパターン)
        Me.tab_使用メディア.Controls.Add(Me.chk_CFカードを利用する)
        Me.tab_使用メディア.Controls.Add(Me.lbl_区間_ファイルパターン)
        Me.tab_使用メディア.Controls.Add(Me.grp_メモリカード)
        Me.tab_使用メディア.Controls.Add(Me.chk_メモリカードを利用する)
        Me.tab_使用メディア.Controls.Add(Me.Label4)
        Me.tab_使用メディア.Controls.Add(Me.cbo_ファイルパターン)
        resources.ApplyResources(Me.tab_使用メディア, "tab_使用メディア")
        Me.tab_使用メディア.Name = "tab_使用メディア"
        '
        'grp_γデータ
        '
        Me.grp_γデータ.Controls.Add(Me.chk_γデータ_破損データの補正)
        resources.ApplyResources(Me.grp_γデータ, "grp_γデータ")
        Me.grp_γデータ.Name = "grp_γデータ"
        Me.grp_γデータ.TabStop = False
        '
        'chk_γデータ_破損データの補正
        '
        resources.ApplyResources(Me.chk_γデータ_破損データの補正, "chk_γデータ_破損データの補正")
        Me.chk_γデータ_破損データの補正.Name = "chk_γデータ_破損データの補正"
        Me.chk_γデータ_破損データの補正.UseVisualStyleBackColor = True
        '
        'chk_新タッチパネルデータ利用
        '
        resources.ApplyResources(Me.chk_新タッチパネルデータ利用, "chk_新タッチパネルデータ利用")
        Me.chk_新タッチパネルデータ利用.Checked = True
        Me.chk_新タッチパネルデータ利用.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_新タッチパネルデータ利用.Name = "chk_新タッチパネルデータ利用"
        Me.chk_新タッチパネルデータ利用.UseVisualStyleBackColor = True
        '
        'cbo_階層_ファイルパターン
        '
        Me.cbo_階層_ファイルパターン.CancelKeypressEnabled = True
        Me.cbo_階層_ファイルパターン.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_階層_ファイルパターン.FocusedColoring = True
        Me.cbo_階層_ファイルパターン.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_階層_ファイルパターン.ForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_階層_ファイルパターン.FormattingEnabled = True
        Me.cbo_階層_ファイルパターン.InputLimit = CType(0, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.cbo_階層_ファイルパターン.Items.AddRange(New Object() {resources.GetString("cbo_階層_ファイルパターン.Items")})
        resources.ApplyResources(Me.cbo_階層_ファイルパターン, "cbo_階層_ファイルパターン")
        Me.cbo_階層_ファイルパターン.Name = "cbo_階層_ファイルパターン"
        Me.cbo_階層_ファイルパターン.SelectAllAtMouseClick = False
        '
        'grp_CFカード
        '
        Me.grp_CFカード.Controls.Add(Me.chk_その他_読込時エラー無視)
        Me.grp_CFカード.Controls.Add(Me.chk_破損データの補正)
        resources.ApplyResources(Me.grp_CFカード, "grp_CFカード")
        Me.grp_CFカード.Name = "grp_CFカード"
        Me.grp_CFカード.TabStop = False
        '
        'chk_その他_読込時エラー無視
        '
        resources.ApplyResources(Me.chk_その他_読込時エラー無視, "chk_その他_読込時エラー無視")
        Me.chk_その他_読込時エラー無視.Name = "chk_その他_読込時エラー無視"
        Me.chk_その他_読込時エラー無視.UseVisualStyleBackColor = True
        '
        'chk_破損データの補正
        '
        resources.ApplyResources(Me.chk_破損データの補正, "chk_破損データの補正")
        Me.chk_破損データの補正.Name = "chk_破損データの補正"
        Me.chk_破損データの補正.UseVisualStyleBackColor = True
        '
        'lbl_階層_ファイルパターン
        '
        resources.ApplyResources(Me.lbl_階層_ファイルパターン, "lbl_階層_ファイルパターン")
        Me.lbl_階層_ファイルパターン.Name = "lbl_階層_ファイルパターン"
        '
        'cbo_区間_ファイルパターン
        '
        Me.cbo_区間_ファイルパターン.CancelKeypressEnabled = True
        Me.cbo_区間_ファイルパターン.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_区間_ファイルパターン.FocusedColoring = True
        Me.cbo_区間_ファイルパターン.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_区間_ファイルパターン.ForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_区間_ファイルパターン.FormattingEnabled = True
        Me.cbo_区間_ファイルパターン.InputLimit = CType(0, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.cbo_区間_ファイルパターン.Items.AddRange(New Object() {resources.GetString("cbo_区間_ファイルパターン.Items")})
        resources.ApplyResources(Me.cbo_区間_ファイルパターン, "cbo_区間_ファイルパターン")
        Me.cbo_区間_ファイルパターン.Name = "cbo_区間_ファイルパターン"
        Me.cbo_区間_ファイルパターン.SelectAllAtMouseClick = False
        '
        'chk_CFカードを利用する
        '
        resources.ApplyResources(Me.chk_CFカードを利用する, "chk_CFカードを利用する")
        Me.chk_CFカードを利用する.Checked = True
        Me.chk_CFカードを利用する.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_CFカードを利用する.Name = "chk_CFカードを利用する"
        Me.chk_CFカードを利用する.UseVisualStyleBackColor = True
        '
        'lbl_区間_ファイルパターン
        '
        resources.ApplyResources(Me.lbl_区間_ファイルパターン, "lbl_区間_ファイルパターン")
        Me.lbl_区間_ファイルパターン.Name = "lbl_区間_ファイルパターン"
        '
        'grp_メモリカード
        '
        Me.grp_メモリカード.Controls.Add(Me.chk_メモリ_アドレス補正)
        Me.grp_メモリカード.Controls.Add(Me.btn_接続ポート検索)
        Me.grp_メモリカード.Controls.Add(Me.cbo_SerialPort)
        Me.grp_メモリカード.Controls.Add(Me.Label1)
        Me.grp_メモリカード.Controls.Add(Me.grp_メモリ_アドレス補正)
        resources.ApplyResources(Me.grp_メモリカード, "grp_メモリカード")
        Me.grp_メモリカード.Name = "grp_メモリカード"
        Me.grp_メモリカード.TabStop = False
        '
        'chk_メモリ_アドレス補正
        '
        resources.ApplyResources(Me.chk_メモリ_アドレス補正, "chk_メモリ_アドレス補正")
        Me.chk_メモリ_アドレス補正.Name = "chk_メモリ_アドレス補正"
        Me.chk_メモリ_アドレス補正.UseVisualStyleBackColor = True
        '
        'btn_接続ポート検索
        '
        resources.ApplyResources(Me.btn_接続ポート検索, "btn_接続ポート検索")
        Me.btn_接続ポート検索.Name = "btn_接続ポート検索"
        Me.btn_接続ポート検索.UseVisualStyleBackColor = True
        '
        'cbo_SerialPort
        '
        Me.cbo_SerialPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_SerialPort.FormattingEnabled = True
        resources.ApplyResources(Me.cbo_SerialPort, "cbo_SerialPort")
        Me.cbo_SerialPort.Name = "cbo_SerialPort"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'grp_メモリ_アドレス補正
        '
        Me.grp_メモリ_アドレス補正.Controls.Add(Me.chk_メモリ_常に補正)
        Me.grp_メモリ_アドレス補正.Controls.Add(Me.chk_メモリ_補正不能削除)
        resources.ApplyResources(Me.grp_メモリ_アドレス補正, "grp_メモリ_アドレス補正")
        Me.grp_メモリ_アドレス補正.Name = "grp_メモリ_アドレス補正"
        Me.grp_メモリ_アドレス補正.TabStop = False
        '
        'chk_メモリ_常に補正
        '
        resources.ApplyResources(Me.chk_メモリ_常に補正, "chk_メモリ_常に補正")
        Me.chk_メモリ_常に補正.Name = "chk_メモリ_常に補正"
        Me.chk_メモリ_常に補正.UseVisualStyleBackColor = True
        '
        'chk_メモリ_補正不能削除
        '
        resources.ApplyResources(Me.chk_メモリ_補正不能削除, "chk_メモリ_補正不能削除")
        Me.chk_メモリ_補正不能削除.Name = "chk_メモリ_補正不能削除"
        Me.chk_メモリ_補正不能削除.UseVisualStyleBackColor = True
        '
        'chk_メモリカードを利用する
        '
        resources.ApplyResources(Me.chk_メモリカードを利用する, "chk_メモリカードを利用する")
        Me.chk_メモリカードを利用する.Checked = True
        Me.chk_メモリカードを利用する.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_メモリカードを利用する.Name = "chk_メモリカードを利用する"
        Me.chk_メモリカードを利用する.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cbo_ファイルパターン
        '
        Me.cbo_ファイルパターン.CancelKeypressEnabled = True
        Me.cbo_ファイルパターン.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_ファイルパターン.FocusedColoring = True
        Me.cbo_ファイルパターン.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_ファイルパターン.ForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_ファイルパターン.FormattingEnabled = True
        Me.cbo_ファイルパターン.InputLimit = CType(0, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.cbo_ファイルパターン.Items.AddRange(New Object() {resources.GetString("cbo_ファイルパターン.Items")})
        resources.ApplyResources(Me.cbo_ファイルパターン, "cbo_ファイルパターン")
        Me.cbo_ファイルパターン.Name = "cbo_ファイルパターン"
        Me.cbo_ファイルパターン.SelectAllAtMouseClick = False
        '
        'tab_表示
        '
        Me.tab_表示.BackColor = System.Drawing.SystemColors.Control
        Me.tab_表示.Controls.Add(Me.grp_外観)
        Me.tab_表示.Controls.Add(Me.Label36)
        Me.tab_表示.Controls.Add(Me.chk_起動時にリストアップ)
        Me.tab_表示.Controls.Add(Me.Label35)
        Me.tab_表示.Controls.Add(Me.grp_表示_号棟杭番別名表示)
        Me.tab_表示.Controls.Add(Me.chk_表示_号棟杭番別名表示)
        Me.tab_表示.Controls.Add(Me.chk_表示_日時)
        Me.tab_表示.Controls.Add(Me.Label28)
        Me.tab_表示.Controls.Add(Me.chk_表示_IMEの制御)
        Me.tab_表示.Controls.Add(Me.chk_グラデーション)
        Me.tab_表示.Controls.Add(Me.cbo_文字の大きさ)
        Me.tab_表示.Controls.Add(Me.Label3)
        Me.tab_表示.Controls.Add(Me.Label2)
        Me.tab_表示.Controls.Add(Me.cbo_タブの概観)
        Me.tab_表示.Controls.Add(Me.chk_ツールバーボタン文字)
        resources.ApplyResources(Me.tab_表示, "tab_表示")
        Me.tab_表示.Name = "tab_表示"
        '
        'grp_外観
        '
        Me.grp_外観.Controls.Add(Me.Label37)
        Me.grp_外観.Controls.Add(Me.cbo_リボンテーマ)
        resources.ApplyResources(Me.grp_外観, "grp_外観")
        Me.grp_外観.Name = "grp_外観"
        Me.grp_外観.TabStop = False
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'cbo_リボンテーマ
        '
        Me.cbo_リボンテーマ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_リボンテーマ.FormattingEnabled = True
        resources.ApplyResources(Me.cbo_リボンテーマ, "cbo_リボンテーマ")
        Me.cbo_リボンテーマ.Name = "cbo_リボンテーマ"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.Red
        Me.Label36.Name = "Label36"
        '
        'chk_起動時にリストアップ
        '
        resources.ApplyResources(Me.chk_起動時にリストアップ, "chk_起動時にリストアップ")
        Me.chk_起動時にリストアップ.Name = "chk_起動時にリストアップ"
        Me.chk_起動時にリストアップ.UseVisualStyleBackColor = True
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.ForeColor = System.Drawing.Color.Red
        Me.Label35.Name = "Label35"
        '
        'grp_表示_号棟杭番別名表示
        '
        Me.grp_表示_号棟杭番別名表示.Controls.Add(Me.Label34)
        Me.grp_表示_号棟杭番別名表示.Controls.Add(Me.Label33)
        Me.grp_表示_号棟杭番別名表示.Controls.Add(Me.txt_表示_別名杭番)
        Me.grp_表示_号棟杭番別名表示.Controls.Add(Me.txt_表示_別名号棟)
        resources.ApplyResources(Me.grp_表示_号棟杭番別名表示, "grp_表示_号棟杭番別名表示")
        Me.grp_表示_号棟杭番別名表示.Name = "grp_表示_号棟杭番別名表示"
        Me.grp_表示_号棟杭番別名表示.TabStop = False
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'txt_表示_別名杭番
        '
        resources.ApplyResources(Me.txt_表示_別名杭番, "txt_表示_別名杭番")
        Me.txt_表示_別名杭番.Name = "txt_表示_別名杭番"
        '
        'txt_表示_別名号棟
        '
        resources.ApplyResources(Me.txt_表示_別名号棟, "txt_表示_別名号棟")
        Me.txt_表示_別名号棟.Name = "txt_表示_別名号棟"
        '
        'chk_表示_号棟杭番別名表示
        '
        resources.ApplyResources(Me.chk_表示_号棟杭番別名表示, "chk_表示_号棟杭番別名表示")
        Me.chk_表示_号棟杭番別名表示.Name = "chk_表示_号棟杭番別名表示"
        Me.chk_表示_号棟杭番別名表示.UseVisualStyleBackColor = True
        '
        'chk_表示_日時
        '
        resources.ApplyResources(Me.chk_表示_日時, "chk_表示_日時")
        Me.chk_表示_日時.Name = "chk_表示_日時"
        Me.chk_表示_日時.UseVisualStyleBackColor = True
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Name = "Label28"
        '
        'chk_表示_IMEの制御
        '
        resources.ApplyResources(Me.chk_表示_IMEの制御, "chk_表示_IMEの制御")
        Me.chk_表示_IMEの制御.Name = "chk_表示_IMEの制御"
        Me.chk_表示_IMEの制御.UseVisualStyleBackColor = True
        '
        'chk_グラデーション
        '
        resources.ApplyResources(Me.chk_グラデーション, "chk_グラデーション")
        Me.chk_グラデーション.Name = "chk_グラデーション"
        Me.chk_グラデーション.UseVisualStyleBackColor = True
        '
        'cbo_文字の大きさ
        '
        Me.cbo_文字の大きさ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_文字の大きさ.FormattingEnabled = True
        resources.ApplyResources(Me.cbo_文字の大きさ, "cbo_文字の大きさ")
        Me.cbo_文字の大きさ.Name = "cbo_文字の大きさ"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cbo_タブの概観
        '
        Me.cbo_タブの概観.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_タブの概観.FormattingEnabled = True
        resources.ApplyResources(Me.cbo_タブの概観, "cbo_タブの概観")
        Me.cbo_タブの概観.Name = "cbo_タブの概観"
        '
        'chk_ツールバーボタン文字
        '
        resources.ApplyResources(Me.chk_ツールバーボタン文字, "chk_ツールバーボタン文字")
        Me.chk_ツールバーボタン文字.Name = "chk_ツールバーボタン文字"
        Me.chk_ツールバーボタン文字.UseVisualStyleBackColor = True
        '
        'tab_フィルタリング
        '
        Me.tab_フィルタリング.BackColor = System.Drawing.SystemColors.Control
        Me.tab_フィルタリング.Controls.Add(Me.Label23)
        Me.tab_フィルタリング.Controls.Add(Me.Panel1)
        Me.tab_フィルタリング.Controls.Add(Me.chk_フィルタリング_時間重複_有効)
        Me.tab_フィルタリング.Controls.Add(Me.grp_フィルタリング_フィード速度)
        Me.tab_フィルタリング.Controls.Add(Me.chk_フィルタリング_フィード速度_有効)
        Me.tab_フィルタリング.Controls.Add(Me.grp_フィルタリング_深度)
        Me.tab_フィルタリング.Controls.Add(Me.chk_フィルタリング_深度_有効)
        resources.ApplyResources(Me.tab_フィルタリング, "tab_フィルタリング")
        Me.tab_フィルタリング.Name = "tab_フィルタリング"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Name = "Label23"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lst_フィルタリング_優先順位)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.btn_フィルタリング_優先順位_下)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.btn_フィルタリング_優先順位_上)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'lst_フィルタリング_優先順位
        '
        Me.lst_フィルタリング_優先順位.FormattingEnabled = True
        resources.ApplyResources(Me.lst_フィルタリング_優先順位, "lst_フィルタリング_優先順位")
        Me.lst_フィルタリング_優先順位.Items.AddRange(New Object() {resources.GetString("lst_フィルタリング_優先順位.Items"), resources.GetString("lst_フィルタリング_優先順位.Items1")})
        Me.lst_フィルタリング_優先順位.Name = "lst_フィルタリング_優先順位"
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'btn_フィルタリング_優先順位_下
        '
        resources.ApplyResources(Me.btn_フィルタリング_優先順位_下, "btn_フィルタリング_優先順位_下")
        Me.btn_フィルタリング_優先順位_下.Name = "btn_フィルタリング_優先順位_下"
        Me.btn_フィルタリング_優先順位_下.UseVisualStyleBackColor = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'btn_フィルタリング_優先順位_上
        '
        resources.ApplyResources(Me.btn_フィルタリング_優先順位_上, "btn_フィルタリング_優先順位_上")
        Me.btn_フィルタリング_優先順位_上.Name = "btn_フィルタリング_優先順位_上"
        Me.btn_フィルタリング_優先順位_上.UseVisualStyleBackColor = True
        '
        'chk_フィルタリング_時間重複_有効
        '
        resources.ApplyResources(Me.chk_フィルタリング_時間重複_有効, "chk_フィルタリング_時間重複_有効")
        Me.chk_フィルタリング_時間重複_有効.Name = "chk_フィルタリング_時間重複_有効"
        Me.tlt_Main.SetToolTip(Me.chk_フィルタリング_時間重複_有効, resources.GetString("chk_フィルタリング_時間重複_有効.ToolTip"))
        Me.chk_フィルタリング_時間重複_有効.UseVisualStyleBackColor = True
        '
        'grp_フィルタリング_フィード速度
        '
        Me.grp_フィルタリング_フィード速度.Controls.Add(Me.GroupBox3)
        Me.grp_フィルタリング_フィード速度.Controls.Add(Me.Label11)
        Me.grp_フィルタリング_フィード速度.Controls.Add(Me.txt_フィルタリング_フィード速度_条件)
        Me.grp_フィルタリング_フィード速度.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.grp_フィルタリング_フィード速度, "grp_フィルタリング_フィード速度")
        Me.grp_フィルタリング_フィード速度.Name = "grp_フィルタリング_フィード速度"
        Me.grp_フィルタリング_フィード速度.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txt_フィルタリング_フィード速度_置換)
        Me.GroupBox3.Controls.Add(Me.rdo_フィルタリング_フィード速度_置換)
        Me.GroupBox3.Controls.Add(Me.rdo_フィルタリング_フィード速度_消す)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txt_フィルタリング_フィード速度_置換
        '
        Me.txt_フィルタリング_フィード速度_置換.AllowDecimal = True
        Me.txt_フィルタリング_フィード速度_置換.ColoringOnEdit = False
        Me.txt_フィルタリング_フィード速度_置換.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_フィルタリング_フィード速度_置換.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_フィルタリング_フィード速度_置換.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_フィルタリング_フィード速度_置換.ColumnsLimitLineCount = 48
        Me.txt_フィルタリング_フィード速度_置換.ColumnsLimitLineVisible = False
        Me.txt_フィルタリング_フィード速度_置換.Comma = False
        Me.txt_フィルタリング_フィード速度_置換.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_フィルタリング_フィード速度_置換.DoNotChangeColorAtDisable = False
        Me.txt_フィルタリング_フィード速度_置換.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_フィルタリング_フィード速度_置換.FixOddOrEven = CType(0, TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven)
        Me.txt_フィルタリング_フィード速度_置換.FixOddOrEvenValid = False
        Me.txt_フィルタリング_フィード速度_置換.FixPlace = 2
        Me.txt_フィルタリング_フィード速度_置換.FixPlaceValid = False
        Me.txt_フィルタリング_フィード速度_置換.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_フィルタリング_フィード速度_置換.FocusedColoring = True
        Me.txt_フィルタリング_フィード速度_置換.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_フィルタリング_フィード速度_置換, "txt_フィルタリング_フィード速度_置換")
        Me.txt_フィルタリング_フィード速度_置換.InputLimit = CType(3, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.txt_フィルタリング_フィード速度_置換.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_フィルタリング_フィード速度_置換.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_フィルタリング_フィード速度_置換.Name = "txt_フィルタリング_フィード速度_置換"
        Me.txt_フィルタリング_フィード速度_置換.SelectAllAtMouseClick = False
        Me.txt_フィルタリング_フィード速度_置換.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_フィルタリング_フィード速度_置換.YenMark = False
        '
        'rdo_フィルタリング_フィード速度_置換
        '
        resources.ApplyResources(Me.rdo_フィルタリング_フィード速度_置換, "rdo_フィルタリング_フィード速度_置換")
        Me.rdo_フィルタリング_フィード速度_置換.Name = "rdo_フィルタリング_フィード速度_置換"
        Me.rdo_フィルタリング_フィード速度_置換.TabStop = True
        Me.rdo_フィルタリング_フィード速度_置換.UseVisualStyleBackColor = True
        '
        'rdo_フィルタリング_フィード速度_消す
        '
        resources.ApplyResources(Me.rdo_フィルタリング_フィード速度_消す, "rdo_フィルタリング_フィード速度_消す")
        Me.rdo_フィルタリング_フィード速度_消す.Name = "rdo_フィルタリング_フィード速度_消す"
        Me.rdo_フィルタリング_フィード速度_消す.TabStop = True
        Me.rdo_フィルタリング_フィード速度_消す.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txt_フィルタリング_フィード速度_条件
        '
        Me.txt_フィルタリング_フィード速度_条件.AllowDecimal = True
        Me.txt_フィルタリング_フィード速度_条件.ColoringOnEdit = False
        Me.txt_フィルタリング_フィード速度_条件.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_フィルタリング_フィード速度_条件.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_フィルタリング_フィード速度_条件.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_フィルタリング_フィード速度_条件.ColumnsLimitLineCount = 48
        Me.txt_フィルタリング_フィード速度_条件.ColumnsLimitLineVisible = False
        Me.txt_フィルタリング_フィード速度_条件.Comma = False
        Me.txt_フィルタリング_フィード速度_条件.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_フィルタリング_フィード速度_条件.DoNotChangeColorAtDisable = False
        Me.txt_フィルタリング_フィード速度_条件.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_フィルタリング_フィード速度_条件.FixOddOrEven = CType(0, TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven)
        Me.txt_フィルタリング_フィード速度_条件.FixOddOrEvenValid = False
        Me.txt_フィルタリング_フィード速度_条件.FixPlace = 2
        Me.txt_フィルタリング_フィード速度_条件.FixPlaceValid = False
        Me.txt_フィルタリング_フィード速度_条件.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_フィルタリング_フィード速度_条件.FocusedColoring = True
        Me.txt_フィルタリング_フィード速度_条件.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_フィルタリング_フィード速度_条件, "txt_フィルタリング_フィード速度_条件")
        Me.txt_フィルタリング_フィード速度_条件.InputLimit = CType(3, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.txt_フィルタリング_フィード速度_条件.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_フィルタリング_フィード速度_条件.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_フィルタリング_フィード速度_条件.Name = "txt_フィルタリング_フィード速度_条件"
        Me.txt_フィルタリング_フィード速度_条件.SelectAllAtMouseClick = False
        Me.txt_フィルタリング_フィード速度_条件.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_フィルタリング_フィード速度_条件.YenMark = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'chk_フィルタリング_フィード速度_有効
        '
        resources.ApplyResources(Me.chk_フィルタリング_フィード速度_有効, "chk_フィルタリング_フィード速度_有効")
        Me.chk_フィルタリング_フィード速度_有効.Name = "chk_フィルタリング_フィード速度_有効"
        Me.tlt_Main.SetToolTip(Me.chk_フィルタリング_フィード速度_有効, resources.GetString("chk_フィルタリング_フィード速度_有効.ToolTip"))
        Me.chk_フィルタリング_フィード速度_有効.UseVisualStyleBackColor = True
        '
        'grp_フィルタリング_深度
        '
        Me.grp_フィルタリング_深度.Controls.Add(Me.GroupBox2)
        Me.grp_フィルタリング_深度.Controls.Add(Me.Label6)
        Me.grp_フィルタリング_深度.Controls.Add(Me.txt_フィルタリング_深度_条件)
        Me.grp_フィルタリング_深度.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.grp_フィルタリング_深度, "grp_フィルタリング_深度")
        Me.grp_フィルタリング_深度.Name = "grp_フィルタリング_深度"
        Me.grp_フィルタリング_深度.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txt_フィルタリング_深度_置換)
        Me.GroupBox2.Controls.Add(Me.rdo_フィルタリング_深度_置換)
        Me.GroupBox2.Controls.Add(Me.rdo_フィルタリング_深度_消す)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txt_フィルタリング_深度_置換
        '
        Me.txt_フィルタリング_深度_置換.AllowDecimal = True
        Me.txt_フィルタリング_深度_置換.ColoringOnEdit = False
        Me.txt_フィルタリング_深度_置換.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_フィルタリング_深度_置換.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_フィルタリング_深度_置換.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_フィルタリング_深度_置換.ColumnsLimitLineCount = 48
        Me.txt_フィルタリング_深度_置換.ColumnsLimitLineVisible = False
        Me.txt_フィルタリング_深度_置換.Comma = False
        Me.txt_フィルタリング_深度_置換.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_フィルタリング_深度_置換.DoNotChangeColorAtDisable = False
        Me.txt_フィルタリング_深度_置換.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_フィルタリング_深度_置換.FixOddOrEven = CType(0, TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven)
        Me.txt_フィルタリング_深度_置換.FixOddOrEvenValid = False
        Me.txt_フィルタリング_深度_置換.FixPlace = 2
        Me.txt_フィルタリング_深度_置換.FixPlaceValid = True
        Me.txt_フィルタリング_深度_置換.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_フィルタリング_深度_置換.FocusedColoring = True
        Me.txt_フィルタリング_深度_置換.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_フィルタリング_深度_置換, "txt_フィルタリング_深度_置換")
        Me.txt_フィルタリング_深度_置換.InputLimit = CType(3, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.txt_フィルタリング_深度_置換.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_フィルタリング_深度_置換.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_フィルタリング_深度_置換.Name = "txt_フィルタリング_深度_置換"
        Me.txt_フィルタリング_深度_置換.SelectAllAtMouseClick = False
        Me.txt_フィルタリング_深度_置換.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_フィルタリング_深度_置換.YenMark = False
        '
        'rdo_フィルタリング_深度_置換
        '
        resources.ApplyResources(Me.rdo_フィルタリング_深度_置換, "rdo_フィルタリング_深度_置換")
        Me.rdo_フィルタリング_深度_置換.Name = "rdo_フィルタリング_深度_置換"
        Me.rdo_フィルタリング_深度_置換.TabStop = True
        Me.rdo_フィルタリング_深度_置換.UseVisualStyleBackColor = True
        '
        'rdo_フィルタリング_深度_消す
        '
        resources.ApplyResources(Me.rdo_フィルタリング_深度_消す, "rdo_フィルタリング_深度_消す")
        Me.rdo_フィルタリング_深度_消す.Name = "rdo_フィルタリング_深度_消す"
        Me.rdo_フィルタリング_深度_消す.TabStop = True
        Me.rdo_フィルタリング_深度_消す.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txt_フィルタリング_深度_条件
        '
        Me.txt_フィルタリング_深度_条件.AllowDecimal = True
        Me.txt_フィルタリング_深度_条件.ColoringOnEdit = False
        Me.txt_フィルタリング_深度_条件.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_フィルタリング_深度_条件.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_フィルタリング_深度_条件.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_フィルタリング_深度_条件.ColumnsLimitLineCount = 48
        Me.txt_フィルタリング_深度_条件.ColumnsLimitLineVisible = False
        Me.txt_フィルタリング_深度_条件.Comma = False
        Me.txt_フィルタリング_深度_条件.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_フィルタリング_深度_条件.DoNotChangeColorAtDisable = False
        Me.txt_フィルタリング_深度_条件.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_フィルタリング_深度_条件.FixOddOrEven = CType(0, TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven)
        Me.txt_フィルタリング_深度_条件.FixOddOrEvenValid = False
        Me.txt_フィルタリング_深度_条件.FixPlace = 2
        Me.txt_フィルタリング_深度_条件.FixPlaceValid = True
        Me.txt_フィルタリング_深度_条件.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_フィルタリング_深度_条件.FocusedColoring = True
        Me.txt_フィルタリング_深度_条件.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_フィルタリング_深度_条件, "txt_フィルタリング_深度_条件")
        Me.txt_フィルタリング_深度_条件.InputLimit = CType(3, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.txt_フィルタリング_深度_条件.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_フィルタリング_深度_条件.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_フィルタリング_深度_条件.Name = "txt_フィルタリング_深度_条件"
        Me.txt_フィルタリング_深度_条件.SelectAllAtMouseClick = False
        Me.txt_フィルタリング_深度_条件.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_フィルタリング_深度_条件.YenMark = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'chk_フィルタリング_深度_有効
        '
        resources.ApplyResources(Me.chk_フィルタリング_深度_有効, "chk_フィルタリング_深度_有効")
        Me.chk_フィルタリング_深度_有効.Name = "chk_フィルタリング_深度_有効"
        Me.tlt_Main.SetToolTip(Me.chk_フィルタリング_深度_有効, resources.GetString("chk_フィルタリング_深度_有効.ToolTip"))
        Me.chk_フィルタリング_深度_有効.UseVisualStyleBackColor = True
        '
        'tab_杭一覧
        '
        Me.tab_杭一覧.BackColor = System.Drawing.SystemColors.Control
        Me.tab_杭一覧.Controls.Add(Me.chk_杭一覧_引抜除外)
        Me.tab_杭一覧.Controls.Add(Me.lbl_着底範囲)
        Me.tab_杭一覧.Controls.Add(Me.cbo_杭一覧_着底範囲)
        Me.tab_杭一覧.Controls.Add(Me.cbo_杭一覧_断面積_小数点桁数)
        Me.tab_杭一覧.Controls.Add(Me.Label40)
        Me.tab_杭一覧.Controls.Add(Me.cbo_杭一覧_断面積_小数点処理)
        Me.tab_杭一覧.Controls.Add(Me.Label121)
        Me.tab_杭一覧.Controls.Add(Me.Label42)
        Me.tab_杭一覧.Controls.Add(Me.chk_杭一覧_セメント比重編集)
        Me.tab_杭一覧.Controls.Add(Me.Label32)
        Me.tab_杭一覧.Controls.Add(Me.chk_杭一覧_目標設定)
        Me.tab_杭一覧.Controls.Add(Me.cbo_杭一覧_深度最大種類)
        Me.tab_杭一覧.Controls.Add(Me.chk_杭一覧_自動杭番)
        Me.tab_杭一覧.Controls.Add(Me.Label29)
        Me.tab_杭一覧.Controls.Add(Me.Label27)
        Me.tab_杭一覧.Controls.Add(Me.chk_杭一覧_着点最大値)
        Me.tab_杭一覧.Controls.Add(Me.chk_杭一覧の最大値表示の除外深度設定)
        Me.tab_杭一覧.Controls.Add(Me.Label9)
        Me.tab_杭一覧.Controls.Add(Me.Label25)
        Me.tab_杭一覧.Controls.Add(Me.grp_杭一覧の最大値表示の除外深度設定)
        Me.tab_杭一覧.Controls.Add(Me.chk_杭一覧_号棟杭番編集可)
        resources.ApplyResources(Me.tab_杭一覧, "tab_杭一覧")
        Me.tab_杭一覧.Name = "tab_杭一覧"
        '
        'chk_杭一覧_引抜除外
        '
        resources.ApplyResources(Me.chk_杭一覧_引抜除外, "chk_杭一覧_引抜除外")
        Me.chk_杭一覧_引抜除外.Name = "chk_杭一覧_引抜除外"
        Me.chk_杭一覧_引抜除外.UseVisualStyleBackColor = True
        '
        'lbl_着底範囲
        '
        resources.ApplyResources(Me.lbl_着底範囲, "lbl_着底範囲")
        Me.lbl_着底範囲.Name = "lbl_着底範囲"
        '
        'cbo_杭一覧_着底範囲
        '
        Me.cbo_杭一覧_着底範囲.CancelKeypressEnabled = True
        Me.cbo_杭一覧_着底範囲.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_杭一覧_着底範囲.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_杭一覧_着底範囲.FocusedColoring = False
        Me.cbo_杭一覧_着底範囲.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_杭一覧_着底範囲.FormattingEnabled = True
        Me.cbo_杭一覧_着底範囲.InputLimit = CType(0, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        resources.ApplyResources(Me.cbo_杭一覧_着底範囲, "cbo_杭一覧_着底範囲")
        Me.cbo_杭一覧_着底範囲.Name = "cbo_杭一覧_着底範囲"
        Me.cbo_杭一覧_着底範囲.SelectAllAtMouseClick = False
        '
        'cbo_杭一覧_断面積_小数点桁数
        '
        Me.cbo_杭一覧_断面積_小数点桁数.CancelKeypressEnabled = True
        Me.cbo_杭一覧_断面積_小数点桁数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_杭一覧_断面積_小数点桁数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_杭一覧_断面積_小数点桁数.FocusedColoring = False
        Me.cbo_杭一覧_断面積_小数点桁数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_杭一覧_断面積_小数点桁数.FormattingEnabled = True
        Me.cbo_杭一覧_断面積_小数点桁数.InputLimit = CType(0, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        resources.ApplyResources(Me.cbo_杭一覧_断面積_小数点桁数, "cbo_杭一覧_断面積_小数点桁数")
        Me.cbo_杭一覧_断面積_小数点桁数.Name = "cbo_杭一覧_断面積_小数点桁数"
        Me.cbo_杭一覧_断面積_小数点桁数.SelectAllAtMouseClick = False
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'cbo_杭一覧_断面積_小数点処理
        '
        Me.cbo_杭一覧_断面積_小数点処理.CancelKeypressEnabled = True
        Me.cbo_杭一覧_断面積_小数点処理.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_杭一覧_断面積_小数点処理.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_杭一覧_断面積_小数点処理.FocusedColoring = False
        Me.cbo_杭一覧_断面積_小数点処理.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_杭一覧_断面積_小数点処理.FormattingEnabled = True
        Me.cbo_杭一覧_断面積_小数点処理.InputLimit = CType(0, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        resources.ApplyResources(Me.cbo_杭一覧_断面積_小数点処理, "cbo_杭一覧_断面積_小数点処理")
        Me.cbo_杭一覧_断面積_小数点処理.Name = "cbo_杭一覧_断面積_小数点処理"
        Me.cbo_杭一覧_断面積_小数点処理.SelectAllAtMouseClick = False
        '
        'Label121
        '
        resources.ApplyResources(Me.Label121, "Label121")
        Me.Label121.Name = "Label121"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.Color.Red
        Me.Label42.Name = "Label42"
        '
        'chk_杭一覧_セメント比重編集
        '
        resources.ApplyResources(Me.chk_杭一覧_セメント比重編集, "chk_杭一覧_セメント比重編集")
        Me.chk_杭一覧_セメント比重編集.Name = "chk_杭一覧_セメント比重編集"
        Me.chk_杭一覧_セメント比重編集.UseVisualStyleBackColor = True
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Name = "Label32"
        '
        'chk_杭一覧_目標設定
        '
        resources.ApplyResources(Me.chk_杭一覧_目標設定, "chk_杭一覧_目標設定")
        Me.chk_杭一覧_目標設定.Name = "chk_杭一覧_目標設定"
        Me.chk_杭一覧_目標設定.UseVisualStyleBackColor = True
        '
        'cbo_杭一覧_深度最大種類
        '
        Me.cbo_杭一覧_深度最大種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_杭一覧_深度最大種類.FormattingEnabled = True
        resources.ApplyResources(Me.cbo_杭一覧_深度最大種類, "cbo_杭一覧_深度最大種類")
        Me.cbo_杭一覧_深度最大種類.Name = "cbo_杭一覧_深度最大種類"
        '
        'chk_杭一覧_自動杭番
        '
        resources.ApplyResources(Me.chk_杭一覧_自動杭番, "chk_杭一覧_自動杭番")
        Me.chk_杭一覧_自動杭番.Name = "chk_杭一覧_自動杭番"
        Me.tlt_Main.SetToolTip(Me.chk_杭一覧_自動杭番, resources.GetString("chk_杭一覧_自動杭番.ToolTip"))
        Me.chk_杭一覧_自動杭番.UseVisualStyleBackColor = True
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.Red
        Me.Label29.Name = "Label29"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Name = "Label27"
        '
        'chk_杭一覧_着点最大値
        '
        resources.ApplyResources(Me.chk_杭一覧_着点最大値, "chk_杭一覧_着点最大値")
        Me.chk_杭一覧_着点最大値.Name = "chk_杭一覧_着点最大値"
        Me.chk_杭一覧_着点最大値.UseVisualStyleBackColor = True
        '
        'chk_杭一覧の最大値表示の除外深度設定
        '
        resources.ApplyResources(Me.chk_杭一覧の最大値表示の除外深度設定, "chk_杭一覧の最大値表示の除外深度設定")
        Me.chk_杭一覧の最大値表示の除外深度設定.Name = "chk_杭一覧の最大値表示の除外深度設定"
        Me.tlt_Main.SetToolTip(Me.chk_杭一覧の最大値表示の除外深度設定, resources.GetString("chk_杭一覧の最大値表示の除外深度設定.ToolTip"))
        Me.chk_杭一覧の最大値表示の除外深度設定.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Name = "Label25"
        '
        'grp_杭一覧の最大値表示の除外深度設定
        '
        Me.grp_杭一覧の最大値表示の除外深度設定.Controls.Add(Me.Label16)
        Me.grp_杭一覧の最大値表示の除外深度設定.Controls.Add(Me.txt_杭一覧_深度開始)
        Me.grp_杭一覧の最大値表示の除外深度設定.Controls.Add(Me.Label19)
        Me.grp_杭一覧の最大値表示の除外深度設定.Controls.Add(Me.txt_杭一覧_深度終了)
        Me.grp_杭一覧の最大値表示の除外深度設定.Controls.Add(Me.Label18)
        Me.grp_杭一覧の最大値表示の除外深度設定.Controls.Add(Me.Label17)
        resources.ApplyResources(Me.grp_杭一覧の最大値表示の除外深度設定, "grp_杭一覧の最大値表示の除外深度設定")
        Me.grp_杭一覧の最大値表示の除外深度設定.Name = "grp_杭一覧の最大値表示の除外深度設定"
        Me.grp_杭一覧の最大値表示の除外深度設定.TabStop = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'txt_杭一覧_深度開始
        '
        Me.txt_杭一覧_深度開始.AllowDecimal = True
        Me.txt_杭一覧_深度開始.ColoringOnEdit = False
        Me.txt_杭一覧_深度開始.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_深度開始.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_深度開始.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_深度開始.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_深度開始.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_深度開始.Comma = False
        Me.txt_杭一覧_深度開始.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_深度開始.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_深度開始.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_杭一覧_深度開始.FixOddOrEven = CType(0, TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven)
        Me.txt_杭一覧_深度開始.FixOddOrEvenValid = False
        Me.txt_杭一覧_深度開始.FixPlace = 2
        Me.txt_杭一覧_深度開始.FixPlaceValid = True
        Me.txt_杭一覧_深度開始.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_深度開始.FocusedColoring = True
        Me.txt_杭一覧_深度開始.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_杭一覧_深度開始, "txt_杭一覧_深度開始")
        Me.txt_杭一覧_深度開始.InputLimit = CType(3, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.txt_杭一覧_深度開始.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_杭一覧_深度開始.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_杭一覧_深度開始.Name = "txt_杭一覧_深度開始"
        Me.txt_杭一覧_深度開始.SelectAllAtMouseClick = False
        Me.txt_杭一覧_深度開始.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_杭一覧_深度開始.YenMark = False
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'txt_杭一覧_深度終了
        '
        Me.txt_杭一覧_深度終了.AllowDecimal = True
        Me.txt_杭一覧_深度終了.ColoringOnEdit = False
        Me.txt_杭一覧_深度終了.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_深度終了.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_深度終了.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_深度終了.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_深度終了.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_深度終了.Comma = False
        Me.txt_杭一覧_深度終了.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_深度終了.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_深度終了.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_杭一覧_深度終了.FixOddOrEven = CType(0, TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven)
        Me.txt_杭一覧_深度終了.FixOddOrEvenValid = False
        Me.txt_杭一覧_深度終了.FixPlace = 2
        Me.txt_杭一覧_深度終了.FixPlaceValid = True
        Me.txt_杭一覧_深度終了.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_深度終了.FocusedColoring = True
        Me.txt_杭一覧_深度終了.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_杭一覧_深度終了, "txt_杭一覧_深度終了")
        Me.txt_杭一覧_深度終了.InputLimit = CType(3, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.txt_杭一覧_深度終了.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_杭一覧_深度終了.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_杭一覧_深度終了.Name = "txt_杭一覧_深度終了"
        Me.txt_杭一覧_深度終了.SelectAllAtMouseClick = False
        Me.txt_杭一覧_深度終了.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_杭一覧_深度終了.YenMark = False
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'chk_杭一覧_号棟杭番編集可
        '
        resources.ApplyResources(Me.chk_杭一覧_号棟杭番編集可, "chk_杭一覧_号棟杭番編集可")
        Me.chk_杭一覧_号棟杭番編集可.Name = "chk_杭一覧_号棟杭番編集可"
        Me.chk_杭一覧_号棟杭番編集可.UseVisualStyleBackColor = True
        '
        'tab_区間
        '
        Me.tab_区間.BackColor = System.Drawing.SystemColors.Control
        Me.tab_区間.Controls.Add(Me.Label30)
        Me.tab_区間.Controls.Add(Me.chk_区間_グラフ表示)
        resources.ApplyResources(Me.tab_区間, "tab_区間")
        Me.tab_区間.Name = "tab_区間"
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'chk_区間_グラフ表示
        '
        resources.ApplyResources(Me.chk_区間_グラフ表示, "chk_区間_グラフ表示")
        Me.chk_区間_グラフ表示.Checked = True
        Me.chk_区間_グラフ表示.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_区間_グラフ表示.Name = "chk_区間_グラフ表示"
        Me.chk_区間_グラフ表示.UseVisualStyleBackColor = True
        '
        'tab_階層
        '
        Me.tab_階層.BackColor = System.Drawing.SystemColors.Control
        Me.tab_階層.Controls.Add(Me.chk_階層_回転トルク値を1回降りるときのみの値にする)
        Me.tab_階層.Controls.Add(Me.Label22)
        Me.tab_階層.Controls.Add(Me.chk_階層_小数点位置調整)
        resources.ApplyResources(Me.tab_階層, "tab_階層")
        Me.tab_階層.Name = "tab_階層"
        '
        'chk_階層_回転トルク値を1回降りるときのみの値にする
        '
        resources.ApplyResources(Me.chk_階層_回転トルク値を1回降りるときのみの値にする, "chk_階層_回転トルク値を1回降りるときのみの値にする")
        Me.chk_階層_回転トルク値を1回降りるときのみの値にする.Name = "chk_階層_回転トルク値を1回降りるときのみの値にする"
        Me.chk_階層_回転トルク値を1回降りるときのみの値にする.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'chk_階層_小数点位置調整
        '
        resources.ApplyResources(Me.chk_階層_小数点位置調整, "chk_階層_小数点位置調整")
        Me.chk_階層_小数点位置調整.Name = "chk_階層_小数点位置調整"
        Me.chk_階層_小数点位置調整.UseVisualStyleBackColor = True
        '
        'tab_DB設定
        '
        Me.tab_DB設定.BackColor = System.Drawing.SystemColors.Control
        Me.tab_DB設定.Controls.Add(Me.btn_共有設定_初期化)
        Me.tab_DB設定.Controls.Add(Me.btn_共有設定_ファイルの場所を開く)
        Me.tab_DB設定.Controls.Add(Me.Label39)
        Me.tab_DB設定.Controls.Add(Me.btn_SQLite_Datasource)
        Me.tab_DB設定.Controls.Add(Me.txt_SQLite_Datasource)
        Me.tab_DB設定.Controls.Add(Me.Label38)
        resources.ApplyResources(Me.tab_DB設定, "tab_DB設定")
        Me.tab_DB設定.Name = "tab_DB設定"
        '
        'btn_共有設定_初期化
        '
        resources.ApplyResources(Me.btn_共有設定_初期化, "btn_共有設定_初期化")
        Me.btn_共有設定_初期化.Name = "btn_共有設定_初期化"
        Me.btn_共有設定_初期化.UseVisualStyleBackColor = True
        '
        'btn_共有設定_ファイルの場所を開く
        '
        resources.ApplyResources(Me.btn_共有設定_ファイルの場所を開く, "btn_共有設定_ファイルの場所を開く")
        Me.btn_共有設定_ファイルの場所を開く.Name = "btn_共有設定_ファイルの場所を開く"
        Me.btn_共有設定_ファイルの場所を開く.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'btn_SQLite_Datasource
        '
        resources.ApplyResources(Me.btn_SQLite_Datasource, "btn_SQLite_Datasource")
        Me.btn_SQLite_Datasource.Name = "btn_SQLite_Datasource"
        Me.btn_SQLite_Datasource.UseVisualStyleBackColor = True
        '
        'txt_SQLite_Datasource
        '
        Me.txt_SQLite_Datasource.ColoringOnEdit = False
        Me.txt_SQLite_Datasource.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_SQLite_Datasource.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_SQLite_Datasource.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_SQLite_Datasource.ColumnsLimitLineCount = 48
        Me.txt_SQLite_Datasource.ColumnsLimitLineVisible = False
        Me.txt_SQLite_Datasource.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_SQLite_Datasource.DoNotChangeColorAtDisable = False
        Me.txt_SQLite_Datasource.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_SQLite_Datasource.FocusedColoring = False
        Me.txt_SQLite_Datasource.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_SQLite_Datasource.InputLimit = CType(0, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        resources.ApplyResources(Me.txt_SQLite_Datasource, "txt_SQLite_Datasource")
        Me.txt_SQLite_Datasource.Name = "txt_SQLite_Datasource"
        Me.txt_SQLite_Datasource.SelectAllAtMouseClick = False
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'tab_その他
        '
        Me.tab_その他.BackColor = System.Drawing.SystemColors.Control
        Me.tab_その他.Controls.Add(Me.chk_施工データ編集リアルタイムグラフ描画)
        Me.tab_その他.Controls.Add(Me.chk_その他_開発者モード)
        Me.tab_その他.Controls.Add(Me.Label31)
        Me.tab_その他.Controls.Add(Me.cbo_その他_更新確認間隔)
        Me.tab_その他.Controls.Add(Me.Label26)
        Me.tab_その他.Controls.Add(Me.Label24)
        Me.tab_その他.Controls.Add(Me.chk_更新通知)
        Me.tab_その他.Controls.Add(Me.Label8)
        Me.tab_その他.Controls.Add(Me.chk_その他_旧施工管理システム連携)
        Me.tab_その他.Controls.Add(Me.grp_その他_固化材使用量)
        Me.tab_その他.Controls.Add(Me.num_その他_羽根枚数)
        Me.tab_その他.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.tab_その他, "tab_その他")
        Me.tab_その他.Name = "tab_その他"
        '
        'chk_施工データ編集リアルタイムグラフ描画
        '
        resources.ApplyResources(Me.chk_施工データ編集リアルタイムグラフ描画, "chk_施工データ編集リアルタイムグラフ描画")
        Me.chk_施工データ編集リアルタイムグラフ描画.Name = "chk_施工データ編集リアルタイムグラフ描画"
        Me.chk_施工データ編集リアルタイムグラフ描画.UseVisualStyleBackColor = True
        '
        'chk_その他_開発者モード
        '
        resources.ApplyResources(Me.chk_その他_開発者モード, "chk_その他_開発者モード")
        Me.chk_その他_開発者モード.Name = "chk_その他_開発者モード"
        Me.chk_その他_開発者モード.UseVisualStyleBackColor = True
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'cbo_その他_更新確認間隔
        '
        Me.cbo_その他_更新確認間隔.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_その他_更新確認間隔, "cbo_その他_更新確認間隔")
        Me.cbo_その他_更新確認間隔.FormattingEnabled = True
        Me.cbo_その他_更新確認間隔.Items.AddRange(New Object() {resources.GetString("cbo_その他_更新確認間隔.Items"), resources.GetString("cbo_その他_更新確認間隔.Items1")})
        Me.cbo_その他_更新確認間隔.Name = "cbo_その他_更新確認間隔"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Name = "Label26"
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'chk_更新通知
        '
        resources.ApplyResources(Me.chk_更新通知, "chk_更新通知")
        Me.chk_更新通知.Name = "chk_更新通知"
        Me.chk_更新通知.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'chk_その他_旧施工管理システム連携
        '
        resources.ApplyResources(Me.chk_その他_旧施工管理システム連携, "chk_その他_旧施工管理システム連携")
        Me.chk_その他_旧施工管理システム連携.Name = "chk_その他_旧施工管理システム連携"
        Me.chk_その他_旧施工管理システム連携.UseVisualStyleBackColor = True
        '
        'grp_その他_固化材使用量
        '
        Me.grp_その他_固化材使用量.Controls.Add(Me.txt_その他_配合比)
        Me.grp_その他_固化材使用量.Controls.Add(Me.txt_その他_セメント比重)
        Me.grp_その他_固化材使用量.Controls.Add(Me.Label21)
        Me.grp_その他_固化材使用量.Controls.Add(Me.Label20)
        resources.ApplyResources(Me.grp_その他_固化材使用量, "grp_その他_固化材使用量")
        Me.grp_その他_固化材使用量.Name = "grp_その他_固化材使用量"
        Me.grp_その他_固化材使用量.TabStop = False
        '
        'txt_その他_配合比
        '
        Me.txt_その他_配合比.AllowDecimal = True
        Me.txt_その他_配合比.ColoringOnEdit = False
        Me.txt_その他_配合比.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_その他_配合比.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_その他_配合比.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_その他_配合比.ColumnsLimitLineCount = 48
        Me.txt_その他_配合比.ColumnsLimitLineVisible = False
        Me.txt_その他_配合比.Comma = False
        Me.txt_その他_配合比.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_その他_配合比.DoNotChangeColorAtDisable = False
        Me.txt_その他_配合比.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_その他_配合比.FixOddOrEven = CType(0, TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven)
        Me.txt_その他_配合比.FixOddOrEvenValid = False
        Me.txt_その他_配合比.FixPlace = 2
        Me.txt_その他_配合比.FixPlaceValid = False
        Me.txt_その他_配合比.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_その他_配合比.FocusedColoring = True
        Me.txt_その他_配合比.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_その他_配合比, "txt_その他_配合比")
        Me.txt_その他_配合比.InputLimit = CType(3, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.txt_その他_配合比.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_その他_配合比.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_その他_配合比.Name = "txt_その他_配合比"
        Me.txt_その他_配合比.SelectAllAtMouseClick = False
        Me.txt_その他_配合比.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_その他_配合比.YenMark = False
        '
        'txt_その他_セメント比重
        '
        Me.txt_その他_セメント比重.AllowDecimal = True
        Me.txt_その他_セメント比重.ColoringOnEdit = False
        Me.txt_その他_セメント比重.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_その他_セメント比重.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_その他_セメント比重.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_その他_セメント比重.ColumnsLimitLineCount = 48
        Me.txt_その他_セメント比重.ColumnsLimitLineVisible = False
        Me.txt_その他_セメント比重.Comma = False
        Me.txt_その他_セメント比重.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_その他_セメント比重.DoNotChangeColorAtDisable = False
        Me.txt_その他_セメント比重.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_その他_セメント比重.FixOddOrEven = CType(0, TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven)
        Me.txt_その他_セメント比重.FixOddOrEvenValid = False
        Me.txt_その他_セメント比重.FixPlace = 2
        Me.txt_その他_セメント比重.FixPlaceValid = False
        Me.txt_その他_セメント比重.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_その他_セメント比重.FocusedColoring = True
        Me.txt_その他_セメント比重.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_その他_セメント比重, "txt_その他_セメント比重")
        Me.txt_その他_セメント比重.InputLimit = CType(3, TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit)
        Me.txt_その他_セメント比重.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_その他_セメント比重.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_その他_セメント比重.Name = "txt_その他_セメント比重"
        Me.txt_その他_セメント比重.SelectAllAtMouseClick = False
        Me.txt_その他_セメント比重.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_その他_セメント比重.YenMark = False
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'num_その他_羽根枚数
        '
        resources.ApplyResources(Me.num_その他_羽根枚数, "num_その他_羽根枚数")
        Me.num_その他_羽根枚数.Name = "num_その他_羽根枚数"
        Me.tlt_Main.SetToolTip(Me.num_その他_羽根枚数, resources.GetString("num_その他_羽根枚数.ToolTip"))
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'btn_OK
        '
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        resources.ApplyResources(Me.btn_キャンセル, "btn_キャンセル")
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.ForeColor = System.Drawing.Color.Red
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'tlt_Main
        '
        Me.tlt_Main.IsBalloon = True
        '
        'btn_インポート
        '
        resources.ApplyResources(Me.btn_インポート, "btn_インポート")
        Me.btn_インポート.Name = "btn_インポート"
        Me.btn_インポート.UseVisualStyleBackColor = True
        '
        'btn_エクスポート
        '
        resources.ApplyResources(Me.btn_エクスポート, "btn_エクスポート")
        Me.btn_エクスポート.Name = "btn_エクスポート"
        Me.btn_エクスポート.UseVisualStyleBackColor = True
        '
        'sfd_export
        '
        Me.sfd_export.DefaultExt = "xml"
        Me.sfd_export.FileName = "施工管理システム設定.xml"
        resources.ApplyResources(Me.sfd_export, "sfd_export")
        '
        'ofd_import
        '
        Me.ofd_import.DefaultExt = "xml"
        Me.ofd_import.FileName = "施工管理システム設定.xml"
        resources.ApplyResources(Me.ofd_import, "ofd_import")
        '
        'btn_初期化
        '
        resources.ApplyResources(Me.btn_初期化, "btn_初期化")
        Me.btn_初期化.Name = "btn_初期化"
        Me.btn_初期化.UseVisualStyleBackColor = True
        '
        'ofd_FB_Database
        '
        Me.ofd_FB_Database.FileName = "OpenFileDialog1"
        resources.ApplyResources(Me.ofd_FB_Database, "ofd_FB_Database")
        '
        'ofd_SQLite_Datasource
        '
        Me.ofd_SQLite_Datasource.FileName = "EM2013DB.db"
        resources.ApplyResources(Me.ofd_SQLite_Datasource, "ofd_SQLite_Datasource")
        '
        'SettingsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_初期化)
        Me.Controls.Add(Me.btn_エクスポート)
        Me.Controls.Add(Me.btn_インポート)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.tbc_Main)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsForm"
        Me.tbc_Main.ResumeLayout(False)
        Me.tab_使用メディア.ResumeLayout(False)
        Me.tab_使用メディア.PerformLayout()
        Me.grp_γデータ.ResumeLayout(False)
        Me.grp_γデータ.PerformLayout()
        Me.grp_CFカード.ResumeLayout(False)
        Me.grp_CFカード.PerformLayout()
        Me.grp_メモリカード.ResumeLayout(False)
        Me.grp_メモリカード.PerformLayout()
        Me.grp_メモリ_アドレス補正.ResumeLayout(False)
        Me.grp_メモリ_アドレス補正.PerformLayout()
        Me.tab_表示.ResumeLayout(False)
        Me.tab_表示.PerformLayout()
        Me.grp_外観.ResumeLayout(False)
        Me.grp_外観.PerformLayout()
        Me.grp_表示_号棟杭番別名表示.ResumeLayout(False)
        Me.grp_表示_号棟杭番別名表示.PerformLayout()
        Me.tab_フィルタリング.ResumeLayout(False)
        Me.tab_フィルタリング.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grp_フィルタリング_フィード速度.ResumeLayout(False)
        Me.grp_フィルタリング_フィード速度.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grp_フィルタリング_深度.ResumeLayout(False)
        Me.grp_フィルタリング_深度.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tab_杭一覧.ResumeLayout(False)
        Me.tab_杭一覧.PerformLayout()
        Me.grp_杭一覧の最大値表示の除外深度設定.ResumeLayout(False)
        Me.grp_杭一覧の最大値表示の除外深度設定.PerformLayout()
        Me.tab_区間.ResumeLayout(False)
        Me.tab_区間.PerformLayout()
        Me.tab_階層.ResumeLayout(False)
        Me.tab_階層.PerformLayout()
        Me.tab_DB設定.ResumeLayout(False)
        Me.tab_DB設定.PerformLayout()
        Me.tab_その他.ResumeLayout(False)
        Me.tab_その他.PerformLayout()
        Me.grp_その他_固化材使用量.ResumeLayout(False)
        Me.grp_その他_固化材使用量.PerformLayout()
        CType(Me.num_その他_羽根枚数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
