Partial Public Class PileRepSettingsForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PileRepSettingsForm))
        resources.ApplyResources(Me.cbo_施工グラフ_線種_積算流量, "cbo_施工グラフ_線種_積算流量")
        Me.cbo_施工グラフ_線種_積算流量.Name = "cbo_施工グラフ_線種_積算流量"
        Me.cbo_施工グラフ_線種_積算流量.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        Me.txt_施工グラフ_線幅_積算流量.AllowDecimal = True
        Me.txt_施工グラフ_線幅_積算流量.ColoringOnEdit = False
        Me.txt_施工グラフ_線幅_積算流量.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工グラフ_線幅_積算流量.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工グラフ_線幅_積算流量.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工グラフ_線幅_積算流量.ColumnsLimitLineCount = 48
        Me.txt_施工グラフ_線幅_積算流量.ColumnsLimitLineVisible = False
        Me.txt_施工グラフ_線幅_積算流量.Comma = False
        Me.txt_施工グラフ_線幅_積算流量.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工グラフ_線幅_積算流量.DoNotChangeColorAtDisable = False
        Me.txt_施工グラフ_線幅_積算流量.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工グラフ_線幅_積算流量.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工グラフ_線幅_積算流量.FixOddOrEvenValid = False
        Me.txt_施工グラフ_線幅_積算流量.FixPlace = 2
        Me.txt_施工グラフ_線幅_積算流量.FixPlaceValid = False
        Me.txt_施工グラフ_線幅_積算流量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工グラフ_線幅_積算流量.FocusedColoring = True
        Me.txt_施工グラフ_線幅_積算流量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工グラフ_線幅_積算流量, "txt_施工グラフ_線幅_積算流量")
        Me.txt_施工グラフ_線幅_積算流量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FixedPoint
        Me.txt_施工グラフ_線幅_積算流量.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工グラフ_線幅_積算流量.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工グラフ_線幅_積算流量.Name = "txt_施工グラフ_線幅_積算流量"
        Me.txt_施工グラフ_線幅_積算流量.SelectAllAtMouseClick = False
        Me.txt_施工グラフ_線幅_積算流量.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工グラフ_線幅_積算流量.YenMark = False
        Me.lbl_施工グラフ_印刷色_積算流量.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_印刷色_積算流量, "lbl_施工グラフ_印刷色_積算流量")
        Me.lbl_施工グラフ_印刷色_積算流量.Name = "lbl_施工グラフ_印刷色_積算流量"
        Me.lbl_施工グラフ_表示色_積算流量.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_表示色_積算流量, "lbl_施工グラフ_表示色_積算流量")
        Me.lbl_施工グラフ_表示色_積算流量.Name = "lbl_施工グラフ_表示色_積算流量"
        resources.ApplyResources(Me.chk_施工グラフ_積算流量, "chk_施工グラフ_積算流量")
        Me.chk_施工グラフ_積算流量.Name = "chk_施工グラフ_積算流量"
        Me.chk_施工グラフ_積算流量.UseVisualStyleBackColor = True
        Me.grp_施工グラフ_回転数.Controls.Add(Me.chk_施工グラフ_最大値_回転数)
        Me.grp_施工グラフ_回転数.Controls.Add(Me.btn_施工グラフ_フォント_回転数)
        Me.grp_施工グラフ_回転数.Controls.Add(Me.cbo_施工グラフ_最大値_回転数)
        Me.grp_施工グラフ_回転数.Controls.Add(Me.Label10)
        Me.grp_施工グラフ_回転数.Controls.Add(Me.cbo_施工グラフ_線種_回転数)
        Me.grp_施工グラフ_回転数.Controls.Add(Me.Label19)
        Me.grp_施工グラフ_回転数.Controls.Add(Me.Label16)
        Me.grp_施工グラフ_回転数.Controls.Add(Me.txt_施工グラフ_線幅_回転数)
        Me.grp_施工グラフ_回転数.Controls.Add(Me.lbl_施工グラフ_印刷色_回転数)
        Me.grp_施工グラフ_回転数.Controls.Add(Me.lbl_施工グラフ_表示色_回転数)
        resources.ApplyResources(Me.grp_施工グラフ_回転数, "grp_施工グラフ_回転数")
        Me.grp_施工グラフ_回転数.Name = "grp_施工グラフ_回転数"
        Me.grp_施工グラフ_回転数.TabStop = False
        resources.ApplyResources(Me.chk_施工グラフ_最大値_回転数, "chk_施工グラフ_最大値_回転数")
        Me.chk_施工グラフ_最大値_回転数.Name = "chk_施工グラフ_最大値_回転数"
        Me.ttp_main.SetToolTip(Me.chk_施工グラフ_最大値_回転数, resources.GetString("chk_施工グラフ_最大値_回転数.ToolTip"))
        Me.chk_施工グラフ_最大値_回転数.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_施工グラフ_フォント_回転数, "btn_施工グラフ_フォント_回転数")
        Me.btn_施工グラフ_フォント_回転数.Name = "btn_施工グラフ_フォント_回転数"
        Me.ttp_main.SetToolTip(Me.btn_施工グラフ_フォント_回転数, resources.GetString("btn_施工グラフ_フォント_回転数.ToolTip"))
        Me.btn_施工グラフ_フォント_回転数.UseVisualStyleBackColor = True
        Me.cbo_施工グラフ_最大値_回転数.FormattingEnabled = True
        Me.cbo_施工グラフ_最大値_回転数.Items.AddRange(New Object() {resources.GetString("cbo_施工グラフ_最大値_回転数.Items"), resources.GetString("cbo_施工グラフ_最大値_回転数.Items1"), resources.GetString("cbo_施工グラフ_最大値_回転数.Items2"), resources.GetString("cbo_施工グラフ_最大値_回転数.Items3"), resources.GetString("cbo_施工グラフ_最大値_回転数.Items4"), resources.GetString("cbo_施工グラフ_最大値_回転数.Items5"), resources.GetString("cbo_施工グラフ_最大値_回転数.Items6"), resources.GetString("cbo_施工グラフ_最大値_回転数.Items7"), resources.GetString("cbo_施工グラフ_最大値_回転数.Items8"), resources.GetString("cbo_施工グラフ_最大値_回転数.Items9")})
        resources.ApplyResources(Me.cbo_施工グラフ_最大値_回転数, "cbo_施工グラフ_最大値_回転数")
        Me.cbo_施工グラフ_最大値_回転数.Name = "cbo_施工グラフ_最大値_回転数"
        Me.ttp_main.SetToolTip(Me.cbo_施工グラフ_最大値_回転数, resources.GetString("cbo_施工グラフ_最大値_回転数.ToolTip"))
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        Me.cbo_施工グラフ_線種_回転数.CancelKeypressEnabled = True
        Me.cbo_施工グラフ_線種_回転数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_施工グラフ_線種_回転数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_施工グラフ_線種_回転数.FocusedColoring = True
        Me.cbo_施工グラフ_線種_回転数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_施工グラフ_線種_回転数.FormattingEnabled = True
        Me.cbo_施工グラフ_線種_回転数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.All
        resources.ApplyResources(Me.cbo_施工グラフ_線種_回転数, "cbo_施工グラフ_線種_回転数")
        Me.cbo_施工グラフ_線種_回転数.Name = "cbo_施工グラフ_線種_回転数"
        Me.cbo_施工グラフ_線種_回転数.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        Me.txt_施工グラフ_線幅_回転数.AllowDecimal = True
        Me.txt_施工グラフ_線幅_回転数.ColoringOnEdit = False
        Me.txt_施工グラフ_線幅_回転数.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工グラフ_線幅_回転数.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工グラフ_線幅_回転数.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工グラフ_線幅_回転数.ColumnsLimitLineCount = 48
        Me.txt_施工グラフ_線幅_回転数.ColumnsLimitLineVisible = False
        Me.txt_施工グラフ_線幅_回転数.Comma = False
        Me.txt_施工グラフ_線幅_回転数.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工グラフ_線幅_回転数.DoNotChangeColorAtDisable = False
        Me.txt_施工グラフ_線幅_回転数.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工グラフ_線幅_回転数.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工グラフ_線幅_回転数.FixOddOrEvenValid = False
        Me.txt_施工グラフ_線幅_回転数.FixPlace = 2
        Me.txt_施工グラフ_線幅_回転数.FixPlaceValid = False
        Me.txt_施工グラフ_線幅_回転数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工グラフ_線幅_回転数.FocusedColoring = True
        Me.txt_施工グラフ_線幅_回転数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工グラフ_線幅_回転数, "txt_施工グラフ_線幅_回転数")
        Me.txt_施工グラフ_線幅_回転数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FixedPoint
        Me.txt_施工グラフ_線幅_回転数.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工グラフ_線幅_回転数.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工グラフ_線幅_回転数.Name = "txt_施工グラフ_線幅_回転数"
        Me.txt_施工グラフ_線幅_回転数.SelectAllAtMouseClick = False
        Me.txt_施工グラフ_線幅_回転数.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工グラフ_線幅_回転数.YenMark = False
        Me.lbl_施工グラフ_印刷色_回転数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_印刷色_回転数, "lbl_施工グラフ_印刷色_回転数")
        Me.lbl_施工グラフ_印刷色_回転数.Name = "lbl_施工グラフ_印刷色_回転数"
        Me.lbl_施工グラフ_表示色_回転数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_表示色_回転数, "lbl_施工グラフ_表示色_回転数")
        Me.lbl_施工グラフ_表示色_回転数.Name = "lbl_施工グラフ_表示色_回転数"
        resources.ApplyResources(Me.chk_施工グラフ_回転数, "chk_施工グラフ_回転数")
        Me.chk_施工グラフ_回転数.Name = "chk_施工グラフ_回転数"
        Me.chk_施工グラフ_回転数.UseVisualStyleBackColor = True
        Me.grp_施工グラフ_積算回転数.Controls.Add(Me.chk_施工グラフ_最大値_積算回転数)
        Me.grp_施工グラフ_積算回転数.Controls.Add(Me.btn_施工グラフ_フォント_積算回転数)
        Me.grp_施工グラフ_積算回転数.Controls.Add(Me.cbo_施工グラフ_最大値_積算回転数)
        Me.grp_施工グラフ_積算回転数.Controls.Add(Me.Label11)
        Me.grp_施工グラフ_積算回転数.Controls.Add(Me.cbo_施工グラフ_線種_積算回転数)
        Me.grp_施工グラフ_積算回転数.Controls.Add(Me.Label21)
        Me.grp_施工グラフ_積算回転数.Controls.Add(Me.Label20)
        Me.grp_施工グラフ_積算回転数.Controls.Add(Me.txt_施工グラフ_線幅_積算回転数)
        Me.grp_施工グラフ_積算回転数.Controls.Add(Me.lbl_施工グラフ_印刷色_積算回転数)
        Me.grp_施工グラフ_積算回転数.Controls.Add(Me.lbl_施工グラフ_表示色_積算回転数)
        resources.ApplyResources(Me.grp_施工グラフ_積算回転数, "grp_施工グラフ_積算回転数")
        Me.grp_施工グラフ_積算回転数.Name = "grp_施工グラフ_積算回転数"
        Me.grp_施工グラフ_積算回転数.TabStop = False
        resources.ApplyResources(Me.chk_施工グラフ_最大値_積算回転数, "chk_施工グラフ_最大値_積算回転数")
        Me.chk_施工グラフ_最大値_積算回転数.Name = "chk_施工グラフ_最大値_積算回転数"
        Me.ttp_main.SetToolTip(Me.chk_施工グラフ_最大値_積算回転数, resources.GetString("chk_施工グラフ_最大値_積算回転数.ToolTip"))
        Me.chk_施工グラフ_最大値_積算回転数.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_施工グラフ_フォント_積算回転数, "btn_施工グラフ_フォント_積算回転数")
        Me.btn_施工グラフ_フォント_積算回転数.Name = "btn_施工グラフ_フォント_積算回転数"
        Me.ttp_main.SetToolTip(Me.btn_施工グラフ_フォント_積算回転数, resources.GetString("btn_施工グラフ_フォント_積算回転数.ToolTip"))
        Me.btn_施工グラフ_フォント_積算回転数.UseVisualStyleBackColor = True
        Me.cbo_施工グラフ_最大値_積算回転数.FormattingEnabled = True
        Me.cbo_施工グラフ_最大値_積算回転数.Items.AddRange(New Object() {resources.GetString("cbo_施工グラフ_最大値_積算回転数.Items"), resources.GetString("cbo_施工グラフ_最大値_積算回転数.Items1"), resources.GetString("cbo_施工グラフ_最大値_積算回転数.Items2"), resources.GetString("cbo_施工グラフ_最大値_積算回転数.Items3"), resources.GetString("cbo_施工グラフ_最大値_積算回転数.Items4"), resources.GetString("cbo_施工グラフ_最大値_積算回転数.Items5"), resources.GetString("cbo_施工グラフ_最大値_積算回転数.Items6"), resources.GetString("cbo_施工グラフ_最大値_積算回転数.Items7"), resources.GetString("cbo_施工グラフ_最大値_積算回転数.Items8"), resources.GetString("cbo_施工グラフ_最大値_積算回転数.Items9")})
        resources.ApplyResources(Me.cbo_施工グラフ_最大値_積算回転数, "cbo_施工グラフ_最大値_積算回転数")
        Me.cbo_施工グラフ_最大値_積算回転数.Name = "cbo_施工グラフ_最大値_積算回転数"
        Me.ttp_main.SetToolTip(Me.cbo_施工グラフ_最大値_積算回転数, resources.GetString("cbo_施工グラフ_最大値_積算回転数.ToolTip"))
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        Me.cbo_施工グラフ_線種_積算回転数.CancelKeypressEnabled = True
        Me.cbo_施工グラフ_線種_積算回転数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_施工グラフ_線種_積算回転数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_施工グラフ_線種_積算回転数.FocusedColoring = True
        Me.cbo_施工グラフ_線種_積算回転数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_施工グラフ_線種_積算回転数.FormattingEnabled = True
        Me.cbo_施工グラフ_線種_積算回転数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.All
        resources.ApplyResources(Me.cbo_施工グラフ_線種_積算回転数, "cbo_施工グラフ_線種_積算回転数")
        Me.cbo_施工グラフ_線種_積算回転数.Name = "cbo_施工グラフ_線種_積算回転数"
        Me.cbo_施工グラフ_線種_積算回転数.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        Me.txt_施工グラフ_線幅_積算回転数.AllowDecimal = True
        Me.txt_施工グラフ_線幅_積算回転数.ColoringOnEdit = False
        Me.txt_施工グラフ_線幅_積算回転数.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工グラフ_線幅_積算回転数.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工グラフ_線幅_積算回転数.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工グラフ_線幅_積算回転数.ColumnsLimitLineCount = 48
        Me.txt_施工グラフ_線幅_積算回転数.ColumnsLimitLineVisible = False
        Me.txt_施工グラフ_線幅_積算回転数.Comma = False
        Me.txt_施工グラフ_線幅_積算回転数.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工グラフ_線幅_積算回転数.DoNotChangeColorAtDisable = False
        Me.txt_施工グラフ_線幅_積算回転数.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工グラフ_線幅_積算回転数.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工グラフ_線幅_積算回転数.FixOddOrEvenValid = False
        Me.txt_施工グラフ_線幅_積算回転数.FixPlace = 2
        Me.txt_施工グラフ_線幅_積算回転数.FixPlaceValid = False
        Me.txt_施工グラフ_線幅_積算回転数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工グラフ_線幅_積算回転数.FocusedColoring = True
        Me.txt_施工グラフ_線幅_積算回転数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工グラフ_線幅_積算回転数, "txt_施工グラフ_線幅_積算回転数")
        Me.txt_施工グラフ_線幅_積算回転数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FixedPoint
        Me.txt_施工グラフ_線幅_積算回転数.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工グラフ_線幅_積算回転数.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工グラフ_線幅_積算回転数.Name = "txt_施工グラフ_線幅_積算回転数"
        Me.txt_施工グラフ_線幅_積算回転数.SelectAllAtMouseClick = False
        Me.txt_施工グラフ_線幅_積算回転数.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工グラフ_線幅_積算回転数.YenMark = False
        Me.lbl_施工グラフ_印刷色_積算回転数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_印刷色_積算回転数, "lbl_施工グラフ_印刷色_積算回転数")
        Me.lbl_施工グラフ_印刷色_積算回転数.Name = "lbl_施工グラフ_印刷色_積算回転数"
        Me.lbl_施工グラフ_表示色_積算回転数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_表示色_積算回転数, "lbl_施工グラフ_表示色_積算回転数")
        Me.lbl_施工グラフ_表示色_積算回転数.Name = "lbl_施工グラフ_表示色_積算回転数"
        resources.ApplyResources(Me.chk_施工グラフ_積算回転数, "chk_施工グラフ_積算回転数")
        Me.chk_施工グラフ_積算回転数.Name = "chk_施工グラフ_積算回転数"
        Me.chk_施工グラフ_積算回転数.UseVisualStyleBackColor = True
        Me.grp_施工グラフ_回転トルク.Controls.Add(Me.chk_施工グラフ_最大値_回転トルク)
        Me.grp_施工グラフ_回転トルク.Controls.Add(Me.btn_施工グラフ_フォント_回転トルク)
        Me.grp_施工グラフ_回転トルク.Controls.Add(Me.cbo_施工グラフ_最大値_回転トルク)
        Me.grp_施工グラフ_回転トルク.Controls.Add(Me.Label13)
        Me.grp_施工グラフ_回転トルク.Controls.Add(Me.cbo_施工グラフ_線種_回転トルク)
        Me.grp_施工グラフ_回転トルク.Controls.Add(Me.Label22)
        Me.grp_施工グラフ_回転トルク.Controls.Add(Me.Label24)
        Me.grp_施工グラフ_回転トルク.Controls.Add(Me.txt_施工グラフ_線幅_回転トルク)
        Me.grp_施工グラフ_回転トルク.Controls.Add(Me.lbl_施工グラフ_印刷色_回転トルク)
        Me.grp_施工グラフ_回転トルク.Controls.Add(Me.lbl_施工グラフ_表示色_回転トルク)
        resources.ApplyResources(Me.grp_施工グラフ_回転トルク, "grp_施工グラフ_回転トルク")
        Me.grp_施工グラフ_回転トルク.Name = "grp_施工グラフ_回転トルク"
        Me.grp_施工グラフ_回転トルク.TabStop = False
        resources.ApplyResources(Me.chk_施工グラフ_最大値_回転トルク, "chk_施工グラフ_最大値_回転トルク")
        Me.chk_施工グラフ_最大値_回転トルク.Name = "chk_施工グラフ_最大値_回転トルク"
        Me.ttp_main.SetToolTip(Me.chk_施工グラフ_最大値_回転トルク, resources.GetString("chk_施工グラフ_最大値_回転トルク.ToolTip"))
        Me.chk_施工グラフ_最大値_回転トルク.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_施工グラフ_フォント_回転トルク, "btn_施工グラフ_フォント_回転トルク")
        Me.btn_施工グラフ_フォント_回転トルク.Name = "btn_施工グラフ_フォント_回転トルク"
        Me.ttp_main.SetToolTip(Me.btn_施工グラフ_フォント_回転トルク, resources.GetString("btn_施工グラフ_フォント_回転トルク.ToolTip"))
        Me.btn_施工グラフ_フォント_回転トルク.UseVisualStyleBackColor = True
        Me.cbo_施工グラフ_最大値_回転トルク.FormattingEnabled = True
        Me.cbo_施工グラフ_最大値_回転トルク.Items.AddRange(New Object() {resources.GetString("cbo_施工グラフ_最大値_回転トルク.Items"), resources.GetString("cbo_施工グラフ_最大値_回転トルク.Items1"), resources.GetString("cbo_施工グラフ_最大値_回転トルク.Items2"), resources.GetString("cbo_施工グラフ_最大値_回転トルク.Items3"), resources.GetString("cbo_施工グラフ_最大値_回転トルク.Items4"), resources.GetString("cbo_施工グラフ_最大値_回転トルク.Items5"), resources.GetString("cbo_施工グラフ_最大値_回転トルク.Items6"), resources.GetString("cbo_施工グラフ_最大値_回転トルク.Items7"), resources.GetString("cbo_施工グラフ_最大値_回転トルク.Items8"), resources.GetString("cbo_施工グラフ_最大値_回転トルク.Items9")})
        resources.ApplyResources(Me.cbo_施工グラフ_最大値_回転トルク, "cbo_施工グラフ_最大値_回転トルク")
        Me.cbo_施工グラフ_最大値_回転トルク.Name = "cbo_施工グラフ_最大値_回転トルク"
        Me.ttp_main.SetToolTip(Me.cbo_施工グラフ_最大値_回転トルク, resources.GetString("cbo_施工グラフ_最大値_回転トルク.ToolTip"))
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        Me.cbo_施工グラフ_線種_回転トルク.CancelKeypressEnabled = True
        Me.cbo_施工グラフ_線種_回転トルク.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_施工グラフ_線種_回転トルク.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_施工グラフ_線種_回転トルク.FocusedColoring = True
        Me.cbo_施工グラフ_線種_回転トルク.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_施工グラフ_線種_回転トルク.FormattingEnabled = True
        Me.cbo_施工グラフ_線種_回転トルク.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.All
        resources.ApplyResources(Me.cbo_施工グラフ_線種_回転トルク, "cbo_施工グラフ_線種_回転トルク")
        Me.cbo_施工グラフ_線種_回転トルク.Name = "cbo_施工グラフ_線種_回転トルク"
        Me.cbo_施工グラフ_線種_回転トルク.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        Me.txt_施工グラフ_線幅_回転トルク.AllowDecimal = True
        Me.txt_施工グラフ_線幅_回転トルク.ColoringOnEdit = False
        Me.txt_施工グラフ_線幅_回転トルク.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工グラフ_線幅_回転トルク.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工グラフ_線幅_回転トルク.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工グラフ_線幅_回転トルク.ColumnsLimitLineCount = 48
        Me.txt_施工グラフ_線幅_回転トルク.ColumnsLimitLineVisible = False
        Me.txt_施工グラフ_線幅_回転トルク.Comma = False
        Me.txt_施工グラフ_線幅_回転トルク.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工グラフ_線幅_回転トルク.DoNotChangeColorAtDisable = False
        Me.txt_施工グラフ_線幅_回転トルク.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工グラフ_線幅_回転トルク.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工グラフ_線幅_回転トルク.FixOddOrEvenValid = False
        Me.txt_施工グラフ_線幅_回転トルク.FixPlace = 2
        Me.txt_施工グラフ_線幅_回転トルク.FixPlaceValid = False
        Me.txt_施工グラフ_線幅_回転トルク.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工グラフ_線幅_回転トルク.FocusedColoring = True
        Me.txt_施工グラフ_線幅_回転トルク.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工グラフ_線幅_回転トルク, "txt_施工グラフ_線幅_回転トルク")
        Me.txt_施工グラフ_線幅_回転トルク.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FixedPoint
        Me.txt_施工グラフ_線幅_回転トルク.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工グラフ_線幅_回転トルク.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工グラフ_線幅_回転トルク.Name = "txt_施工グラフ_線幅_回転トルク"
        Me.txt_施工グラフ_線幅_回転トルク.SelectAllAtMouseClick = False
        Me.txt_施工グラフ_線幅_回転トルク.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工グラフ_線幅_回転トルク.YenMark = False
        Me.lbl_施工グラフ_印刷色_回転トルク.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_印刷色_回転トルク, "lbl_施工グラフ_印刷色_回転トルク")
        Me.lbl_施工グラフ_印刷色_回転トルク.Name = "lbl_施工グラフ_印刷色_回転トルク"
        Me.lbl_施工グラフ_表示色_回転トルク.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_表示色_回転トルク, "lbl_施工グラフ_表示色_回転トルク")
        Me.lbl_施工グラフ_表示色_回転トルク.Name = "lbl_施工グラフ_表示色_回転トルク"
        resources.ApplyResources(Me.chk_施工グラフ_回転トルク, "chk_施工グラフ_回転トルク")
        Me.chk_施工グラフ_回転トルク.Name = "chk_施工グラフ_回転トルク"
        Me.chk_施工グラフ_回転トルク.UseVisualStyleBackColor = True
        Me.grp_施工グラフ_圧入力.Controls.Add(Me.chk_施工グラフ_最大値_圧入力)
        Me.grp_施工グラフ_圧入力.Controls.Add(Me.btn_施工グラフ_フォント_圧入力)
        Me.grp_施工グラフ_圧入力.Controls.Add(Me.cbo_施工グラフ_最大値_圧入力)
        Me.grp_施工グラフ_圧入力.Controls.Add(Me.Label25)
        Me.grp_施工グラフ_圧入力.Controls.Add(Me.cbo_施工グラフ_線種_圧入力)
        Me.grp_施工グラフ_圧入力.Controls.Add(Me.Label23)
        Me.grp_施工グラフ_圧入力.Controls.Add(Me.Label28)
        Me.grp_施工グラフ_圧入力.Controls.Add(Me.txt_施工グラフ_線幅_圧入力)
        Me.grp_施工グラフ_圧入力.Controls.Add(Me.lbl_施工グラフ_印刷色_圧入力)
        Me.grp_施工グラフ_圧入力.Controls.Add(Me.lbl_施工グラフ_表示色_圧入力)
        resources.ApplyResources(Me.grp_施工グラフ_圧入力, "grp_施工グラフ_圧入力")
        Me.grp_施工グラフ_圧入力.Name = "grp_施工グラフ_圧入力"
        Me.grp_施工グラフ_圧入力.TabStop = False
        resources.ApplyResources(Me.chk_施工グラフ_最大値_圧入力, "chk_施工グラフ_最大値_圧入力")
        Me.chk_施工グラフ_最大値_圧入力.Name = "chk_施工グラフ_最大値_圧入力"
        Me.ttp_main.SetToolTip(Me.chk_施工グラフ_最大値_圧入力, resources.GetString("chk_施工グラフ_最大値_圧入力.ToolTip"))
        Me.chk_施工グラフ_最大値_圧入力.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_施工グラフ_フォント_圧入力, "btn_施工グラフ_フォント_圧入力")
        Me.btn_施工グラフ_フォント_圧入力.Name = "btn_施工グラフ_フォント_圧入力"
        Me.ttp_main.SetToolTip(Me.btn_施工グラフ_フォント_圧入力, resources.GetString("btn_施工グラフ_フォント_圧入力.ToolTip"))
        Me.btn_施工グラフ_フォント_圧入力.UseVisualStyleBackColor = True
        Me.cbo_施工グラフ_最大値_圧入力.FormattingEnabled = True
        Me.cbo_施工グラフ_最大値_圧入力.Items.AddRange(New Object() {resources.GetString("cbo_施工グラフ_最大値_圧入力.Items"), resources.GetString("cbo_施工グラフ_最大値_圧入力.Items1"), resources.GetString("cbo_施工グラフ_最大値_圧入力.Items2"), resources.GetString("cbo_施工グラフ_最大値_圧入力.Items3"), resources.GetString("cbo_施工グラフ_最大値_圧入力.Items4"), resources.GetString("cbo_施工グラフ_最大値_圧入力.Items5"), resources.GetString("cbo_施工グラフ_最大値_圧入力.Items6"), resources.GetString("cbo_施工グラフ_最大値_圧入力.Items7"), resources.GetString("cbo_施工グラフ_最大値_圧入力.Items8"), resources.GetString("cbo_施工グラフ_最大値_圧入力.Items9")})
        resources.ApplyResources(Me.cbo_施工グラフ_最大値_圧入力, "cbo_施工グラフ_最大値_圧入力")
        Me.cbo_施工グラフ_最大値_圧入力.Name = "cbo_施工グラフ_最大値_圧入力"
        Me.ttp_main.SetToolTip(Me.cbo_施工グラフ_最大値_圧入力, resources.GetString("cbo_施工グラフ_最大値_圧入力.ToolTip"))
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        Me.cbo_施工グラフ_線種_圧入力.CancelKeypressEnabled = True
        Me.cbo_施工グラフ_線種_圧入力.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_施工グラフ_線種_圧入力.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_施工グラフ_線種_圧入力.FocusedColoring = True
        Me.cbo_施工グラフ_線種_圧入力.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_施工グラフ_線種_圧入力.FormattingEnabled = True
        Me.cbo_施工グラフ_線種_圧入力.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.All
        resources.ApplyResources(Me.cbo_施工グラフ_線種_圧入力, "cbo_施工グラフ_線種_圧入力")
        Me.cbo_施工グラフ_線種_圧入力.Name = "cbo_施工グラフ_線種_圧入力"
        Me.cbo_施工グラフ_線種_圧入力.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        Me.txt_施工グラフ_線幅_圧入力.AllowDecimal = True
        Me.txt_施工グラフ_線幅_圧入力.ColoringOnEdit = False
        Me.txt_施工グラフ_線幅_圧入力.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工グラフ_線幅_圧入力.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工グラフ_線幅_圧入力.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工グラフ_線幅_圧入力.ColumnsLimitLineCount = 48
        Me.txt_施工グラフ_線幅_圧入力.ColumnsLimitLineVisible = False
        Me.txt_施工グラフ_線幅_圧入力.Comma = False
        Me.txt_施工グラフ_線幅_圧入力.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工グラフ_線幅_圧入力.DoNotChangeColorAtDisable = False
        Me.txt_施工グラフ_線幅_圧入力.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工グラフ_線幅_圧入力.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工グラフ_線幅_圧入力.FixOddOrEvenValid = False
        Me.txt_施工グラフ_線幅_圧入力.FixPlace = 2
        Me.txt_施工グラフ_線幅_圧入力.FixPlaceValid = False
        Me.txt_施工グラフ_線幅_圧入力.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工グラフ_線幅_圧入力.FocusedColoring = True
        Me.txt_施工グラフ_線幅_圧入力.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工グラフ_線幅_圧入力, "txt_施工グラフ_線幅_圧入力")
        Me.txt_施工グラフ_線幅_圧入力.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FixedPoint
        Me.txt_施工グラフ_線幅_圧入力.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工グラフ_線幅_圧入力.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工グラフ_線幅_圧入力.Name = "txt_施工グラフ_線幅_圧入力"
        Me.txt_施工グラフ_線幅_圧入力.SelectAllAtMouseClick = False
        Me.txt_施工グラフ_線幅_圧入力.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工グラフ_線幅_圧入力.YenMark = False
        Me.lbl_施工グラフ_印刷色_圧入力.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_印刷色_圧入力, "lbl_施工グラフ_印刷色_圧入力")
        Me.lbl_施工グラフ_印刷色_圧入力.Name = "lbl_施工グラフ_印刷色_圧入力"
        Me.lbl_施工グラフ_表示色_圧入力.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_表示色_圧入力, "lbl_施工グラフ_表示色_圧入力")
        Me.lbl_施工グラフ_表示色_圧入力.Name = "lbl_施工グラフ_表示色_圧入力"
        resources.ApplyResources(Me.chk_施工グラフ_圧入力, "chk_施工グラフ_圧入力")
        Me.chk_施工グラフ_圧入力.Name = "chk_施工グラフ_圧入力"
        Me.chk_施工グラフ_圧入力.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_キャンセル, "btn_キャンセル")
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_初期値鋼管, "btn_初期値鋼管")
        Me.btn_初期値鋼管.Name = "btn_初期値鋼管"
        Me.btn_初期値鋼管.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_初期値柱状, "btn_初期値柱状")
        Me.btn_初期値柱状.Name = "btn_初期値柱状"
        Me.btn_初期値柱状.UseVisualStyleBackColor = True
        Me.tbc_Main.Controls.Add(Me.tab_施工データ)
        Me.tbc_Main.Controls.Add(Me.tab_施工グラフ)
        Me.tbc_Main.Controls.Add(Me.tab_区間グラフ)
        Me.tbc_Main.Controls.Add(Me.tab_階層グラフ)
        Me.tbc_Main.ImageList = Me.iml_Tab
        resources.ApplyResources(Me.tbc_Main, "tbc_Main")
        Me.tbc_Main.Name = "tbc_Main"
        Me.tbc_Main.SelectedIndex = 0
        Me.tab_施工データ.BackColor = System.Drawing.SystemColors.Control
        Me.tab_施工データ.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.tab_施工データ, "tab_施工データ")
        Me.tab_施工データ.Name = "tab_施工データ"
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_電流, 2, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.SuperPanel3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_圧入力, 1, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_回転トルク, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_羽根切回数, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_羽根切回転数, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_積算回転数, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_回転数, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_積算流量, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_フィード速度, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_瞬時流量, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_号棟, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_杭番, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_区間指定積算回転数, 0, 21)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_日付, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_区間指定積算流量, 0, 20)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_時間, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_深度, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_フィード速度, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_羽根切回数, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_瞬時流量, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_羽根切回転数, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_積算流量, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_回転数, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_積算回転数, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_回転トルク, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_圧入力, 0, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_換算積算流量, 0, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_指定範囲積算回転数, 0, 19)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_換算積算回転数, 0, 17)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_指定範囲積算流量, 0, 18)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_深度, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.SuperPanel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SuperPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_深度, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_瞬時流量, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_フィード速度, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_積算流量, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_回転数, 2, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_積算回転数, 2, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_羽根切回転数, 2, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_羽根切回数, 2, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_回転トルク, 2, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最大値_圧入力, 2, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.chk_施工データ_電流, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.pnl_データ_最小値_電流, 1, 14)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.pnl_データ_最大値_電流.Controls.Add(Me.chk_データ_最大値_太字_電流)
        Me.pnl_データ_最大値_電流.Controls.Add(Me.lbl_データ_最大値_色_電流)
        Me.pnl_データ_最大値_電流.Controls.Add(Me.chk_データ_最大値_電流)
        resources.ApplyResources(Me.pnl_データ_最大値_電流, "pnl_データ_最大値_電流")
        Me.pnl_データ_最大値_電流.Name = "pnl_データ_最大値_電流"
        resources.ApplyResources(Me.chk_データ_最大値_太字_電流, "chk_データ_最大値_太字_電流")
        Me.chk_データ_最大値_太字_電流.Name = "chk_データ_最大値_太字_電流"
        Me.chk_データ_最大値_太字_電流.UseVisualStyleBackColor = True
        Me.lbl_データ_最大値_色_電流.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_電流.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_電流, "lbl_データ_最大値_色_電流")
        Me.lbl_データ_最大値_色_電流.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_電流.Name = "lbl_データ_最大値_色_電流"
        Me.lbl_データ_最大値_色_電流.Tag = ""
        resources.ApplyResources(Me.chk_データ_最大値_電流, "chk_データ_最大値_電流")
        Me.chk_データ_最大値_電流.Name = "chk_データ_最大値_電流"
        Me.chk_データ_最大値_電流.UseVisualStyleBackColor = True
        Me.SuperPanel3.Controls.Add(Me.Label44)
        Me.SuperPanel3.Controls.Add(Me.Label46)
        resources.ApplyResources(Me.SuperPanel3, "SuperPanel3")
        Me.SuperPanel3.EndColor = System.Drawing.Color.PaleGoldenrod
        Me.SuperPanel3.Gradient = True
        Me.SuperPanel3.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.RightToLeft
        Me.SuperPanel3.Name = "SuperPanel3"
        Me.SuperPanel3.StartColor = System.Drawing.Color.OldLace
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Name = "Label44"
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        Me.pnl_データ_最小値_圧入力.Controls.Add(Me.txt_施工データ_最小値_圧入力)
        Me.pnl_データ_最小値_圧入力.Controls.Add(Me.Label37)
        resources.ApplyResources(Me.pnl_データ_最小値_圧入力, "pnl_データ_最小値_圧入力")
        Me.pnl_データ_最小値_圧入力.Name = "pnl_データ_最小値_圧入力"
        Me.txt_施工データ_最小値_圧入力.AllowDecimal = True
        Me.txt_施工データ_最小値_圧入力.ColoringOnEdit = False
        Me.txt_施工データ_最小値_圧入力.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_圧入力.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_圧入力.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_圧入力.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_圧入力.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_圧入力.Comma = False
        Me.txt_施工データ_最小値_圧入力.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工データ_最小値_圧入力.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_圧入力.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_圧入力.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工データ_最小値_圧入力.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_圧入力.FixPlace = 2
        Me.txt_施工データ_最小値_圧入力.FixPlaceValid = True
        Me.txt_施工データ_最小値_圧入力.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_圧入力.FocusedColoring = True
        Me.txt_施工データ_最小値_圧入力.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_圧入力, "txt_施工データ_最小値_圧入力")
        Me.txt_施工データ_最小値_圧入力.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FixedPoint
        Me.txt_施工データ_最小値_圧入力.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_圧入力.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_圧入力.Name = "txt_施工データ_最小値_圧入力"
        Me.txt_施工データ_最小値_圧入力.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_圧入力, resources.GetString("txt_施工データ_最小値_圧入力.ToolTip"))
        Me.txt_施工データ_最小値_圧入力.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_圧入力.YenMark = False
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        Me.pnl_データ_最小値_回転トルク.Controls.Add(Me.txt_施工データ_最小値_回転トルク)
        Me.pnl_データ_最小値_回転トルク.Controls.Add(Me.Label36)
        resources.ApplyResources(Me.pnl_データ_最小値_回転トルク, "pnl_データ_最小値_回転トルク")
        Me.pnl_データ_最小値_回転トルク.Name = "pnl_データ_最小値_回転トルク"
        Me.txt_施工データ_最小値_回転トルク.AllowDecimal = True
        Me.txt_施工データ_最小値_回転トルク.ColoringOnEdit = False
        Me.txt_施工データ_最小値_回転トルク.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_回転トルク.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_回転トルク.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_回転トルク.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_回転トルク.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_回転トルク.Comma = False
        Me.txt_施工データ_最小値_回転トルク.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工データ_最小値_回転トルク.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_回転トルク.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_回転トルク.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工データ_最小値_回転トルク.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_回転トルク.FixPlace = 2
        Me.txt_施工データ_最小値_回転トルク.FixPlaceValid = True
        Me.txt_施工データ_最小値_回転トルク.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_回転トルク.FocusedColoring = True
        Me.txt_施工データ_最小値_回転トルク.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_回転トルク, "txt_施工データ_最小値_回転トルク")
        Me.txt_施工データ_最小値_回転トルク.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FixedPoint
        Me.txt_施工データ_最小値_回転トルク.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_回転トルク.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_回転トルク.Name = "txt_施工データ_最小値_回転トルク"
        Me.txt_施工データ_最小値_回転トルク.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_回転トルク, resources.GetString("txt_施工データ_最小値_回転トルク.ToolTip"))
        Me.txt_施工データ_最小値_回転トルク.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_回転トルク.YenMark = False
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        Me.pnl_データ_最小値_羽根切回数.Controls.Add(Me.txt_施工データ_最小値_羽根切回数)
        Me.pnl_データ_最小値_羽根切回数.Controls.Add(Me.Label35)
        resources.ApplyResources(Me.pnl_データ_最小値_羽根切回数, "pnl_データ_最小値_羽根切回数")
        Me.pnl_データ_最小値_羽根切回数.Name = "pnl_データ_最小値_羽根切回数"
        Me.txt_施工データ_最小値_羽根切回数.AllowDecimal = True
        Me.txt_施工データ_最小値_羽根切回数.ColoringOnEdit = False
        Me.txt_施工データ_最小値_羽根切回数.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_羽根切回数.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_羽根切回数.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_羽根切回数.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_羽根切回数.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_羽根切回数.Comma = False
        Me.txt_施工データ_最小値_羽根切回数.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_施工データ_最小値_羽根切回数.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_羽根切回数.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_羽根切回数.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.txt_施工データ_最小値_羽根切回数.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_羽根切回数.FixPlace = 2
        Me.txt_施工データ_最小値_羽根切回数.FixPlaceValid = False
        Me.txt_施工データ_最小値_羽根切回数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_羽根切回数.FocusedColoring = True
        Me.txt_施工データ_最小値_羽根切回数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_羽根切回数, "txt_施工データ_最小値_羽根切回数")
        Me.txt_施工データ_最小値_羽根切回数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.FixedPoint
        Me.txt_施工データ_最小値_羽根切回数.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_羽根切回数.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_羽根切回数.Name = "txt_施工データ_最小値_羽根切回数"
        Me.txt_施工データ_最小値_羽根切回数.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_羽根切回数, resources.GetString("txt_施工データ_最小値_羽根切回数.ToolTip"))
        Me.txt_施工データ_最小値_羽根切回数.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_羽根切回数.YenMark = False
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        Me.pnl_データ_最小値_羽根切回転数.Controls.Add(Me.txt_施工データ_最小値_羽根切回転数)
        Me.pnl_データ_最小値_羽根切回転数.Controls.Add(Me.Label34)
        resources.ApplyResources(Me.pnl_データ_最小値_羽根切回転数, "pnl_データ_最小値_羽根切回転数")
        Me.pnl_データ_最小値_羽根切回転数.Name = "pnl_データ_最小値_羽根切回転数"
        Me.txt_施工データ_最小値_羽根切回転数.AllowDecimal = True
        Me.txt_施工データ_最小値_羽根切回転数.ColoringOnEdit = False
        Me.txt_施工データ_最小値_羽根切回転数.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_羽根切回転数.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_羽根切回転数.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_羽根切回転数.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_羽根切回転数.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_羽根切回転数.Comma = False
        Me.txt_施工データ_最小値_羽根切回転数.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
    End Sub

End Class
