Imports TELVOTOR
Imports TELVOTOR.LanriVik.Control

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm


    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.txt_CF鋼管_セメント比重.SelectAllAtMouseClick = False
        Me.txt_CF鋼管_セメント比重.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_CF鋼管_セメント比重.YenMark = False
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        resources.ApplyResources(Me.txt_CF鋼管_備考, "txt_CF鋼管_備考")
        Me.txt_CF鋼管_備考.ColoringOnEdit = False
        Me.txt_CF鋼管_備考.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF鋼管_備考.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF鋼管_備考.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF鋼管_備考.ColumnsLimitLineCount = 48
        Me.txt_CF鋼管_備考.ColumnsLimitLineVisible = False
        Me.txt_CF鋼管_備考.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF鋼管_備考.DoNotChangeColorAtDisable = False
        Me.txt_CF鋼管_備考.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF鋼管_備考.FocusedColoring = True
        Me.txt_CF鋼管_備考.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_CF鋼管_備考.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FullWidth
        Me.txt_CF鋼管_備考.Name = "txt_CF鋼管_備考"
        Me.txt_CF鋼管_備考.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.btn_CF鋼管_住所, "btn_CF鋼管_住所")
        Me.btn_CF鋼管_住所.Name = "btn_CF鋼管_住所"
        Me.tlt_Main.SetToolTip(Me.btn_CF鋼管_住所, resources.GetString("btn_CF鋼管_住所.ToolTip"))
        Me.btn_CF鋼管_住所.UseVisualStyleBackColor = True
        Me.SuperLabel8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel8, "SuperLabel8")
        Me.SuperLabel8.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel8.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel8.Gradient = True
        Me.SuperLabel8.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel8.Name = "SuperLabel8"
        Me.SuperLabel8.StartColor = System.Drawing.Color.DarkGray
        Me.cbo_CF鋼管_担当者名.CancelKeypressEnabled = True
        Me.cbo_CF鋼管_担当者名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_CF鋼管_担当者名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_CF鋼管_担当者名.FocusedColoring = True
        Me.cbo_CF鋼管_担当者名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_CF鋼管_担当者名.FormattingEnabled = True
        Me.cbo_CF鋼管_担当者名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FullWidth
        resources.ApplyResources(Me.cbo_CF鋼管_担当者名, "cbo_CF鋼管_担当者名")
        Me.cbo_CF鋼管_担当者名.Name = "cbo_CF鋼管_担当者名"
        Me.cbo_CF鋼管_担当者名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.txt_CF鋼管_住所, "txt_CF鋼管_住所")
        Me.txt_CF鋼管_住所.ColoringOnEdit = False
        Me.txt_CF鋼管_住所.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF鋼管_住所.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF鋼管_住所.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF鋼管_住所.ColumnsLimitLineCount = 48
        Me.txt_CF鋼管_住所.ColumnsLimitLineVisible = False
        Me.txt_CF鋼管_住所.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF鋼管_住所.DoNotChangeColorAtDisable = False
        Me.txt_CF鋼管_住所.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF鋼管_住所.FocusedColoring = True
        Me.txt_CF鋼管_住所.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_CF鋼管_住所.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FullWidth
        Me.txt_CF鋼管_住所.Name = "txt_CF鋼管_住所"
        Me.txt_CF鋼管_住所.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Name = "Label40"
        Me.txt_CF鋼管_現場名.ColoringOnEdit = False
        Me.txt_CF鋼管_現場名.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF鋼管_現場名.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF鋼管_現場名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF鋼管_現場名.ColumnsLimitLineCount = 48
        Me.txt_CF鋼管_現場名.ColumnsLimitLineVisible = False
        Me.txt_CF鋼管_現場名.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF鋼管_現場名.DoNotChangeColorAtDisable = False
        Me.txt_CF鋼管_現場名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF鋼管_現場名.FocusedColoring = True
        Me.txt_CF鋼管_現場名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_CF鋼管_現場名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FullWidth
        resources.ApplyResources(Me.txt_CF鋼管_現場名, "txt_CF鋼管_現場名")
        Me.txt_CF鋼管_現場名.Name = "txt_CF鋼管_現場名"
        Me.txt_CF鋼管_現場名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Name = "Label39"
        Me.txt_CF鋼管_現場No.ColoringOnEdit = False
        Me.txt_CF鋼管_現場No.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF鋼管_現場No.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF鋼管_現場No.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF鋼管_現場No.ColumnsLimitLineCount = 48
        Me.txt_CF鋼管_現場No.ColumnsLimitLineVisible = False
        Me.txt_CF鋼管_現場No.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF鋼管_現場No.DoNotChangeColorAtDisable = False
        Me.txt_CF鋼管_現場No.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF鋼管_現場No.FocusedColoring = True
        Me.txt_CF鋼管_現場No.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_CF鋼管_現場No, "txt_CF鋼管_現場No")
        Me.txt_CF鋼管_現場No.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.HalfNum
        Me.txt_CF鋼管_現場No.Name = "txt_CF鋼管_現場No"
        Me.txt_CF鋼管_現場No.SelectAllAtMouseClick = False
        Me.tlt_Main.SetToolTip(Me.txt_CF鋼管_現場No, resources.GetString("txt_CF鋼管_現場No.ToolTip"))
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Name = "Label38"
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Name = "Label37"
        Me.txt_CF鋼管_施工終了日.ColoringOnEdit = False
        Me.txt_CF鋼管_施工終了日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF鋼管_施工終了日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF鋼管_施工終了日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF鋼管_施工終了日.ColumnsLimitLineCount = 48
        Me.txt_CF鋼管_施工終了日.ColumnsLimitLineVisible = False
        Me.txt_CF鋼管_施工終了日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF鋼管_施工終了日.Date = New Date(CType(0, Long))
        Me.txt_CF鋼管_施工終了日.DoNotChangeColorAtDisable = False
        Me.txt_CF鋼管_施工終了日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF鋼管_施工終了日.FocusedColoring = True
        Me.txt_CF鋼管_施工終了日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_CF鋼管_施工終了日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.HalfNum
        Me.txt_CF鋼管_施工終了日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_CF鋼管_施工終了日, "txt_CF鋼管_施工終了日")
        Me.txt_CF鋼管_施工終了日.Name = "txt_CF鋼管_施工終了日"
        Me.txt_CF鋼管_施工終了日.ReadOnly = True
        Me.txt_CF鋼管_施工終了日.SelectAllAtMouseClick = False
        Me.txt_CF鋼管_施工終了日.ShowDatePicker = True
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Name = "Label36"
        Me.txt_CF鋼管_施工開始日.ColoringOnEdit = False
        Me.txt_CF鋼管_施工開始日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_CF鋼管_施工開始日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_CF鋼管_施工開始日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_CF鋼管_施工開始日.ColumnsLimitLineCount = 48
        Me.txt_CF鋼管_施工開始日.ColumnsLimitLineVisible = False
        Me.txt_CF鋼管_施工開始日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_CF鋼管_施工開始日.Date = New Date(CType(0, Long))
        Me.txt_CF鋼管_施工開始日.DoNotChangeColorAtDisable = False
        Me.txt_CF鋼管_施工開始日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_CF鋼管_施工開始日.FocusedColoring = True
        Me.txt_CF鋼管_施工開始日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_CF鋼管_施工開始日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.HalfNum
        Me.txt_CF鋼管_施工開始日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_CF鋼管_施工開始日, "txt_CF鋼管_施工開始日")
        Me.txt_CF鋼管_施工開始日.Name = "txt_CF鋼管_施工開始日"
        Me.txt_CF鋼管_施工開始日.ReadOnly = True
        Me.txt_CF鋼管_施工開始日.SelectAllAtMouseClick = False
        Me.txt_CF鋼管_施工開始日.ShowDatePicker = True
        Me.btn_CF鋼管_検索.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_CF鋼管_検索, "btn_CF鋼管_検索")
        Me.btn_CF鋼管_検索.FlatAppearance.BorderSize = 0
        Me.btn_CF鋼管_検索.Name = "btn_CF鋼管_検索"
        Me.tlt_Main.SetToolTip(Me.btn_CF鋼管_検索, resources.GetString("btn_CF鋼管_検索.ToolTip"))
        Me.btn_CF鋼管_検索.UseVisualStyleBackColor = False
        Me.Panel25.Controls.Add(Me.btn_CF鋼管_継ぎ杭ヘルプ)
        Me.Panel25.Controls.Add(Me.Label63)
        Me.Panel25.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.Panel25, "Panel25")
        Me.Panel25.Name = "Panel25"
        resources.ApplyResources(Me.btn_CF鋼管_継ぎ杭ヘルプ, "btn_CF鋼管_継ぎ杭ヘルプ")
        Me.btn_CF鋼管_継ぎ杭ヘルプ.Name = "btn_CF鋼管_継ぎ杭ヘルプ"
        Me.btn_CF鋼管_継ぎ杭ヘルプ.UseVisualStyleBackColor = True
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Panel10, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel11, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel12, 2, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.Panel10.Controls.Add(Me.sht_CF鋼管_読込)
        Me.Panel10.Controls.Add(Me.SuperLabel9)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        Me.sht_CF鋼管_読込.ContextMenuStrip = Me.cmn_CF鋼管_読込先
        Me.sht_CF鋼管_読込.Data = CType(resources.GetObject("sht_CF鋼管_読込.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_CF鋼管_読込, "sht_CF鋼管_読込")
        Me.sht_CF鋼管_読込.Name = "sht_CF鋼管_読込"
        Me.SuperLabel9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel9, "SuperLabel9")
        Me.SuperLabel9.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel9.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel9.Gradient = True
        Me.SuperLabel9.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel9.Name = "SuperLabel9"
        Me.SuperLabel9.StartColor = System.Drawing.Color.DarkGray
        Me.Panel11.Controls.Add(Me.tlp_CF鋼管_移動)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        resources.ApplyResources(Me.tlp_CF鋼管_移動, "tlp_CF鋼管_移動")
        Me.tlp_CF鋼管_移動.Controls.Add(Me.pnl_CF鋼管_移動, 0, 1)
        Me.tlp_CF鋼管_移動.Name = "tlp_CF鋼管_移動"
        Me.pnl_CF鋼管_移動.Controls.Add(Me.btn_CF鋼管_全削除)
        Me.pnl_CF鋼管_移動.Controls.Add(Me.btn_CF鋼管_追加)
        Me.pnl_CF鋼管_移動.Controls.Add(Me.btn_CF鋼管_全追加)
        Me.pnl_CF鋼管_移動.Controls.Add(Me.btn_CF鋼管_削除)
        resources.ApplyResources(Me.pnl_CF鋼管_移動, "pnl_CF鋼管_移動")
        Me.pnl_CF鋼管_移動.EndColor = System.Drawing.Color.Empty
        Me.pnl_CF鋼管_移動.Gradient = False
        Me.pnl_CF鋼管_移動.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Circle
        Me.pnl_CF鋼管_移動.Name = "pnl_CF鋼管_移動"
        Me.pnl_CF鋼管_移動.StartColor = System.Drawing.Color.Empty
        Me.btn_CF鋼管_全削除.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_CF鋼管_全削除, "btn_CF鋼管_全削除")
        Me.btn_CF鋼管_全削除.Name = "btn_CF鋼管_全削除"
        Me.tlt_Main.SetToolTip(Me.btn_CF鋼管_全削除, resources.GetString("btn_CF鋼管_全削除.ToolTip"))
        Me.btn_CF鋼管_全削除.UseVisualStyleBackColor = False
        Me.btn_CF鋼管_追加.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_CF鋼管_追加, "btn_CF鋼管_追加")
        Me.btn_CF鋼管_追加.Name = "btn_CF鋼管_追加"
        Me.tlt_Main.SetToolTip(Me.btn_CF鋼管_追加, resources.GetString("btn_CF鋼管_追加.ToolTip"))
        Me.btn_CF鋼管_追加.UseVisualStyleBackColor = False
        Me.btn_CF鋼管_全追加.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_CF鋼管_全追加, "btn_CF鋼管_全追加")
        Me.btn_CF鋼管_全追加.Name = "btn_CF鋼管_全追加"
        Me.tlt_Main.SetToolTip(Me.btn_CF鋼管_全追加, resources.GetString("btn_CF鋼管_全追加.ToolTip"))
        Me.btn_CF鋼管_全追加.UseVisualStyleBackColor = False
        Me.btn_CF鋼管_削除.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_CF鋼管_削除, "btn_CF鋼管_削除")
        Me.btn_CF鋼管_削除.Name = "btn_CF鋼管_削除"
        Me.tlt_Main.SetToolTip(Me.btn_CF鋼管_削除, resources.GetString("btn_CF鋼管_削除.ToolTip"))
        Me.btn_CF鋼管_削除.UseVisualStyleBackColor = False
        Me.Panel12.Controls.Add(Me.sht_CF鋼管_保存)
        Me.Panel12.Controls.Add(Me.SuperLabel10)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        Me.sht_CF鋼管_保存.ContextMenuStrip = Me.cmn_CF鋼管_保存先
        Me.sht_CF鋼管_保存.Data = CType(resources.GetObject("sht_CF鋼管_保存.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_CF鋼管_保存, "sht_CF鋼管_保存")
        Me.sht_CF鋼管_保存.Name = "sht_CF鋼管_保存"
        Me.SuperLabel10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel10, "SuperLabel10")
        Me.SuperLabel10.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel10.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel10.Gradient = True
        Me.SuperLabel10.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel10.Name = "SuperLabel10"
        Me.SuperLabel10.StartColor = System.Drawing.Color.DarkGray
        Me.tol_CF鋼管.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.tol_CF鋼管.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_CF鋼管.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_CF鋼管_表示, Me.btn_CF鋼管_DB保存, Me.btn_CF鋼管_クリア, Me.ToolStripSeparator14, Me.btn_CF鋼管_並べ替え, Me.btn_CF鋼管_読込先, Me.btn_CF鋼管_データ形式, Me.btn_CF鋼管_カード情報, Me.btn_CF鋼管_エラー一覧, Me.ToolStripSeparator15, Me.btn_CF鋼管_フォーマット, Me.btn_CF鋼管_上部切替})
        resources.ApplyResources(Me.tol_CF鋼管, "tol_CF鋼管")
        Me.tol_CF鋼管.Name = "tol_CF鋼管"
        resources.ApplyResources(Me.btn_CF鋼管_表示, "btn_CF鋼管_表示")
        Me.btn_CF鋼管_表示.Name = "btn_CF鋼管_表示"
        resources.ApplyResources(Me.btn_CF鋼管_DB保存, "btn_CF鋼管_DB保存")
        Me.btn_CF鋼管_DB保存.Name = "btn_CF鋼管_DB保存"
        Me.btn_CF鋼管_クリア.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_CF鋼管_クリア, "btn_CF鋼管_クリア")
        Me.btn_CF鋼管_クリア.Name = "btn_CF鋼管_クリア"
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        Me.btn_CF鋼管_並べ替え.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_CF鋼管_並べ替え, "btn_CF鋼管_並べ替え")
        Me.btn_CF鋼管_並べ替え.Name = "btn_CF鋼管_並べ替え"
        resources.ApplyResources(Me.btn_CF鋼管_読込先, "btn_CF鋼管_読込先")
        Me.btn_CF鋼管_読込先.Name = "btn_CF鋼管_読込先"
        resources.ApplyResources(Me.btn_CF鋼管_データ形式, "btn_CF鋼管_データ形式")
        Me.btn_CF鋼管_データ形式.Name = "btn_CF鋼管_データ形式"
        resources.ApplyResources(Me.btn_CF鋼管_カード情報, "btn_CF鋼管_カード情報")
        Me.btn_CF鋼管_カード情報.Name = "btn_CF鋼管_カード情報"
        resources.ApplyResources(Me.btn_CF鋼管_エラー一覧, "btn_CF鋼管_エラー一覧")
        Me.btn_CF鋼管_エラー一覧.Name = "btn_CF鋼管_エラー一覧"
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        Me.btn_CF鋼管_フォーマット.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_CF鋼管_フォーマット, "btn_CF鋼管_フォーマット")
        Me.btn_CF鋼管_フォーマット.Name = "btn_CF鋼管_フォーマット"
        Me.btn_CF鋼管_上部切替.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_CF鋼管_上部切替.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_CF鋼管_上部切替.Image = My.Resources.Resources.upper_hidden
        resources.ApplyResources(Me.btn_CF鋼管_上部切替, "btn_CF鋼管_上部切替")
        Me.btn_CF鋼管_上部切替.Name = "btn_CF鋼管_上部切替"
        Me.pnl_メモリ柱状.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_メモリ柱状.Controls.Add(Me.tlp_メモリ柱状)
        resources.ApplyResources(Me.pnl_メモリ柱状, "pnl_メモリ柱状")
        Me.pnl_メモリ柱状.EndColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.pnl_メモリ柱状.Gradient = False
        Me.pnl_メモリ柱状.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.pnl_メモリ柱状.Name = "pnl_メモリ柱状"
        Me.pnl_メモリ柱状.StartColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(249, Byte), Integer))
        resources.ApplyResources(Me.tlp_メモリ柱状, "tlp_メモリ柱状")
        Me.tlp_メモリ柱状.Controls.Add(Me.pnl_メモリ柱状_上, 0, 0)
        Me.tlp_メモリ柱状.Controls.Add(Me.Panel23, 0, 1)
        Me.tlp_メモリ柱状.Name = "tlp_メモリ柱状"
        Me.pnl_メモリ柱状_上.BackColor = System.Drawing.Color.AliceBlue
        Me.pnl_メモリ柱状_上.Controls.Add(Me.Label111)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.cbo_メモリ柱状_機種名)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.nud_メモリ柱状_羽根枚数)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.Label59)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.Label27)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.btn_メモリ柱状_現場no)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.txt_メモリ柱状_配合比)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.Label48)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.txt_メモリ柱状_セメント比重)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.Label49)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.btn_メモリ柱状_住所)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.txt_メモリ柱状_現場No)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.SuperLabel11)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.Label22)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.txt_メモリ柱状_備考)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.Label21)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.cbo_メモリ柱状_担当者名)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.Label19)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.txt_メモリ柱状_住所)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.Label18)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.txt_メモリ柱状_現場名)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.txt_メモリ柱状_施工終了日)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.Label12)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.txt_メモリ柱状_施工開始日)
        Me.pnl_メモリ柱状_上.Controls.Add(Me.btn_メモリ柱状_検索)
        resources.ApplyResources(Me.pnl_メモリ柱状_上, "pnl_メモリ柱状_上")
        Me.pnl_メモリ柱状_上.Name = "pnl_メモリ柱状_上"
        resources.ApplyResources(Me.Label111, "Label111")
        Me.Label111.ForeColor = System.Drawing.Color.Black
        Me.Label111.Name = "Label111"
        resources.ApplyResources(Me.cbo_メモリ柱状_機種名, "cbo_メモリ柱状_機種名")
        Me.cbo_メモリ柱状_機種名.CancelKeypressEnabled = True
        Me.cbo_メモリ柱状_機種名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_メモリ柱状_機種名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_メモリ柱状_機種名.FocusedColoring = True
        Me.cbo_メモリ柱状_機種名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_メモリ柱状_機種名.FormattingEnabled = True
        Me.cbo_メモリ柱状_機種名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FullWidth
        Me.cbo_メモリ柱状_機種名.Name = "cbo_メモリ柱状_機種名"
        Me.cbo_メモリ柱状_機種名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.nud_メモリ柱状_羽根枚数, "nud_メモリ柱状_羽根枚数")
        Me.nud_メモリ柱状_羽根枚数.Name = "nud_メモリ柱状_羽根枚数"
        Me.nud_メモリ柱状_羽根枚数.Value = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Name = "Label27"
        resources.ApplyResources(Me.btn_メモリ柱状_現場no, "btn_メモリ柱状_現場no")
        Me.btn_メモリ柱状_現場no.Name = "btn_メモリ柱状_現場no"
        Me.btn_メモリ柱状_現場no.UseVisualStyleBackColor = True
        Me.txt_メモリ柱状_配合比.AllowDecimal = True
        Me.txt_メモリ柱状_配合比.ColoringOnEdit = False
        Me.txt_メモリ柱状_配合比.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ柱状_配合比.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ柱状_配合比.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ柱状_配合比.ColumnsLimitLineCount = 48
        Me.txt_メモリ柱状_配合比.ColumnsLimitLineVisible = False
        Me.txt_メモリ柱状_配合比.Comma = False
        Me.txt_メモリ柱状_配合比.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ柱状_配合比.DoNotChangeColorAtDisable = False
        Me.txt_メモリ柱状_配合比.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_メモリ柱状_配合比.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NoFix
        Me.txt_メモリ柱状_配合比.FixOddOrEvenValid = False
        Me.txt_メモリ柱状_配合比.FixPlace = 2
        Me.txt_メモリ柱状_配合比.FixPlaceValid = False
        Me.txt_メモリ柱状_配合比.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ柱状_配合比.FocusedColoring = True
        Me.txt_メモリ柱状_配合比.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_メモリ柱状_配合比, "txt_メモリ柱状_配合比")
        Me.txt_メモリ柱状_配合比.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.HalfNum_Dot
        Me.txt_メモリ柱状_配合比.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_メモリ柱状_配合比.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_メモリ柱状_配合比.Name = "txt_メモリ柱状_配合比"
        Me.txt_メモリ柱状_配合比.SelectAllAtMouseClick = False
        Me.txt_メモリ柱状_配合比.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_メモリ柱状_配合比.YenMark = False
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        Me.txt_メモリ柱状_セメント比重.AllowDecimal = True
        Me.txt_メモリ柱状_セメント比重.ColoringOnEdit = False
        Me.txt_メモリ柱状_セメント比重.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ柱状_セメント比重.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ柱状_セメント比重.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ柱状_セメント比重.ColumnsLimitLineCount = 48
        Me.txt_メモリ柱状_セメント比重.ColumnsLimitLineVisible = False
        Me.txt_メモリ柱状_セメント比重.Comma = False
        Me.txt_メモリ柱状_セメント比重.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ柱状_セメント比重.DoNotChangeColorAtDisable = False
        Me.txt_メモリ柱状_セメント比重.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_メモリ柱状_セメント比重.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NoFix
        Me.txt_メモリ柱状_セメント比重.FixOddOrEvenValid = False
        Me.txt_メモリ柱状_セメント比重.FixPlace = 2
        Me.txt_メモリ柱状_セメント比重.FixPlaceValid = False
        Me.txt_メモリ柱状_セメント比重.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ柱状_セメント比重.FocusedColoring = True
        Me.txt_メモリ柱状_セメント比重.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_メモリ柱状_セメント比重, "txt_メモリ柱状_セメント比重")
        Me.txt_メモリ柱状_セメント比重.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.HalfNum_Dot
        Me.txt_メモリ柱状_セメント比重.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_メモリ柱状_セメント比重.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_メモリ柱状_セメント比重.Name = "txt_メモリ柱状_セメント比重"
        Me.txt_メモリ柱状_セメント比重.SelectAllAtMouseClick = False
        Me.txt_メモリ柱状_セメント比重.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_メモリ柱状_セメント比重.YenMark = False
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        resources.ApplyResources(Me.btn_メモリ柱状_住所, "btn_メモリ柱状_住所")
        Me.btn_メモリ柱状_住所.Name = "btn_メモリ柱状_住所"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ柱状_住所, resources.GetString("btn_メモリ柱状_住所.ToolTip"))
        Me.btn_メモリ柱状_住所.UseVisualStyleBackColor = True
        Me.txt_メモリ柱状_現場No.ColoringOnEdit = False
        Me.txt_メモリ柱状_現場No.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ柱状_現場No.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ柱状_現場No.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ柱状_現場No.ColumnsLimitLineCount = 48
        Me.txt_メモリ柱状_現場No.ColumnsLimitLineVisible = False
        Me.txt_メモリ柱状_現場No.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ柱状_現場No.DoNotChangeColorAtDisable = False
        Me.txt_メモリ柱状_現場No.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ柱状_現場No.FocusedColoring = True
        Me.txt_メモリ柱状_現場No.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_メモリ柱状_現場No, "txt_メモリ柱状_現場No")
        Me.txt_メモリ柱状_現場No.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.HalfNum
        Me.txt_メモリ柱状_現場No.Name = "txt_メモリ柱状_現場No"
        Me.txt_メモリ柱状_現場No.SelectAllAtMouseClick = False
        Me.tlt_Main.SetToolTip(Me.txt_メモリ柱状_現場No, resources.GetString("txt_メモリ柱状_現場No.ToolTip"))
        Me.SuperLabel11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel11, "SuperLabel11")
        Me.SuperLabel11.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel11.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel11.Gradient = True
        Me.SuperLabel11.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel11.Name = "SuperLabel11"
        Me.SuperLabel11.StartColor = System.Drawing.Color.DarkGray
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Name = "Label22"
        resources.ApplyResources(Me.txt_メモリ柱状_備考, "txt_メモリ柱状_備考")
        Me.txt_メモリ柱状_備考.ColoringOnEdit = False
        Me.txt_メモリ柱状_備考.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ柱状_備考.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ柱状_備考.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ柱状_備考.ColumnsLimitLineCount = 48
        Me.txt_メモリ柱状_備考.ColumnsLimitLineVisible = False
        Me.txt_メモリ柱状_備考.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ柱状_備考.DoNotChangeColorAtDisable = False
        Me.txt_メモリ柱状_備考.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ柱状_備考.FocusedColoring = True
        Me.txt_メモリ柱状_備考.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_メモリ柱状_備考.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FullWidth
        Me.txt_メモリ柱状_備考.Name = "txt_メモリ柱状_備考"
        Me.txt_メモリ柱状_備考.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Name = "Label21"
        Me.cbo_メモリ柱状_担当者名.CancelKeypressEnabled = True
        Me.cbo_メモリ柱状_担当者名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_メモリ柱状_担当者名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_メモリ柱状_担当者名.FocusedColoring = True
        Me.cbo_メモリ柱状_担当者名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_メモリ柱状_担当者名.FormattingEnabled = True
        Me.cbo_メモリ柱状_担当者名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FullWidth
        resources.ApplyResources(Me.cbo_メモリ柱状_担当者名, "cbo_メモリ柱状_担当者名")
        Me.cbo_メモリ柱状_担当者名.Name = "cbo_メモリ柱状_担当者名"
        Me.cbo_メモリ柱状_担当者名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Name = "Label19"
        resources.ApplyResources(Me.txt_メモリ柱状_住所, "txt_メモリ柱状_住所")
        Me.txt_メモリ柱状_住所.ColoringOnEdit = False
        Me.txt_メモリ柱状_住所.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ柱状_住所.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ柱状_住所.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ柱状_住所.ColumnsLimitLineCount = 48
        Me.txt_メモリ柱状_住所.ColumnsLimitLineVisible = False
        Me.txt_メモリ柱状_住所.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ柱状_住所.DoNotChangeColorAtDisable = False
        Me.txt_メモリ柱状_住所.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ柱状_住所.FocusedColoring = True
        Me.txt_メモリ柱状_住所.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_メモリ柱状_住所.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FullWidth
        Me.txt_メモリ柱状_住所.Name = "txt_メモリ柱状_住所"
        Me.txt_メモリ柱状_住所.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Name = "Label18"
        Me.txt_メモリ柱状_現場名.ColoringOnEdit = False
        Me.txt_メモリ柱状_現場名.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ柱状_現場名.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ柱状_現場名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ柱状_現場名.ColumnsLimitLineCount = 48
        Me.txt_メモリ柱状_現場名.ColumnsLimitLineVisible = False
        Me.txt_メモリ柱状_現場名.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ柱状_現場名.DoNotChangeColorAtDisable = False
        Me.txt_メモリ柱状_現場名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ柱状_現場名.FocusedColoring = True
        Me.txt_メモリ柱状_現場名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_メモリ柱状_現場名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FullWidth
        resources.ApplyResources(Me.txt_メモリ柱状_現場名, "txt_メモリ柱状_現場名")
        Me.txt_メモリ柱状_現場名.Name = "txt_メモリ柱状_現場名"
        Me.txt_メモリ柱状_現場名.SelectAllAtMouseClick = False
        Me.txt_メモリ柱状_施工終了日.ColoringOnEdit = False
        Me.txt_メモリ柱状_施工終了日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ柱状_施工終了日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ柱状_施工終了日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ柱状_施工終了日.ColumnsLimitLineCount = 48
        Me.txt_メモリ柱状_施工終了日.ColumnsLimitLineVisible = False
        Me.txt_メモリ柱状_施工終了日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ柱状_施工終了日.Date = New Date(CType(0, Long))
        Me.txt_メモリ柱状_施工終了日.DoNotChangeColorAtDisable = False
        Me.txt_メモリ柱状_施工終了日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ柱状_施工終了日.FocusedColoring = True
        Me.txt_メモリ柱状_施工終了日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_メモリ柱状_施工終了日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.HalfNum
        Me.txt_メモリ柱状_施工終了日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_メモリ柱状_施工終了日, "txt_メモリ柱状_施工終了日")
        Me.txt_メモリ柱状_施工終了日.Name = "txt_メモリ柱状_施工終了日"
        Me.txt_メモリ柱状_施工終了日.ReadOnly = True
        Me.txt_メモリ柱状_施工終了日.SelectAllAtMouseClick = False
        Me.txt_メモリ柱状_施工終了日.ShowDatePicker = True
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Name = "Label12"
        Me.txt_メモリ柱状_施工開始日.ColoringOnEdit = False
        Me.txt_メモリ柱状_施工開始日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ柱状_施工開始日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ柱状_施工開始日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ柱状_施工開始日.ColumnsLimitLineCount = 48
        Me.txt_メモリ柱状_施工開始日.ColumnsLimitLineVisible = False
        Me.txt_メモリ柱状_施工開始日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ柱状_施工開始日.Date = New Date(CType(0, Long))
        Me.txt_メモリ柱状_施工開始日.DoNotChangeColorAtDisable = False
        Me.txt_メモリ柱状_施工開始日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ柱状_施工開始日.FocusedColoring = True
        Me.txt_メモリ柱状_施工開始日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_メモリ柱状_施工開始日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.HalfNum
        Me.txt_メモリ柱状_施工開始日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_メモリ柱状_施工開始日, "txt_メモリ柱状_施工開始日")
        Me.txt_メモリ柱状_施工開始日.Name = "txt_メモリ柱状_施工開始日"
        Me.txt_メモリ柱状_施工開始日.ReadOnly = True
        Me.txt_メモリ柱状_施工開始日.SelectAllAtMouseClick = False
        Me.txt_メモリ柱状_施工開始日.ShowDatePicker = True
        Me.btn_メモリ柱状_検索.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_メモリ柱状_検索, "btn_メモリ柱状_検索")
        Me.btn_メモリ柱状_検索.FlatAppearance.BorderSize = 0
        Me.btn_メモリ柱状_検索.Name = "btn_メモリ柱状_検索"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ柱状_検索, resources.GetString("btn_メモリ柱状_検索.ToolTip"))
        Me.btn_メモリ柱状_検索.UseVisualStyleBackColor = False
        Me.Panel23.Controls.Add(Me.Label62)
        Me.Panel23.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel23, "Panel23")
        Me.Panel23.Name = "Panel23"
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 2, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.Panel1.Controls.Add(Me.sht_メモリ柱状_読込)
        Me.Panel1.Controls.Add(Me.SuperLabel12)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        Me.sht_メモリ柱状_読込.ContextMenuStrip = Me.cmn_メモリ柱状_読込先
        Me.sht_メモリ柱状_読込.Data = CType(resources.GetObject("sht_メモリ柱状_読込.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_メモリ柱状_読込, "sht_メモリ柱状_読込")
        Me.sht_メモリ柱状_読込.Name = "sht_メモリ柱状_読込"
        Me.SuperLabel12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel12, "SuperLabel12")
        Me.SuperLabel12.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel12.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel12.Gradient = True
        Me.SuperLabel12.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel12.Name = "SuperLabel12"
        Me.SuperLabel12.StartColor = System.Drawing.Color.DarkGray
        Me.Panel2.Controls.Add(Me.tlp_メモリ柱状_移動)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        resources.ApplyResources(Me.tlp_メモリ柱状_移動, "tlp_メモリ柱状_移動")
        Me.tlp_メモリ柱状_移動.Controls.Add(Me.pnl_メモリ柱状_移動, 0, 1)
        Me.tlp_メモリ柱状_移動.Name = "tlp_メモリ柱状_移動"
        Me.pnl_メモリ柱状_移動.Controls.Add(Me.btn_メモリ柱状_全削除)
        Me.pnl_メモリ柱状_移動.Controls.Add(Me.btn_メモリ柱状_追加)
        Me.pnl_メモリ柱状_移動.Controls.Add(Me.btn_メモリ柱状_全追加)
        Me.pnl_メモリ柱状_移動.Controls.Add(Me.btn_メモリ柱状_削除)
        resources.ApplyResources(Me.pnl_メモリ柱状_移動, "pnl_メモリ柱状_移動")
        Me.pnl_メモリ柱状_移動.EndColor = System.Drawing.Color.Empty
        Me.pnl_メモリ柱状_移動.Gradient = False
        Me.pnl_メモリ柱状_移動.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Circle
        Me.pnl_メモリ柱状_移動.Name = "pnl_メモリ柱状_移動"
        Me.pnl_メモリ柱状_移動.StartColor = System.Drawing.Color.Empty
        Me.btn_メモリ柱状_全削除.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_メモリ柱状_全削除, "btn_メモリ柱状_全削除")
        Me.btn_メモリ柱状_全削除.Name = "btn_メモリ柱状_全削除"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ柱状_全削除, resources.GetString("btn_メモリ柱状_全削除.ToolTip"))
        Me.btn_メモリ柱状_全削除.UseVisualStyleBackColor = False
        Me.btn_メモリ柱状_追加.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_メモリ柱状_追加, "btn_メモリ柱状_追加")
        Me.btn_メモリ柱状_追加.Name = "btn_メモリ柱状_追加"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ柱状_追加, resources.GetString("btn_メモリ柱状_追加.ToolTip"))
        Me.btn_メモリ柱状_追加.UseVisualStyleBackColor = False
        Me.btn_メモリ柱状_全追加.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_メモリ柱状_全追加, "btn_メモリ柱状_全追加")
        Me.btn_メモリ柱状_全追加.Name = "btn_メモリ柱状_全追加"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ柱状_全追加, resources.GetString("btn_メモリ柱状_全追加.ToolTip"))
        Me.btn_メモリ柱状_全追加.UseVisualStyleBackColor = False
        Me.btn_メモリ柱状_削除.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_メモリ柱状_削除, "btn_メモリ柱状_削除")
        Me.btn_メモリ柱状_削除.Name = "btn_メモリ柱状_削除"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ柱状_削除, resources.GetString("btn_メモリ柱状_削除.ToolTip"))
        Me.btn_メモリ柱状_削除.UseVisualStyleBackColor = False
        Me.Panel3.Controls.Add(Me.sht_メモリ柱状_保存)
        Me.Panel3.Controls.Add(Me.SuperLabel13)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        Me.sht_メモリ柱状_保存.ContextMenuStrip = Me.cmn_メモリ柱状_保存先
        Me.sht_メモリ柱状_保存.Data = CType(resources.GetObject("sht_メモリ柱状_保存.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_メモリ柱状_保存, "sht_メモリ柱状_保存")
        Me.sht_メモリ柱状_保存.Name = "sht_メモリ柱状_保存"
        Me.SuperLabel13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel13, "SuperLabel13")
        Me.SuperLabel13.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel13.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel13.Gradient = True
        Me.SuperLabel13.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel13.Name = "SuperLabel13"
        Me.SuperLabel13.StartColor = System.Drawing.Color.DarkGray
        Me.tol_メモリ柱状.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.tol_メモリ柱状.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_メモリ柱状.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_メモリ柱状_表示, Me.btn_メモリ柱状_DB保存, Me.btn_メモリ柱状_クリア, Me.ToolStripSeparator1, Me.btn_メモリ柱状_並べ替え, Me.btn_メモリ柱状_読込先, Me.btn_メモリ柱状_データ形式, Me.btn_メモリ柱状_カード情報, Me.btn_メモリ柱状_エラー一覧, Me.ToolStripSeparator13, Me.btn_メモリ柱状_フォーマット, Me.btn_メモリ柱状_取り出し, Me.ToolStripSeparator29, Me.btn_メモリ柱状_ダンプ, Me.btn_メモリ柱状_上部切替})
        resources.ApplyResources(Me.tol_メモリ柱状, "tol_メモリ柱状")
        Me.tol_メモリ柱状.Name = "tol_メモリ柱状"
        resources.ApplyResources(Me.btn_メモリ柱状_表示, "btn_メモリ柱状_表示")
        Me.btn_メモリ柱状_表示.Name = "btn_メモリ柱状_表示"
        resources.ApplyResources(Me.btn_メモリ柱状_DB保存, "btn_メモリ柱状_DB保存")
        Me.btn_メモリ柱状_DB保存.Name = "btn_メモリ柱状_DB保存"
        Me.btn_メモリ柱状_クリア.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_メモリ柱状_クリア, "btn_メモリ柱状_クリア")
        Me.btn_メモリ柱状_クリア.Name = "btn_メモリ柱状_クリア"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.btn_メモリ柱状_並べ替え.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_メモリ柱状_並べ替え, "btn_メモリ柱状_並べ替え")
        Me.btn_メモリ柱状_並べ替え.Name = "btn_メモリ柱状_並べ替え"
        resources.ApplyResources(Me.btn_メモリ柱状_読込先, "btn_メモリ柱状_読込先")
        Me.btn_メモリ柱状_読込先.Name = "btn_メモリ柱状_読込先"
        resources.ApplyResources(Me.btn_メモリ柱状_データ形式, "btn_メモリ柱状_データ形式")
        Me.btn_メモリ柱状_データ形式.Name = "btn_メモリ柱状_データ形式"
        resources.ApplyResources(Me.btn_メモリ柱状_カード情報, "btn_メモリ柱状_カード情報")
        Me.btn_メモリ柱状_カード情報.Name = "btn_メモリ柱状_カード情報"
        resources.ApplyResources(Me.btn_メモリ柱状_エラー一覧, "btn_メモリ柱状_エラー一覧")
        Me.btn_メモリ柱状_エラー一覧.Name = "btn_メモリ柱状_エラー一覧"
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        resources.ApplyResources(Me.btn_メモリ柱状_フォーマット, "btn_メモリ柱状_フォーマット")
        Me.btn_メモリ柱状_フォーマット.Name = "btn_メモリ柱状_フォーマット"
        resources.ApplyResources(Me.btn_メモリ柱状_取り出し, "btn_メモリ柱状_取り出し")
        Me.btn_メモリ柱状_取り出し.Name = "btn_メモリ柱状_取り出し"
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        resources.ApplyResources(Me.ToolStripSeparator29, "ToolStripSeparator29")
        resources.ApplyResources(Me.btn_メモリ柱状_ダンプ, "btn_メモリ柱状_ダンプ")
        Me.btn_メモリ柱状_ダンプ.Name = "btn_メモリ柱状_ダンプ"
        Me.btn_メモリ柱状_上部切替.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_メモリ柱状_上部切替.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_メモリ柱状_上部切替.Image = My.Resources.Resources.upper_hidden
        resources.ApplyResources(Me.btn_メモリ柱状_上部切替, "btn_メモリ柱状_上部切替")
        Me.btn_メモリ柱状_上部切替.Name = "btn_メモリ柱状_上部切替"
        Me.pnl_メモリ鋼管.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_メモリ鋼管.Controls.Add(Me.tlp_メモリ鋼管)
        resources.ApplyResources(Me.pnl_メモリ鋼管, "pnl_メモリ鋼管")
        Me.pnl_メモリ鋼管.EndColor = System.Drawing.Color.LightCoral
        Me.pnl_メモリ鋼管.Gradient = False
        Me.pnl_メモリ鋼管.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.pnl_メモリ鋼管.Name = "pnl_メモリ鋼管"
        Me.pnl_メモリ鋼管.StartColor = System.Drawing.Color.Moccasin
        resources.ApplyResources(Me.tlp_メモリ鋼管, "tlp_メモリ鋼管")
        Me.tlp_メモリ鋼管.Controls.Add(Me.pnl_メモリ鋼管_上, 0, 0)
        Me.tlp_メモリ鋼管.Controls.Add(Me.Panel27, 0, 1)
        Me.tlp_メモリ鋼管.Name = "tlp_メモリ鋼管"
        Me.pnl_メモリ鋼管_上.BackColor = System.Drawing.Color.Beige
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.Label112)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.cbo_メモリ鋼管_機種名)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.nud_メモリ鋼管_羽根枚数)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.Label60)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.Label43)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.btn_メモリ鋼管_現場no)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.txt_メモリ鋼管_配合比)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.Label52)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.txt_メモリ鋼管_セメント比重)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.Label53)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.btn_メモリ鋼管_住所)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.txt_メモリ鋼管_備考)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.SuperLabel14)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.cbo_メモリ鋼管_担当者名)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.txt_メモリ鋼管_住所)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.Label42)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.txt_メモリ鋼管_現場名)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.Label41)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.txt_メモリ鋼管_現場No)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.Label26)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.Label25)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.txt_メモリ鋼管_施工終了日)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.Label24)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.txt_メモリ鋼管_施工開始日)
        Me.pnl_メモリ鋼管_上.Controls.Add(Me.btn_メモリ鋼管_検索)
        resources.ApplyResources(Me.pnl_メモリ鋼管_上, "pnl_メモリ鋼管_上")
    End Sub

End Class
