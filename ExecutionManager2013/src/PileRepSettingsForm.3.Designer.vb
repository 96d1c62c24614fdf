Partial Class PileRepSettingsForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PileRepSettingsForm))
        Me.txt_施工データ_最小値_羽根切回転数.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_羽根切回転数.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_羽根切回転数.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NONE
        Me.txt_施工データ_最小値_羽根切回転数.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_羽根切回転数.FixPlace = CType(2, Short)
        Me.txt_施工データ_最小値_羽根切回転数.FixPlaceValid = False
        Me.txt_施工データ_最小値_羽根切回転数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_羽根切回転数.FocusedColoring = True
        Me.txt_施工データ_最小値_羽根切回転数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_羽根切回転数, "txt_施工データ_最小値_羽根切回転数")
        Me.txt_施工データ_最小値_羽根切回転数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数値
        Me.txt_施工データ_最小値_羽根切回転数.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_羽根切回転数.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_羽根切回転数.Name = "txt_施工データ_最小値_羽根切回転数"
        Me.txt_施工データ_最小値_羽根切回転数.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_羽根切回転数, resources.GetString("txt_施工データ_最小値_羽根切回転数.ToolTip"))
        Me.txt_施工データ_最小値_羽根切回転数.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_羽根切回転数.YenMark = False
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'pnl_データ_最小値_積算回転数
        '
        Me.pnl_データ_最小値_積算回転数.Controls.Add(Me.txt_施工データ_最小値_積算回転数)
        Me.pnl_データ_最小値_積算回転数.Controls.Add(Me.Label33)
        resources.ApplyResources(Me.pnl_データ_最小値_積算回転数, "pnl_データ_最小値_積算回転数")
        Me.pnl_データ_最小値_積算回転数.Name = "pnl_データ_最小値_積算回転数"
        '
        'txt_施工データ_最小値_積算回転数
        '
        Me.txt_施工データ_最小値_積算回転数.AllowDecimal = True
        Me.txt_施工データ_最小値_積算回転数.ColoringOnEdit = False
        Me.txt_施工データ_最小値_積算回転数.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_積算回転数.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_積算回転数.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_積算回転数.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_積算回転数.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_積算回転数.Comma = False
        Me.txt_施工データ_最小値_積算回転数.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.[Return]}
        Me.txt_施工データ_最小値_積算回転数.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_積算回転数.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_積算回転数.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NONE
        Me.txt_施工データ_最小値_積算回転数.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_積算回転数.FixPlace = CType(2, Short)
        Me.txt_施工データ_最小値_積算回転数.FixPlaceValid = False
        Me.txt_施工データ_最小値_積算回転数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_積算回転数.FocusedColoring = True
        Me.txt_施工データ_最小値_積算回転数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_積算回転数, "txt_施工データ_最小値_積算回転数")
        Me.txt_施工データ_最小値_積算回転数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数値
        Me.txt_施工データ_最小値_積算回転数.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_積算回転数.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_積算回転数.Name = "txt_施工データ_最小値_積算回転数"
        Me.txt_施工データ_最小値_積算回転数.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_積算回転数, resources.GetString("txt_施工データ_最小値_積算回転数.ToolTip"))
        Me.txt_施工データ_最小値_積算回転数.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_積算回転数.YenMark = False
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'pnl_データ_最小値_回転数
        '
        Me.pnl_データ_最小値_回転数.Controls.Add(Me.txt_施工データ_最小値_回転数)
        Me.pnl_データ_最小値_回転数.Controls.Add(Me.Label32)
        resources.ApplyResources(Me.pnl_データ_最小値_回転数, "pnl_データ_最小値_回転数")
        Me.pnl_データ_最小値_回転数.Name = "pnl_データ_最小値_回転数"
        '
        'txt_施工データ_最小値_回転数
        '
        Me.txt_施工データ_最小値_回転数.AllowDecimal = True
        Me.txt_施工データ_最小値_回転数.ColoringOnEdit = False
        Me.txt_施工データ_最小値_回転数.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_回転数.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_回転数.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_回転数.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_回転数.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_回転数.Comma = False
        Me.txt_施工データ_最小値_回転数.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.[Return]}
        Me.txt_施工データ_最小値_回転数.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_回転数.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_回転数.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NONE
        Me.txt_施工データ_最小値_回転数.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_回転数.FixPlace = CType(2, Short)
        Me.txt_施工データ_最小値_回転数.FixPlaceValid = False
        Me.txt_施工データ_最小値_回転数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_回転数.FocusedColoring = True
        Me.txt_施工データ_最小値_回転数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_回転数, "txt_施工データ_最小値_回転数")
        Me.txt_施工データ_最小値_回転数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数値
        Me.txt_施工データ_最小値_回転数.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_回転数.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_回転数.Name = "txt_施工データ_最小値_回転数"
        Me.txt_施工データ_最小値_回転数.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_回転数, resources.GetString("txt_施工データ_最小値_回転数.ToolTip"))
        Me.txt_施工データ_最小値_回転数.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_回転数.YenMark = False
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'pnl_データ_最小値_積算流量
        '
        Me.pnl_データ_最小値_積算流量.Controls.Add(Me.txt_施工データ_最小値_積算流量)
        Me.pnl_データ_最小値_積算流量.Controls.Add(Me.Label31)
        resources.ApplyResources(Me.pnl_データ_最小値_積算流量, "pnl_データ_最小値_積算流量")
        Me.pnl_データ_最小値_積算流量.Name = "pnl_データ_最小値_積算流量"
        '
        'txt_施工データ_最小値_積算流量
        '
        Me.txt_施工データ_最小値_積算流量.AllowDecimal = True
        Me.txt_施工データ_最小値_積算流量.ColoringOnEdit = False
        Me.txt_施工データ_最小値_積算流量.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_積算流量.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_積算流量.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_積算流量.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_積算流量.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_積算流量.Comma = False
        Me.txt_施工データ_最小値_積算流量.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.[Return]}
        Me.txt_施工データ_最小値_積算流量.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_積算流量.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_積算流量.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NONE
        Me.txt_施工データ_最小値_積算流量.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_積算流量.FixPlace = CType(2, Short)
        Me.txt_施工データ_最小値_積算流量.FixPlaceValid = False
        Me.txt_施工データ_最小値_積算流量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_積算流量.FocusedColoring = True
        Me.txt_施工データ_最小値_積算流量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_積算流量, "txt_施工データ_最小値_積算流量")
        Me.txt_施工データ_最小値_積算流量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数値
        Me.txt_施工データ_最小値_積算流量.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_積算流量.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_積算流量.Name = "txt_施工データ_最小値_積算流量"
        Me.txt_施工データ_最小値_積算流量.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_積算流量, resources.GetString("txt_施工データ_最小値_積算流量.ToolTip"))
        Me.txt_施工データ_最小値_積算流量.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_積算流量.YenMark = False
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'pnl_データ_最小値_フィード速度
        '
        Me.pnl_データ_最小値_フィード速度.Controls.Add(Me.txt_施工データ_最小値_フィード速度)
        Me.pnl_データ_最小値_フィード速度.Controls.Add(Me.Label29)
        resources.ApplyResources(Me.pnl_データ_最小値_フィード速度, "pnl_データ_最小値_フィード速度")
        Me.pnl_データ_最小値_フィード速度.Name = "pnl_データ_最小値_フィード速度"
        '
        'txt_施工データ_最小値_フィード速度
        '
        Me.txt_施工データ_最小値_フィード速度.AllowDecimal = True
        Me.txt_施工データ_最小値_フィード速度.ColoringOnEdit = False
        Me.txt_施工データ_最小値_フィード速度.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_フィード速度.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_フィード速度.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_フィード速度.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_フィード速度.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_フィード速度.Comma = False
        Me.txt_施工データ_最小値_フィード速度.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.[Return]}
        Me.txt_施工データ_最小値_フィード速度.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_フィード速度.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_フィード速度.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NONE
        Me.txt_施工データ_最小値_フィード速度.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_フィード速度.FixPlace = CType(2, Short)
        Me.txt_施工データ_最小値_フィード速度.FixPlaceValid = False
        Me.txt_施工データ_最小値_フィード速度.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_フィード速度.FocusedColoring = True
        Me.txt_施工データ_最小値_フィード速度.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_フィード速度, "txt_施工データ_最小値_フィード速度")
        Me.txt_施工データ_最小値_フィード速度.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数値
        Me.txt_施工データ_最小値_フィード速度.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_フィード速度.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_フィード速度.Name = "txt_施工データ_最小値_フィード速度"
        Me.txt_施工データ_最小値_フィード速度.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_フィード速度, resources.GetString("txt_施工データ_最小値_フィード速度.ToolTip"))
        Me.txt_施工データ_最小値_フィード速度.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_フィード速度.YenMark = False
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'pnl_データ_最小値_瞬時流量
        '
        Me.pnl_データ_最小値_瞬時流量.Controls.Add(Me.txt_施工データ_最小値_瞬時流量)
        Me.pnl_データ_最小値_瞬時流量.Controls.Add(Me.Label30)
        resources.ApplyResources(Me.pnl_データ_最小値_瞬時流量, "pnl_データ_最小値_瞬時流量")
        Me.pnl_データ_最小値_瞬時流量.Name = "pnl_データ_最小値_瞬時流量"
        '
        'txt_施工データ_最小値_瞬時流量
        '
        Me.txt_施工データ_最小値_瞬時流量.AllowDecimal = True
        Me.txt_施工データ_最小値_瞬時流量.ColoringOnEdit = False
        Me.txt_施工データ_最小値_瞬時流量.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_瞬時流量.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_瞬時流量.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_瞬時流量.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_瞬時流量.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_瞬時流量.Comma = False
        Me.txt_施工データ_最小値_瞬時流量.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.[Return]}
        Me.txt_施工データ_最小値_瞬時流量.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_瞬時流量.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_瞬時流量.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NONE
        Me.txt_施工データ_最小値_瞬時流量.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_瞬時流量.FixPlace = CType(2, Short)
        Me.txt_施工データ_最小値_瞬時流量.FixPlaceValid = False
        Me.txt_施工データ_最小値_瞬時流量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_瞬時流量.FocusedColoring = True
        Me.txt_施工データ_最小値_瞬時流量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_瞬時流量, "txt_施工データ_最小値_瞬時流量")
        Me.txt_施工データ_最小値_瞬時流量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数値
        Me.txt_施工データ_最小値_瞬時流量.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_瞬時流量.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_瞬時流量.Name = "txt_施工データ_最小値_瞬時流量"
        Me.txt_施工データ_最小値_瞬時流量.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_瞬時流量, resources.GetString("txt_施工データ_最小値_瞬時流量.ToolTip"))
        Me.txt_施工データ_最小値_瞬時流量.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_瞬時流量.YenMark = False
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'chk_施工データ_号棟
        '
        resources.ApplyResources(Me.chk_施工データ_号棟, "chk_施工データ_号棟")
        Me.chk_施工データ_号棟.Name = "chk_施工データ_号棟"
        Me.chk_施工データ_号棟.UseVisualStyleBackColor = True
        '
        'chk_施工データ_杭番
        '
        resources.ApplyResources(Me.chk_施工データ_杭番, "chk_施工データ_杭番")
        Me.chk_施工データ_杭番.Name = "chk_施工データ_杭番"
        Me.chk_施工データ_杭番.UseVisualStyleBackColor = True
        '
        'chk_施工データ_区間指定積算回転数
        '
        resources.ApplyResources(Me.chk_施工データ_区間指定積算回転数, "chk_施工データ_区間指定積算回転数")
        Me.chk_施工データ_区間指定積算回転数.Name = "chk_施工データ_区間指定積算回転数"
        Me.chk_施工データ_区間指定積算回転数.UseVisualStyleBackColor = True
        '
        'chk_施工データ_日付
        '
        resources.ApplyResources(Me.chk_施工データ_日付, "chk_施工データ_日付")
        Me.chk_施工データ_日付.Name = "chk_施工データ_日付"
        Me.chk_施工データ_日付.UseVisualStyleBackColor = True
        '
        'chk_施工データ_区間指定積算流量
        '
        resources.ApplyResources(Me.chk_施工データ_区間指定積算流量, "chk_施工データ_区間指定積算流量")
        Me.chk_施工データ_区間指定積算流量.Name = "chk_施工データ_区間指定積算流量"
        Me.chk_施工データ_区間指定積算流量.UseVisualStyleBackColor = True
        '
        'chk_施工データ_時間
        '
        resources.ApplyResources(Me.chk_施工データ_時間, "chk_施工データ_時間")
        Me.chk_施工データ_時間.Name = "chk_施工データ_時間"
        Me.chk_施工データ_時間.UseVisualStyleBackColor = True
        '
        'chk_施工データ_深度
        '
        resources.ApplyResources(Me.chk_施工データ_深度, "chk_施工データ_深度")
        Me.chk_施工データ_深度.Name = "chk_施工データ_深度"
        Me.chk_施工データ_深度.UseVisualStyleBackColor = True
        '
        'chk_施工データ_フィード速度
        '
        resources.ApplyResources(Me.chk_施工データ_フィード速度, "chk_施工データ_フィード速度")
        Me.chk_施工データ_フィード速度.Name = "chk_施工データ_フィード速度"
        Me.chk_施工データ_フィード速度.UseVisualStyleBackColor = True
        '
        'chk_施工データ_羽根切回数
        '
        resources.ApplyResources(Me.chk_施工データ_羽根切回数, "chk_施工データ_羽根切回数")
        Me.chk_施工データ_羽根切回数.Name = "chk_施工データ_羽根切回数"
        Me.chk_施工データ_羽根切回数.UseVisualStyleBackColor = True
        '
        'chk_施工データ_瞬時流量
        '
        resources.ApplyResources(Me.chk_施工データ_瞬時流量, "chk_施工データ_瞬時流量")
        Me.chk_施工データ_瞬時流量.Name = "chk_施工データ_瞬時流量"
        Me.chk_施工データ_瞬時流量.UseVisualStyleBackColor = True
        '
        'chk_施工データ_羽根切回転数
        '
        resources.ApplyResources(Me.chk_施工データ_羽根切回転数, "chk_施工データ_羽根切回転数")
        Me.chk_施工データ_羽根切回転数.Name = "chk_施工データ_羽根切回転数"
        Me.chk_施工データ_羽根切回転数.UseVisualStyleBackColor = True
        '
        'chk_施工データ_積算流量
        '
        resources.ApplyResources(Me.chk_施工データ_積算流量, "chk_施工データ_積算流量")
        Me.chk_施工データ_積算流量.Name = "chk_施工データ_積算流量"
        Me.chk_施工データ_積算流量.UseVisualStyleBackColor = True
        '
        'chk_施工データ_回転数
        '
        resources.ApplyResources(Me.chk_施工データ_回転数, "chk_施工データ_回転数")
        Me.chk_施工データ_回転数.Name = "chk_施工データ_回転数"
        Me.chk_施工データ_回転数.UseVisualStyleBackColor = True
        '
        'chk_施工データ_積算回転数
        '
        resources.ApplyResources(Me.chk_施工データ_積算回転数, "chk_施工データ_積算回転数")
        Me.chk_施工データ_積算回転数.Name = "chk_施工データ_積算回転数"
        Me.chk_施工データ_積算回転数.UseVisualStyleBackColor = True
        '
        'chk_施工データ_回転トルク
        '
        resources.ApplyResources(Me.chk_施工データ_回転トルク, "chk_施工データ_回転トルク")
        Me.chk_施工データ_回転トルク.Name = "chk_施工データ_回転トルク"
        Me.chk_施工データ_回転トルク.UseVisualStyleBackColor = True
        '
        'chk_施工データ_圧入力
        '
        resources.ApplyResources(Me.chk_施工データ_圧入力, "chk_施工データ_圧入力")
        Me.chk_施工データ_圧入力.Name = "chk_施工データ_圧入力"
        Me.chk_施工データ_圧入力.UseVisualStyleBackColor = True
        '
        'chk_施工データ_換算積算流量
        '
        resources.ApplyResources(Me.chk_施工データ_換算積算流量, "chk_施工データ_換算積算流量")
        Me.chk_施工データ_換算積算流量.Name = "chk_施工データ_換算積算流量"
        Me.chk_施工データ_換算積算流量.UseVisualStyleBackColor = True
        '
        'chk_施工データ_指定範囲積算回転数
        '
        resources.ApplyResources(Me.chk_施工データ_指定範囲積算回転数, "chk_施工データ_指定範囲積算回転数")
        Me.chk_施工データ_指定範囲積算回転数.Name = "chk_施工データ_指定範囲積算回転数"
        Me.chk_施工データ_指定範囲積算回転数.UseVisualStyleBackColor = True
        '
        'chk_施工データ_換算積算回転数
        '
        resources.ApplyResources(Me.chk_施工データ_換算積算回転数, "chk_施工データ_換算積算回転数")
        Me.chk_施工データ_換算積算回転数.Name = "chk_施工データ_換算積算回転数"
        Me.chk_施工データ_換算積算回転数.UseVisualStyleBackColor = True
        '
        'chk_施工データ_指定範囲積算流量
        '
        resources.ApplyResources(Me.chk_施工データ_指定範囲積算流量, "chk_施工データ_指定範囲積算流量")
        Me.chk_施工データ_指定範囲積算流量.Name = "chk_施工データ_指定範囲積算流量"
        Me.chk_施工データ_指定範囲積算流量.UseVisualStyleBackColor = True
        '
        'pnl_データ_最小値_深度
        '
        Me.pnl_データ_最小値_深度.Controls.Add(Me.txt_施工データ_最小値_深度)
        Me.pnl_データ_最小値_深度.Controls.Add(Me.Label27)
        resources.ApplyResources(Me.pnl_データ_最小値_深度, "pnl_データ_最小値_深度")
        Me.pnl_データ_最小値_深度.Name = "pnl_データ_最小値_深度"
        '
        'txt_施工データ_最小値_深度
        '
        Me.txt_施工データ_最小値_深度.AllowDecimal = True
        Me.txt_施工データ_最小値_深度.ColoringOnEdit = False
        Me.txt_施工データ_最小値_深度.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_深度.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_深度.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_深度.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_深度.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_深度.Comma = False
        Me.txt_施工データ_最小値_深度.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.[Return]}
        Me.txt_施工データ_最小値_深度.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_深度.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_深度.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NONE
        Me.txt_施工データ_最小値_深度.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_深度.FixPlace = CType(2, Short)
        Me.txt_施工データ_最小値_深度.FixPlaceValid = True
        Me.txt_施工データ_最小値_深度.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_深度.FocusedColoring = True
        Me.txt_施工データ_最小値_深度.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_深度, "txt_施工データ_最小値_深度")
        Me.txt_施工データ_最小値_深度.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数値
        Me.txt_施工データ_最小値_深度.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_深度.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_深度.Name = "txt_施工データ_最小値_深度"
        Me.txt_施工データ_最小値_深度.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_深度, resources.GetString("txt_施工データ_最小値_深度.ToolTip"))
        Me.txt_施工データ_最小値_深度.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_深度.YenMark = False
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'SuperPanel1
        '
        Me.SuperPanel1.Controls.Add(Me.Label1)
        Me.SuperPanel1.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.SuperPanel1, "SuperPanel1")
        Me.SuperPanel1.EndColor = System.Drawing.Color.PaleGoldenrod
        Me.SuperPanel1.Gradient = True
        Me.SuperPanel1.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.DownRight
        Me.SuperPanel1.Name = "SuperPanel1"
        Me.SuperPanel1.StartColor = System.Drawing.Color.OldLace
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'SuperPanel2
        '
        Me.SuperPanel2.Controls.Add(Me.Label47)
        resources.ApplyResources(Me.SuperPanel2, "SuperPanel2")
        Me.SuperPanel2.EndColor = System.Drawing.Color.PaleGoldenrod
        Me.SuperPanel2.Gradient = True
        Me.SuperPanel2.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.DownRight
        Me.SuperPanel2.Name = "SuperPanel2"
        Me.SuperPanel2.StartColor = System.Drawing.Color.OldLace
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Name = "Label47"
        '
        'pnl_データ_最大値_深度
        '
        Me.pnl_データ_最大値_深度.Controls.Add(Me.chk_データ_最大値_太字_深度)
        Me.pnl_データ_最大値_深度.Controls.Add(Me.lbl_データ_最大値_色_深度)
        Me.pnl_データ_最大値_深度.Controls.Add(Me.chk_データ_最大値_深度)
        resources.ApplyResources(Me.pnl_データ_最大値_深度, "pnl_データ_最大値_深度")
        Me.pnl_データ_最大値_深度.Name = "pnl_データ_最大値_深度"
        '
        'chk_データ_最大値_太字_深度
        '
        resources.ApplyResources(Me.chk_データ_最大値_太字_深度, "chk_データ_最大値_太字_深度")
        Me.chk_データ_最大値_太字_深度.Name = "chk_データ_最大値_太字_深度"
        Me.chk_データ_最大値_太字_深度.UseVisualStyleBackColor = True
        '
        'lbl_データ_最大値_色_深度
        '
        Me.lbl_データ_最大値_色_深度.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_深度.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_深度, "lbl_データ_最大値_色_深度")
        Me.lbl_データ_最大値_色_深度.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_深度.Name = "lbl_データ_最大値_色_深度"
        Me.lbl_データ_最大値_色_深度.Tag = ""
        '
        'chk_データ_最大値_深度
        '
        resources.ApplyResources(Me.chk_データ_最大値_深度, "chk_データ_最大値_深度")
        Me.chk_データ_最大値_深度.Name = "chk_データ_最大値_深度"
        Me.chk_データ_最大値_深度.UseVisualStyleBackColor = True
        '
        'pnl_データ_最大値_瞬時流量
        '
        Me.pnl_データ_最大値_瞬時流量.Controls.Add(Me.chk_データ_最大値_太字_瞬時流量)
        Me.pnl_データ_最大値_瞬時流量.Controls.Add(Me.lbl_データ_最大値_色_瞬時流量)
        Me.pnl_データ_最大値_瞬時流量.Controls.Add(Me.chk_データ_最大値_瞬時流量)
        resources.ApplyResources(Me.pnl_データ_最大値_瞬時流量, "pnl_データ_最大値_瞬時流量")
        Me.pnl_データ_最大値_瞬時流量.Name = "pnl_データ_最大値_瞬時流量"
        '
        'chk_データ_最大値_太字_瞬時流量
        '
        resources.ApplyResources(Me.chk_データ_最大値_太字_瞬時流量, "chk_データ_最大値_太字_瞬時流量")
        Me.chk_データ_最大値_太字_瞬時流量.Name = "chk_データ_最大値_太字_瞬時流量"
        Me.chk_データ_最大値_太字_瞬時流量.UseVisualStyleBackColor = True
        '
        'lbl_データ_最大値_色_瞬時流量
        '
        Me.lbl_データ_最大値_色_瞬時流量.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_瞬時流量.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_瞬時流量, "lbl_データ_最大値_色_瞬時流量")
        Me.lbl_データ_最大値_色_瞬時流量.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_瞬時流量.Name = "lbl_データ_最大値_色_瞬時流量"
        Me.lbl_データ_最大値_色_瞬時流量.Tag = ""
        '
        'chk_データ_最大値_瞬時流量
        '
        resources.ApplyResources(Me.chk_データ_最大値_瞬時流量, "chk_データ_最大値_瞬時流量")
        Me.chk_データ_最大値_瞬時流量.Name = "chk_データ_最大値_瞬時流量"
        Me.chk_データ_最大値_瞬時流量.UseVisualStyleBackColor = True
        '
        'pnl_データ_最大値_フィード速度
        '
        Me.pnl_データ_最大値_フィード速度.Controls.Add(Me.chk_データ_最大値_太字_フィード速度)
        Me.pnl_データ_最大値_フィード速度.Controls.Add(Me.lbl_データ_最大値_色_フィード速度)
        Me.pnl_データ_最大値_フィード速度.Controls.Add(Me.chk_データ_最大値_フィード速度)
        resources.ApplyResources(Me.pnl_データ_最大値_フィード速度, "pnl_データ_最大値_フィード速度")
        Me.pnl_データ_最大値_フィード速度.Name = "pnl_データ_最大値_フィード速度"
        '
        'chk_データ_最大値_太字_フィード速度
        '
        resources.ApplyResources(Me.chk_データ_最大値_太字_フィード速度, "chk_データ_最大値_太字_フィード速度")
        Me.chk_データ_最大値_太字_フィード速度.Name = "chk_データ_最大値_太字_フィード速度"
        Me.chk_データ_最大値_太字_フィード速度.UseVisualStyleBackColor = True
        '
        'lbl_データ_最大値_色_フィード速度
        '
        Me.lbl_データ_最大値_色_フィード速度.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_フィード速度.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_フィード速度, "lbl_データ_最大値_色_フィード速度")
        Me.lbl_データ_最大値_色_フィード速度.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_フィード速度.Name = "lbl_データ_最大値_色_フィード速度"
        Me.lbl_データ_最大値_色_フィード速度.Tag = ""
        '
        'chk_データ_最大値_フィード速度
        '
        resources.ApplyResources(Me.chk_データ_最大値_フィード速度, "chk_データ_最大値_フィード速度")
        Me.chk_データ_最大値_フィード速度.Name = "chk_データ_最大値_フィード速度"
        Me.chk_データ_最大値_フィード速度.UseVisualStyleBackColor = True
        '
        'pnl_データ_最大値_積算流量
        '
        Me.pnl_データ_最大値_積算流量.Controls.Add(Me.chk_データ_最大値_太字_積算流量)
        Me.pnl_データ_最大値_積算流量.Controls.Add(Me.lbl_データ_最大値_色_積算流量)
        Me.pnl_データ_最大値_積算流量.Controls.Add(Me.chk_データ_最大値_積算流量)
        resources.ApplyResources(Me.pnl_データ_最大値_積算流量, "pnl_データ_最大値_積算流量")
        Me.pnl_データ_最大値_積算流量.Name = "pnl_データ_最大値_積算流量"
        '
        'chk_データ_最大値_太字_積算流量
        '
        resources.ApplyResources(Me.chk_データ_最大値_太字_積算流量, "chk_データ_最大値_太字_積算流量")
        Me.chk_データ_最大値_太字_積算流量.Name = "chk_データ_最大値_太字_積算流量"
        Me.chk_データ_最大値_太字_積算流量.UseVisualStyleBackColor = True
        '
        'lbl_データ_最大値_色_積算流量
        '
        Me.lbl_データ_最大値_色_積算流量.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_積算流量.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_積算流量, "lbl_データ_最大値_色_積算流量")
        Me.lbl_データ_最大値_色_積算流量.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_積算流量.Name = "lbl_データ_最大値_色_積算流量"
        Me.lbl_データ_最大値_色_積算流量.Tag = ""
        '
        'chk_データ_最大値_積算流量
        '
        resources.ApplyResources(Me.chk_データ_最大値_積算流量, "chk_データ_最大値_積算流量")
        Me.chk_データ_最大値_積算流量.Name = "chk_データ_最大値_積算流量"
        Me.chk_データ_最大値_積算流量.UseVisualStyleBackColor = True
        '
        'pnl_データ_最大値_回転数
        '
        Me.pnl_データ_最大値_回転数.Controls.Add(Me.chk_データ_最大値_太字_回転数)
        Me.pnl_データ_最大値_回転数.Controls.Add(Me.lbl_データ_最大値_色_回転数)
        Me.pnl_データ_最大値_回転数.Controls.Add(Me.chk_データ_最大値_回転数)
        resources.ApplyResources(Me.pnl_データ_最大値_回転数, "pnl_データ_最大値_回転数")
        Me.pnl_データ_最大値_回転数.Name = "pnl_データ_最大値_回転数"
        '
        'chk_データ_最大値_太字_回転数
        '
        resources.ApplyResources(Me.chk_データ_最大値_太字_回転数, "chk_データ_最大値_太字_回転数")
        Me.chk_データ_最大値_太字_回転数.Name = "chk_データ_最大値_太字_回転数"
        Me.chk_データ_最大値_太字_回転数.UseVisualStyleBackColor = True
        '
        'lbl_データ_最大値_色_回転数
        '
        Me.lbl_データ_最大値_色_回転数.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_回転数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_回転数, "lbl_データ_最大値_色_回転数")
        Me.lbl_データ_最大値_色_回転数.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_回転数.Name = "lbl_データ_最大値_色_回転数"
        Me.lbl_データ_最大値_色_回転数.Tag = ""
        '
        'chk_データ_最大値_回転数
        '
        resources.ApplyResources(Me.chk_データ_最大値_回転数, "chk_データ_最大値_回転数")
        Me.chk_データ_最大値_回転数.Name = "chk_データ_最大値_回転数"
        Me.chk_データ_最大値_回転数.UseVisualStyleBackColor = True
        '
        'pnl_データ_最大値_積算回転数
        '
        Me.pnl_データ_最大値_積算回転数.Controls.Add(Me.chk_データ_最大値_太字_積算回転数)
        Me.pnl_データ_最大値_積算回転数.Controls.Add(Me.lbl_データ_最大値_色_積算回転数)
        Me.pnl_データ_最大値_積算回転数.Controls.Add(Me.chk_データ_最大値_積算回転数)
        resources.ApplyResources(Me.pnl_データ_最大値_積算回転数, "pnl_データ_最大値_積算回転数")
        Me.pnl_データ_最大値_積算回転数.Name = "pnl_データ_最大値_積算回転数"
        '
        'chk_データ_最大値_太字_積算回転数
        '
        resources.ApplyResources(Me.chk_データ_最大値_太字_積算回転数, "chk_データ_最大値_太字_積算回転数")
        Me.chk_データ_最大値_太字_積算回転数.Name = "chk_データ_最大値_太字_積算回転数"
        Me.chk_データ_最大値_太字_積算回転数.UseVisualStyleBackColor = True
        '
        'lbl_データ_最大値_色_積算回転数
        '
        Me.lbl_データ_最大値_色_積算回転数.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_積算回転数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_積算回転数, "lbl_データ_最大値_色_積算回転数")
        Me.lbl_データ_最大値_色_積算回転数.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_積算回転数.Name = "lbl_データ_最大値_色_積算回転数"
        Me.lbl_データ_最大値_色_積算回転数.Tag = ""
        '
        'chk_データ_最大値_積算回転数
        '
        resources.ApplyResources(Me.chk_データ_最大値_積算回転数, "chk_データ_最大値_積算回転数")
        Me.chk_データ_最大値_積算回転数.Name = "chk_データ_最大値_積算回転数"
        Me.chk_データ_最大値_積算回転数.UseVisualStyleBackColor = True
        '
        'pnl_データ_最大値_羽根切回転数
        '
        Me.pnl_データ_最大値_羽根切回転数.Controls.Add(Me.chk_データ_最大値_太字_羽根切回転数)
        Me.pnl_データ_最大値_羽根切回転数.Controls.Add(Me.lbl_データ_最大値_色_羽根切回転数)
        Me.pnl_データ_最大値_羽根切回転数.Controls.Add(Me.chk_データ_最大値_羽根切回転数)
        resources.ApplyResources(Me.pnl_データ_最大値_羽根切回転数, "pnl_データ_最大値_羽根切回転数")
        Me.pnl_データ_最大値_羽根切回転数.Name = "pnl_データ_最大値_羽根切回転数"
        '
        'chk_データ_最大値_太字_羽根切回転数
        '
        resources.ApplyResources(Me.chk_データ_最大値_太字_羽根切回転数, "chk_データ_最大値_太字_羽根切回転数")
        Me.chk_データ_最大値_太字_羽根切回転数.Name = "chk_データ_最大値_太字_羽根切回転数"
        Me.chk_データ_最大値_太字_羽根切回転数.UseVisualStyleBackColor = True
        '
        'lbl_データ_最大値_色_羽根切回転数
        '
        Me.lbl_データ_最大値_色_羽根切回転数.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_羽根切回転数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_羽根切回転数, "lbl_データ_最大値_色_羽根切回転数")
        Me.lbl_データ_最大値_色_羽根切回転数.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_羽根切回転数.Name = "lbl_データ_最大値_色_羽根切回転数"
        Me.lbl_データ_最大値_色_羽根切回転数.Tag = ""
        '
        'chk_データ_最大値_羽根切回転数
        '
        resources.ApplyResources(Me.chk_データ_最大値_羽根切回転数, "chk_データ_最大値_羽根切回転数")
        Me.chk_データ_最大値_羽根切回転数.Name = "chk_データ_最大値_羽根切回転数"
        Me.chk_データ_最大値_羽根切回転数.UseVisualStyleBackColor = True
        '
        'pnl_データ_最大値_羽根切回数
        '
        Me.pnl_データ_最大値_羽根切回数.Controls.Add(Me.chk_データ_最大値_太字_羽根切回数)
        Me.pnl_データ_最大値_羽根切回数.Controls.Add(Me.lbl_データ_最大値_色_羽根切回数)
        Me.pnl_データ_最大値_羽根切回数.Controls.Add(Me.chk_データ_最大値_羽根切回数)
        resources.ApplyResources(Me.pnl_データ_最大値_羽根切回数, "pnl_データ_最大値_羽根切回数")
        Me.pnl_データ_最大値_羽根切回数.Name = "pnl_データ_最大値_羽根切回数"
        '
        'chk_データ_最大値_太字_羽根切回数
        '
        resources.ApplyResources(Me.chk_データ_最大値_太字_羽根切回数, "chk_データ_最大値_太字_羽根切回数")
        Me.chk_データ_最大値_太字_羽根切回数.Name = "chk_データ_最大値_太字_羽根切回数"
        Me.chk_データ_最大値_太字_羽根切回数.UseVisualStyleBackColor = True
        '
        'lbl_データ_最大値_色_羽根切回数
        '
        Me.lbl_データ_最大値_色_羽根切回数.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_羽根切回数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_羽根切回数, "lbl_データ_最大値_色_羽根切回数")
        Me.lbl_データ_最大値_色_羽根切回数.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_羽根切回数.Name = "lbl_データ_最大値_色_羽根切回数"
        Me.lbl_データ_最大値_色_羽根切回数.Tag = ""
        '
        'chk_データ_最大値_羽根切回数
        '
        resources.ApplyResources(Me.chk_データ_最大値_羽根切回数, "chk_データ_最大値_羽根切回数")
        Me.chk_データ_最大値_羽根切回数.Name = "chk_データ_最大値_羽根切回数"
        Me.chk_データ_最大値_羽根切回数.UseVisualStyleBackColor = True
        '
        'pnl_データ_最大値_回転トルク
        '
        Me.pnl_データ_最大値_回転トルク.Controls.Add(Me.chk_データ_最大値_太字_回転トルク)
        Me.pnl_データ_最大値_回転トルク.Controls.Add(Me.lbl_データ_最大値_色_回転トルク)
        Me.pnl_データ_最大値_回転トルク.Controls.Add(Me.chk_データ_最大値_回転トルク)
        resources.ApplyResources(Me.pnl_データ_最大値_回転トルク, "pnl_データ_最大値_回転トルク")
        Me.pnl_データ_最大値_回転トルク.Name = "pnl_データ_最大値_回転トルク"
        '
        'chk_データ_最大値_太字_回転トルク
        '
        resources.ApplyResources(Me.chk_データ_最大値_太字_回転トルク, "chk_データ_最大値_太字_回転トルク")
        Me.chk_データ_最大値_太字_回転トルク.Name = "chk_データ_最大値_太字_回転トルク"
        Me.chk_データ_最大値_太字_回転トルク.UseVisualStyleBackColor = True
        '
        'lbl_データ_最大値_色_回転トルク
        '
        Me.lbl_データ_最大値_色_回転トルク.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_回転トルク.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_回転トルク, "lbl_データ_最大値_色_回転トルク")
        Me.lbl_データ_最大値_色_回転トルク.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_回転トルク.Name = "lbl_データ_最大値_色_回転トルク"
        Me.lbl_データ_最大値_色_回転トルク.Tag = ""
        '
        'chk_データ_最大値_回転トルク
        '
        resources.ApplyResources(Me.chk_データ_最大値_回転トルク, "chk_データ_最大値_回転トルク")
        Me.chk_データ_最大値_回転トルク.Name = "chk_データ_最大値_回転トルク"
        Me.chk_データ_最大値_回転トルク.UseVisualStyleBackColor = True
        '
        'pnl_データ_最大値_圧入力
        '
        Me.pnl_データ_最大値_圧入力.Controls.Add(Me.chk_データ_最大値_太字_圧入力)
        Me.pnl_データ_最大値_圧入力.Controls.Add(Me.lbl_データ_最大値_色_圧入力)
        Me.pnl_データ_最大値_圧入力.Controls.Add(Me.chk_データ_最大値_圧入力)
        resources.ApplyResources(Me.pnl_データ_最大値_圧入力, "pnl_データ_最大値_圧入力")
        Me.pnl_データ_最大値_圧入力.Name = "pnl_データ_最大値_圧入力"
        '
        'chk_データ_最大値_太字_圧入力
        '
        resources.ApplyResources(Me.chk_データ_最大値_太字_圧入力, "chk_データ_最大値_太字_圧入力")
        Me.chk_データ_最大値_太字_圧入力.Name = "chk_データ_最大値_太字_圧入力"
        Me.chk_データ_最大値_太字_圧入力.UseVisualStyleBackColor = True
        '
        'lbl_データ_最大値_色_圧入力
        '
        Me.lbl_データ_最大値_色_圧入力.BackColor = System.Drawing.Color.Black
        Me.lbl_データ_最大値_色_圧入力.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_データ_最大値_色_圧入力, "lbl_データ_最大値_色_圧入力")
        Me.lbl_データ_最大値_色_圧入力.ForeColor = System.Drawing.Color.White
        Me.lbl_データ_最大値_色_圧入力.Name = "lbl_データ_最大値_色_圧入力"
        Me.lbl_データ_最大値_色_圧入力.Tag = ""
        '
        'chk_データ_最大値_圧入力
        '
        resources.ApplyResources(Me.chk_データ_最大値_圧入力, "chk_データ_最大値_圧入力")
        Me.chk_データ_最大値_圧入力.Name = "chk_データ_最大値_圧入力"
        Me.chk_データ_最大値_圧入力.UseVisualStyleBackColor = True
        '
        'chk_施工データ_電流
        '
        resources.ApplyResources(Me.chk_施工データ_電流, "chk_施工データ_電流")
        Me.chk_施工データ_電流.Name = "chk_施工データ_電流"
        Me.chk_施工データ_電流.UseVisualStyleBackColor = True
        '
        'pnl_データ_最小値_電流
        '
        Me.pnl_データ_最小値_電流.Controls.Add(Me.txt_施工データ_最小値_電流)
        Me.pnl_データ_最小値_電流.Controls.Add(Me.Label50)
        resources.ApplyResources(Me.pnl_データ_最小値_電流, "pnl_データ_最小値_電流")
        Me.pnl_データ_最小値_電流.Name = "pnl_データ_最小値_電流"
        '
        'txt_施工データ_最小値_電流
        '
        Me.txt_施工データ_最小値_電流.AllowDecimal = True
        Me.txt_施工データ_最小値_電流.ColoringOnEdit = False
        Me.txt_施工データ_最小値_電流.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工データ_最小値_電流.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工データ_最小値_電流.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工データ_最小値_電流.ColumnsLimitLineCount = 48
        Me.txt_施工データ_最小値_電流.ColumnsLimitLineVisible = False
        Me.txt_施工データ_最小値_電流.Comma = False
        Me.txt_施工データ_最小値_電流.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.[Return]}
        Me.txt_施工データ_最小値_電流.DoNotChangeColorAtDisable = False
        Me.txt_施工データ_最小値_電流.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工データ_最小値_電流.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NONE
        Me.txt_施工データ_最小値_電流.FixOddOrEvenValid = False
        Me.txt_施工データ_最小値_電流.FixPlace = CType(2, Short)
        Me.txt_施工データ_最小値_電流.FixPlaceValid = False
        Me.txt_施工データ_最小値_電流.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工データ_最小値_電流.FocusedColoring = True
        Me.txt_施工データ_最小値_電流.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工データ_最小値_電流, "txt_施工データ_最小値_電流")
        Me.txt_施工データ_最小値_電流.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数値
        Me.txt_施工データ_最小値_電流.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工データ_最小値_電流.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工データ_最小値_電流.Name = "txt_施工データ_最小値_電流"
        Me.txt_施工データ_最小値_電流.SelectAllAtMouseClick = False
        Me.ttp_main.SetToolTip(Me.txt_施工データ_最小値_電流, resources.GetString("txt_施工データ_最小値_電流.ToolTip"))
        Me.txt_施工データ_最小値_電流.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工データ_最小値_電流.YenMark = False
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'tab_施工グラフ
        '
        Me.tab_施工グラフ.BackColor = System.Drawing.SystemColors.Control
        Me.tab_施工グラフ.Controls.Add(Me.grp_施工グラフ_深度)
        Me.tab_施工グラフ.Controls.Add(Me.grp_施工グラフ_フィード速度)
        Me.tab_施工グラフ.Controls.Add(Me.grp_施工グラフ_瞬時流量)
        Me.tab_施工グラフ.Controls.Add(Me.grp_施工グラフ_積算流量)
        Me.tab_施工グラフ.Controls.Add(Me.grp_施工グラフ_回転数)
        Me.tab_施工グラフ.Controls.Add(Me.grp_施工グラフ_積算回転数)
        Me.tab_施工グラフ.Controls.Add(Me.grp_施工グラフ_回転トルク)
        Me.tab_施工グラフ.Controls.Add(Me.grp_施工グラフ_電流)
        Me.tab_施工グラフ.Controls.Add(Me.grp_施工グラフ_圧入力)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_電流)
        Me.tab_施工グラフ.Controls.Add(Me.Label43)
        Me.tab_施工グラフ.Controls.Add(Me.cbo_施工グラフ_折れ線テンション)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_グリッド描画)
        Me.tab_施工グラフ.Controls.Add(Me.Label39)
        Me.tab_施工グラフ.Controls.Add(Me.btn_施工グラフ_フォント_線色説明)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_区間データも)
        Me.tab_施工グラフ.Controls.Add(Me.GroupBox6)
        Me.tab_施工グラフ.Controls.Add(Me.GroupBox3)
        Me.tab_施工グラフ.Controls.Add(Me.grp_グラフ_背景色)
        Me.tab_施工グラフ.Controls.Add(Me.GroupBox2)
        Me.tab_施工グラフ.Controls.Add(Me.GroupBox1)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_圧入力)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_積算回転数)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_回転数)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_フィード速度)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_深度)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_積算流量)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_瞬時流量)
        Me.tab_施工グラフ.Controls.Add(Me.chk_施工グラフ_回転トルク)
        resources.ApplyResources(Me.tab_施工グラフ, "tab_施工グラフ")
        Me.tab_施工グラフ.Name = "tab_施工グラフ"
        '
        'grp_施工グラフ_電流
        '
        Me.grp_施工グラフ_電流.Controls.Add(Me.chk_施工グラフ_最大値_電流)
        Me.grp_施工グラフ_電流.Controls.Add(Me.btn_施工グラフ_フォント_電流)
        Me.grp_施工グラフ_電流.Controls.Add(Me.cbo_施工グラフ_最大値_電流)
        Me.grp_施工グラフ_電流.Controls.Add(Me.Label51)
        Me.grp_施工グラフ_電流.Controls.Add(Me.cbo_施工グラフ_線種_電流)
        Me.grp_施工グラフ_電流.Controls.Add(Me.Label52)
        Me.grp_施工グラフ_電流.Controls.Add(Me.Label53)
        Me.grp_施工グラフ_電流.Controls.Add(Me.txt_施工グラフ_線幅_電流)
        Me.grp_施工グラフ_電流.Controls.Add(Me.lbl_施工グラフ_印刷色_電流)
        Me.grp_施工グラフ_電流.Controls.Add(Me.lbl_施工グラフ_表示色_電流)
        resources.ApplyResources(Me.grp_施工グラフ_電流, "grp_施工グラフ_電流")
        Me.grp_施工グラフ_電流.Name = "grp_施工グラフ_電流"
        Me.grp_施工グラフ_電流.TabStop = False
        '
        'chk_施工グラフ_最大値_電流
        '
        resources.ApplyResources(Me.chk_施工グラフ_最大値_電流, "chk_施工グラフ_最大値_電流")
        Me.chk_施工グラフ_最大値_電流.Name = "chk_施工グラフ_最大値_電流"
        Me.ttp_main.SetToolTip(Me.chk_施工グラフ_最大値_電流, resources.GetString("chk_施工グラフ_最大値_電流.ToolTip"))
        Me.chk_施工グラフ_最大値_電流.UseVisualStyleBackColor = True
        '
        'btn_施工グラフ_フォント_電流
        '
        resources.ApplyResources(Me.btn_施工グラフ_フォント_電流, "btn_施工グラフ_フォント_電流")
        Me.btn_施工グラフ_フォント_電流.Name = "btn_施工グラフ_フォント_電流"
        Me.ttp_main.SetToolTip(Me.btn_施工グラフ_フォント_電流, resources.GetString("btn_施工グラフ_フォント_電流.ToolTip"))
        Me.btn_施工グラフ_フォント_電流.UseVisualStyleBackColor = True
        '
        'cbo_施工グラフ_最大値_電流
        '
        Me.cbo_施工グラフ_最大値_電流.FormattingEnabled = True
        Me.cbo_施工グラフ_最大値_電流.Items.AddRange(New Object() {resources.GetString("cbo_施工グラフ_最大値_電流.Items"), resources.GetString("cbo_施工グラフ_最大値_電流.Items1"), resources.GetString("cbo_施工グラフ_最大値_電流.Items2"), resources.GetString("cbo_施工グラフ_最大値_電流.Items3"), resources.GetString("cbo_施工グラフ_最大値_電流.Items4"), resources.GetString("cbo_施工グラフ_最大値_電流.Items5"), resources.GetString("cbo_施工グラフ_最大値_電流.Items6"), resources.GetString("cbo_施工グラフ_最大値_電流.Items7"), resources.GetString("cbo_施工グラフ_最大値_電流.Items8"), resources.GetString("cbo_施工グラフ_最大値_電流.Items9")})
        resources.ApplyResources(Me.cbo_施工グラフ_最大値_電流, "cbo_施工グラフ_最大値_電流")
        Me.cbo_施工グラフ_最大値_電流.Name = "cbo_施工グラフ_最大値_電流"
        Me.ttp_main.SetToolTip(Me.cbo_施工グラフ_最大値_電流, resources.GetString("cbo_施工グラフ_最大値_電流.ToolTip"))
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'cbo_施工グラフ_線種_電流
        '
        Me.cbo_施工グラフ_線種_電流.CancelKeypressEnabled = True
        Me.cbo_施工グラフ_線種_電流.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_施工グラフ_線種_電流.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_施工グラフ_線種_電流.FocusedColoring = True
        Me.cbo_施工グラフ_線種_電流.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_施工グラフ_線種_電流.FormattingEnabled = True
        Me.cbo_施工グラフ_線種_電流.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.選択
        resources.ApplyResources(Me.cbo_施工グラフ_線種_電流, "cbo_施工グラフ_線種_電流")
        Me.cbo_施工グラフ_線種_電流.Name = "cbo_施工グラフ_線種_電流"
        Me.cbo_施工グラフ_線種_電流.SelectAllAtMouseClick = False
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'txt_施工グラフ_線幅_電流
        '
        Me.txt_施工グラフ_線幅_電流.AllowDecimal = True
        Me.txt_施工グラフ_線幅_電流.ColoringOnEdit = False
        Me.txt_施工グラフ_線幅_電流.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_施工グラフ_線幅_電流.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_施工グラフ_線幅_電流.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工グラフ_線幅_電流.ColumnsLimitLineCount = 48
        Me.txt_施工グラフ_線幅_電流.ColumnsLimitLineVisible = False
        Me.txt_施工グラフ_線幅_電流.Comma = False
        Me.txt_施工グラフ_線幅_電流.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.[Return]}
        Me.txt_施工グラフ_線幅_電流.DoNotChangeColorAtDisable = False
        Me.txt_施工グラフ_線幅_電流.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_施工グラフ_線幅_電流.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.NONE
        Me.txt_施工グラフ_線幅_電流.FixOddOrEvenValid = False
        Me.txt_施工グラフ_線幅_電流.FixPlace = CType(2, Short)
        Me.txt_施工グラフ_線幅_電流.FixPlaceValid = False
        Me.txt_施工グラフ_線幅_電流.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工グラフ_線幅_電流.FocusedColoring = True
        Me.txt_施工グラフ_線幅_電流.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_施工グラフ_線幅_電流, "txt_施工グラフ_線幅_電流")
        Me.txt_施工グラフ_線幅_電流.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.数値
        Me.txt_施工グラフ_線幅_電流.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_施工グラフ_線幅_電流.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_施工グラフ_線幅_電流.Name = "txt_施工グラフ_線幅_電流"
        Me.txt_施工グラフ_線幅_電流.SelectAllAtMouseClick = False
    End Sub

End Class
