Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.txt_新タッチパネル_施工終了日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_新タッチパネル_施工終了日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_新タッチパネル_施工終了日.ColumnsLimitLineCount = 48
        Me.txt_新タッチパネル_施工終了日.ColumnsLimitLineVisible = False
        Me.txt_新タッチパネル_施工終了日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_新タッチパネル_施工終了日.Date = New Date(CType(0, Long))
        Me.txt_新タッチパネル_施工終了日.DoNotChangeColorAtDisable = False
        Me.txt_新タッチパネル_施工終了日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_新タッチパネル_施工終了日.FocusedColoring = True
        Me.txt_新タッチパネル_施工終了日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_新タッチパネル_施工終了日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.DateString
        Me.txt_新タッチパネル_施工終了日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_新タッチパネル_施工終了日, "txt_新タッチパネル_施工終了日")
        Me.txt_新タッチパネル_施工終了日.Name = "txt_新タッチパネル_施工終了日"
        Me.txt_新タッチパネル_施工終了日.ReadOnly = True
        Me.txt_新タッチパネル_施工終了日.SelectAllAtMouseClick = False
        Me.txt_新タッチパネル_施工終了日.ShowDatePicker = True
        resources.ApplyResources(Me.Label94, "Label94")
        Me.Label94.ForeColor = System.Drawing.Color.Black
        Me.Label94.Name = "Label94"
        Me.txt_新タッチパネル_施工開始日.ColoringOnEdit = False
        Me.txt_新タッチパネル_施工開始日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_新タッチパネル_施工開始日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_新タッチパネル_施工開始日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_新タッチパネル_施工開始日.ColumnsLimitLineCount = 48
        Me.txt_新タッチパネル_施工開始日.ColumnsLimitLineVisible = False
        Me.txt_新タッチパネル_施工開始日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_新タッチパネル_施工開始日.Date = New Date(CType(0, Long))
        Me.txt_新タッチパネル_施工開始日.DoNotChangeColorAtDisable = False
        Me.txt_新タッチパネル_施工開始日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_新タッチパネル_施工開始日.FocusedColoring = True
        Me.txt_新タッチパネル_施工開始日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_新タッチパネル_施工開始日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.DateString
        Me.txt_新タッチパネル_施工開始日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_新タッチパネル_施工開始日, "txt_新タッチパネル_施工開始日")
        Me.txt_新タッチパネル_施工開始日.Name = "txt_新タッチパネル_施工開始日"
        Me.txt_新タッチパネル_施工開始日.ReadOnly = True
        Me.txt_新タッチパネル_施工開始日.SelectAllAtMouseClick = False
        Me.txt_新タッチパネル_施工開始日.ShowDatePicker = True
        Me.btn_新タッチパネル_検索.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_新タッチパネル_検索, "btn_新タッチパネル_検索")
        Me.btn_新タッチパネル_検索.FlatAppearance.BorderSize = 0
        Me.btn_新タッチパネル_検索.Name = "btn_新タッチパネル_検索"
        Me.tlt_Main.SetToolTip(Me.btn_新タッチパネル_検索, resources.GetString("btn_新タッチパネル_検索.ToolTip"))
        Me.btn_新タッチパネル_検索.UseVisualStyleBackColor = False
        Me.Panel36.Controls.Add(Me.Button26)
        Me.Panel36.Controls.Add(Me.Label95)
        Me.Panel36.Controls.Add(Me.TableLayoutPanel14)
        resources.ApplyResources(Me.Panel36, "Panel36")
        Me.Panel36.Name = "Panel36"
        resources.ApplyResources(Me.Button26, "Button26")
        Me.Button26.Name = "Button26"
        Me.Button26.UseVisualStyleBackColor = True
        Me.Label95.BackColor = System.Drawing.SystemColors.Control
        Me.Label95.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label95, "Label95")
        Me.Label95.Name = "Label95"
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.Panel37, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Panel38, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Panel43, 2, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.Panel37.Controls.Add(Me.sht_新タッチパネル_読込)
        Me.Panel37.Controls.Add(Me.SuperLabel23)
        resources.ApplyResources(Me.Panel37, "Panel37")
        Me.Panel37.Name = "Panel37"
        Me.sht_新タッチパネル_読込.AllowDrop = True
        Me.sht_新タッチパネル_読込.ContextMenuStrip = Me.cmn_タッチパネル_読込先
        Me.sht_新タッチパネル_読込.Data = CType(resources.GetObject("sht_新タッチパネル_読込.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_新タッチパネル_読込, "sht_新タッチパネル_読込")
        Me.sht_新タッチパネル_読込.Name = "sht_新タッチパネル_読込"
        Me.cmn_タッチパネル_読込先.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_タッチパネル_読込先_コピー, Me.mnu_タッチパネル_読込先_貼付})
        Me.cmn_タッチパネル_読込先.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_タッチパネル_読込先, "cmn_タッチパネル_読込先")
        resources.ApplyResources(Me.mnu_タッチパネル_読込先_コピー, "mnu_タッチパネル_読込先_コピー")
        Me.mnu_タッチパネル_読込先_コピー.Name = "mnu_タッチパネル_読込先_コピー"
        resources.ApplyResources(Me.mnu_タッチパネル_読込先_貼付, "mnu_タッチパネル_読込先_貼付")
        Me.mnu_タッチパネル_読込先_貼付.Name = "mnu_タッチパネル_読込先_貼付"
        Me.SuperLabel23.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel23, "SuperLabel23")
        Me.SuperLabel23.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel23.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel23.Gradient = True
        Me.SuperLabel23.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel23.Name = "SuperLabel23"
        Me.SuperLabel23.StartColor = System.Drawing.Color.DarkGray
        Me.Panel38.Controls.Add(Me.tlp_新タッチパネル_移動)
        resources.ApplyResources(Me.Panel38, "Panel38")
        Me.Panel38.Name = "Panel38"
        resources.ApplyResources(Me.tlp_新タッチパネル_移動, "tlp_新タッチパネル_移動")
        Me.tlp_新タッチパネル_移動.Controls.Add(Me.pnl_新タッチパネル_移動, 0, 1)
        Me.tlp_新タッチパネル_移動.Name = "tlp_新タッチパネル_移動"
        Me.pnl_新タッチパネル_移動.Controls.Add(Me.btn_新タッチパネル柱状_全削除)
        Me.pnl_新タッチパネル_移動.Controls.Add(Me.btn_新タッチパネル柱状_追加)
        Me.pnl_新タッチパネル_移動.Controls.Add(Me.btn_新タッチパネル柱状_全追加)
        Me.pnl_新タッチパネル_移動.Controls.Add(Me.btn_新タッチパネル柱状_削除)
        resources.ApplyResources(Me.pnl_新タッチパネル_移動, "pnl_新タッチパネル_移動")
        Me.pnl_新タッチパネル_移動.EndColor = System.Drawing.Color.Empty
        Me.pnl_新タッチパネル_移動.Gradient = False
        Me.pnl_新タッチパネル_移動.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.None
        Me.pnl_新タッチパネル_移動.Name = "pnl_新タッチパネル_移動"
        Me.pnl_新タッチパネル_移動.StartColor = System.Drawing.Color.Empty
        Me.btn_新タッチパネル柱状_全削除.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_新タッチパネル柱状_全削除, "btn_新タッチパネル柱状_全削除")
        Me.btn_新タッチパネル柱状_全削除.Name = "btn_新タッチパネル柱状_全削除"
        Me.tlt_Main.SetToolTip(Me.btn_新タッチパネル柱状_全削除, resources.GetString("btn_新タッチパネル柱状_全削除.ToolTip"))
        Me.btn_新タッチパネル柱状_全削除.UseVisualStyleBackColor = False
        Me.btn_新タッチパネル柱状_追加.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_新タッチパネル柱状_追加, "btn_新タッチパネル柱状_追加")
        Me.btn_新タッチパネル柱状_追加.Name = "btn_新タッチパネル柱状_追加"
        Me.tlt_Main.SetToolTip(Me.btn_新タッチパネル柱状_追加, resources.GetString("btn_新タッチパネル柱状_追加.ToolTip"))
        Me.btn_新タッチパネル柱状_追加.UseVisualStyleBackColor = False
        Me.btn_新タッチパネル柱状_全追加.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_新タッチパネル柱状_全追加, "btn_新タッチパネル柱状_全追加")
        Me.btn_新タッチパネル柱状_全追加.Name = "btn_新タッチパネル柱状_全追加"
        Me.tlt_Main.SetToolTip(Me.btn_新タッチパネル柱状_全追加, resources.GetString("btn_新タッチパネル柱状_全追加.ToolTip"))
        Me.btn_新タッチパネル柱状_全追加.UseVisualStyleBackColor = False
        Me.btn_新タッチパネル柱状_削除.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_新タッチパネル柱状_削除, "btn_新タッチパネル柱状_削除")
        Me.btn_新タッチパネル柱状_削除.Name = "btn_新タッチパネル柱状_削除"
        Me.tlt_Main.SetToolTip(Me.btn_新タッチパネル柱状_削除, resources.GetString("btn_新タッチパネル柱状_削除.ToolTip"))
        Me.btn_新タッチパネル柱状_削除.UseVisualStyleBackColor = False
        Me.Panel43.Controls.Add(Me.sht_新タッチパネル_保存)
        Me.Panel43.Controls.Add(Me.SuperLabel24)
        resources.ApplyResources(Me.Panel43, "Panel43")
        Me.Panel43.Name = "Panel43"
        Me.sht_新タッチパネル_保存.AllowDrop = True
        Me.sht_新タッチパネル_保存.ContextMenuStrip = Me.cmn_タッチパネル_保存先
        Me.sht_新タッチパネル_保存.Data = CType(resources.GetObject("sht_新タッチパネル_保存.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_新タッチパネル_保存, "sht_新タッチパネル_保存")
        Me.sht_新タッチパネル_保存.Name = "sht_新タッチパネル_保存"
        Me.cmn_タッチパネル_保存先.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_タッチパネル_保存先_コピー, Me.mnu_タッチパネル_保存先_貼付})
        Me.cmn_タッチパネル_保存先.Name = "cmn_CF柱状_読込先"
        resources.ApplyResources(Me.cmn_タッチパネル_保存先, "cmn_タッチパネル_保存先")
        resources.ApplyResources(Me.mnu_タッチパネル_保存先_コピー, "mnu_タッチパネル_保存先_コピー")
        Me.mnu_タッチパネル_保存先_コピー.Name = "mnu_タッチパネル_保存先_コピー"
        resources.ApplyResources(Me.mnu_タッチパネル_保存先_貼付, "mnu_タッチパネル_保存先_貼付")
        Me.mnu_タッチパネル_保存先_貼付.Name = "mnu_タッチパネル_保存先_貼付"
        Me.SuperLabel24.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel24, "SuperLabel24")
        Me.SuperLabel24.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel24.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel24.Gradient = True
        Me.SuperLabel24.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel24.Name = "SuperLabel24"
        Me.SuperLabel24.StartColor = System.Drawing.Color.DarkGray
        Me.tol_新タッチパネル.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.tol_新タッチパネル.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_新タッチパネル.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_新タッチパネル_表示, Me.btn_新タッチパネル_DB保存, Me.btn_新タッチパネル_クリア, Me.ToolStripSeparator22, Me.btn_新タッチパネル_並べ替え, Me.btn_新タッチパネル_読込先, Me.btn_新タッチパネル_カード情報, Me.btn_新タッチパネル_エラー一覧, Me.ToolStripSeparator23, Me.btn_新タッチパネル_フォーマット, Me.btn_新タッチパネル_上部切替})
        resources.ApplyResources(Me.tol_新タッチパネル, "tol_新タッチパネル")
        Me.tol_新タッチパネル.Name = "tol_新タッチパネル"
        resources.ApplyResources(Me.btn_新タッチパネル_表示, "btn_新タッチパネル_表示")
        Me.btn_新タッチパネル_表示.Name = "btn_新タッチパネル_表示"
        resources.ApplyResources(Me.btn_新タッチパネル_DB保存, "btn_新タッチパネル_DB保存")
        Me.btn_新タッチパネル_DB保存.Name = "btn_新タッチパネル_DB保存"
        Me.btn_新タッチパネル_クリア.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_新タッチパネル_クリア, "btn_新タッチパネル_クリア")
        Me.btn_新タッチパネル_クリア.Name = "btn_新タッチパネル_クリア"
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        resources.ApplyResources(Me.ToolStripSeparator22, "ToolStripSeparator22")
        Me.btn_新タッチパネル_並べ替え.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_新タッチパネル_並べ替え, "btn_新タッチパネル_並べ替え")
        Me.btn_新タッチパネル_並べ替え.Name = "btn_新タッチパネル_並べ替え"
        resources.ApplyResources(Me.btn_新タッチパネル_読込先, "btn_新タッチパネル_読込先")
        Me.btn_新タッチパネル_読込先.Name = "btn_新タッチパネル_読込先"
        resources.ApplyResources(Me.btn_新タッチパネル_カード情報, "btn_新タッチパネル_カード情報")
        Me.btn_新タッチパネル_カード情報.Name = "btn_新タッチパネル_カード情報"
        resources.ApplyResources(Me.btn_新タッチパネル_エラー一覧, "btn_新タッチパネル_エラー一覧")
        Me.btn_新タッチパネル_エラー一覧.Name = "btn_新タッチパネル_エラー一覧"
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        resources.ApplyResources(Me.ToolStripSeparator23, "ToolStripSeparator23")
        Me.btn_新タッチパネル_フォーマット.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_新タッチパネル_フォーマット, "btn_新タッチパネル_フォーマット")
        Me.btn_新タッチパネル_フォーマット.Name = "btn_新タッチパネル_フォーマット"
        Me.btn_新タッチパネル_上部切替.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_新タッチパネル_上部切替.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_新タッチパネル_上部切替.Image = Global.ExecutionManager2013.My.Resources.Resources.upper_hidden
        resources.ApplyResources(Me.btn_新タッチパネル_上部切替, "btn_新タッチパネル_上部切替")
        Me.btn_新タッチパネル_上部切替.Name = "btn_新タッチパネル_上部切替"
        Me.pnl_CF柱状.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_CF柱状.Controls.Add(Me.tlp_CF柱状)
        resources.ApplyResources(Me.pnl_CF柱状, "pnl_CF柱状")
        Me.pnl_CF柱状.EndColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.pnl_CF柱状.Gradient = False
        Me.pnl_CF柱状.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.pnl_CF柱状.Name = "pnl_CF柱状"
        Me.pnl_CF柱状.StartColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(249, Byte), Integer))
        resources.ApplyResources(Me.tlp_CF柱状, "tlp_CF柱状")
        Me.tlp_CF柱状.Controls.Add(Me.pnl_CF柱状_上, 0, 0)
        Me.tlp_CF柱状.Controls.Add(Me.Panel21, 0, 1)
        Me.tlp_CF柱状.Name = "tlp_CF柱状"
        Me.pnl_CF柱状_上.BackColor = System.Drawing.Color.AliceBlue
        Me.pnl_CF柱状_上.Controls.Add(Me.Label109)
        Me.pnl_CF柱状_上.Controls.Add(Me.cbo_CF柱状_機種名)
        Me.pnl_CF柱状_上.Controls.Add(Me.nud_CF柱状_羽根枚数)
        Me.pnl_CF柱状_上.Controls.Add(Me.Label57)
        Me.pnl_CF柱状_上.Controls.Add(Me.Label11)
        Me.pnl_CF柱状_上.Controls.Add(Me.btn_CF柱状_現場no)
        Me.pnl_CF柱状_上.Controls.Add(Me.txt_CF柱状_配合比)
        Me.pnl_CF柱状_上.Controls.Add(Me.Label46)
        Me.pnl_CF柱状_上.Controls.Add(Me.txt_CF柱状_セメント比重)
        Me.pnl_CF柱状_上.Controls.Add(Me.Label47)
        Me.pnl_CF柱状_上.Controls.Add(Me.btn_CF柱状_住所)
        Me.pnl_CF柱状_上.Controls.Add(Me.txt_CF柱状_現場No)
        Me.pnl_CF柱状_上.Controls.Add(Me.SuperLabel5)
        Me.pnl_CF柱状_上.Controls.Add(Me.Label17)
        Me.pnl_CF柱状_上.Controls.Add(Me.txt_CF柱状_備考)
        Me.pnl_CF柱状_上.Controls.Add(Me.Label15)
        Me.pnl_CF柱状_上.Controls.Add(Me.cbo_CF柱状_担当者名)
        Me.pnl_CF柱状_上.Controls.Add(Me.Label14)
        Me.pnl_CF柱状_上.Controls.Add(Me.txt_CF柱状_住所)
        Me.pnl_CF柱状_上.Controls.Add(Me.Label13)
        Me.pnl_CF柱状_上.Controls.Add(Me.txt_CF柱状_現場名)
        Me.pnl_CF柱状_上.Controls.Add(Me.txt_CF柱状_施工終了日)
        Me.pnl_CF柱状_上.Controls.Add(Me.Label20)
        Me.pnl_CF柱状_上.Controls.Add(Me.txt_CF柱状_施工開始日)
        Me.pnl_CF柱状_上.Controls.Add(Me.btn_CF柱状_検索)
        resources.ApplyResources(Me.pnl_CF柱状_上, "pnl_CF柱状_上")
        Me.pnl_CF柱状_上.Name = "pnl_CF柱状_上"
        resources.ApplyResources(Me.Label109, "Label109")
        Me.Label109.ForeColor = System.Drawing.Color.Black
        Me.Label109.Name = "Label109"
        resources.ApplyResources(Me.cbo_CF柱状_機種名, "cbo_CF柱状_機種名")
        Me.cbo_CF柱状_機種名.CancelKeypressEnabled = True
        Me.cbo_CF柱状_機種名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_CF柱状_機種名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_CF柱状_機種名.FocusedColoring = True
        Me.cbo_CF柱状_機種名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_CF柱状_機種名.FormattingEnabled = True
        Me.cbo_CF柱状_機種名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.cbo_CF柱状_機種名.Name = "cbo_CF柱状_機種名"
        Me.cbo_CF柱状_機種名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.nud_CF柱状_羽根枚数, "nud_CF柱状_羽根枚数")
        Me.nud_CF柱状_羽根枚数.Name = "nud_CF柱状_羽根枚数"
        Me.nud_CF柱状_羽根枚数.Value = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Name = "Label11"
        resources.ApplyResources(Me.btn_CF柱状_現場no, "btn_CF柱状_現場no")
        Me.btn_CF柱状_現場no.Name = "btn_CF柱状_現場no"
        Me.tlt_Main.SetToolTip(Me.btn_CF柱状_現場no, resources.GetString("btn_CF柱状_現場no.ToolTip"))
        Me.btn_CF柱状_現場no.UseVisualStyleBackColor = True
        Me.txt_CF柱状_配合比.AllowDecimal = True
        Me.txt_CF柱状_配合比.ColoringOnEdit = False
        Me.txt_CF柱状_配合比.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF柱状_配合比.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF柱状_配合比.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF柱状_配合比.ColumnsLimitLineCount = 48
        Me.txt_CF柱状_配合比.ColumnsLimitLineVisible = False
        Me.txt_CF柱状_配合比.Comma = False
        Me.txt_CF柱状_配合比.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF柱状_配合比.DoNotChangeColorAtDisable = False
        Me.txt_CF柱状_配合比.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CF柱状_配合比.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.Neither
        Me.txt_CF柱状_配合比.FixOddOrEvenValid = False
        Me.txt_CF柱状_配合比.FixPlace = 2
        Me.txt_CF柱状_配合比.FixPlaceValid = False
        Me.txt_CF柱状_配合比.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF柱状_配合比.FocusedColoring = True
        Me.txt_CF柱状_配合比.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_CF柱状_配合比, "txt_CF柱状_配合比")
        Me.txt_CF柱状_配合比.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Decimal
        Me.txt_CF柱状_配合比.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_CF柱状_配合比.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_CF柱状_配合比.Name = "txt_CF柱状_配合比"
        Me.txt_CF柱状_配合比.SelectAllAtMouseClick = False
        Me.txt_CF柱状_配合比.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CF柱状_配合比.YenMark = False
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        Me.txt_CF柱状_セメント比重.AllowDecimal = True
        Me.txt_CF柱状_セメント比重.ColoringOnEdit = False
        Me.txt_CF柱状_セメント比重.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF柱状_セメント比重.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF柱状_セメント比重.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF柱状_セメント比重.ColumnsLimitLineCount = 48
        Me.txt_CF柱状_セメント比重.ColumnsLimitLineVisible = False
        Me.txt_CF柱状_セメント比重.Comma = False
        Me.txt_CF柱状_セメント比重.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF柱状_セメント比重.DoNotChangeColorAtDisable = False
        Me.txt_CF柱状_セメント比重.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CF柱状_セメント比重.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.Neither
        Me.txt_CF柱状_セメント比重.FixOddOrEvenValid = False
        Me.txt_CF柱状_セメント比重.FixPlace = 2
        Me.txt_CF柱状_セメント比重.FixPlaceValid = False
        Me.txt_CF柱状_セメント比重.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF柱状_セメント比重.FocusedColoring = True
        Me.txt_CF柱状_セメント比重.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_CF柱状_セメント比重, "txt_CF柱状_セメント比重")
        Me.txt_CF柱状_セメント比重.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Decimal
        Me.txt_CF柱状_セメント比重.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_CF柱状_セメント比重.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_CF柱状_セメント比重.Name = "txt_CF柱状_セメント比重"
        Me.txt_CF柱状_セメント比重.SelectAllAtMouseClick = False
        Me.txt_CF柱状_セメント比重.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CF柱状_セメント比重.YenMark = False
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        resources.ApplyResources(Me.btn_CF柱状_住所, "btn_CF柱状_住所")
        Me.btn_CF柱状_住所.Name = "btn_CF柱状_住所"
        Me.tlt_Main.SetToolTip(Me.btn_CF柱状_住所, resources.GetString("btn_CF柱状_住所.ToolTip"))
        Me.btn_CF柱状_住所.UseVisualStyleBackColor = True
        Me.txt_CF柱状_現場No.ColoringOnEdit = False
        Me.txt_CF柱状_現場No.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF柱状_現場No.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF柱状_現場No.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF柱状_現場No.ColumnsLimitLineCount = 48
        Me.txt_CF柱状_現場No.ColumnsLimitLineVisible = False
        Me.txt_CF柱状_現場No.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF柱状_現場No.DoNotChangeColorAtDisable = False
        Me.txt_CF柱状_現場No.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF柱状_現場No.FocusedColoring = True
        Me.txt_CF柱状_現場No.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_CF柱状_現場No, "txt_CF柱状_現場No")
        Me.txt_CF柱状_現場No.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.DateString
        Me.txt_CF柱状_現場No.Name = "txt_CF柱状_現場No"
        Me.txt_CF柱状_現場No.SelectAllAtMouseClick = False
        Me.tlt_Main.SetToolTip(Me.txt_CF柱状_現場No, resources.GetString("txt_CF柱状_現場No.ToolTip"))
        Me.SuperLabel5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel5, "SuperLabel5")
        Me.SuperLabel5.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel5.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel5.Gradient = True
        Me.SuperLabel5.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel5.Name = "SuperLabel5"
        Me.SuperLabel5.StartColor = System.Drawing.Color.DarkGray
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Name = "Label17"
        resources.ApplyResources(Me.txt_CF柱状_備考, "txt_CF柱状_備考")
        Me.txt_CF柱状_備考.ColoringOnEdit = False
        Me.txt_CF柱状_備考.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF柱状_備考.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF柱状_備考.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF柱状_備考.ColumnsLimitLineCount = 48
        Me.txt_CF柱状_備考.ColumnsLimitLineVisible = False
        Me.txt_CF柱状_備考.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF柱状_備考.DoNotChangeColorAtDisable = False
        Me.txt_CF柱状_備考.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF柱状_備考.FocusedColoring = True
        Me.txt_CF柱状_備考.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_CF柱状_備考.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_CF柱状_備考.Name = "txt_CF柱状_備考"
        Me.txt_CF柱状_備考.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Name = "Label15"
        Me.cbo_CF柱状_担当者名.CancelKeypressEnabled = True
        Me.cbo_CF柱状_担当者名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_CF柱状_担当者名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_CF柱状_担当者名.FocusedColoring = True
        Me.cbo_CF柱状_担当者名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_CF柱状_担当者名.FormattingEnabled = True
        Me.cbo_CF柱状_担当者名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.cbo_CF柱状_担当者名, "cbo_CF柱状_担当者名")
        Me.cbo_CF柱状_担当者名.Name = "cbo_CF柱状_担当者名"
        Me.cbo_CF柱状_担当者名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Name = "Label14"
        resources.ApplyResources(Me.txt_CF柱状_住所, "txt_CF柱状_住所")
        Me.txt_CF柱状_住所.ColoringOnEdit = False
        Me.txt_CF柱状_住所.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF柱状_住所.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF柱状_住所.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF柱状_住所.ColumnsLimitLineCount = 48
        Me.txt_CF柱状_住所.ColumnsLimitLineVisible = False
        Me.txt_CF柱状_住所.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF柱状_住所.DoNotChangeColorAtDisable = False
        Me.txt_CF柱状_住所.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF柱状_住所.FocusedColoring = True
        Me.txt_CF柱状_住所.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_CF柱状_住所.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_CF柱状_住所.Name = "txt_CF柱状_住所"
        Me.txt_CF柱状_住所.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Name = "Label13"
        Me.txt_CF柱状_現場名.ColoringOnEdit = False
        Me.txt_CF柱状_現場名.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF柱状_現場名.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF柱状_現場名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF柱状_現場名.ColumnsLimitLineCount = 48
        Me.txt_CF柱状_現場名.ColumnsLimitLineVisible = False
        Me.txt_CF柱状_現場名.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF柱状_現場名.DoNotChangeColorAtDisable = False
        Me.txt_CF柱状_現場名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF柱状_現場名.FocusedColoring = True
        Me.txt_CF柱状_現場名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_CF柱状_現場名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_CF柱状_現場名, "txt_CF柱状_現場名")
        Me.txt_CF柱状_現場名.Name = "txt_CF柱状_現場名"
        Me.txt_CF柱状_現場名.SelectAllAtMouseClick = False
        Me.txt_CF柱状_施工終了日.ColoringOnEdit = False
        Me.txt_CF柱状_施工終了日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF柱状_施工終了日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF柱状_施工終了日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF柱状_施工終了日.ColumnsLimitLineCount = 48
        Me.txt_CF柱状_施工終了日.ColumnsLimitLineVisible = False
        Me.txt_CF柱状_施工終了日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF柱状_施工終了日.Date = New Date(CType(0, Long))
        Me.txt_CF柱状_施工終了日.DoNotChangeColorAtDisable = False
        Me.txt_CF柱状_施工終了日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF柱状_施工終了日.FocusedColoring = True
        Me.txt_CF柱状_施工終了日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_CF柱状_施工終了日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.DateString
        Me.txt_CF柱状_施工終了日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_CF柱状_施工終了日, "txt_CF柱状_施工終了日")
        Me.txt_CF柱状_施工終了日.Name = "txt_CF柱状_施工終了日"
        Me.txt_CF柱状_施工終了日.ReadOnly = True
        Me.txt_CF柱状_施工終了日.SelectAllAtMouseClick = False
        Me.txt_CF柱状_施工終了日.ShowDatePicker = True
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Name = "Label20"
        Me.txt_CF柱状_施工開始日.ColoringOnEdit = False
        Me.txt_CF柱状_施工開始日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF柱状_施工開始日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF柱状_施工開始日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF柱状_施工開始日.ColumnsLimitLineCount = 48
        Me.txt_CF柱状_施工開始日.ColumnsLimitLineVisible = False
        Me.txt_CF柱状_施工開始日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF柱状_施工開始日.Date = New Date(CType(0, Long))
        Me.txt_CF柱状_施工開始日.DoNotChangeColorAtDisable = False
        Me.txt_CF柱状_施工開始日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF柱状_施工開始日.FocusedColoring = True
        Me.txt_CF柱状_施工開始日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_CF柱状_施工開始日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.DateString
        Me.txt_CF柱状_施工開始日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_CF柱状_施工開始日, "txt_CF柱状_施工開始日")
        Me.txt_CF柱状_施工開始日.Name = "txt_CF柱状_施工開始日"
        Me.txt_CF柱状_施工開始日.ReadOnly = True
        Me.txt_CF柱状_施工開始日.SelectAllAtMouseClick = False
        Me.txt_CF柱状_施工開始日.ShowDatePicker = True
        Me.btn_CF柱状_検索.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_CF柱状_検索, "btn_CF柱状_検索")
        Me.btn_CF柱状_検索.FlatAppearance.BorderSize = 0
        Me.btn_CF柱状_検索.Name = "btn_CF柱状_検索"
        Me.tlt_Main.SetToolTip(Me.btn_CF柱状_検索, resources.GetString("btn_CF柱状_検索.ToolTip"))
        Me.btn_CF柱状_検索.UseVisualStyleBackColor = False
        Me.Panel21.Controls.Add(Me.Label61)
        Me.Panel21.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel21, "Panel21")
        Me.Panel21.Name = "Panel21"
        Me.Label61.BackColor = System.Drawing.SystemColors.Control
        Me.Label61.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.Panel4.Controls.Add(Me.sht_CF柱状_読込)
        Me.Panel4.Controls.Add(Me.SuperLabel6)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        Me.sht_CF柱状_読込.AllowDrop = True
        Me.sht_CF柱状_読込.ContextMenuStrip = Me.cmn_CF柱状_読込先
        Me.sht_CF柱状_読込.Data = CType(resources.GetObject("sht_CF柱状_読込.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_CF柱状_読込, "sht_CF柱状_読込")
        Me.sht_CF柱状_読込.Name = "sht_CF柱状_読込"
        Me.SuperLabel6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel6, "SuperLabel6")
        Me.SuperLabel6.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel6.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel6.Gradient = True
        Me.SuperLabel6.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel6.Name = "SuperLabel6"
        Me.SuperLabel6.StartColor = System.Drawing.Color.DarkGray
        Me.Panel5.Controls.Add(Me.tlp_CF柱状_移動)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        resources.ApplyResources(Me.tlp_CF柱状_移動, "tlp_CF柱状_移動")
        Me.tlp_CF柱状_移動.Controls.Add(Me.pnl_CF柱状_移動, 0, 1)
        Me.tlp_CF柱状_移動.Name = "tlp_CF柱状_移動"
        Me.pnl_CF柱状_移動.Controls.Add(Me.btn_CF柱状_全削除)
        Me.pnl_CF柱状_移動.Controls.Add(Me.btn_CF柱状_追加)
        Me.pnl_CF柱状_移動.Controls.Add(Me.btn_CF柱状_全追加)
        Me.pnl_CF柱状_移動.Controls.Add(Me.btn_CF柱状_削除)
        resources.ApplyResources(Me.pnl_CF柱状_移動, "pnl_CF柱状_移動")
        Me.pnl_CF柱状_移動.EndColor = System.Drawing.Color.Empty
        Me.pnl_CF柱状_移動.Gradient = False
        Me.pnl_CF柱状_移動.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.None
        Me.pnl_CF柱状_移動.Name = "pnl_CF柱状_移動"
        Me.pnl_CF柱状_移動.StartColor = System.Drawing.Color.Empty
        Me.btn_CF柱状_全削除.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_CF柱状_全削除, "btn_CF柱状_全削除")
        Me.btn_CF柱状_全削除.Name = "btn_CF柱状_全削除"
        Me.tlt_Main.SetToolTip(Me.btn_CF柱状_全削除, resources.GetString("btn_CF柱状_全削除.ToolTip"))
        Me.btn_CF柱状_全削除.UseVisualStyleBackColor = False
        Me.btn_CF柱状_追加.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_CF柱状_追加, "btn_CF柱状_追加")
        Me.btn_CF柱状_追加.Name = "btn_CF柱状_追加"
        Me.tlt_Main.SetToolTip(Me.btn_CF柱状_追加, resources.GetString("btn_CF柱状_追加.ToolTip"))
        Me.btn_CF柱状_追加.UseVisualStyleBackColor = False
        Me.btn_CF柱状_全追加.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_CF柱状_全追加, "btn_CF柱状_全追加")
        Me.btn_CF柱状_全追加.Name = "btn_CF柱状_全追加"
        Me.tlt_Main.SetToolTip(Me.btn_CF柱状_全追加, resources.GetString("btn_CF柱状_全追加.ToolTip"))
        Me.btn_CF柱状_全追加.UseVisualStyleBackColor = False
        Me.btn_CF柱状_削除.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_CF柱状_削除, "btn_CF柱状_削除")
        Me.btn_CF柱状_削除.Name = "btn_CF柱状_削除"
        Me.tlt_Main.SetToolTip(Me.btn_CF柱状_削除, resources.GetString("btn_CF柱状_削除.ToolTip"))
        Me.btn_CF柱状_削除.UseVisualStyleBackColor = False
        Me.Panel6.Controls.Add(Me.sht_CF柱状_保存)
        Me.Panel6.Controls.Add(Me.SuperLabel7)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        Me.sht_CF柱状_保存.AllowDrop = True
        Me.sht_CF柱状_保存.ContextMenuStrip = Me.cmn_CF柱状_保存先
        Me.sht_CF柱状_保存.Data = CType(resources.GetObject("sht_CF柱状_保存.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_CF柱状_保存, "sht_CF柱状_保存")
        Me.sht_CF柱状_保存.Name = "sht_CF柱状_保存"
        Me.SuperLabel7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel7, "SuperLabel7")
        Me.SuperLabel7.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel7.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel7.Gradient = True
        Me.SuperLabel7.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel7.Name = "SuperLabel7"
        Me.SuperLabel7.StartColor = System.Drawing.Color.DarkGray
        Me.tol_CF柱状.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.tol_CF柱状.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_CF柱状.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_CF柱状_表示, Me.btn_CF柱状_DB保存, Me.btn_CF柱状_クリア, Me.ToolStripSeparator6, Me.btn_CF柱状_並べ替え, Me.btn_CF柱状_読込先, Me.btn_CF柱状_データ形式, Me.btn_CF柱状_カード情報, Me.btn_CF柱状_エラー一覧, Me.ToolStripSeparator12, Me.btn_CF柱状_フォーマット, Me.btn_CF柱状_上部切替})
        resources.ApplyResources(Me.tol_CF柱状, "tol_CF柱状")
        Me.tol_CF柱状.Name = "tol_CF柱状"
        resources.ApplyResources(Me.btn_CF柱状_表示, "btn_CF柱状_表示")
        Me.btn_CF柱状_表示.Name = "btn_CF柱状_表示"
        resources.ApplyResources(Me.btn_CF柱状_DB保存, "btn_CF柱状_DB保存")
        Me.btn_CF柱状_DB保存.Name = "btn_CF柱状_DB保存"
        Me.btn_CF柱状_クリア.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_CF柱状_クリア, "btn_CF柱状_クリア")
        Me.btn_CF柱状_クリア.Name = "btn_CF柱状_クリア"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        Me.btn_CF柱状_並べ替え.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_CF柱状_並べ替え, "btn_CF柱状_並べ替え")
        Me.btn_CF柱状_並べ替え.Name = "btn_CF柱状_並べ替え"
        resources.ApplyResources(Me.btn_CF柱状_読込先, "btn_CF柱状_読込先")
        Me.btn_CF柱状_読込先.Name = "btn_CF柱状_読込先"
        resources.ApplyResources(Me.btn_CF柱状_データ形式, "btn_CF柱状_データ形式")
        Me.btn_CF柱状_データ形式.Name = "btn_CF柱状_データ形式"
        resources.ApplyResources(Me.btn_CF柱状_カード情報, "btn_CF柱状_カード情報")
        Me.btn_CF柱状_カード情報.Name = "btn_CF柱状_カード情報"
        resources.ApplyResources(Me.btn_CF柱状_エラー一覧, "btn_CF柱状_エラー一覧")
        Me.btn_CF柱状_エラー一覧.Name = "btn_CF柱状_エラー一覧"
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        Me.btn_CF柱状_フォーマット.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_CF柱状_フォーマット, "btn_CF柱状_フォーマット")
        Me.btn_CF柱状_フォーマット.Name = "btn_CF柱状_フォーマット"
        Me.btn_CF柱状_上部切替.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_CF柱状_上部切替.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_CF柱状_上部切替.Image = Global.ExecutionManager2013.My.Resources.Resources.upper_hidden
        resources.ApplyResources(Me.btn_CF柱状_上部切替, "btn_CF柱状_上部切替")
        Me.btn_CF柱状_上部切替.Name = "btn_CF柱状_上部切替"
        Me.pnl_CF鋼管.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_CF鋼管.Controls.Add(Me.tlp_CF鋼管)
        resources.ApplyResources(Me.pnl_CF鋼管, "pnl_CF鋼管")
        Me.pnl_CF鋼管.EndColor = System.Drawing.Color.LightCoral
        Me.pnl_CF鋼管.Gradient = False
        Me.pnl_CF鋼管.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.pnl_CF鋼管.Name = "pnl_CF鋼管"
        Me.pnl_CF鋼管.StartColor = System.Drawing.Color.Moccasin
        resources.ApplyResources(Me.tlp_CF鋼管, "tlp_CF鋼管")
        Me.tlp_CF鋼管.Controls.Add(Me.pnl_CF鋼管_上, 0, 0)
        Me.tlp_CF鋼管.Controls.Add(Me.Panel25, 0, 1)
        Me.tlp_CF鋼管.Name = "tlp_CF鋼管"
        Me.pnl_CF鋼管_上.BackColor = System.Drawing.Color.Beige
        Me.pnl_CF鋼管_上.Controls.Add(Me.Label110)
        Me.pnl_CF鋼管_上.Controls.Add(Me.cbo_CF鋼管_機種名)
        Me.pnl_CF鋼管_上.Controls.Add(Me.nud_CF鋼管_羽根枚数)
        Me.pnl_CF鋼管_上.Controls.Add(Me.Label58)
        Me.pnl_CF鋼管_上.Controls.Add(Me.Label23)
        Me.pnl_CF鋼管_上.Controls.Add(Me.btn_CF鋼管_現場no)
        Me.pnl_CF鋼管_上.Controls.Add(Me.txt_CF鋼管_配合比)
        Me.pnl_CF鋼管_上.Controls.Add(Me.Label50)
        Me.pnl_CF鋼管_上.Controls.Add(Me.txt_CF鋼管_セメント比重)
        Me.pnl_CF鋼管_上.Controls.Add(Me.Label51)
        Me.pnl_CF鋼管_上.Controls.Add(Me.txt_CF鋼管_備考)
        Me.pnl_CF鋼管_上.Controls.Add(Me.btn_CF鋼管_住所)
        Me.pnl_CF鋼管_上.Controls.Add(Me.SuperLabel8)
        Me.pnl_CF鋼管_上.Controls.Add(Me.cbo_CF鋼管_担当者名)
        Me.pnl_CF鋼管_上.Controls.Add(Me.txt_CF鋼管_住所)
        Me.pnl_CF鋼管_上.Controls.Add(Me.Label40)
        Me.pnl_CF鋼管_上.Controls.Add(Me.txt_CF鋼管_現場名)
        Me.pnl_CF鋼管_上.Controls.Add(Me.Label39)
        Me.pnl_CF鋼管_上.Controls.Add(Me.txt_CF鋼管_現場No)
        Me.pnl_CF鋼管_上.Controls.Add(Me.Label38)
        Me.pnl_CF鋼管_上.Controls.Add(Me.Label37)
        Me.pnl_CF鋼管_上.Controls.Add(Me.txt_CF鋼管_施工終了日)
        Me.pnl_CF鋼管_上.Controls.Add(Me.Label36)
        Me.pnl_CF鋼管_上.Controls.Add(Me.txt_CF鋼管_施工開始日)
        Me.pnl_CF鋼管_上.Controls.Add(Me.btn_CF鋼管_検索)
        resources.ApplyResources(Me.pnl_CF鋼管_上, "pnl_CF鋼管_上")
        Me.pnl_CF鋼管_上.Name = "pnl_CF鋼管_上"
        resources.ApplyResources(Me.Label110, "Label110")
        Me.Label110.ForeColor = System.Drawing.Color.Black
        Me.Label110.Name = "Label110"
        resources.ApplyResources(Me.cbo_CF鋼管_機種名, "cbo_CF鋼管_機種名")
        Me.cbo_CF鋼管_機種名.CancelKeypressEnabled = True
        Me.cbo_CF鋼管_機種名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_CF鋼管_機種名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_CF鋼管_機種名.FocusedColoring = True
        Me.cbo_CF鋼管_機種名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_CF鋼管_機種名.FormattingEnabled = True
        Me.cbo_CF鋼管_機種名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.cbo_CF鋼管_機種名.Name = "cbo_CF鋼管_機種名"
        Me.cbo_CF鋼管_機種名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.nud_CF鋼管_羽根枚数, "nud_CF鋼管_羽根枚数")
        Me.nud_CF鋼管_羽根枚数.Name = "nud_CF鋼管_羽根枚数"
        Me.nud_CF鋼管_羽根枚数.Value = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Name = "Label23"
        resources.ApplyResources(Me.btn_CF鋼管_現場no, "btn_CF鋼管_現場no")
        Me.btn_CF鋼管_現場no.Name = "btn_CF鋼管_現場no"
        Me.tlt_Main.SetToolTip(Me.btn_CF鋼管_現場no, resources.GetString("btn_CF鋼管_現場no.ToolTip"))
        Me.btn_CF鋼管_現場no.UseVisualStyleBackColor = True
        Me.txt_CF鋼管_配合比.AllowDecimal = True
        Me.txt_CF鋼管_配合比.ColoringOnEdit = False
        Me.txt_CF鋼管_配合比.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF鋼管_配合比.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF鋼管_配合比.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF鋼管_配合比.ColumnsLimitLineCount = 48
        Me.txt_CF鋼管_配合比.ColumnsLimitLineVisible = False
        Me.txt_CF鋼管_配合比.Comma = False
        Me.txt_CF鋼管_配合比.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF鋼管_配合比.DoNotChangeColorAtDisable = False
        Me.txt_CF鋼管_配合比.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CF鋼管_配合比.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.Neither
        Me.txt_CF鋼管_配合比.FixOddOrEvenValid = False
        Me.txt_CF鋼管_配合比.FixPlace = 2
        Me.txt_CF鋼管_配合比.FixPlaceValid = False
        Me.txt_CF鋼管_配合比.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF鋼管_配合比.FocusedColoring = True
        Me.txt_CF鋼管_配合比.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_CF鋼管_配合比, "txt_CF鋼管_配合比")
        Me.txt_CF鋼管_配合比.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Decimal
        Me.txt_CF鋼管_配合比.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_CF鋼管_配合比.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_CF鋼管_配合比.Name = "txt_CF鋼管_配合比"
        Me.txt_CF鋼管_配合比.SelectAllAtMouseClick = False
        Me.txt_CF鋼管_配合比.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CF鋼管_配合比.YenMark = False
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        Me.txt_CF鋼管_セメント比重.AllowDecimal = True
        Me.txt_CF鋼管_セメント比重.ColoringOnEdit = False
        Me.txt_CF鋼管_セメント比重.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF鋼管_セメント比重.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF鋼管_セメント比重.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF鋼管_セメント比重.ColumnsLimitLineCount = 48
        Me.txt_CF鋼管_セメント比重.ColumnsLimitLineVisible = False
        Me.txt_CF鋼管_セメント比重.Comma = False
        Me.txt_CF鋼管_セメント比重.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF鋼管_セメント比重.DoNotChangeColorAtDisable = False
        Me.txt_CF鋼管_セメント比重.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_CF鋼管_セメント比重.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.Neither
        Me.txt_CF鋼管_セメント比重.FixOddOrEvenValid = False
        Me.txt_CF鋼管_セメント比重.FixPlace = 2
        Me.txt_CF鋼管_セメント比重.FixPlaceValid = False
        Me.txt_CF鋼管_セメント比重.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF鋼管_セメント比重.FocusedColoring = True
        Me.txt_CF鋼管_セメント比重.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_CF鋼管_セメント比重, "txt_CF鋼管_セメント比重")
        Me.txt_CF鋼管_セメント比重.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Decimal
        Me.txt_CF鋼管_セメント比重.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_CF鋼管_セメント比重.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_CF鋼管_セメント比重.Name = "txt_CF鋼管_セメント比重"
    End Sub

End Class
