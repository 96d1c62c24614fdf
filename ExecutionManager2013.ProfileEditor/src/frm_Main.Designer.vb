<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Me.cbo_プロファイル名 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_新規 = New System.Windows.Forms.Button()
        Me.btn_削除 = New System.Windows.Forms.Button()
        Me.btn_保存 = New System.Windows.Forms.Button()
        Me.tbc_Main = New System.Windows.Forms.TabControl()
        Me.tab_CFカード設定 = New System.Windows.Forms.TabPage()
        Me.btn_CF_Del = New System.Windows.Forms.Button()
        Me.btn_CF_Add = New System.Windows.Forms.Button()
        Me.btn_CF_下 = New System.Windows.Forms.Button()
        Me.btn_CF_上 = New System.Windows.Forms.Button()
        Me.sht_CF = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.tab_メモリーカード設定 = New System.Windows.Forms.TabPage()
        Me.btn_メモリ_Del = New System.Windows.Forms.Button()
        Me.btn_メモリ_Add = New System.Windows.Forms.Button()
        Me.btn_メモリ_下 = New System.Windows.Forms.Button()
        Me.btn_メモリ_上 = New System.Windows.Forms.Button()
        Me.sht_メモリ = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.chk_プロファイル使用 = New System.Windows.Forms.CheckBox()
        Me.cmn_CF = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_CF_日付 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_時刻 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_号棟 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_杭番 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_年 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_月日 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_時 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_分秒 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_深度 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_フィード速度 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_瞬時流量 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_積算流量 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_回転数 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_積算回転数 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_回転トルク = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_圧入力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_種別 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_現場名 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmn_メモリ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_メモリ_号棟 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_杭番 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_日付 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_時刻 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_深度 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_フィード速度 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_瞬時流量 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_積算流量 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_回転数 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_積算回転数 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_回転トルク = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_メモリ_圧入力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mnu_CF_現場名2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_CF_現場名3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbc_Main.SuspendLayout()
        Me.tab_CFカード設定.SuspendLayout()
        CType(Me.sht_CF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_メモリーカード設定.SuspendLayout()
        CType(Me.sht_メモリ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmn_CF.SuspendLayout()
        Me.cmn_メモリ.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbo_プロファイル名
        '
        Me.cbo_プロファイル名.CancelKeypressEnabled = True
        Me.cbo_プロファイル名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_プロファイル名.FocusedColoring = False
        Me.cbo_プロファイル名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_プロファイル名.FormattingEnabled = True
        Me.cbo_プロファイル名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.[Default]
        Me.cbo_プロファイル名.Location = New System.Drawing.Point(87, 12)
        Me.cbo_プロファイル名.MaxLength = 32767
        Me.cbo_プロファイル名.Name = "cbo_プロファイル名"
        Me.cbo_プロファイル名.SelectAllAtMouseClick = False
        Me.cbo_プロファイル名.Size = New System.Drawing.Size(121, 20)
        Me.cbo_プロファイル名.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "プロファイル名"
        '
        'btn_新規
        '
        Me.btn_新規.Location = New System.Drawing.Point(214, 10)
        Me.btn_新規.Name = "btn_新規"
        Me.btn_新規.Size = New System.Drawing.Size(75, 23)
        Me.btn_新規.TabIndex = 2
        Me.btn_新規.Text = "新規"
        Me.btn_新規.UseVisualStyleBackColor = True
        '
        'btn_削除
        '
        Me.btn_削除.Location = New System.Drawing.Point(295, 10)
        Me.btn_削除.Name = "btn_削除"
        Me.btn_削除.Size = New System.Drawing.Size(75, 23)
        Me.btn_削除.TabIndex = 3
        Me.btn_削除.Text = "削除"
        Me.btn_削除.UseVisualStyleBackColor = True
        '
        'btn_保存
        '
        Me.btn_保存.Enabled = False
        Me.btn_保存.Location = New System.Drawing.Point(376, 10)
        Me.btn_保存.Name = "btn_保存"
        Me.btn_保存.Size = New System.Drawing.Size(75, 23)
        Me.btn_保存.TabIndex = 4
        Me.btn_保存.Text = "保存"
        Me.btn_保存.UseVisualStyleBackColor = True
        '
        'tbc_Main
        '
        Me.tbc_Main.Controls.Add(Me.tab_CFカード設定)
        Me.tbc_Main.Controls.Add(Me.tab_メモリーカード設定)
        Me.tbc_Main.Enabled = False
        Me.tbc_Main.Location = New System.Drawing.Point(12, 70)
        Me.tbc_Main.Name = "tbc_Main"
        Me.tbc_Main.SelectedIndex = 0
        Me.tbc_Main.Size = New System.Drawing.Size(439, 339)
        Me.tbc_Main.TabIndex = 5
        '
        'tab_CFカード設定
        '
        Me.tab_CFカード設定.Controls.Add(Me.btn_CF_Del)
        Me.tab_CFカード設定.Controls.Add(Me.btn_CF_Add)
        Me.tab_CFカード設定.Controls.Add(Me.btn_CF_下)
        Me.tab_CFカード設定.Controls.Add(Me.btn_CF_上)
        Me.tab_CFカード設定.Controls.Add(Me.sht_CF)
        Me.tab_CFカード設定.Location = New System.Drawing.Point(4, 22)
        Me.tab_CFカード設定.Name = "tab_CFカード設定"
        Me.tab_CFカード設定.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_CFカード設定.Size = New System.Drawing.Size(431, 313)
        Me.tab_CFカード設定.TabIndex = 0
        Me.tab_CFカード設定.Text = "CFカード設定"
        Me.tab_CFカード設定.UseVisualStyleBackColor = True
        '
        'btn_CF_Del
        '
        Me.btn_CF_Del.Location = New System.Drawing.Point(198, 104)
        Me.btn_CF_Del.Name = "btn_CF_Del"
        Me.btn_CF_Del.Size = New System.Drawing.Size(45, 23)
        Me.btn_CF_Del.TabIndex = 4
        Me.btn_CF_Del.Text = "-"
        Me.btn_CF_Del.UseVisualStyleBackColor = True
        '
        'btn_CF_Add
        '
        Me.btn_CF_Add.Location = New System.Drawing.Point(198, 75)
        Me.btn_CF_Add.Name = "btn_CF_Add"
        Me.btn_CF_Add.Size = New System.Drawing.Size(45, 23)
        Me.btn_CF_Add.TabIndex = 3
        Me.btn_CF_Add.Text = "+"
        Me.btn_CF_Add.UseVisualStyleBackColor = True
        '
        'btn_CF_下
        '
        Me.btn_CF_下.Location = New System.Drawing.Point(198, 46)
        Me.btn_CF_下.Name = "btn_CF_下"
        Me.btn_CF_下.Size = New System.Drawing.Size(45, 23)
        Me.btn_CF_下.TabIndex = 2
        Me.btn_CF_下.Text = "↓"
        Me.btn_CF_下.UseVisualStyleBackColor = True
        '
        'btn_CF_上
        '
        Me.btn_CF_上.Location = New System.Drawing.Point(198, 17)
        Me.btn_CF_上.Name = "btn_CF_上"
        Me.btn_CF_上.Size = New System.Drawing.Size(45, 23)
        Me.btn_CF_上.TabIndex = 1
        Me.btn_CF_上.Text = "↑"
        Me.btn_CF_上.UseVisualStyleBackColor = True
        '
        'sht_CF
        '
        Me.sht_CF.Data = CType(resources.GetObject("sht_CF.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_CF.Location = New System.Drawing.Point(16, 17)
        Me.sht_CF.Name = "sht_CF"
        Me.sht_CF.Size = New System.Drawing.Size(165, 275)
        Me.sht_CF.TabIndex = 0
        '
        'tab_メモリーカード設定
        '
        Me.tab_メモリーカード設定.Controls.Add(Me.btn_メモリ_Del)
        Me.tab_メモリーカード設定.Controls.Add(Me.btn_メモリ_Add)
        Me.tab_メモリーカード設定.Controls.Add(Me.btn_メモリ_下)
        Me.tab_メモリーカード設定.Controls.Add(Me.btn_メモリ_上)
        Me.tab_メモリーカード設定.Controls.Add(Me.sht_メモリ)
        Me.tab_メモリーカード設定.Location = New System.Drawing.Point(4, 22)
        Me.tab_メモリーカード設定.Name = "tab_メモリーカード設定"
        Me.tab_メモリーカード設定.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_メモリーカード設定.Size = New System.Drawing.Size(431, 313)
        Me.tab_メモリーカード設定.TabIndex = 1
        Me.tab_メモリーカード設定.Text = "メモリーカード設定"
        Me.tab_メモリーカード設定.UseVisualStyleBackColor = True
        '
        'btn_メモリ_Del
        '
        Me.btn_メモリ_Del.Location = New System.Drawing.Point(245, 104)
        Me.btn_メモリ_Del.Name = "btn_メモリ_Del"
        Me.btn_メモリ_Del.Size = New System.Drawing.Size(45, 23)
        Me.btn_メモリ_Del.TabIndex = 7
        Me.btn_メモリ_Del.Text = "-"
        Me.btn_メモリ_Del.UseVisualStyleBackColor = True
        '
        'btn_メモリ_Add
        '
        Me.btn_メモリ_Add.Location = New System.Drawing.Point(245, 75)
        Me.btn_メモリ_Add.Name = "btn_メモリ_Add"
        Me.btn_メモリ_Add.Size = New System.Drawing.Size(45, 23)
        Me.btn_メモリ_Add.TabIndex = 6
        Me.btn_メモリ_Add.Text = "+"
        Me.btn_メモリ_Add.UseVisualStyleBackColor = True
        '
        'btn_メモリ_下
        '
        Me.btn_メモリ_下.Location = New System.Drawing.Point(245, 46)
        Me.btn_メモリ_下.Name = "btn_メモリ_下"
        Me.btn_メモリ_下.Size = New System.Drawing.Size(45, 23)
        Me.btn_メモリ_下.TabIndex = 5
        Me.btn_メモリ_下.Text = "↓"
        Me.btn_メモリ_下.UseVisualStyleBackColor = True
        '
        'btn_メモリ_上
        '
        Me.btn_メモリ_上.Location = New System.Drawing.Point(245, 17)
        Me.btn_メモリ_上.Name = "btn_メモリ_上"
        Me.btn_メモリ_上.Size = New System.Drawing.Size(45, 23)
        Me.btn_メモリ_上.TabIndex = 4
        Me.btn_メモリ_上.Text = "↑"
        Me.btn_メモリ_上.UseVisualStyleBackColor = True
        '
        'sht_メモリ
        '
        Me.sht_メモリ.Data = CType(resources.GetObject("sht_メモリ.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_メモリ.Location = New System.Drawing.Point(16, 17)
        Me.sht_メモリ.Name = "sht_メモリ"
        Me.sht_メモリ.Size = New System.Drawing.Size(223, 275)
        Me.sht_メモリ.TabIndex = 3
        '
        'chk_プロファイル使用
        '
        Me.chk_プロファイル使用.AutoSize = True
        Me.chk_プロファイル使用.Location = New System.Drawing.Point(14, 48)
        Me.chk_プロファイル使用.Name = "chk_プロファイル使用"
        Me.chk_プロファイル使用.Size = New System.Drawing.Size(146, 16)
        Me.chk_プロファイル使用.TabIndex = 6
        Me.chk_プロファイル使用.Text = "このプロファイルを使用する"
        Me.chk_プロファイル使用.UseVisualStyleBackColor = True
        '
        'cmn_CF
        '
        Me.cmn_CF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_CF_日付, Me.mnu_CF_時刻, Me.mnu_CF_号棟, Me.mnu_CF_杭番, Me.mnu_CF_年, Me.mnu_CF_月日, Me.mnu_CF_時, Me.mnu_CF_分秒, Me.mnu_CF_深度, Me.mnu_CF_フィード速度, Me.mnu_CF_瞬時流量, Me.mnu_CF_積算流量, Me.mnu_CF_回転数, Me.mnu_CF_積算回転数, Me.mnu_CF_回転トルク, Me.mnu_CF_圧入力, Me.mnu_CF_種別, Me.mnu_CF_現場名, Me.mnu_CF_現場名2, Me.mnu_CF_現場名3})
        Me.cmn_CF.Name = "cmn_CF"
        Me.cmn_CF.Size = New System.Drawing.Size(153, 466)
        '
        'mnu_CF_日付
        '
        Me.mnu_CF_日付.Name = "mnu_CF_日付"
        Me.mnu_CF_日付.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_日付.Tag = "0"
        Me.mnu_CF_日付.Text = "日付"
        '
        'mnu_CF_時刻
        '
        Me.mnu_CF_時刻.Name = "mnu_CF_時刻"
        Me.mnu_CF_時刻.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_時刻.Tag = "1"
        Me.mnu_CF_時刻.Text = "時刻"
        '
        'mnu_CF_号棟
        '
        Me.mnu_CF_号棟.Name = "mnu_CF_号棟"
        Me.mnu_CF_号棟.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_号棟.Tag = "2"
        Me.mnu_CF_号棟.Text = "号棟"
        '
        'mnu_CF_杭番
        '
        Me.mnu_CF_杭番.Name = "mnu_CF_杭番"
        Me.mnu_CF_杭番.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_杭番.Tag = "3"
        Me.mnu_CF_杭番.Text = "杭番"
        '
        'mnu_CF_年
        '
        Me.mnu_CF_年.Name = "mnu_CF_年"
        Me.mnu_CF_年.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_年.Tag = "4"
        Me.mnu_CF_年.Text = "年"
        '
        'mnu_CF_月日
        '
        Me.mnu_CF_月日.Name = "mnu_CF_月日"
        Me.mnu_CF_月日.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_月日.Tag = "5"
        Me.mnu_CF_月日.Text = "月日"
        '
        'mnu_CF_時
        '
        Me.mnu_CF_時.Name = "mnu_CF_時"
        Me.mnu_CF_時.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_時.Tag = "6"
        Me.mnu_CF_時.Text = "時"
        '
        'mnu_CF_分秒
        '
        Me.mnu_CF_分秒.Name = "mnu_CF_分秒"
        Me.mnu_CF_分秒.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_分秒.Tag = "7"
        Me.mnu_CF_分秒.Text = "分秒"
        '
        'mnu_CF_深度
        '
        Me.mnu_CF_深度.Name = "mnu_CF_深度"
        Me.mnu_CF_深度.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_深度.Tag = "8"
        Me.mnu_CF_深度.Text = "深度"
        '
        'mnu_CF_フィード速度
        '
        Me.mnu_CF_フィード速度.Name = "mnu_CF_フィード速度"
        Me.mnu_CF_フィード速度.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_フィード速度.Tag = "9"
        Me.mnu_CF_フィード速度.Text = "フィード速度"
        '
        'mnu_CF_瞬時流量
        '
        Me.mnu_CF_瞬時流量.Name = "mnu_CF_瞬時流量"
        Me.mnu_CF_瞬時流量.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_瞬時流量.Tag = "10"
        Me.mnu_CF_瞬時流量.Text = "瞬時流量"
        '
        'mnu_CF_積算流量
        '
        Me.mnu_CF_積算流量.Name = "mnu_CF_積算流量"
        Me.mnu_CF_積算流量.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_積算流量.Tag = "11"
        Me.mnu_CF_積算流量.Text = "積算流量"
        '
        'mnu_CF_回転数
        '
        Me.mnu_CF_回転数.Name = "mnu_CF_回転数"
        Me.mnu_CF_回転数.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_回転数.Tag = "12"
        Me.mnu_CF_回転数.Text = "回転数"
        '
        'mnu_CF_積算回転数
        '
        Me.mnu_CF_積算回転数.Name = "mnu_CF_積算回転数"
        Me.mnu_CF_積算回転数.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_積算回転数.Tag = "13"
        Me.mnu_CF_積算回転数.Text = "積算回転数"
        '
        'mnu_CF_回転トルク
        '
        Me.mnu_CF_回転トルク.Name = "mnu_CF_回転トルク"
        Me.mnu_CF_回転トルク.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_回転トルク.Tag = "14"
        Me.mnu_CF_回転トルク.Text = "回転トルク"
        '
        'mnu_CF_圧入力
        '
        Me.mnu_CF_圧入力.Name = "mnu_CF_圧入力"
        Me.mnu_CF_圧入力.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_圧入力.Tag = "15"
        Me.mnu_CF_圧入力.Text = "圧入力"
        '
        'mnu_CF_種別
        '
        Me.mnu_CF_種別.Name = "mnu_CF_種別"
        Me.mnu_CF_種別.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_種別.Tag = "16"
        Me.mnu_CF_種別.Text = "種別"
        '
        'mnu_CF_現場名
        '
        Me.mnu_CF_現場名.Name = "mnu_CF_現場名"
        Me.mnu_CF_現場名.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_現場名.Tag = "17"
        Me.mnu_CF_現場名.Text = "現場名1"
        '
        'cmn_メモリ
        '
        Me.cmn_メモリ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_メモリ_号棟, Me.mnu_メモリ_杭番, Me.mnu_メモリ_日付, Me.mnu_メモリ_時刻, Me.mnu_メモリ_深度, Me.mnu_メモリ_フィード速度, Me.mnu_メモリ_瞬時流量, Me.mnu_メモリ_積算流量, Me.mnu_メモリ_回転数, Me.mnu_メモリ_積算回転数, Me.mnu_メモリ_回転トルク, Me.mnu_メモリ_圧入力})
        Me.cmn_メモリ.Name = "cmn_メモリ"
        Me.cmn_メモリ.Size = New System.Drawing.Size(135, 268)
        '
        'mnu_メモリ_号棟
        '
        Me.mnu_メモリ_号棟.Name = "mnu_メモリ_号棟"
        Me.mnu_メモリ_号棟.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_号棟.Tag = "0,4"
        Me.mnu_メモリ_号棟.Text = "号棟"
        '
        'mnu_メモリ_杭番
        '
        Me.mnu_メモリ_杭番.Name = "mnu_メモリ_杭番"
        Me.mnu_メモリ_杭番.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_杭番.Tag = "1,4"
        Me.mnu_メモリ_杭番.Text = "杭番"
        '
        'mnu_メモリ_日付
        '
        Me.mnu_メモリ_日付.Name = "mnu_メモリ_日付"
        Me.mnu_メモリ_日付.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_日付.Tag = "2,6"
        Me.mnu_メモリ_日付.Text = "日付"
        '
        'mnu_メモリ_時刻
        '
        Me.mnu_メモリ_時刻.Name = "mnu_メモリ_時刻"
        Me.mnu_メモリ_時刻.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_時刻.Tag = "3,6"
        Me.mnu_メモリ_時刻.Text = "時刻"
        '
        'mnu_メモリ_深度
        '
        Me.mnu_メモリ_深度.Name = "mnu_メモリ_深度"
        Me.mnu_メモリ_深度.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_深度.Tag = "4,4"
        Me.mnu_メモリ_深度.Text = "深度"
        '
        'mnu_メモリ_フィード速度
        '
        Me.mnu_メモリ_フィード速度.Name = "mnu_メモリ_フィード速度"
        Me.mnu_メモリ_フィード速度.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_フィード速度.Tag = "5,4"
        Me.mnu_メモリ_フィード速度.Text = "フィード速度"
        '
        'mnu_メモリ_瞬時流量
        '
        Me.mnu_メモリ_瞬時流量.Name = "mnu_メモリ_瞬時流量"
        Me.mnu_メモリ_瞬時流量.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_瞬時流量.Tag = "6,4"
        Me.mnu_メモリ_瞬時流量.Text = "瞬時流量"
        '
        'mnu_メモリ_積算流量
        '
        Me.mnu_メモリ_積算流量.Name = "mnu_メモリ_積算流量"
        Me.mnu_メモリ_積算流量.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_積算流量.Tag = "7,4"
        Me.mnu_メモリ_積算流量.Text = "積算流量"
        '
        'mnu_メモリ_回転数
        '
        Me.mnu_メモリ_回転数.Name = "mnu_メモリ_回転数"
        Me.mnu_メモリ_回転数.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_回転数.Tag = "8,4"
        Me.mnu_メモリ_回転数.Text = "回転数"
        '
        'mnu_メモリ_積算回転数
        '
        Me.mnu_メモリ_積算回転数.Name = "mnu_メモリ_積算回転数"
        Me.mnu_メモリ_積算回転数.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_積算回転数.Tag = "9,4"
        Me.mnu_メモリ_積算回転数.Text = "積算回転数"
        '
        'mnu_メモリ_回転トルク
        '
        Me.mnu_メモリ_回転トルク.Name = "mnu_メモリ_回転トルク"
        Me.mnu_メモリ_回転トルク.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_回転トルク.Tag = "10,4"
        Me.mnu_メモリ_回転トルク.Text = "回転トルク"
        '
        'mnu_メモリ_圧入力
        '
        Me.mnu_メモリ_圧入力.Name = "mnu_メモリ_圧入力"
        Me.mnu_メモリ_圧入力.Size = New System.Drawing.Size(134, 22)
        Me.mnu_メモリ_圧入力.Tag = "11,4"
        Me.mnu_メモリ_圧入力.Text = "圧入力"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(16, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(430, 2)
        Me.Label2.TabIndex = 7
        '
        'mnu_CF_現場名2
        '
        Me.mnu_CF_現場名2.Name = "mnu_CF_現場名2"
        Me.mnu_CF_現場名2.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_現場名2.Tag = "18"
        Me.mnu_CF_現場名2.Text = "現場名2"
        '
        'mnu_CF_現場名3
        '
        Me.mnu_CF_現場名3.Name = "mnu_CF_現場名3"
        Me.mnu_CF_現場名3.Size = New System.Drawing.Size(152, 22)
        Me.mnu_CF_現場名3.Tag = "19"
        Me.mnu_CF_現場名3.Text = "現場名3"
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 427)
        Me.Controls.Add(Me.chk_プロファイル使用)
        Me.Controls.Add(Me.tbc_Main)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_保存)
        Me.Controls.Add(Me.btn_削除)
        Me.Controls.Add(Me.btn_新規)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbo_プロファイル名)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "プロファイラ"
        Me.tbc_Main.ResumeLayout(False)
        Me.tab_CFカード設定.ResumeLayout(False)
        CType(Me.sht_CF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_メモリーカード設定.ResumeLayout(False)
        CType(Me.sht_メモリ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_CF.ResumeLayout(False)
        Me.cmn_メモリ.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbo_プロファイル名 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_新規 As System.Windows.Forms.Button
    Friend WithEvents btn_削除 As System.Windows.Forms.Button
    Friend WithEvents btn_保存 As System.Windows.Forms.Button
    Friend WithEvents tbc_Main As System.Windows.Forms.TabControl
    Friend WithEvents tab_CFカード設定 As System.Windows.Forms.TabPage
    Friend WithEvents tab_メモリーカード設定 As System.Windows.Forms.TabPage
    Friend WithEvents sht_CF As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents chk_プロファイル使用 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_CF_下 As System.Windows.Forms.Button
    Friend WithEvents btn_CF_上 As System.Windows.Forms.Button
    Friend WithEvents btn_メモリ_上 As System.Windows.Forms.Button
    Friend WithEvents sht_メモリ As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents btn_メモリ_下 As System.Windows.Forms.Button
    Friend WithEvents btn_CF_Del As System.Windows.Forms.Button
    Friend WithEvents btn_CF_Add As System.Windows.Forms.Button
    Friend WithEvents cmn_CF As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu_CF_日付 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_時刻 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_号棟 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_杭番 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_年 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_月日 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_時 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_分秒 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_深度 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_フィード速度 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmn_メモリ As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnu_CF_瞬時流量 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_積算流量 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_回転数 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_積算回転数 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_回転トルク As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_圧入力 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_メモリ_Del As System.Windows.Forms.Button
    Friend WithEvents btn_メモリ_Add As System.Windows.Forms.Button
    Friend WithEvents mnu_メモリ_杭番 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_号棟 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_日付 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_時刻 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_深度 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_フィード速度 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_瞬時流量 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_積算流量 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_積算回転数 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_回転トルク As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_圧入力 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_メモリ_回転数 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mnu_CF_種別 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_現場名 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_現場名2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_CF_現場名3 As System.Windows.Forms.ToolStripMenuItem

End Class
