Partial Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.pnl_メモリ鋼管_上.Name = "pnl_メモリ鋼管_上"
        resources.ApplyResources(Me.Label112, "Label112")
        Me.Label112.ForeColor = System.Drawing.Color.Black
        Me.Label112.Name = "Label112"
        resources.ApplyResources(Me.cbo_メモリ鋼管_機種名, "cbo_メモリ鋼管_機種名")
        Me.cbo_メモリ鋼管_機種名.CancelKeypressEnabled = True
        CType(Me.cbo_メモリ鋼管_機種名, System.Windows.Forms.ComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_メモリ鋼管_機種名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_メモリ鋼管_機種名.FocusedColoring = True
        Me.cbo_メモリ鋼管_機種名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        CType(Me.cbo_メモリ鋼管_機種名, System.Windows.Forms.ListControl).FormattingEnabled = True
        Me.cbo_メモリ鋼管_機種名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.none
        Me.cbo_メモリ鋼管_機種名.Name = "cbo_メモリ鋼管_機種名"
        Me.cbo_メモリ鋼管_機種名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.nud_メモリ鋼管_羽根枚数, "nud_メモリ鋼管_羽根枚数")
        Me.nud_メモリ鋼管_羽根枚数.Name = "nud_メモリ鋼管_羽根枚数"
        Me.nud_メモリ鋼管_羽根枚数.Value = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Name = "Label43"
        resources.ApplyResources(Me.btn_メモリ鋼管_現場no, "btn_メモリ鋼管_現場no")
        Me.btn_メモリ鋼管_現場no.Name = "btn_メモリ鋼管_現場no"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ鋼管_現場no, resources.GetString("btn_メモリ鋼管_現場no.ToolTip"))
        Me.btn_メモリ鋼管_現場no.UseVisualStyleBackColor = True
        Me.txt_メモリ鋼管_配合比.AllowDecimal = True
        Me.txt_メモリ鋼管_配合比.ColoringOnEdit = False
        Me.txt_メモリ鋼管_配合比.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ鋼管_配合比.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ鋼管_配合比.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ鋼管_配合比.ColumnsLimitLineCount = 48
        Me.txt_メモリ鋼管_配合比.ColumnsLimitLineVisible = False
        Me.txt_メモリ鋼管_配合比.Comma = False
        Me.txt_メモリ鋼管_配合比.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ鋼管_配合比.DoNotChangeColorAtDisable = False
        Me.txt_メモリ鋼管_配合比.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_メモリ鋼管_配合比.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.none
        Me.txt_メモリ鋼管_配合比.FixOddOrEvenValid = False
        Me.txt_メモリ鋼管_配合比.FixPlace = 2
        Me.txt_メモリ鋼管_配合比.FixPlaceValid = False
        Me.txt_メモリ鋼管_配合比.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ鋼管_配合比.FocusedColoring = True
        Me.txt_メモリ鋼管_配合比.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_メモリ鋼管_配合比, "txt_メモリ鋼管_配合比")
        Me.txt_メモリ鋼管_配合比.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.kashotai
        Me.txt_メモリ鋼管_配合比.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_メモリ鋼管_配合比.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_メモリ鋼管_配合比.Name = "txt_メモリ鋼管_配合比"
        Me.txt_メモリ鋼管_配合比.SelectAllAtMouseClick = False
        Me.txt_メモリ鋼管_配合比.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_メモリ鋼管_配合比.YenMark = False
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        Me.txt_メモリ鋼管_セメント比重.AllowDecimal = True
        Me.txt_メモリ鋼管_セメント比重.ColoringOnEdit = False
        Me.txt_メモリ鋼管_セメント比重.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ鋼管_セメント比重.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ鋼管_セメント比重.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ鋼管_セメント比重.ColumnsLimitLineCount = 48
        Me.txt_メモリ鋼管_セメント比重.ColumnsLimitLineVisible = False
        Me.txt_メモリ鋼管_セメント比重.Comma = False
        Me.txt_メモリ鋼管_セメント比重.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ鋼管_セメント比重.DoNotChangeColorAtDisable = False
        Me.txt_メモリ鋼管_セメント比重.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_メモリ鋼管_セメント比重.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.none
        Me.txt_メモリ鋼管_セメント比重.FixOddOrEvenValid = False
        Me.txt_メモリ鋼管_セメント比重.FixPlace = 2
        Me.txt_メモリ鋼管_セメント比重.FixPlaceValid = False
        Me.txt_メモリ鋼管_セメント比重.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ鋼管_セメント比重.FocusedColoring = True
        Me.txt_メモリ鋼管_セメント比重.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_メモリ鋼管_セメント比重, "txt_メモリ鋼管_セメント比重")
        Me.txt_メモリ鋼管_セメント比重.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.kashotai
        Me.txt_メモリ鋼管_セメント比重.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_メモリ鋼管_セメント比重.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_メモリ鋼管_セメント比重.Name = "txt_メモリ鋼管_セメント比重"
        Me.txt_メモリ鋼管_セメント比重.SelectAllAtMouseClick = False
        Me.txt_メモリ鋼管_セメント比重.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_メモリ鋼管_セメント比重.YenMark = False
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        Me.btn_メモリ鋼管_住所.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.btn_メモリ鋼管_住所, "btn_メモリ鋼管_住所")
        Me.btn_メモリ鋼管_住所.Name = "btn_メモリ鋼管_住所"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ鋼管_住所, resources.GetString("btn_メモリ鋼管_住所.ToolTip"))
        Me.btn_メモリ鋼管_住所.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.txt_メモリ鋼管_備考, "txt_メモリ鋼管_備考")
        Me.txt_メモリ鋼管_備考.ColoringOnEdit = False
        Me.txt_メモリ鋼管_備考.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ鋼管_備考.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ鋼管_備考.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ鋼管_備考.ColumnsLimitLineCount = 48
        Me.txt_メモリ鋼管_備考.ColumnsLimitLineVisible = False
        Me.txt_メモリ鋼管_備考.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ鋼管_備考.DoNotChangeColorAtDisable = False
        Me.txt_メモリ鋼管_備考.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ鋼管_備考.FocusedColoring = True
        Me.txt_メモリ鋼管_備考.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_メモリ鋼管_備考.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.none
        Me.txt_メモリ鋼管_備考.Name = "txt_メモリ鋼管_備考"
        Me.txt_メモリ鋼管_備考.SelectAllAtMouseClick = False
        Me.SuperLabel14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel14, "SuperLabel14")
        Me.SuperLabel14.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel14.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel14.Gradient = True
        Me.SuperLabel14.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Horizontal
        Me.SuperLabel14.Name = "SuperLabel14"
        Me.SuperLabel14.StartColor = System.Drawing.Color.DarkGray
        Me.cbo_メモリ鋼管_担当者名.CancelKeypressEnabled = True
        CType(Me.cbo_メモリ鋼管_担当者名, System.Windows.Forms.ComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_メモリ鋼管_担当者名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_メモリ鋼管_担当者名.FocusedColoring = True
        Me.cbo_メモリ鋼管_担当者名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        CType(Me.cbo_メモリ鋼管_担当者名, System.Windows.Forms.ListControl).FormattingEnabled = True
        Me.cbo_メモリ鋼管_担当者名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.none
        resources.ApplyResources(Me.cbo_メモリ鋼管_担当者名, "cbo_メモリ鋼管_担当者名")
        Me.cbo_メモリ鋼管_担当者名.Name = "cbo_メモリ鋼管_担当者名"
        Me.cbo_メモリ鋼管_担当者名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.txt_メモリ鋼管_住所, "txt_メモリ鋼管_住所")
        Me.txt_メモリ鋼管_住所.ColoringOnEdit = False
        Me.txt_メモリ鋼管_住所.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ鋼管_住所.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ鋼管_住所.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ鋼管_住所.ColumnsLimitLineCount = 48
        Me.txt_メモリ鋼管_住所.ColumnsLimitLineVisible = False
        Me.txt_メモリ鋼管_住所.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ鋼管_住所.DoNotChangeColorAtDisable = False
        Me.txt_メモリ鋼管_住所.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ鋼管_住所.FocusedColoring = True
        Me.txt_メモリ鋼管_住所.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_メモリ鋼管_住所.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.none
        Me.txt_メモリ鋼管_住所.Name = "txt_メモリ鋼管_住所"
        Me.txt_メモリ鋼管_住所.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Name = "Label42"
        Me.txt_メモリ鋼管_現場名.ColoringOnEdit = False
        Me.txt_メモリ鋼管_現場名.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ鋼管_現場名.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ鋼管_現場名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ鋼管_現場名.ColumnsLimitLineCount = 48
        Me.txt_メモリ鋼管_現場名.ColumnsLimitLineVisible = False
        Me.txt_メモリ鋼管_現場名.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ鋼管_現場名.DoNotChangeColorAtDisable = False
        Me.txt_メモリ鋼管_現場名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ鋼管_現場名.FocusedColoring = True
        Me.txt_メモリ鋼管_現場名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_メモリ鋼管_現場名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.none
        resources.ApplyResources(Me.txt_メモリ鋼管_現場名, "txt_メモリ鋼管_現場名")
        Me.txt_メモリ鋼管_現場名.Name = "txt_メモリ鋼管_現場名"
        Me.txt_メモリ鋼管_現場名.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Name = "Label41"
        Me.txt_メモリ鋼管_現場No.ColoringOnEdit = False
        Me.txt_メモリ鋼管_現場No.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ鋼管_現場No.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ鋼管_現場No.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ鋼管_現場No.ColumnsLimitLineCount = 48
        Me.txt_メモリ鋼管_現場No.ColumnsLimitLineVisible = False
        Me.txt_メモリ鋼管_現場No.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ鋼管_現場No.DoNotChangeColorAtDisable = False
        Me.txt_メモリ鋼管_現場No.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ鋼管_現場No.FocusedColoring = True
        Me.txt_メモリ鋼管_現場No.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_メモリ鋼管_現場No, "txt_メモリ鋼管_現場No")
        Me.txt_メモリ鋼管_現場No.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.zenkaku
        Me.txt_メモリ鋼管_現場No.Name = "txt_メモリ鋼管_現場No"
        Me.txt_メモリ鋼管_現場No.SelectAllAtMouseClick = False
        Me.tlt_Main.SetToolTip(Me.txt_メモリ鋼管_現場No, resources.GetString("txt_メモリ鋼管_現場No.ToolTip"))
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Name = "Label26"
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Name = "Label25"
        Me.txt_メモリ鋼管_施工終了日.ColoringOnEdit = False
        Me.txt_メモリ鋼管_施工終了日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ鋼管_施工終了日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ鋼管_施工終了日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ鋼管_施工終了日.ColumnsLimitLineCount = 48
        Me.txt_メモリ鋼管_施工終了日.ColumnsLimitLineVisible = False
        Me.txt_メモリ鋼管_施工終了日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ鋼管_施工終了日.Date = New Date(CType(0, Long))
        Me.txt_メモリ鋼管_施工終了日.DoNotChangeColorAtDisable = False
        Me.txt_メモリ鋼管_施工終了日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ鋼管_施工終了日.FocusedColoring = True
        Me.txt_メモリ鋼管_施工終了日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_メモリ鋼管_施工終了日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.zenkaku
        Me.txt_メモリ鋼管_施工終了日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_メモリ鋼管_施工終了日, "txt_メモリ鋼管_施工終了日")
        Me.txt_メモリ鋼管_施工終了日.Name = "txt_メモリ鋼管_施工終了日"
        Me.txt_メモリ鋼管_施工終了日.ReadOnly = True
        Me.txt_メモリ鋼管_施工終了日.SelectAllAtMouseClick = False
        Me.txt_メモリ鋼管_施工終了日.ShowDatePicker = True
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Name = "Label24"
        Me.txt_メモリ鋼管_施工開始日.ColoringOnEdit = False
        Me.txt_メモリ鋼管_施工開始日.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_メモリ鋼管_施工開始日.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_メモリ鋼管_施工開始日.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_メモリ鋼管_施工開始日.ColumnsLimitLineCount = 48
        Me.txt_メモリ鋼管_施工開始日.ColumnsLimitLineVisible = False
        Me.txt_メモリ鋼管_施工開始日.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_メモリ鋼管_施工開始日.Date = New Date(CType(0, Long))
        Me.txt_メモリ鋼管_施工開始日.DoNotChangeColorAtDisable = False
        Me.txt_メモリ鋼管_施工開始日.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_メモリ鋼管_施工開始日.FocusedColoring = True
        Me.txt_メモリ鋼管_施工開始日.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_メモリ鋼管_施工開始日.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.zenkaku
        Me.txt_メモリ鋼管_施工開始日.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.txt_メモリ鋼管_施工開始日, "txt_メモリ鋼管_施工開始日")
        Me.txt_メモリ鋼管_施工開始日.Name = "txt_メモリ鋼管_施工開始日"
        Me.txt_メモリ鋼管_施工開始日.ReadOnly = True
        Me.txt_メモリ鋼管_施工開始日.SelectAllAtMouseClick = False
        Me.txt_メモリ鋼管_施工開始日.ShowDatePicker = True
        Me.btn_メモリ鋼管_検索.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_メモリ鋼管_検索, "btn_メモリ鋼管_検索")
        Me.btn_メモリ鋼管_検索.FlatAppearance.BorderSize = 0
        Me.btn_メモリ鋼管_検索.Name = "btn_メモリ鋼管_検索"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ鋼管_検索, resources.GetString("btn_メモリ鋼管_検索.ToolTip"))
        Me.btn_メモリ鋼管_検索.UseVisualStyleBackColor = False
        Me.Panel27.Controls.Add(Me.btn_メモリ鋼管_継ぎ杭ヘルプ)
        Me.Panel27.Controls.Add(Me.Label64)
        Me.Panel27.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.Panel27, "Panel27")
        Me.Panel27.Name = "Panel27"
        resources.ApplyResources(Me.btn_メモリ鋼管_継ぎ杭ヘルプ, "btn_メモリ鋼管_継ぎ杭ヘルプ")
        Me.btn_メモリ鋼管_継ぎ杭ヘルプ.Name = "btn_メモリ鋼管_継ぎ杭ヘルプ"
        Me.btn_メモリ鋼管_継ぎ杭ヘルプ.UseVisualStyleBackColor = True
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Name = "Label64"
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Panel13, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel14, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel15, 2, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.Panel13.Controls.Add(Me.sht_メモリ鋼管_読込)
        Me.Panel13.Controls.Add(Me.SuperLabel15)
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.Name = "Panel13"
        Me.sht_メモリ鋼管_読込.ContextMenuStrip = Me.cmn_メモリ鋼管_読込先
        Me.sht_メモリ鋼管_読込.Data = CType(resources.GetObject("sht_メモリ鋼管_読込.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_メモリ鋼管_読込, "sht_メモリ鋼管_読込")
        Me.sht_メモリ鋼管_読込.Name = "sht_メモリ鋼管_読込"
        Me.SuperLabel15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel15, "SuperLabel15")
        Me.SuperLabel15.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel15.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel15.Gradient = True
        Me.SuperLabel15.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Horizontal
        Me.SuperLabel15.Name = "SuperLabel15"
        Me.SuperLabel15.StartColor = System.Drawing.Color.DarkGray
        Me.Panel14.Controls.Add(Me.tlp_メモリ鋼管_移動)
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Name = "Panel14"
        resources.ApplyResources(Me.tlp_メモリ鋼管_移動, "tlp_メモリ鋼管_移動")
        Me.tlp_メモリ鋼管_移動.Controls.Add(Me.pnl_メモリ鋼管_移動, 0, 1)
        Me.tlp_メモリ鋼管_移動.Name = "tlp_メモリ鋼管_移動"
        Me.pnl_メモリ鋼管_移動.Controls.Add(Me.btn_メモリ鋼管_全削除)
        Me.pnl_メモリ鋼管_移動.Controls.Add(Me.btn_メモリ鋼管_追加)
        Me.pnl_メモリ鋼管_移動.Controls.Add(Me.btn_メモリ鋼管_全追加)
        Me.pnl_メモリ鋼管_移動.Controls.Add(Me.btn_メモリ鋼管_削除)
        resources.ApplyResources(Me.pnl_メモリ鋼管_移動, "pnl_メモリ鋼管_移動")
        Me.pnl_メモリ鋼管_移動.EndColor = System.Drawing.Color.Empty
        Me.pnl_メモリ鋼管_移動.Gradient = False
        Me.pnl_メモリ鋼管_移動.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.None
        Me.pnl_メモリ鋼管_移動.Name = "pnl_メモリ鋼管_移動"
        Me.pnl_メモリ鋼管_移動.StartColor = System.Drawing.Color.Empty
        Me.btn_メモリ鋼管_全削除.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_メモリ鋼管_全削除, "btn_メモリ鋼管_全削除")
        Me.btn_メモリ鋼管_全削除.Name = "btn_メモリ鋼管_全削除"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ鋼管_全削除, resources.GetString("btn_メモリ鋼管_全削除.ToolTip"))
        Me.btn_メモリ鋼管_全削除.UseVisualStyleBackColor = False
        Me.btn_メモリ鋼管_追加.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_メモリ鋼管_追加, "btn_メモリ鋼管_追加")
        Me.btn_メモリ鋼管_追加.Name = "btn_メモリ鋼管_追加"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ鋼管_追加, resources.GetString("btn_メモリ鋼管_追加.ToolTip"))
        Me.btn_メモリ鋼管_追加.UseVisualStyleBackColor = False
        Me.btn_メモリ鋼管_全追加.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_メモリ鋼管_全追加, "btn_メモリ鋼管_全追加")
        Me.btn_メモリ鋼管_全追加.Name = "btn_メモリ鋼管_全追加"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ鋼管_全追加, resources.GetString("btn_メモリ鋼管_全追加.ToolTip"))
        Me.btn_メモリ鋼管_全追加.UseVisualStyleBackColor = False
        Me.btn_メモリ鋼管_削除.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_メモリ鋼管_削除, "btn_メモリ鋼管_削除")
        Me.btn_メモリ鋼管_削除.Name = "btn_メモリ鋼管_削除"
        Me.tlt_Main.SetToolTip(Me.btn_メモリ鋼管_削除, resources.GetString("btn_メモリ鋼管_削除.ToolTip"))
        Me.btn_メモリ鋼管_削除.UseVisualStyleBackColor = False
        Me.Panel15.Controls.Add(Me.sht_メモリ鋼管_保存)
        Me.Panel15.Controls.Add(Me.SuperLabel16)
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.Name = "Panel15"
        Me.sht_メモリ鋼管_保存.ContextMenuStrip = Me.cmn_メモリ鋼管_保存先
        Me.sht_メモリ鋼管_保存.Data = CType(resources.GetObject("sht_メモリ鋼管_保存.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_メモリ鋼管_保存, "sht_メモリ鋼管_保存")
        Me.sht_メモリ鋼管_保存.Name = "sht_メモリ鋼管_保存"
        Me.SuperLabel16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel16, "SuperLabel16")
        Me.SuperLabel16.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel16.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel16.Gradient = True
        Me.SuperLabel16.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Horizontal
        Me.SuperLabel16.Name = "SuperLabel16"
        Me.SuperLabel16.StartColor = System.Drawing.Color.DarkGray
        Me.tol_メモリ鋼管.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.tol_メモリ鋼管.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_メモリ鋼管.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_メモリ鋼管_表示, Me.btn_メモリ鋼管_DB保存, Me.btn_メモリ鋼管_クリア, Me.ToolStripSeparator16, Me.btn_メモリ鋼管_並べ替え, Me.btn_メモリ鋼管_読込先, Me.btn_メモリ鋼管_データ形式, Me.btn_メモリ鋼管_カード情報, Me.btn_メモリ鋼管_エラー一覧, Me.ToolStripSeparator17, Me.btn_メモリ鋼管_フォーマット, Me.btn_メモリ鋼管_取り出し, Me.ToolStripSeparator28, Me.btn_メモリ鋼管_ダンプ, Me.btn_メモリ鋼管_上部切替})
        resources.ApplyResources(Me.tol_メモリ鋼管, "tol_メモリ鋼管")
        Me.tol_メモリ鋼管.Name = "tol_メモリ鋼管"
        resources.ApplyResources(Me.btn_メモリ鋼管_表示, "btn_メモリ鋼管_表示")
        Me.btn_メモリ鋼管_表示.Name = "btn_メモリ鋼管_表示"
        resources.ApplyResources(Me.btn_メモリ鋼管_DB保存, "btn_メモリ鋼管_DB保存")
        Me.btn_メモリ鋼管_DB保存.Name = "btn_メモリ鋼管_DB保存"
        Me.btn_メモリ鋼管_クリア.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_メモリ鋼管_クリア, "btn_メモリ鋼管_クリア")
        Me.btn_メモリ鋼管_クリア.Name = "btn_メモリ鋼管_クリア"
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        Me.btn_メモリ鋼管_並べ替え.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_メモリ鋼管_並べ替え, "btn_メモリ鋼管_並べ替え")
        Me.btn_メモリ鋼管_並べ替え.Name = "btn_メモリ鋼管_並べ替え"
        resources.ApplyResources(Me.btn_メモリ鋼管_読込先, "btn_メモリ鋼管_読込先")
        Me.btn_メモリ鋼管_読込先.Name = "btn_メモリ鋼管_読込先"
        resources.ApplyResources(Me.btn_メモリ鋼管_データ形式, "btn_メモリ鋼管_データ形式")
        Me.btn_メモリ鋼管_データ形式.Name = "btn_メモリ鋼管_データ形式"
        resources.ApplyResources(Me.btn_メモリ鋼管_カード情報, "btn_メモリ鋼管_カード情報")
        Me.btn_メモリ鋼管_カード情報.Name = "btn_メモリ鋼管_カード情報"
        resources.ApplyResources(Me.btn_メモリ鋼管_エラー一覧, "btn_メモリ鋼管_エラー一覧")
        Me.btn_メモリ鋼管_エラー一覧.Name = "btn_メモリ鋼管_エラー一覧"
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        resources.ApplyResources(Me.ToolStripSeparator17, "ToolStripSeparator17")
        resources.ApplyResources(Me.btn_メモリ鋼管_フォーマット, "btn_メモリ鋼管_フォーマット")
        Me.btn_メモリ鋼管_フォーマット.Name = "btn_メモリ鋼管_フォーマット"
        resources.ApplyResources(Me.btn_メモリ鋼管_取り出し, "btn_メモリ鋼管_取り出し")
        Me.btn_メモリ鋼管_取り出し.Name = "btn_メモリ鋼管_取り出し"
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        resources.ApplyResources(Me.ToolStripSeparator28, "ToolStripSeparator28")
        resources.ApplyResources(Me.btn_メモリ鋼管_ダンプ, "btn_メモリ鋼管_ダンプ")
        Me.btn_メモリ鋼管_ダンプ.Name = "btn_メモリ鋼管_ダンプ"
        Me.btn_メモリ鋼管_上部切替.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_メモリ鋼管_上部切替.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_メモリ鋼管_上部切替.Image = My.Resources.Resources.upper_hidden
        resources.ApplyResources(Me.btn_メモリ鋼管_上部切替, "btn_メモリ鋼管_上部切替")
        Me.btn_メモリ鋼管_上部切替.Name = "btn_メモリ鋼管_上部切替"
        Me.sht_担当者M.ContextMenuStrip = Me.cmn_担当者M
        Me.sht_担当者M.Data = CType(resources.GetObject("sht_担当者M.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.sht_担当者M, "sht_担当者M")
        Me.sht_担当者M.Name = "sht_担当者M"
        Me.cmn_担当者M.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_担当者M_コピー, Me.mnu_担当者M_貼り付け, Me.ToolStripSeparator11, Me.mnu_担当者M_行追加, Me.mnu_担当者M_行挿入, Me.mnu_担当者M_行削除})
        Me.cmn_担当者M.Name = "cmn_担当者M"
        resources.ApplyResources(Me.cmn_担当者M, "cmn_担当者M")
        resources.ApplyResources(Me.mnu_担当者M_コピー, "mnu_担当者M_コピー")
        Me.mnu_担当者M_コピー.Name = "mnu_担当者M_コピー"
        resources.ApplyResources(Me.mnu_担当者M_貼り付け, "mnu_担当者M_貼り付け")
        Me.mnu_担当者M_貼り付け.Name = "mnu_担当者M_貼り付け"
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        resources.ApplyResources(Me.mnu_担当者M_行追加, "mnu_担当者M_行追加")
        Me.mnu_担当者M_行追加.Name = "mnu_担当者M_行追加"
        resources.ApplyResources(Me.mnu_担当者M_行挿入, "mnu_担当者M_行挿入")
        Me.mnu_担当者M_行挿入.Name = "mnu_担当者M_行挿入"
        resources.ApplyResources(Me.mnu_担当者M_行削除, "mnu_担当者M_行削除")
        Me.mnu_担当者M_行削除.Name = "mnu_担当者M_行削除"
        Me.tol_担当者M.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.tol_担当者M.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tol_担当者M.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_担当者M_保存, Me.btn_担当者M_クリア, Me.toolStripSeparator9, Me.btn_担当者M_コピー, Me.btn_担当者M_貼り付け, Me.toolStripSeparator10, Me.btn_担当者M_行追加, Me.btn_担当者M_行挿入, Me.btn_担当者M_行削除})
        resources.ApplyResources(Me.tol_担当者M, "tol_担当者M")
        Me.tol_担当者M.Name = "tol_担当者M"
        resources.ApplyResources(Me.btn_担当者M_保存, "btn_担当者M_保存")
        Me.btn_担当者M_保存.Name = "btn_担当者M_保存"
        resources.ApplyResources(Me.btn_担当者M_クリア, "btn_担当者M_クリア")
        Me.btn_担当者M_クリア.Name = "btn_担当者M_クリア"
        Me.toolStripSeparator9.Name = "toolStripSeparator9"
        resources.ApplyResources(Me.toolStripSeparator9, "toolStripSeparator9")
        Me.btn_担当者M_コピー.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_担当者M_コピー, "btn_担当者M_コピー")
        Me.btn_担当者M_コピー.Name = "btn_担当者M_コピー"
        Me.btn_担当者M_貼り付け.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_担当者M_貼り付け, "btn_担当者M_貼り付け")
        Me.btn_担当者M_貼り付け.Name = "btn_担当者M_貼り付け"
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        resources.ApplyResources(Me.toolStripSeparator10, "toolStripSeparator10")
        resources.ApplyResources(Me.btn_担当者M_行追加, "btn_担当者M_行追加")
        Me.btn_担当者M_行追加.Name = "btn_担当者M_行追加"
        resources.ApplyResources(Me.btn_担当者M_行挿入, "btn_担当者M_行挿入")
        Me.btn_担当者M_行挿入.Name = "btn_担当者M_行挿入"
        resources.ApplyResources(Me.btn_担当者M_行削除, "btn_担当者M_行削除")
        Me.btn_担当者M_行削除.Name = "btn_担当者M_行削除"
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.Name = "TextBox4"
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        resources.ApplyResources(Me.TextBox5, "TextBox5")
        Me.TextBox5.Name = "TextBox5"
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        Me.ComboBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        resources.ApplyResources(Me.TextBox6, "TextBox6")
        Me.TextBox6.Name = "TextBox6"
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel8, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.Panel7.Controls.Add(Me.Label34)
        Me.Panel7.Controls.Add(Me.Sheet3)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        resources.ApplyResources(Me.Sheet3, "Sheet3")
        Me.Sheet3.ContextMenuStrip = Me.cmn_CF柱状_読込先
        Me.Sheet3.Data = CType(resources.GetObject("Sheet3.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.Sheet3.Name = "Sheet3"
        Me.Panel8.Controls.Add(Me.Button7)
        Me.Panel8.Controls.Add(Me.Button8)
        Me.Panel8.Controls.Add(Me.Button9)
        Me.Panel8.Controls.Add(Me.Button10)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.Name = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Button10, "Button10")
        Me.Button10.Name = "Button10"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Panel9.Controls.Add(Me.Sheet4)
        Me.Panel9.Controls.Add(Me.Label35)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        resources.ApplyResources(Me.Sheet4, "Sheet4")
        Me.Sheet4.ContextMenuStrip = Me.cmn_CF柱状_保存先
        Me.Sheet4.Data = CType(resources.GetObject("Sheet4.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.Sheet4.Name = "Sheet4"
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        Me.tlt_Main.IsBalloon = True
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.tlt_Main.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.tlt_Main.SetToolTip(Me.Button2, resources.GetString("Button2.ToolTip"))
        Me.Button2.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.tlt_Main.SetToolTip(Me.Button3, resources.GetString("Button3.ToolTip"))
        Me.Button3.UseVisualStyleBackColor = True
        Me.SuperTextBox1.ColoringOnEdit = False
        Me.SuperTextBox1.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox1.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox1.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox1.ColumnsLimitLineCount = 48
        Me.SuperTextBox1.ColumnsLimitLineVisible = False
        Me.SuperTextBox1.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox1.DoNotChangeColorAtDisable = False
        Me.SuperTextBox1.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox1.FocusedColoring = True
        Me.SuperTextBox1.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.SuperTextBox1, "SuperTextBox1")
        Me.SuperTextBox1.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.zenkaku
        Me.SuperTextBox1.Name = "SuperTextBox1"
        Me.SuperTextBox1.SelectAllAtMouseClick = False
        Me.tlt_Main.SetToolTip(Me.SuperTextBox1, resources.GetString("SuperTextBox1.ToolTip"))
        resources.ApplyResources(Me.Button14, "Button14")
        Me.Button14.Name = "Button14"
        Me.tlt_Main.SetToolTip(Me.Button14, resources.GetString("Button14.ToolTip"))
        Me.Button14.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Button15, "Button15")
        Me.Button15.Name = "Button15"
        Me.tlt_Main.SetToolTip(Me.Button15, resources.GetString("Button15.ToolTip"))
        Me.Button15.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Button16, "Button16")
        Me.Button16.Name = "Button16"
        Me.tlt_Main.SetToolTip(Me.Button16, resources.GetString("Button16.ToolTip"))
        Me.Button16.UseVisualStyleBackColor = True
        Me.SuperTextBox5.ColoringOnEdit = False
        Me.SuperTextBox5.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox5.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox5.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox5.ColumnsLimitLineCount = 48
        Me.SuperTextBox5.ColumnsLimitLineVisible = False
        Me.SuperTextBox5.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox5.DoNotChangeColorAtDisable = False
        Me.SuperTextBox5.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox5.FocusedColoring = True
        Me.SuperTextBox5.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.SuperTextBox5, "SuperTextBox5")
        Me.SuperTextBox5.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.zenkaku
        Me.SuperTextBox5.Name = "SuperTextBox5"
        Me.SuperTextBox5.SelectAllAtMouseClick = False
        Me.tlt_Main.SetToolTip(Me.SuperTextBox5, resources.GetString("SuperTextBox5.ToolTip"))
        resources.ApplyResources(Me.Button22, "Button22")
        Me.Button22.Name = "Button22"
        Me.tlt_Main.SetToolTip(Me.Button22, resources.GetString("Button22.ToolTip"))
        Me.Button22.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Button23, "Button23")
        Me.Button23.Name = "Button23"
        Me.tlt_Main.SetToolTip(Me.Button23, resources.GetString("Button23.ToolTip"))
        Me.Button23.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Button24, "Button24")
        Me.Button24.Name = "Button24"
        Me.tlt_Main.SetToolTip(Me.Button24, resources.GetString("Button24.ToolTip"))
        Me.Button24.UseVisualStyleBackColor = True
        Me.SuperTextBox9.ColoringOnEdit = False
        Me.SuperTextBox9.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox9.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox9.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox9.ColumnsLimitLineCount = 48
        Me.SuperTextBox9.ColumnsLimitLineVisible = False
        Me.SuperTextBox9.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox9.DoNotChangeColorAtDisable = False
        Me.SuperTextBox9.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox9.FocusedColoring = True
        Me.SuperTextBox9.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.SuperTextBox9, "SuperTextBox9")
        Me.SuperTextBox9.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.zenkaku
        Me.SuperTextBox9.Name = "SuperTextBox9"
        Me.SuperTextBox9.SelectAllAtMouseClick = False
        Me.tlt_Main.SetToolTip(Me.SuperTextBox9, resources.GetString("SuperTextBox9.ToolTip"))
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.Name = "Button4"
        Me.tlt_Main.SetToolTip(Me.Button4, resources.GetString("Button4.ToolTip"))
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button5.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.tlt_Main.SetToolTip(Me.Button5, resources.GetString("Button5.ToolTip"))
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button11.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button11, "Button11")
        Me.Button11.Name = "Button11"
        Me.tlt_Main.SetToolTip(Me.Button11, resources.GetString("Button11.ToolTip"))
        Me.Button11.UseVisualStyleBackColor = False
        Me.Button12.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button12, "Button12")
        Me.Button12.Name = "Button12"
        Me.tlt_Main.SetToolTip(Me.Button12, resources.GetString("Button12.ToolTip"))
        Me.Button12.UseVisualStyleBackColor = False
        Me.Button13.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button13, "Button13")
        Me.Button13.Name = "Button13"
        Me.tlt_Main.SetToolTip(Me.Button13, resources.GetString("Button13.ToolTip"))
        Me.Button13.UseVisualStyleBackColor = False
        Me.Button17.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button17, "Button17")
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.Name = "Button17"
        Me.tlt_Main.SetToolTip(Me.Button17, resources.GetString("Button17.ToolTip"))
        Me.Button17.UseVisualStyleBackColor = False
        Me.Button18.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button18, "Button18")
        Me.Button18.Name = "Button18"
        Me.tlt_Main.SetToolTip(Me.Button18, resources.GetString("Button18.ToolTip"))
        Me.Button18.UseVisualStyleBackColor = False
        Me.Button19.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button19, "Button19")
        Me.Button19.Name = "Button19"
        Me.tlt_Main.SetToolTip(Me.Button19, resources.GetString("Button19.ToolTip"))
        Me.Button19.UseVisualStyleBackColor = False
        Me.Button20.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button20, "Button20")
        Me.Button20.Name = "Button20"
        Me.tlt_Main.SetToolTip(Me.Button20, resources.GetString("Button20.ToolTip"))
        Me.Button20.UseVisualStyleBackColor = False
        Me.Button21.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button21, "Button21")
        Me.Button21.Name = "Button21"
        Me.tlt_Main.SetToolTip(Me.Button21, resources.GetString("Button21.ToolTip"))
        Me.Button21.UseVisualStyleBackColor = False
        Me.Button25.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button25, "Button25")
        Me.Button25.FlatAppearance.BorderSize = 0
        Me.Button25.Name = "Button25"
        Me.tlt_Main.SetToolTip(Me.Button25, resources.GetString("Button25.ToolTip"))
        Me.Button25.UseVisualStyleBackColor = False
        Me.Button30.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button30, "Button30")
        Me.Button30.Name = "Button30"
        Me.tlt_Main.SetToolTip(Me.Button30, resources.GetString("Button30.ToolTip"))
        Me.Button30.UseVisualStyleBackColor = False
        Me.Button31.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button31, "Button31")
        Me.Button31.Name = "Button31"
        Me.tlt_Main.SetToolTip(Me.Button31, resources.GetString("Button31.ToolTip"))
        Me.Button31.UseVisualStyleBackColor = False
        Me.Button32.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button32, "Button32")
        Me.Button32.Name = "Button32"
        Me.tlt_Main.SetToolTip(Me.Button32, resources.GetString("Button32.ToolTip"))
        Me.Button32.UseVisualStyleBackColor = False
        Me.Button33.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button33, "Button33")
        Me.Button33.Name = "Button33"
        Me.tlt_Main.SetToolTip(Me.Button33, resources.GetString("Button33.ToolTip"))
        Me.Button33.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.rdo_杭一覧_未編集優先, "rdo_杭一覧_未編集優先")
        Me.rdo_杭一覧_未編集優先.Name = "rdo_杭一覧_未編集優先"
        Me.tlt_Main.SetToolTip(Me.rdo_杭一覧_未編集優先, resources.GetString("rdo_杭一覧_未編集優先.ToolTip"))
        Me.rdo_杭一覧_未編集優先.UseVisualStyleBackColor = True
        Me.rdo_杭一覧_編集済み優先.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(178, Byte), Integer))
        resources.ApplyResources(Me.rdo_杭一覧_編集済み優先, "rdo_杭一覧_編集済み優先")
        Me.rdo_杭一覧_編集済み優先.Name = "rdo_杭一覧_編集済み優先"
        Me.tlt_Main.SetToolTip(Me.rdo_杭一覧_編集済み優先, resources.GetString("rdo_杭一覧_編集済み優先.ToolTip"))
        Me.rdo_杭一覧_編集済み優先.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_杭一覧_杭一覧行削除2, "btn_杭一覧_杭一覧行削除2")
        Me.btn_杭一覧_杭一覧行削除2.Name = "btn_杭一覧_杭一覧行削除2"
        Me.tlt_Main.SetToolTip(Me.btn_杭一覧_杭一覧行削除2, resources.GetString("btn_杭一覧_杭一覧行削除2.ToolTip"))
        Me.btn_杭一覧_杭一覧行削除2.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.btn_杭一覧_印刷可否反転, "btn_杭一覧_印刷可否反転")
        Me.btn_杭一覧_印刷可否反転.Name = "btn_杭一覧_印刷可否反転"
        Me.tlt_Main.SetToolTip(Me.btn_杭一覧_印刷可否反転, resources.GetString("btn_杭一覧_印刷可否反転.ToolTip"))
        Me.btn_杭一覧_印刷可否反転.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.btn_杭一覧_項目設定2, "btn_杭一覧_項目設定2")
        Me.btn_杭一覧_項目設定2.Name = "btn_杭一覧_項目設定2"
        Me.tlt_Main.SetToolTip(Me.btn_杭一覧_項目設定2, resources.GetString("btn_杭一覧_項目設定2.ToolTip"))
        Me.btn_杭一覧_項目設定2.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.btn_杭一覧_並べ替え2, "btn_杭一覧_並べ替え2")
        Me.btn_杭一覧_並べ替え2.Name = "btn_杭一覧_並べ替え2"
        Me.tlt_Main.SetToolTip(Me.btn_杭一覧_並べ替え2, resources.GetString("btn_杭一覧_並べ替え2.ToolTip"))
        Me.btn_杭一覧_並べ替え2.UseVisualStyleBackColor = False
        Me.btn_現場_検索.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_現場_検索, "btn_現場_検索")
        Me.btn_現場_検索.FlatAppearance.BorderSize = 0
        Me.btn_現場_検索.Name = "btn_現場_検索"
        Me.tlt_Main.SetToolTip(Me.btn_現場_検索, resources.GetString("btn_現場_検索.ToolTip"))
        Me.btn_現場_検索.UseVisualStyleBackColor = False
        Me.txt_杭一覧_現場No.BackColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_現場No.ColoringOnEdit = False
        Me.txt_杭一覧_現場No.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_杭一覧_現場No.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_杭一覧_現場No.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭一覧_現場No.ColumnsLimitLineCount = 48
        Me.txt_杭一覧_現場No.ColumnsLimitLineVisible = False
        Me.txt_杭一覧_現場No.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_杭一覧_現場No.DoNotChangeColorAtDisable = False
        Me.txt_杭一覧_現場No.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭一覧_現場No.FocusedColoring = True
        Me.txt_杭一覧_現場No.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_杭一覧_現場No, "txt_杭一覧_現場No")
        Me.txt_杭一覧_現場No.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_杭一覧_現場No.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.zenkaku
        Me.txt_杭一覧_現場No.Name = "txt_杭一覧_現場No"
        Me.txt_杭一覧_現場No.SelectAllAtMouseClick = False
        Me.tlt_Main.SetToolTip(Me.txt_杭一覧_現場No, resources.GetString("txt_杭一覧_現場No.ToolTip"))
        Me.btn_杭一覧_住所.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.btn_杭一覧_住所, "btn_杭一覧_住所")
        Me.btn_杭一覧_住所.Name = "btn_杭一覧_住所"
        Me.tlt_Main.SetToolTip(Me.btn_杭一覧_住所, resources.GetString("btn_杭一覧_住所.ToolTip"))
        Me.btn_杭一覧_住所.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_杭一覧_現場no, "btn_杭一覧_現場no")
        Me.btn_杭一覧_現場no.Name = "btn_杭一覧_現場no"
        Me.tlt_Main.SetToolTip(Me.btn_杭一覧_現場no, resources.GetString("btn_杭一覧_現場no.ToolTip"))
        Me.btn_杭一覧_現場no.UseVisualStyleBackColor = True
        Me.DateTextBox3.ColoringOnEdit = False
        Me.DateTextBox3.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.DateTextBox3.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.DateTextBox3.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.DateTextBox3.ColumnsLimitLineCount = 48
        Me.DateTextBox3.ColumnsLimitLineVisible = False
        Me.DateTextBox3.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.DateTextBox3.Date = New Date(CType(0, Long))
        Me.DateTextBox3.DoNotChangeColorAtDisable = False
        Me.DateTextBox3.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.DateTextBox3.FocusedColoring = False
        Me.DateTextBox3.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.DateTextBox3.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.zenkaku
        Me.DateTextBox3.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.DateTextBox3, "DateTextBox3")
        Me.DateTextBox3.Name = "DateTextBox3"
        Me.DateTextBox3.SelectAllAtMouseClick = False
        Me.DateTextBox3.ShowDatePicker = True
        Me.DateTextBox4.ColoringOnEdit = False
        Me.DateTextBox4.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.DateTextBox4.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.DateTextBox4.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.DateTextBox4.ColumnsLimitLineCount = 48
        Me.DateTextBox4.ColumnsLimitLineVisible = False
        Me.DateTextBox4.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.DateTextBox4.Date = New Date(CType(0, Long))
        Me.DateTextBox4.DoNotChangeColorAtDisable = False
        Me.DateTextBox4.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.DateTextBox4.FocusedColoring = False
        Me.DateTextBox4.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.DateTextBox4.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.zenkaku
        Me.DateTextBox4.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.DateTextBox4, "DateTextBox4")
        Me.DateTextBox4.Name = "DateTextBox4"
        Me.DateTextBox4.SelectAllAtMouseClick = False
        Me.DateTextBox4.ShowDatePicker = True
        Me.NumberTextBox1.AllowDecimal = True
        resources.ApplyResources(Me.NumberTextBox1, "NumberTextBox1")

    End Sub
End Class
