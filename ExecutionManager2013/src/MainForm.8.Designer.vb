Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm


    '''<summary>
    '''To support the Designer - do not use the code editor to modify the contents of this method.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Panel18.Controls.Add(Me.btn_杭一覧_印刷可否反転)
        Me.Panel18.Controls.Add(Me.btn_杭一覧_杭一覧行削除2)
        Me.Panel18.Controls.Add(Me.GroupBox杭一覧_優先順位)
        resources.ApplyResources(Me.Panel18, "Panel18")
        Me.Panel18.Name = "Panel18"
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.pnl_杭一覧_日付範囲指定)
        Me.GroupBox2.Controls.Add(Me.rdo_杭一覧_日付_範囲指定)
        Me.GroupBox2.Controls.Add(Me.rdo_杭一覧_日付_全て)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        Me.pnl_杭一覧_日付範囲指定.Controls.Add(Me.cbo_杭一覧_日付終了)
        Me.pnl_杭一覧_日付範囲指定.Controls.Add(Me.cbo_杭一覧_日付開始)
        Me.pnl_杭一覧_日付範囲指定.Controls.Add(Me.Label65)
        resources.ApplyResources(Me.pnl_杭一覧_日付範囲指定, "pnl_杭一覧_日付範囲指定")
        Me.pnl_杭一覧_日付範囲指定.Name = "pnl_杭一覧_日付範囲指定"
        Me.cbo_杭一覧_日付終了.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_杭一覧_日付終了, "cbo_杭一覧_日付終了")
        Me.cbo_杭一覧_日付終了.FormattingEnabled = True
        Me.cbo_杭一覧_日付終了.Name = "cbo_杭一覧_日付終了"
        Me.cbo_杭一覧_日付開始.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_杭一覧_日付開始, "cbo_杭一覧_日付開始")
        Me.cbo_杭一覧_日付開始.FormattingEnabled = True
        Me.cbo_杭一覧_日付開始.Name = "cbo_杭一覧_日付開始"
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        resources.ApplyResources(Me.rdo_杭一覧_日付_範囲指定, "rdo_杭一覧_日付_範囲指定")
        Me.rdo_杭一覧_日付_範囲指定.Name = "rdo_杭一覧_日付_範囲指定"
        Me.rdo_杭一覧_日付_範囲指定.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.rdo_杭一覧_日付_全て, "rdo_杭一覧_日付_全て")
        Me.rdo_杭一覧_日付_全て.Name = "rdo_杭一覧_日付_全て"
        Me.rdo_杭一覧_日付_全て.UseVisualStyleBackColor = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        resources.ApplyResources(Me.GroupBox杭一覧_優先順位, "GroupBox杭一覧_優先順位")
        Me.GroupBox杭一覧_優先順位.Controls.Add(Me.rdo_杭一覧_未編集優先)
        Me.GroupBox杭一覧_優先順位.Controls.Add(Me.rdo_杭一覧_編集済み優先)
        Me.GroupBox杭一覧_優先順位.Name = "GroupBox杭一覧_優先順位"
        Me.GroupBox杭一覧_優先順位.TabStop = False
        Me.pnl_杭一覧2.Controls.Add(Me.FlowLayoutPanel1)
        resources.ApplyResources(Me.pnl_杭一覧2, "pnl_杭一覧2")
        Me.pnl_杭一覧2.Name = "pnl_杭一覧2"
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.pnl_杭一覧_固化材使用量)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnl_杭一覧_トータル流量)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnl_杭一覧_杭総延長)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.pnl_杭一覧_固化材使用量.Controls.Add(Me.lbl_杭一覧_固化材使用量_単位)
        Me.pnl_杭一覧_固化材使用量.Controls.Add(Me.lbl_杭一覧_固化材使用量)
        Me.pnl_杭一覧_固化材使用量.Controls.Add(Me.txt_杭一覧_固化材使用量)
        resources.ApplyResources(Me.pnl_杭一覧_固化材使用量, "pnl_杭一覧_固化材使用量")
        Me.pnl_杭一覧_固化材使用量.Name = "pnl_杭一覧_固化材使用量"
        resources.ApplyResources(Me.lbl_杭一覧_固化材使用量_単位, "lbl_杭一覧_固化材使用量_単位")
        Me.lbl_杭一覧_固化材使用量_単位.Name = "lbl_杭一覧_固化材使用量_単位"
        resources.ApplyResources(Me.lbl_杭一覧_固化材使用量, "lbl_杭一覧_固化材使用量")
        Me.lbl_杭一覧_固化材使用量.Name = "lbl_杭一覧_固化材使用量"
        Me.txt_杭一覧_固化材使用量.AllowDecimal = True
        resources.ApplyResources(Me.txt_杭一覧_固化材使用量, "txt_杭一覧_固化材使用量")
        Me.txt_杭一覧_固化材使用量.ColoringOnEdit = False
        Me.txt_杭一覧_固化材使用量.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_固化材使用量.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_固化材使用量.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_固化材使用量.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_固化材使用量.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_固化材使用量.Comma = False
        Me.txt_杭一覧_固化材使用量.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_固化材使用量.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_固化材使用量.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_杭一覧_固化材使用量.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_杭一覧_固化材使用量.FixOddOrEvenValid = False
        Me.txt_杭一覧_固化材使用量.FixPlace = 1
        Me.txt_杭一覧_固化材使用量.FixPlaceValid = True
        Me.txt_杭一覧_固化材使用量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_固化材使用量.FocusedColoring = False
        Me.txt_杭一覧_固化材使用量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_杭一覧_固化材使用量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_杭一覧_固化材使用量.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_杭一覧_固化材使用量.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_杭一覧_固化材使用量.Name = "txt_杭一覧_固化材使用量"
        Me.txt_杭一覧_固化材使用量.ReadOnly = True
        Me.txt_杭一覧_固化材使用量.SelectAllAtMouseClick = False
        Me.txt_杭一覧_固化材使用量.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_杭一覧_固化材使用量.YenMark = False
        Me.pnl_杭一覧_トータル流量.Controls.Add(Me.lbl_杭一覧_トータル流量)
        Me.pnl_杭一覧_トータル流量.Controls.Add(Me.txt_杭一覧_トータル流量)
        Me.pnl_杭一覧_トータル流量.Controls.Add(Me.lbl_杭一覧_トータル流量_単位)
        resources.ApplyResources(Me.pnl_杭一覧_トータル流量, "pnl_杭一覧_トータル流量")
        Me.pnl_杭一覧_トータル流量.Name = "pnl_杭一覧_トータル流量"
        resources.ApplyResources(Me.lbl_杭一覧_トータル流量, "lbl_杭一覧_トータル流量")
        Me.lbl_杭一覧_トータル流量.Name = "lbl_杭一覧_トータル流量"
        Me.txt_杭一覧_トータル流量.AllowDecimal = False
        resources.ApplyResources(Me.txt_杭一覧_トータル流量, "txt_杭一覧_トータル流量")
        Me.txt_杭一覧_トータル流量.ColoringOnEdit = False
        Me.txt_杭一覧_トータル流量.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_トータル流量.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_トータル流量.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_トータル流量.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_トータル流量.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_トータル流量.Comma = True
        Me.txt_杭一覧_トータル流量.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_トータル流量.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_トータル流量.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_杭一覧_トータル流量.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_杭一覧_トータル流量.FixOddOrEvenValid = False
        Me.txt_杭一覧_トータル流量.FixPlace = 2
        Me.txt_杭一覧_トータル流量.FixPlaceValid = False
        Me.txt_杭一覧_トータル流量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_トータル流量.FocusedColoring = False
        Me.txt_杭一覧_トータル流量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_杭一覧_トータル流量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.NumericOnly
        Me.txt_杭一覧_トータル流量.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_杭一覧_トータル流量.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_杭一覧_トータル流量.Name = "txt_杭一覧_トータル流量"
        Me.txt_杭一覧_トータル流量.ReadOnly = True
        Me.txt_杭一覧_トータル流量.SelectAllAtMouseClick = False
        Me.txt_杭一覧_トータル流量.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_杭一覧_トータル流量.YenMark = False
        resources.ApplyResources(Me.lbl_杭一覧_トータル流量_単位, "lbl_杭一覧_トータル流量_単位")
        Me.lbl_杭一覧_トータル流量_単位.Name = "lbl_杭一覧_トータル流量_単位"
        Me.pnl_杭一覧_杭総延長.Controls.Add(Me.Label55)
        Me.pnl_杭一覧_杭総延長.Controls.Add(Me.txt_杭一覧_杭総延長)
        Me.pnl_杭一覧_杭総延長.Controls.Add(Me.Label54)
        resources.ApplyResources(Me.pnl_杭一覧_杭総延長, "pnl_杭一覧_杭総延長")
        Me.pnl_杭一覧_杭総延長.Name = "pnl_杭一覧_杭総延長"
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        Me.txt_杭一覧_杭総延長.AllowDecimal = True
        resources.ApplyResources(Me.txt_杭一覧_杭総延長, "txt_杭一覧_杭総延長")
        Me.txt_杭一覧_杭総延長.ColoringOnEdit = False
        Me.txt_杭一覧_杭総延長.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_杭総延長.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_杭総延長.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_杭総延長.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_杭総延長.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_杭総延長.Comma = False
        Me.txt_杭一覧_杭総延長.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_杭総延長.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_杭総延長.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_杭一覧_杭総延長.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_杭一覧_杭総延長.FixOddOrEvenValid = False
        Me.txt_杭一覧_杭総延長.FixPlace = 2
        Me.txt_杭一覧_杭総延長.FixPlaceValid = True
        Me.txt_杭一覧_杭総延長.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_杭総延長.FocusedColoring = False
        Me.txt_杭一覧_杭総延長.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_杭一覧_杭総延長.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_杭一覧_杭総延長.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_杭一覧_杭総延長.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_杭一覧_杭総延長.Name = "txt_杭一覧_杭総延長"
        Me.txt_杭一覧_杭総延長.ReadOnly = True
        Me.txt_杭一覧_杭総延長.SelectAllAtMouseClick = False
        Me.txt_杭一覧_杭総延長.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_杭一覧_杭総延長.YenMark = False
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        Me.SuperLabel3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel3, "SuperLabel3")
        Me.SuperLabel3.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel3.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel3.Gradient = True
        Me.SuperLabel3.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel3.Name = "SuperLabel3"
        Me.SuperLabel3.StartColor = System.Drawing.Color.DarkGray
        Me.dtab_GIタッチパネルデータ読込.Controls.Add(Me.pnl_新タッチパネル)
        Me.dtab_GIタッチパネルデータ読込.Controls.Add(Me.tol_新タッチパネル)
        Me.dtab_GIタッチパネルデータ読込.ImageIndex = 7
        resources.ApplyResources(Me.dtab_GIタッチパネルデータ読込, "dtab_GIタッチパネルデータ読込")
        Me.dtab_GIタッチパネルデータ読込.Name = "dtab_GIタッチパネルデータ読込"
        Me.dtbc_柱状_CFカード読込.Controls.Add(Me.pnl_CF柱状)
        Me.dtbc_柱状_CFカード読込.Controls.Add(Me.tol_CF柱状)
        Me.dtbc_柱状_CFカード読込.ImageIndex = 2
        resources.ApplyResources(Me.dtbc_柱状_CFカード読込, "dtbc_柱状_CFカード読込")
        Me.dtbc_柱状_CFカード読込.Name = "dtbc_柱状_CFカード読込"
        Me.dtbc_鋼管_CFカード読込.Controls.Add(Me.pnl_CF鋼管)
        Me.dtbc_鋼管_CFカード読込.Controls.Add(Me.tol_CF鋼管)
        Me.dtbc_鋼管_CFカード読込.ImageIndex = 2
        resources.ApplyResources(Me.dtbc_鋼管_CFカード読込, "dtbc_鋼管_CFカード読込")
        Me.dtbc_鋼管_CFカード読込.Name = "dtbc_鋼管_CFカード読込"
        Me.dtbc_柱状_RS232メモリーカード読込.Controls.Add(Me.pnl_メモリ柱状)
        Me.dtbc_柱状_RS232メモリーカード読込.Controls.Add(Me.tol_メモリ柱状)
        Me.dtbc_柱状_RS232メモリーカード読込.ImageIndex = 3
        resources.ApplyResources(Me.dtbc_柱状_RS232メモリーカード読込, "dtbc_柱状_RS232メモリーカード読込")
        Me.dtbc_柱状_RS232メモリーカード読込.Name = "dtbc_柱状_RS232メモリーカード読込"
        Me.dtbc_鋼管_RS232メモリーカード読込.Controls.Add(Me.pnl_メモリ鋼管)
        Me.dtbc_鋼管_RS232メモリーカード読込.Controls.Add(Me.tol_メモリ鋼管)
        Me.dtbc_鋼管_RS232メモリーカード読込.ImageIndex = 3
        resources.ApplyResources(Me.dtbc_鋼管_RS232メモリーカード読込, "dtbc_鋼管_RS232メモリーカード読込")
        Me.dtbc_鋼管_RS232メモリーカード読込.Name = "dtbc_鋼管_RS232メモリーカード読込"
        Me.dtbc_担当者登録.Controls.Add(Me.sht_担当者M)
        Me.dtbc_担当者登録.Controls.Add(Me.tol_担当者M)
        Me.dtbc_担当者登録.ImageIndex = 6
        resources.ApplyResources(Me.dtbc_担当者登録, "dtbc_担当者登録")
        Me.dtbc_担当者登録.Name = "dtbc_担当者登録"
        resources.ApplyResources(Me.dtbc_機種登録, "dtbc_機種登録")
        Me.dtbc_機種登録.Controls.Add(Me.sht_機種M)
        Me.dtbc_機種登録.Controls.Add(Me.tol_機種M)
        Me.dtbc_機種登録.ImageIndex = 8
        Me.dtbc_機種登録.Name = "dtbc_機種登録"
        Me.sht_機種M.ContextMenuStrip = Me.cmn_担当者M
        Me.sht_機種M.Data = CType(resources.GetObject("sht_機種M.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_機種M, "sht_機種M")
        Me.sht_機種M.Name = "sht_機種M"
        Me.tol_機種M.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.tol_機種M.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_機種M.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_機種M_保存, Me.btn_機種M_クリア, Me.ToolStripSeparator5, Me.btn_機種M_コピー, Me.btn_機種M_貼り付け, Me.ToolStripSeparator18, Me.btn_機種M_行追加, Me.btn_機種M_行挿入, Me.btn_機種M_行削除})
        resources.ApplyResources(Me.tol_機種M, "tol_機種M")
        Me.tol_機種M.Name = "tol_機種M"
        resources.ApplyResources(Me.btn_機種M_保存, "btn_機種M_保存")
        Me.btn_機種M_保存.Name = "btn_機種M_保存"
        resources.ApplyResources(Me.btn_機種M_クリア, "btn_機種M_クリア")
        Me.btn_機種M_クリア.Name = "btn_機種M_クリア"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        Me.btn_機種M_コピー.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_機種M_コピー, "btn_機種M_コピー")
        Me.btn_機種M_コピー.Name = "btn_機種M_コピー"
        Me.btn_機種M_貼り付け.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_機種M_貼り付け, "btn_機種M_貼り付け")
        Me.btn_機種M_貼り付け.Name = "btn_機種M_貼り付け"
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        resources.ApplyResources(Me.ToolStripSeparator18, "ToolStripSeparator18")
        resources.ApplyResources(Me.btn_機種M_行追加, "btn_機種M_行追加")
        Me.btn_機種M_行追加.Name = "btn_機種M_行追加"
        resources.ApplyResources(Me.btn_機種M_行挿入, "btn_機種M_行挿入")
        Me.btn_機種M_行挿入.Name = "btn_機種M_行挿入"
        resources.ApplyResources(Me.btn_機種M_行削除, "btn_機種M_行削除")
        Me.btn_機種M_行削除.Name = "btn_機種M_行削除"
        Me.sts_Main.AutoSizeElement = C1.Framework.AutoSizeElement.Width
        Me.sts_Main.LeftPaneItems.Add(Me.stlbl_データ形式)
        Me.sts_Main.LeftPaneItems.Add(Me.RibbonSeparator1)
        Me.sts_Main.LeftPaneItems.Add(Me.stlbl_メッセージ)
        Me.sts_Main.Location = New System.Drawing.Point(0, 697)
        resources.ApplyResources(Me.sts_Main, "sts_Main")
        Me.sts_Main.Name = "sts_Main"
        Me.sts_Main.RightPaneItems.Add(Me.stprg_進捗)
        Me.sts_Main.RightPaneItems.Add(Me.stlbl_日付)
        Me.sts_Main.RightPaneItems.Add(Me.stlbl_時刻)
        Me.sts_Main.Size = New System.Drawing.Size(1156, 23)
        resources.ApplyResources(Me.stlbl_データ形式, "stlbl_データ形式")
        Me.stlbl_データ形式.Name = "stlbl_データ形式"
        Me.RibbonSeparator1.Name = "RibbonSeparator1"
        resources.ApplyResources(Me.stlbl_メッセージ, "stlbl_メッセージ")
        Me.stlbl_メッセージ.Name = "stlbl_メッセージ"
        Me.stprg_進捗.Name = "stprg_進捗"
        Me.stlbl_日付.Name = "stlbl_日付"
        Me.stlbl_日付.Visible = False
        Me.stlbl_時刻.Name = "stlbl_時刻"
        Me.stlbl_時刻.Visible = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtbc_Main)
        Me.Controls.Add(Me.rbn_Main)
        Me.Controls.Add(Me.sts_Main)
        Me.KeyPreview = True
        Me.Name = "MainForm"
        Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Office2010Black
        Me.cmn_現場検索.ResumeLayout(False)
        Me.cmn_杭一覧.ResumeLayout(False)
        Me.cmn_CF柱状_読込先.ResumeLayout(False)
        Me.cmn_CF柱状_保存先.ResumeLayout(False)
        Me.cmn_メモリ柱状_読込先.ResumeLayout(False)
        Me.cmn_メモリ柱状_保存先.ResumeLayout(False)
        Me.cmn_CF鋼管_読込先.ResumeLayout(False)
        Me.cmn_CF鋼管_保存先.ResumeLayout(False)
        Me.cmn_メモリ鋼管_読込先.ResumeLayout(False)
        Me.cmn_メモリ鋼管_保存先.ResumeLayout(False)
        Me.pnl_現場検索.ResumeLayout(False)
        Me.tlp_現場検索.ResumeLayout(False)
        Me.pnl_現場検索_上.ResumeLayout(False)
        Me.pnl_現場検索_上.PerformLayout()
        Me.grp_現場検索_詳細条件.ResumeLayout(False)
        Me.grp_現場検索_詳細条件.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        CType(Me.sht_現場一覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tol_現場検索.ResumeLayout(False)
        Me.tol_現場検索.PerformLayout()
        Me.tol_杭一覧.ResumeLayout(False)
        Me.tol_杭一覧.PerformLayout()
        Me.pnl_新タッチパネル.ResumeLayout(False)
        Me.tlp_新タッチパネル.ResumeLayout(False)
        Me.pnl_新タッチパネル_上.ResumeLayout(False)
        Me.pnl_新タッチパネル_上.PerformLayout()
        CType(Me.nud_新タッチパネル_羽根枚数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel36.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        CType(Me.sht_新タッチパネル_読込, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_タッチパネル_読込先.ResumeLayout(False)
        Me.Panel38.ResumeLayout(False)
        Me.tlp_新タッチパネル_移動.ResumeLayout(False)
        Me.pnl_新タッチパネル_移動.ResumeLayout(False)
        Me.Panel43.ResumeLayout(False)
        CType(Me.sht_新タッチパネル_保存, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_タッチパネル_保存先.ResumeLayout(False)
        Me.tol_新タッチパネル.ResumeLayout(False)
        Me.tol_新タッチパネル.PerformLayout()
        Me.pnl_CF柱状.ResumeLayout(False)
        Me.tlp_CF柱状.ResumeLayout(False)
        Me.pnl_CF柱状_上.ResumeLayout(False)
        Me.pnl_CF柱状_上.PerformLayout()
        CType(Me.nud_CF柱状_羽根枚数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel21.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.sht_CF柱状_読込, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.tlp_CF柱状_移動.ResumeLayout(False)
        Me.pnl_CF柱状_移動.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.sht_CF柱状_保存, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tol_CF柱状.ResumeLayout(False)
        Me.tol_CF柱状.PerformLayout()
        Me.pnl_CF鋼管.ResumeLayout(False)
        Me.tlp_CF鋼管.ResumeLayout(False)
        Me.pnl_CF鋼管_上.ResumeLayout(False)
        Me.pnl_CF鋼管_上.PerformLayout()
        CType(Me.nud_CF鋼管_羽根枚数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel25.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        CType(Me.sht_CF鋼管_読込, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.tlp_CF鋼管_移動.ResumeLayout(False)
        Me.pnl_CF鋼管_移動.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        CType(Me.sht_CF鋼管_保存, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tol_CF鋼管.ResumeLayout(False)
        Me.tol_CF鋼管.PerformLayout()
        Me.pnl_メモリ柱状.ResumeLayout(False)
        Me.tlp_メモリ柱状.ResumeLayout(False)
        Me.pnl_メモリ柱状_上.ResumeLayout(False)
        Me.pnl_メモリ柱状_上.PerformLayout()
        CType(Me.nud_メモリ柱状_羽根枚数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.sht_メモリ柱状_読込, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.tlp_メモリ柱状_移動.ResumeLayout(False)
        Me.pnl_メモリ柱状_移動.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.sht_メモリ柱状_保存, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tol_メモリ柱状.ResumeLayout(False)
        Me.tol_メモリ柱状.PerformLayout()
        Me.pnl_メモリ鋼管.ResumeLayout(False)
        Me.tlp_メモリ鋼管.ResumeLayout(False)
        Me.pnl_メモリ鋼管_上.ResumeLayout(False)
        Me.pnl_メモリ鋼管_上.PerformLayout()
        CType(Me.nud_メモリ鋼管_羽根枚数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel27.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        CType(Me.sht_メモリ鋼管_読込, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.tlp_メモリ鋼管_移動.ResumeLayout(False)
        Me.pnl_メモリ鋼管_移動.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        CType(Me.sht_メモリ鋼管_保存, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tol_メモリ鋼管.ResumeLayout(False)
        Me.tol_メモリ鋼管.PerformLayout()
        CType(Me.sht_担当者M, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmn_担当者M.ResumeLayout(False)
        Me.tol_担当者M.ResumeLayout(False)
        Me.tol_担当者M.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.Sheet3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.Sheet4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel22.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        CType(Me.Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel26.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.SuperPanel2.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        CType(Me.Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperPanel3.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel30.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        CType(Me.Sheet5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel32.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.SuperPanel4.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        CType(Me.Sheet6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel39.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.Panel40.ResumeLayout(False)
        CType(Me.Sheet9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel41.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.SuperPanel7.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        CType(Me.Sheet10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbn_Main, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtbc_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dtbc_Main.ResumeLayout(False)
        Me.dtab_現場検索.ResumeLayout(False)
        Me.dtab_現場検索.PerformLayout()
        Me.dtab_杭一覧.ResumeLayout(False)
        Me.dtab_杭一覧.PerformLayout()
        Me.pnl_杭一覧.ResumeLayout(False)
        Me.pnl_杭一覧_杭一覧.ResumeLayout(False)
        Me.tlp_杭一覧.ResumeLayout(False)
        Me.pnl_杭一覧_上.ResumeLayout(False)
        Me.pnl_杭一覧_上.PerformLayout()
        CType(Me.nud_杭一覧_羽根枚数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.tlp_杭一覧_杭一覧.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        CType(Me.sht_杭一覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel18.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnl_杭一覧_日付範囲指定.ResumeLayout(False)
        Me.pnl_杭一覧_日付範囲指定.PerformLayout()
        Me.GroupBox杭一覧_優先順位.ResumeLayout(False)
        Me.pnl_杭一覧2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.pnl_杭一覧_固化材使用量.ResumeLayout(False)
        Me.pnl_杭一覧_固化材使用量.PerformLayout()
        Me.pnl_杭一覧_トータル流量.ResumeLayout(False)
        Me.pnl_杭一覧_トータル流量.PerformLayout()
        Me.pnl_杭一覧_杭総延長.ResumeLayout(False)
        Me.pnl_杭一覧_杭総延長.PerformLayout()
        Me.dtab_GIタッチパネルデータ読込.ResumeLayout(False)
        Me.dtab_GIタッチパネルデータ読込.PerformLayout()
        Me.dtbc_柱状_CFカード読込.ResumeLayout(False)
        Me.dtbc_柱状_CFカード読込.PerformLayout()
        Me.dtbc_鋼管_CFカード読込.ResumeLayout(False)
        Me.dtbc_鋼管_CFカード読込.PerformLayout()
        Me.dtbc_柱状_RS232メモリーカード読込.ResumeLayout(False)
        Me.dtbc_柱状_RS232メモリーカード読込.PerformLayout()
        Me.dtbc_鋼管_RS232メモリーカード読込.ResumeLayout(False)
        Me.dtbc_鋼管_RS232メモリーカード読込.PerformLayout()
        Me.dtbc_担当者登録.ResumeLayout(False)
        Me.dtbc_担当者登録.PerformLayout()
        Me.dtbc_機種登録.ResumeLayout(False)
        Me.dtbc_機種登録.PerformLayout()
        CType(Me.sht_機種M, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tol_機種M.ResumeLayout(False)
        Me.tol_機種M.PerformLayout()
        CType(Me.sts_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
