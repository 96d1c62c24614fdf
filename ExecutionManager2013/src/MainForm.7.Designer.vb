Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        resources.ApplyResources(Me.NumberTextBox7, "NumberTextBox7")
        Me.NumberTextBox7.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Number
        Me.NumberTextBox7.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.NumberTextBox7.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.NumberTextBox7.Name = "NumberTextBox7"
        Me.NumberTextBox7.SelectAllAtMouseClick = False
        Me.NumberTextBox7.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumberTextBox7.YenMark = False
        resources.ApplyResources(Me.Label99, "Label99")
        Me.Label99.Name = "Label99"
        Me.SuperLabel25.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel25, "SuperLabel25")
        Me.SuperLabel25.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel25.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel25.Gradient = True
        Me.SuperLabel25.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical180
        Me.SuperLabel25.Name = "SuperLabel25"
        Me.SuperLabel25.StartColor = System.Drawing.Color.DarkGray
        resources.ApplyResources(Me.Label100, "Label100")
        Me.Label100.ForeColor = System.Drawing.Color.Black
        Me.Label100.Name = "Label100"
        resources.ApplyResources(Me.SuperTextBox10, "SuperTextBox10")
        Me.SuperTextBox10.ColoringOnEdit = False
        Me.SuperTextBox10.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox10.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox10.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox10.ColumnsLimitLineCount = 48
        Me.SuperTextBox10.ColumnsLimitLineVisible = False
        Me.SuperTextBox10.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox10.DoNotChangeColorAtDisable = False
        Me.SuperTextBox10.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox10.FocusedColoring = True
        Me.SuperTextBox10.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.SuperTextBox10.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperTextBox10.Name = "SuperTextBox10"
        Me.SuperTextBox10.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.ForeColor = System.Drawing.Color.Black
        Me.Label101.Name = "Label101"
        resources.ApplyResources(Me.SuperComboBox3, "SuperComboBox3")
        Me.SuperComboBox3.CancelKeypressEnabled = True
        Me.SuperComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SuperComboBox3.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperComboBox3.FocusedColoring = True
        Me.SuperComboBox3.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.SuperComboBox3.FormattingEnabled = True
        Me.SuperComboBox3.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperComboBox3.Name = "SuperComboBox3"
        Me.SuperComboBox3.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label102, "Label102")
        Me.Label102.ForeColor = System.Drawing.Color.Black
        Me.Label102.Name = "Label102"
        resources.ApplyResources(Me.SuperTextBox11, "SuperTextBox11")
        Me.SuperTextBox11.ColoringOnEdit = False
        Me.SuperTextBox11.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox11.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox11.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox11.ColumnsLimitLineCount = 48
        Me.SuperTextBox11.ColumnsLimitLineVisible = False
        Me.SuperTextBox11.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox11.DoNotChangeColorAtDisable = False
        Me.SuperTextBox11.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox11.FocusedColoring = True
        Me.SuperTextBox11.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.SuperTextBox11.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperTextBox11.Name = "SuperTextBox11"
        Me.SuperTextBox11.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label103, "Label103")
        Me.Label103.ForeColor = System.Drawing.Color.Black
        Me.Label103.Name = "Label103"
        Me.SuperTextBox12.ColoringOnEdit = False
        Me.SuperTextBox12.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox12.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox12.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox12.ColumnsLimitLineCount = 48
        Me.SuperTextBox12.ColumnsLimitLineVisible = False
        Me.SuperTextBox12.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox12.DoNotChangeColorAtDisable = False
        Me.SuperTextBox12.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox12.FocusedColoring = True
        Me.SuperTextBox12.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.SuperTextBox12, "SuperTextBox12")
        Me.SuperTextBox12.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperTextBox12.Name = "SuperTextBox12"
        Me.SuperTextBox12.SelectAllAtMouseClick = False
        Me.DateTextBox7.ColoringOnEdit = False
        Me.DateTextBox7.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.DateTextBox7.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.DateTextBox7.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.DateTextBox7.ColumnsLimitLineCount = 48
        Me.DateTextBox7.ColumnsLimitLineVisible = False
        Me.DateTextBox7.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.DateTextBox7.Date = New Date(CType(0, Long))
        Me.DateTextBox7.DoNotChangeColorAtDisable = False
        Me.DateTextBox7.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.DateTextBox7.FocusedColoring = True
        Me.DateTextBox7.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.DateTextBox7, "DateTextBox7")
        Me.DateTextBox7.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.SystemDateTime
        Me.DateTextBox7.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        Me.DateTextBox7.Name = "DateTextBox7"
        Me.DateTextBox7.ReadOnly = True
        Me.DateTextBox7.SelectAllAtMouseClick = False
        Me.DateTextBox7.ShowDatePicker = True
        resources.ApplyResources(Me.Label104, "Label104")
        Me.Label104.ForeColor = System.Drawing.Color.Black
        Me.Label104.Name = "Label104"
        Me.DateTextBox8.ColoringOnEdit = False
        Me.DateTextBox8.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.DateTextBox8.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.DateTextBox8.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.DateTextBox8.ColumnsLimitLineCount = 48
        Me.DateTextBox8.ColumnsLimitLineVisible = False
        Me.DateTextBox8.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.DateTextBox8.Date = New Date(CType(0, Long))
        Me.DateTextBox8.DoNotChangeColorAtDisable = False
        Me.DateTextBox8.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.DateTextBox8.FocusedColoring = True
        Me.DateTextBox8.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.DateTextBox8, "DateTextBox8")
        Me.DateTextBox8.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.SystemDateTime
        Me.DateTextBox8.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        Me.DateTextBox8.Name = "DateTextBox8"
        Me.DateTextBox8.ReadOnly = True
        Me.DateTextBox8.SelectAllAtMouseClick = False
        Me.DateTextBox8.ShowDatePicker = True
        Me.Panel39.Controls.Add(Me.Label105)
        resources.ApplyResources(Me.Panel39, "Panel39")
        Me.Panel39.Name = "Panel39"
        Me.Label105.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label105, "Label105")
        Me.Label105.ForeColor = System.Drawing.Color.Black
        Me.Label105.Name = "Label105"
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.Panel40, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Panel41, 1, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.Panel40.Controls.Add(Me.Sheet9)
        Me.Panel40.Controls.Add(Me.SuperLabel26)
        resources.ApplyResources(Me.Panel40, "Panel40")
        Me.Panel40.Name = "Panel40"
        Me.Sheet9.AllowDrop = True
        Me.Sheet9.ContextMenuStrip = Me.cmn_CF柱状_読込先
        Me.Sheet9.Data = CType(resources.GetObject("Sheet9.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.Sheet9, "Sheet9")
        Me.Sheet9.Name = "Sheet9"
        Me.SuperLabel26.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel26, "SuperLabel26")
        Me.SuperLabel26.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel26.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel26.Gradient = True
        Me.SuperLabel26.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical180
        Me.SuperLabel26.Name = "SuperLabel26"
        Me.SuperLabel26.StartColor = System.Drawing.Color.DarkGray
        Me.Panel41.Controls.Add(Me.TableLayoutPanel16)
        resources.ApplyResources(Me.Panel41, "Panel41")
        Me.Panel41.Name = "Panel41"
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.SuperPanel7, 0, 1)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.SuperPanel7.Controls.Add(Me.Button30)
        Me.SuperPanel7.Controls.Add(Me.Button31)
        Me.SuperPanel7.Controls.Add(Me.Button32)
        Me.SuperPanel7.Controls.Add(Me.Button33)
        resources.ApplyResources(Me.SuperPanel7, "SuperPanel7")
        Me.SuperPanel7.EndColor = System.Drawing.Color.Empty
        Me.SuperPanel7.Gradient = False
        Me.SuperPanel7.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Bounds
        Me.SuperPanel7.Name = "SuperPanel7"
        Me.SuperPanel7.StartColor = System.Drawing.Color.Empty
        Me.Panel42.Controls.Add(Me.Sheet10)
        Me.Panel42.Controls.Add(Me.SuperLabel27)
        resources.ApplyResources(Me.Panel42, "Panel42")
        Me.Panel42.Name = "Panel42"
        Me.Sheet10.AllowDrop = True
        Me.Sheet10.ContextMenuStrip = Me.cmn_CF柱状_保存先
        Me.Sheet10.Data = CType(resources.GetObject("Sheet10.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.Sheet10, "Sheet10")
        Me.Sheet10.Name = "Sheet10"
        Me.SuperLabel27.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel27, "SuperLabel27")
        Me.SuperLabel27.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel27.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel27.Gradient = True
        Me.SuperLabel27.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical180
        Me.SuperLabel27.Name = "SuperLabel27"
        Me.SuperLabel27.StartColor = System.Drawing.Color.DarkGray
        Me.rbn_Main.ApplicationMenuHolder = Me.ram_Main
        Me.rbn_Main.AutoSizeElement = C1.[Framework].AutoSizeElement.Width
        Me.rbn_Main.BottomToolBarHolder = Me.RibbonBottomToolBar1
        Me.rbn_Main.ConfigToolBarHolder = Me.RibbonConfigToolBar1
        Me.rbn_Main.Location = New System.Drawing.Point(0, 0)
        Me.rbn_Main.Name = "rbn_Main"
        Me.rbn_Main.QatHolder = Me.RibbonQat1
        Me.rbn_Main.RestrictedGroupSizing = True
        Me.rbn_Main.Size = New System.Drawing.Size(1156, 154)
        Me.rbn_Main.Tabs.Add(Me.rtab_ファイル)
        Me.rbn_Main.Tabs.Add(Me.rtab_ツール)
        Me.rbn_Main.Tabs.Add(Me.rtab_ヘルプ)
        Me.rbn_Main.TopToolBarHolder = Me.RibbonTopToolBar1
        Me.ram_Main.BottomPaneItems.Add(Me.rbtn_side_終了)
        Me.ram_Main.Name = "ram_Main"
        Me.ram_Main.Visible = False
        Me.rbtn_side_終了.Name = "rbtn_side_終了"
        Me.rbtn_side_終了.SmallImage = CType(resources.GetObject("rbtn_side_終了.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.rbtn_side_終了, "rbtn_side_終了")
        Me.RibbonBottomToolBar1.Name = "RibbonBottomToolBar1"
        Me.RibbonConfigToolBar1.Name = "RibbonConfigToolBar1"
        Me.RibbonQat1.ItemLinks.Add(Me.rbtn_終了)
        Me.RibbonQat1.ItemLinks.Add(Me.rbtn_設定)
        Me.RibbonQat1.Name = "RibbonQat1"
        Me.rbtn_終了.LargeImage = CType(resources.GetObject("rbtn_終了.LargeImage"), System.Drawing.Image)
        Me.rbtn_終了.Name = "rbtn_終了"
        Me.rbtn_終了.SmallImage = CType(resources.GetObject("rbtn_終了.SmallImage"), System.Drawing.Image)
        Me.rbtn_設定.LargeImage = CType(resources.GetObject("rbtn_設定.LargeImage"), System.Drawing.Image)
        Me.rbtn_設定.Name = "rbtn_設定"
        Me.rbtn_設定.SmallImage = CType(resources.GetObject("rbtn_設定.SmallImage"), System.Drawing.Image)
        Me.rtab_ファイル.Groups.Add(Me.rgrp_終了)
        Me.rtab_ファイル.Groups.Add(Me.rgrp_空白)
        Me.rtab_ファイル.Groups.Add(Me.rgrp_インポート)
        Me.rtab_ファイル.Groups.Add(Me.rgrp_エクスポート)
        Me.rtab_ファイル.Groups.Add(Me.rgrp_データベース)
        Me.rtab_ファイル.Name = "rtab_ファイル"
        resources.ApplyResources(Me.rtab_ファイル, "rtab_ファイル")
        Me.rgrp_終了.Items.Add(Me.rbtn_終了)
        Me.rgrp_終了.Name = "rgrp_終了"
        resources.ApplyResources(Me.rgrp_終了, "rgrp_終了")
        Me.rgrp_空白.Name = "rgrp_空白"
        resources.ApplyResources(Me.rgrp_空白, "rgrp_空白")
        Me.rgrp_インポート.Items.Add(Me.btn_インポート_2013形式)
        Me.rgrp_インポート.Items.Add(Me.RibbonSeparator3)
        Me.rgrp_インポート.Items.Add(Me.btn_インポート_2007形式)
        Me.rgrp_インポート.Items.Add(Me.btn_インポート_旧形式)
        Me.rgrp_インポート.Items.Add(Me.btn_インポート_旧形式_単一現場)
        resources.ApplyResources(Me.rgrp_インポート, "rgrp_インポート")
        Me.rgrp_インポート.Name = "rgrp_インポート"
        Me.btn_インポート_2013形式.LargeImage = CType(resources.GetObject("btn_インポート_2013形式.LargeImage"), System.Drawing.Image)
        Me.btn_インポート_2013形式.Name = "btn_インポート_2013形式"
        resources.ApplyResources(Me.btn_インポート_2013形式, "btn_インポート_2013形式")
        Me.btn_インポート_2013形式.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        Me.RibbonSeparator3.Name = "RibbonSeparator3"
        Me.btn_インポート_2007形式.Name = "btn_インポート_2007形式"
        Me.btn_インポート_2007形式.SmallImage = CType(resources.GetObject("btn_インポート_2007形式.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_インポート_2007形式, "btn_インポート_2007形式")
        Me.btn_インポート_旧形式.Name = "btn_インポート_旧形式"
        Me.btn_インポート_旧形式.SmallImage = CType(resources.GetObject("btn_インポート_旧形式.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_インポート_旧形式, "btn_インポート_旧形式")
        Me.btn_インポート_旧形式_単一現場.Name = "btn_インポート_旧形式_単一現場"
        Me.btn_インポート_旧形式_単一現場.SmallImage = CType(resources.GetObject("btn_インポート_旧形式_単一現場.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_インポート_旧形式_単一現場, "btn_インポート_旧形式_単一現場")
        Me.rgrp_エクスポート.Items.Add(Me.btn_エクスポート_2013形式)
        Me.rgrp_エクスポート.Items.Add(Me.RibbonSeparator7)
        Me.rgrp_エクスポート.Items.Add(Me.btn_エクスポート2007形式)
        Me.rgrp_エクスポート.Items.Add(Me.btn_エクスポート_旧形式)
        resources.ApplyResources(Me.rgrp_エクスポート, "rgrp_エクスポート")
        Me.rgrp_エクスポート.Name = "rgrp_エクスポート"
        Me.btn_エクスポート_2013形式.LargeImage = CType(resources.GetObject("btn_エクスポート_2013形式.LargeImage"), System.Drawing.Image)
        Me.btn_エクスポート_2013形式.Name = "btn_エクスポート_2013形式"
        Me.btn_エクスポート_2013形式.SmallImage = CType(resources.GetObject("btn_エクスポート_2013形式.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_エクスポート_2013形式, "btn_エクスポート_2013形式")
        Me.btn_エクスポート_2013形式.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        Me.RibbonSeparator7.Name = "RibbonSeparator7"
        Me.btn_エクスポート2007形式.Name = "btn_エクスポート2007形式"
        Me.btn_エクスポート2007形式.SmallImage = CType(resources.GetObject("btn_エクスポート2007形式.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_エクスポート2007形式, "btn_エクスポート2007形式")
        Me.btn_エクスポート_旧形式.Name = "btn_エクスポート_旧形式"
        Me.btn_エクスポート_旧形式.SmallImage = CType(resources.GetObject("btn_エクスポート_旧形式.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.btn_エクスポート_旧形式, "btn_エクスポート_旧形式")
        Me.rgrp_データベース.Items.Add(Me.rbtn_圧縮)
        Me.rgrp_データベース.Items.Add(Me.RibbonSeparator6)
        Me.rgrp_データベース.Items.Add(Me.rbnt_全現場消去)
        Me.rgrp_データベース.Name = "rgrp_データベース"
        resources.ApplyResources(Me.rgrp_データベース, "rgrp_データベース")
        Me.rgrp_データベース.Visible = False
        Me.rbtn_圧縮.LargeImage = CType(resources.GetObject("rbtn_圧縮.LargeImage"), System.Drawing.Image)
        Me.rbtn_圧縮.Name = "rbtn_圧縮"
        Me.rbtn_圧縮.SmallImage = CType(resources.GetObject("rbtn_圧縮.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.rbtn_圧縮, "rbtn_圧縮")
        Me.RibbonSeparator6.Name = "RibbonSeparator6"
        Me.rbnt_全現場消去.LargeImage = CType(resources.GetObject("rbnt_全現場消去.LargeImage"), System.Drawing.Image)
        Me.rbnt_全現場消去.Name = "rbnt_全現場消去"
        Me.rbnt_全現場消去.SmallImage = CType(resources.GetObject("rbnt_全現場消去.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.rbnt_全現場消去, "rbnt_全現場消去")
        Me.rtab_ツール.Groups.Add(Me.rgrp_設定)
        Me.rtab_ツール.Groups.Add(Me.rgrp_データ形式)
        Me.rtab_ツール.Groups.Add(Me.rgrp_施工条件登録)
        Me.rtab_ツール.Groups.Add(Me.rgrp_自動運転ツール)
        Me.rtab_ツール.Name = "rtab_ツール"
        resources.ApplyResources(Me.rtab_ツール, "rtab_ツール")
        Me.rgrp_設定.Items.Add(Me.rbtn_設定)
        Me.rgrp_設定.Name = "rgrp_設定"
        resources.ApplyResources(Me.rgrp_設定, "rgrp_設定")
        Me.rgrp_データ形式.Items.Add(Me.rbtn_データ形式)
        Me.rgrp_データ形式.Name = "rgrp_データ形式"
        resources.ApplyResources(Me.rgrp_データ形式, "rgrp_データ形式")
        Me.rbtn_データ形式.LargeImage = CType(resources.GetObject("rbtn_データ形式.LargeImage"), System.Drawing.Image)
        Me.rbtn_データ形式.Name = "rbtn_データ形式"
        Me.rbtn_データ形式.SmallImage = CType(resources.GetObject("rbtn_データ形式.SmallImage"), System.Drawing.Image)
        Me.rgrp_施工条件登録.Items.Add(Me.rbtn_施工条件登録)
        Me.rgrp_施工条件登録.Name = "rgrp_施工条件登録"
        resources.ApplyResources(Me.rgrp_施工条件登録, "rgrp_施工条件登録")
        Me.rbtn_施工条件登録.LargeImage = CType(resources.GetObject("rbtn_施工条件登録.LargeImage"), System.Drawing.Image)
        Me.rbtn_施工条件登録.Name = "rbtn_施工条件登録"
        Me.rbtn_施工条件登録.SmallImage = CType(resources.GetObject("rbtn_施工条件登録.SmallImage"), System.Drawing.Image)
        Me.rgrp_自動運転ツール.Items.Add(Me.rbtn_自動運転ツール)
        Me.rgrp_自動運転ツール.Name = "rgrp_自動運転ツール"
        resources.ApplyResources(Me.rgrp_自動運転ツール, "rgrp_自動運転ツール")
        Me.rbtn_自動運転ツール.LargeImage = CType(resources.GetObject("rbtn_自動運転ツール.LargeImage"), System.Drawing.Image)
        Me.rbtn_自動運転ツール.Name = "rbtn_自動運転ツール"
        Me.rbtn_自動運転ツール.SmallImage = CType(resources.GetObject("rbtn_自動運転ツール.SmallImage"), System.Drawing.Image)
        Me.rtab_ヘルプ.Groups.Add(Me.rgrp_操作手順)
        Me.rtab_ヘルプ.Groups.Add(Me.rgrp_サポート)
        Me.rtab_ヘルプ.Groups.Add(Me.rgrp_バージョン情報)
        Me.rtab_ヘルプ.Name = "rtab_ヘルプ"
        resources.ApplyResources(Me.rtab_ヘルプ, "rtab_ヘルプ")
        Me.rgrp_操作手順.Items.Add(Me.rbtn_チュートリアル)
        Me.rgrp_操作手順.Items.Add(Me.RibbonSeparator4)
        Me.rgrp_操作手順.Items.Add(Me.rbtn_マニュアル)
        Me.rgrp_操作手順.Name = "rgrp_操作手順"
        resources.ApplyResources(Me.rgrp_操作手順, "rgrp_操作手順")
        Me.rbtn_チュートリアル.LargeImage = CType(resources.GetObject("rbtn_チュートリアル.LargeImage"), System.Drawing.Image)
        Me.rbtn_チュートリアル.Name = "rbtn_チュートリアル"
        Me.rbtn_チュートリアル.SmallImage = CType(resources.GetObject("rbtn_チュートリアル.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.rbtn_チュートリアル, "rbtn_チュートリアル")
        Me.RibbonSeparator4.Name = "RibbonSeparator4"
        Me.rbtn_マニュアル.LargeImage = CType(resources.GetObject("rbtn_マニュアル.LargeImage"), System.Drawing.Image)
        Me.rbtn_マニュアル.Name = "rbtn_マニュアル"
        Me.rbtn_マニュアル.SmallImage = CType(resources.GetObject("rbtn_マニュアル.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.rbtn_マニュアル, "rbtn_マニュアル")
        Me.rgrp_サポート.Items.Add(Me.rbtn_最新版のダウンロード)
        Me.rgrp_サポート.Items.Add(Me.rbtn_サポートホームページ)
        Me.rgrp_サポート.Items.Add(Me.RibbonSeparator2)
        Me.rgrp_サポート.Items.Add(Me.rbtn_Webお問い合わせ)
        Me.rgrp_サポート.Items.Add(Me.rbtn_リモートサポート)
        Me.rgrp_サポート.Name = "rgrp_サポート"
        resources.ApplyResources(Me.rgrp_サポート, "rgrp_サポート")
        Me.rbtn_最新版のダウンロード.Name = "rbtn_最新版のダウンロード"
        Me.rbtn_最新版のダウンロード.SmallImage = CType(resources.GetObject("rbtn_最新版のダウンロード.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.rbtn_最新版のダウンロード, "rbtn_最新版のダウンロード")
        Me.rbtn_サポートホームページ.Name = "rbtn_サポートホームページ"
        Me.rbtn_サポートホームページ.SmallImage = CType(resources.GetObject("rbtn_サポートホームページ.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.rbtn_サポートホームページ, "rbtn_サポートホームページ")
        Me.RibbonSeparator2.Name = "RibbonSeparator2"
        Me.rbtn_Webお問い合わせ.Name = "rbtn_Webお問い合わせ"
        Me.rbtn_Webお問い合わせ.SmallImage = CType(resources.GetObject("rbtn_Webお問い合わせ.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.rbtn_Webお問い合わせ, "rbtn_Webお問い合わせ")
        Me.rbtn_リモートサポート.Name = "rbtn_リモートサポート"
        Me.rbtn_リモートサポート.SmallImage = CType(resources.GetObject("rbtn_リモートサポート.SmallImage"), System.Drawing.Image)
        resources.ApplyResources(Me.rbtn_リモートサポート, "rbtn_リモートサポート")
        Me.rgrp_バージョン情報.Items.Add(Me.rbtn_バージョン情報)
        Me.rgrp_バージョン情報.Name = "rgrp_バージョン情報"
        resources.ApplyResources(Me.rgrp_バージョン情報, "rgrp_バージョン情報")
        Me.rbtn_バージョン情報.LargeImage = CType(resources.GetObject("rbtn_バージョン情報.LargeImage"), System.Drawing.Image)
        Me.rbtn_バージョン情報.Name = "rbtn_バージョン情報"
        Me.rbtn_バージョン情報.SmallImage = CType(resources.GetObject("rbtn_バージョン情報.SmallImage"), System.Drawing.Image)
        Me.RibbonTopToolBar1.Name = "RibbonTopToolBar1"
        Me.dtbc_Main.Controls.Add(Me.dtab_現場検索)
        Me.dtbc_Main.Controls.Add(Me.dtab_杭一覧)
        Me.dtbc_Main.Controls.Add(Me.dtab_GIタッチパネルデータ読込)
        Me.dtbc_Main.Controls.Add(Me.dtbc_柱状_CFカード読込)
        Me.dtbc_Main.Controls.Add(Me.dtbc_鋼管_CFカード読込)
        Me.dtbc_Main.Controls.Add(Me.dtbc_柱状_RS232メモリーカード読込)
        Me.dtbc_Main.Controls.Add(Me.dtbc_鋼管_RS232メモリーカード読込)
        Me.dtbc_Main.Controls.Add(Me.dtbc_担当者登録)
        Me.dtbc_Main.Controls.Add(Me.dtbc_機種登録)
        resources.ApplyResources(Me.dtbc_Main, "dtbc_Main")
        Me.dtbc_Main.ImageList = Me.iml_Tab
        Me.dtbc_Main.MultiLine = True
        Me.dtbc_Main.Name = "dtbc_Main"
        Me.dtbc_Main.SelectedIndex = 8
        Me.dtbc_Main.TabsSpacing = 5
        Me.dtbc_Main.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.dtbc_Main.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.dtab_現場検索.Controls.Add(Me.pnl_現場検索)
        Me.dtab_現場検索.Controls.Add(Me.tol_現場検索)
        Me.dtab_現場検索.ImageIndex = 0
        resources.ApplyResources(Me.dtab_現場検索, "dtab_現場検索")
        Me.dtab_現場検索.Name = "dtab_現場検索"
        resources.ApplyResources(Me.dtab_杭一覧, "dtab_杭一覧")
        Me.dtab_杭一覧.Controls.Add(Me.pnl_杭一覧)
        Me.dtab_杭一覧.Controls.Add(Me.tol_杭一覧)
        Me.dtab_杭一覧.ImageIndex = 1
        Me.dtab_杭一覧.Name = "dtab_杭一覧"
        Me.pnl_杭一覧.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_杭一覧.Controls.Add(Me.pnl_杭一覧_杭一覧)
        resources.ApplyResources(Me.pnl_杭一覧, "pnl_杭一覧")
        Me.pnl_杭一覧.EndColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.pnl_杭一覧.Gradient = False
        Me.pnl_杭一覧.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical180
        Me.pnl_杭一覧.Name = "pnl_杭一覧"
        Me.pnl_杭一覧.StartColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.pnl_杭一覧_杭一覧.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_杭一覧_杭一覧.Controls.Add(Me.tlp_杭一覧)
        resources.ApplyResources(Me.pnl_杭一覧_杭一覧, "pnl_杭一覧_杭一覧")
        Me.pnl_杭一覧_杭一覧.EndColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.pnl_杭一覧_杭一覧.Gradient = False
        Me.pnl_杭一覧_杭一覧.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical180
        Me.pnl_杭一覧_杭一覧.Name = "pnl_杭一覧_杭一覧"
        Me.pnl_杭一覧_杭一覧.StartColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(249, Byte), Integer))
        resources.ApplyResources(Me.tlp_杭一覧, "tlp_杭一覧")
        Me.tlp_杭一覧.Controls.Add(Me.pnl_杭一覧_上, 0, 0)
        Me.tlp_杭一覧.Controls.Add(Me.Panel19, 0, 1)
        Me.tlp_杭一覧.Name = "tlp_杭一覧"
        Me.pnl_杭一覧_上.Controls.Add(Me.cbo_杭一覧_機種名)
        Me.pnl_杭一覧_上.Controls.Add(Me.Label107)
        Me.pnl_杭一覧_上.Controls.Add(Me.nud_杭一覧_羽根枚数)
        Me.pnl_杭一覧_上.Controls.Add(Me.Label56)
        Me.pnl_杭一覧_上.Controls.Add(Me.Label8)
        Me.pnl_杭一覧_上.Controls.Add(Me.btn_杭一覧_現場no)
        Me.pnl_杭一覧_上.Controls.Add(Me.txt_杭一覧_配合比)
        Me.pnl_杭一覧_上.Controls.Add(Me.Label45)
        Me.pnl_杭一覧_上.Controls.Add(Me.txt_杭一覧_セメント比重)
        Me.pnl_杭一覧_上.Controls.Add(Me.Label44)
        Me.pnl_杭一覧_上.Controls.Add(Me.btn_杭一覧_住所)
        Me.pnl_杭一覧_上.Controls.Add(Me.txt_杭一覧_備考)
        Me.pnl_杭一覧_上.Controls.Add(Me.SuperLabel4)
        Me.pnl_杭一覧_上.Controls.Add(Me.cbo_杭一覧_担当者名)
        Me.pnl_杭一覧_上.Controls.Add(Me.txt_杭一覧_住所)
        Me.pnl_杭一覧_上.Controls.Add(Me.Label10)
        Me.pnl_杭一覧_上.Controls.Add(Me.txt_杭一覧_現場名)
        Me.pnl_杭一覧_上.Controls.Add(Me.Label9)
        Me.pnl_杭一覧_上.Controls.Add(Me.Label3)
        Me.pnl_杭一覧_上.Controls.Add(Me.txt_杭一覧_現場No)
        Me.pnl_杭一覧_上.Controls.Add(Me.Label1)
        Me.pnl_杭一覧_上.Controls.Add(Me.Label16)
        Me.pnl_杭一覧_上.Controls.Add(Me.txt_杭一覧_施工開始日)
        Me.pnl_杭一覧_上.Controls.Add(Me.txt_杭一覧_施工終了日)
        Me.pnl_杭一覧_上.Controls.Add(Me.btn_現場_検索)
        resources.ApplyResources(Me.pnl_杭一覧_上, "pnl_杭一覧_上")
        Me.pnl_杭一覧_上.Name = "pnl_杭一覧_上"
        resources.ApplyResources(Me.cbo_杭一覧_機種名, "cbo_杭一覧_機種名")
        Me.cbo_杭一覧_機種名.BackColor = System.Drawing.SystemColors.Window
        Me.cbo_杭一覧_機種名.CancelKeypressEnabled = True
        Me.cbo_杭一覧_機種名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_杭一覧_機種名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_杭一覧_機種名.FocusedColoring = True
        Me.cbo_杭一覧_機種名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_杭一覧_機種名.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbo_杭一覧_機種名.FormattingEnabled = True
        Me.cbo_杭一覧_機種名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.cbo_杭一覧_機種名.Name = "cbo_杭一覧_機種名"
        Me.cbo_杭一覧_機種名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label107, "Label107")
        Me.Label107.ForeColor = System.Drawing.Color.Black
        Me.Label107.Name = "Label107"
        resources.ApplyResources(Me.nud_杭一覧_羽根枚数, "nud_杭一覧_羽根枚数")
        Me.nud_杭一覧_羽根枚数.Name = "nud_杭一覧_羽根枚数"
        Me.nud_杭一覧_羽根枚数.Value = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        Me.txt_杭一覧_配合比.AllowDecimal = True
        Me.txt_杭一覧_配合比.ColoringOnEdit = False
        Me.txt_杭一覧_配合比.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_配合比.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_配合比.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_配合比.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_配合比.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_配合比.Comma = False
        Me.txt_杭一覧_配合比.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_配合比.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_配合比.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_杭一覧_配合比.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_杭一覧_配合比.FixOddOrEvenValid = False
        Me.txt_杭一覧_配合比.FixPlace = 2
        Me.txt_杭一覧_配合比.FixPlaceValid = False
        Me.txt_杭一覧_配合比.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_配合比.FocusedColoring = True
        Me.txt_杭一覧_配合比.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_杭一覧_配合比, "txt_杭一覧_配合比")
        Me.txt_杭一覧_配合比.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Number
        Me.txt_杭一覧_配合比.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_杭一覧_配合比.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_杭一覧_配合比.Name = "txt_杭一覧_配合比"
        Me.txt_杭一覧_配合比.SelectAllAtMouseClick = False
        Me.txt_杭一覧_配合比.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_杭一覧_配合比.YenMark = False
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        Me.txt_杭一覧_セメント比重.AllowDecimal = True
        Me.txt_杭一覧_セメント比重.ColoringOnEdit = False
        Me.txt_杭一覧_セメント比重.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_セメント比重.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_セメント比重.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_セメント比重.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_セメント比重.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_セメント比重.Comma = False
        Me.txt_杭一覧_セメント比重.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_セメント比重.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_セメント比重.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_杭一覧_セメント比重.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_杭一覧_セメント比重.FixOddOrEvenValid = False
        Me.txt_杭一覧_セメント比重.FixPlace = 2
        Me.txt_杭一覧_セメント比重.FixPlaceValid = False
        Me.txt_杭一覧_セメント比重.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_セメント比重.FocusedColoring = True
        Me.txt_杭一覧_セメント比重.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_杭一覧_セメント比重, "txt_杭一覧_セメント比重")
        Me.txt_杭一覧_セメント比重.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Number
        Me.txt_杭一覧_セメント比重.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_杭一覧_セメント比重.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_杭一覧_セメント比重.Name = "txt_杭一覧_セメント比重"
        Me.txt_杭一覧_セメント比重.SelectAllAtMouseClick = False
        Me.txt_杭一覧_セメント比重.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_杭一覧_セメント比重.YenMark = False
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        resources.ApplyResources(Me.txt_杭一覧_備考, "txt_杭一覧_備考")
        Me.txt_杭一覧_備考.BackColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_備考.ColoringOnEdit = False
        Me.txt_杭一覧_備考.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_備考.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_備考.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_備考.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_備考.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_備考.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_備考.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_備考.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_備考.FocusedColoring = True
        Me.txt_杭一覧_備考.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_杭一覧_備考.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_杭一覧_備考.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_杭一覧_備考.Name = "txt_杭一覧_備考"
        Me.txt_杭一覧_備考.SelectAllAtMouseClick = False
        Me.SuperLabel4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel4, "SuperLabel4")
        Me.SuperLabel4.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel4.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel4.Gradient = True
        Me.SuperLabel4.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical180
        Me.SuperLabel4.Name = "SuperLabel4"
        Me.SuperLabel4.StartColor = System.Drawing.Color.DarkGray
        Me.cbo_杭一覧_担当者名.BackColor = System.Drawing.SystemColors.Window
        Me.cbo_杭一覧_担当者名.CancelKeypressEnabled = True
        Me.cbo_杭一覧_担当者名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_杭一覧_担当者名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_杭一覧_担当者名.FocusedColoring = True
        Me.cbo_杭一覧_担当者名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_杭一覧_担当者名.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbo_杭一覧_担当者名.FormattingEnabled = True
        Me.cbo_杭一覧_担当者名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.cbo_杭一覧_担当者名, "cbo_杭一覧_担当者名")
        Me.cbo_杭一覧_担当者名.Name = "cbo_杭一覧_担当者名"
        Me.cbo_杭一覧_担当者名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.txt_杭一覧_住所, "txt_杭一覧_住所")
        Me.txt_杭一覧_住所.BackColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_住所.ColoringOnEdit = False
        Me.txt_杭一覧_住所.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_住所.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_住所.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_住所.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_住所.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_住所.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_住所.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_住所.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_住所.FocusedColoring = True
        Me.txt_杭一覧_住所.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_杭一覧_住所.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_杭一覧_住所.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_杭一覧_住所.Name = "txt_杭一覧_住所"
        Me.txt_杭一覧_住所.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Name = "Label10"
        Me.txt_杭一覧_現場名.BackColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_現場名.ColoringOnEdit = False
        Me.txt_杭一覧_現場名.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_現場名.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_現場名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_現場名.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_現場名.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_現場名.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_現場名.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_現場名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_現場名.FocusedColoring = True
        Me.txt_杭一覧_現場名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_杭一覧_現場名.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_杭一覧_現場名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_杭一覧_現場名, "txt_杭一覧_現場名")
        Me.txt_杭一覧_現場名.Name = "txt_杭一覧_現場名"
        Me.txt_杭一覧_現場名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Name = "Label9"
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Name = "Label16"
        Me.txt_杭一覧_施工開始日.ColoringOnEdit = False
        Me.txt_杭一覧_施工開始日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_施工開始日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_施工開始日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_施工開始日.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_施工開始日.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_施工開始日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_施工開始日.Date = New Date(CType(0, Long))
        Me.txt_杭一覧_施工開始日.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_施工開始日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_施工開始日.FocusedColoring = True
        Me.txt_杭一覧_施工開始日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_杭一覧_施工開始日.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_杭一覧_施工開始日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.SystemDateTime
        Me.txt_杭一覧_施工開始日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_杭一覧_施工開始日, "txt_杭一覧_施工開始日")
        Me.txt_杭一覧_施工開始日.Name = "txt_杭一覧_施工開始日"
        Me.txt_杭一覧_施工開始日.ReadOnly = True
        Me.txt_杭一覧_施工開始日.SelectAllAtMouseClick = False
        Me.txt_杭一覧_施工開始日.ShowDatePicker = True
        Me.txt_杭一覧_施工終了日.BackColor = System.Drawing.SystemColors.Control
        Me.txt_杭一覧_施工終了日.ColoringOnEdit = False
        Me.txt_杭一覧_施工終了日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_施工終了日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_施工終了日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_施工終了日.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_施工終了日.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_施工終了日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_施工終了日.Date = New Date(CType(0, Long))
        Me.txt_杭一覧_施工終了日.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_施工終了日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_施工終了日.FocusedColoring = True
        Me.txt_杭一覧_施工終了日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_杭一覧_施工終了日.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_杭一覧_施工終了日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.SystemDateTime
        Me.txt_杭一覧_施工終了日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_杭一覧_施工終了日, "txt_杭一覧_施工終了日")
        Me.txt_杭一覧_施工終了日.Name = "txt_杭一覧_施工終了日"
        Me.txt_杭一覧_施工終了日.ReadOnly = True
        Me.txt_杭一覧_施工終了日.SelectAllAtMouseClick = False
        Me.txt_杭一覧_施工終了日.ShowDatePicker = True
        Me.Panel19.Controls.Add(Me.tlp_杭一覧_杭一覧)
        Me.Panel19.Controls.Add(Me.SuperLabel3)
        resources.ApplyResources(Me.Panel19, "Panel19")
        Me.Panel19.Name = "Panel19"
        resources.ApplyResources(Me.tlp_杭一覧_杭一覧, "tlp_杭一覧_杭一覧")
        Me.tlp_杭一覧_杭一覧.Controls.Add(Me.Panel16, 0, 1)
        Me.tlp_杭一覧_杭一覧.Controls.Add(Me.Panel18, 0, 0)
        Me.tlp_杭一覧_杭一覧.Controls.Add(Me.pnl_杭一覧2, 0, 2)
        Me.tlp_杭一覧_杭一覧.Name = "tlp_杭一覧_杭一覧"
        Me.Panel16.Controls.Add(Me.sht_杭一覧)
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.Name = "Panel16"
        Me.sht_杭一覧.ContextMenuStrip = Me.cmn_杭一覧
        Me.sht_杭一覧.Data = CType(resources.GetObject("sht_杭一覧.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_杭一覧, "sht_杭一覧")
        Me.sht_杭一覧.Name = "sht_杭一覧"
        Me.Panel18.Controls.Add(Me.GroupBox2)
        Me.Panel18.Controls.Add(Me.Label28)
        Me.Panel18.Controls.Add(Me.btn_杭一覧_並べ替え2)
        Me.Panel18.Controls.Add(Me.btn_杭一覧_項目設定2)
    End Sub
End Class
