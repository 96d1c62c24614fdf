Partial Class PileRepSettingsForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PileRepSettingsForm))
        Me.txt_施工グラフ_線幅_電流.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_施工グラフ_線幅_電流.YenMark = False
        Me.lbl_施工グラフ_印刷色_電流.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_印刷色_電流, "lbl_施工グラフ_印刷色_電流")
        Me.lbl_施工グラフ_印刷色_電流.Name = "lbl_施工グラフ_印刷色_電流"
        Me.lbl_施工グラフ_表示色_電流.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_表示色_電流, "lbl_施工グラフ_表示色_電流")
        Me.lbl_施工グラフ_表示色_電流.Name = "lbl_施工グラフ_表示色_電流"
        resources.ApplyResources(Me.chk_施工グラフ_電流, "chk_施工グラフ_電流")
        Me.chk_施工グラフ_電流.Name = "chk_施工グラフ_電流"
        Me.chk_施工グラフ_電流.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        Me.cbo_施工グラフ_折れ線テンション.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_施工グラフ_折れ線テンション.FormattingEnabled = True
        resources.ApplyResources(Me.cbo_施工グラフ_折れ線テンション, "cbo_施工グラフ_折れ線テンション")
        Me.cbo_施工グラフ_折れ線テンション.Name = "cbo_施工グラフ_折れ線テンション"
        resources.ApplyResources(Me.chk_施工グラフ_グリッド描画, "chk_施工グラフ_グリッド描画")
        Me.chk_施工グラフ_グリッド描画.Name = "chk_施工グラフ_グリッド描画"
        Me.chk_施工グラフ_グリッド描画.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Name = "Label39"
        resources.ApplyResources(Me.btn_施工グラフ_フォント_線色説明, "btn_施工グラフ_フォント_線色説明")
        Me.btn_施工グラフ_フォント_線色説明.Name = "btn_施工グラフ_フォント_線色説明"
        Me.btn_施工グラフ_フォント_線色説明.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_施工グラフ_区間データも, "chk_施工グラフ_区間データも")
        Me.chk_施工グラフ_区間データも.Name = "chk_施工グラフ_区間データも"
        Me.chk_施工グラフ_区間データも.UseVisualStyleBackColor = True
        Me.GroupBox6.Controls.Add(Me.btn_施工グラフ_フォント_フッター)
        Me.GroupBox6.Controls.Add(Me.chk_施工グラフ_フッター_最大トルク)
        Me.GroupBox6.Controls.Add(Me.chk_施工グラフ_フッター_積算流量)
        Me.GroupBox6.Controls.Add(Me.chk_施工グラフ_フッター_最大深度)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        resources.ApplyResources(Me.btn_施工グラフ_フォント_フッター, "btn_施工グラフ_フォント_フッター")
        Me.btn_施工グラフ_フォント_フッター.Name = "btn_施工グラフ_フォント_フッター"
        Me.btn_施工グラフ_フォント_フッター.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_施工グラフ_フッター_最大トルク, "chk_施工グラフ_フッター_最大トルク")
        Me.chk_施工グラフ_フッター_最大トルク.Name = "chk_施工グラフ_フッター_最大トルク"
        Me.chk_施工グラフ_フッター_最大トルク.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_施工グラフ_フッター_積算流量, "chk_施工グラフ_フッター_積算流量")
        Me.chk_施工グラフ_フッター_積算流量.Name = "chk_施工グラフ_フッター_積算流量"
        Me.chk_施工グラフ_フッター_積算流量.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_施工グラフ_フッター_最大深度, "chk_施工グラフ_フッター_最大深度")
        Me.chk_施工グラフ_フッター_最大深度.Name = "chk_施工グラフ_フッター_最大深度"
        Me.chk_施工グラフ_フッター_最大深度.UseVisualStyleBackColor = True
        Me.GroupBox3.Controls.Add(Me.chk_施工グラフ_ヘッダーゼロ埋め)
        Me.GroupBox3.Controls.Add(Me.chk_施工グラフ_施工時間)
        Me.GroupBox3.Controls.Add(Me.btn_施工グラフ_フォント_ヘッダー)
        Me.GroupBox3.Controls.Add(Me.chk_施工グラフ_施工日時)
        Me.GroupBox3.Controls.Add(Me.chk_施工グラフ_杭番)
        Me.GroupBox3.Controls.Add(Me.chk_施工グラフ_号棟)
        Me.GroupBox3.Controls.Add(Me.chk_施工グラフ_担当)
        Me.GroupBox3.Controls.Add(Me.chk_施工グラフ_現場)
        Me.GroupBox3.Controls.Add(Me.grp_施工グラフ_施工日時)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        resources.ApplyResources(Me.chk_施工グラフ_ヘッダーゼロ埋め, "chk_施工グラフ_ヘッダーゼロ埋め")
        Me.chk_施工グラフ_ヘッダーゼロ埋め.Name = "chk_施工グラフ_ヘッダーゼロ埋め"
        Me.ttp_main.SetToolTip(Me.chk_施工グラフ_ヘッダーゼロ埋め, resources.GetString("chk_施工グラフ_ヘッダーゼロ埋め.ToolTip"))
        Me.chk_施工グラフ_ヘッダーゼロ埋め.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_施工グラフ_施工時間, "chk_施工グラフ_施工時間")
        Me.chk_施工グラフ_施工時間.Name = "chk_施工グラフ_施工時間"
        Me.chk_施工グラフ_施工時間.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_施工グラフ_フォント_ヘッダー, "btn_施工グラフ_フォント_ヘッダー")
        Me.btn_施工グラフ_フォント_ヘッダー.Name = "btn_施工グラフ_フォント_ヘッダー"
        Me.btn_施工グラフ_フォント_ヘッダー.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_施工グラフ_施工日時, "chk_施工グラフ_施工日時")
        Me.chk_施工グラフ_施工日時.Name = "chk_施工グラフ_施工日時"
        Me.chk_施工グラフ_施工日時.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_施工グラフ_杭番, "chk_施工グラフ_杭番")
        Me.chk_施工グラフ_杭番.Name = "chk_施工グラフ_杭番"
        Me.chk_施工グラフ_杭番.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_施工グラフ_号棟, "chk_施工グラフ_号棟")
        Me.chk_施工グラフ_号棟.Name = "chk_施工グラフ_号棟"
        Me.chk_施工グラフ_号棟.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_施工グラフ_担当, "chk_施工グラフ_担当")
        Me.chk_施工グラフ_担当.Name = "chk_施工グラフ_担当"
        Me.chk_施工グラフ_担当.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_施工グラフ_現場, "chk_施工グラフ_現場")
        Me.chk_施工グラフ_現場.Name = "chk_施工グラフ_現場"
        Me.chk_施工グラフ_現場.UseVisualStyleBackColor = True
        Me.grp_施工グラフ_施工日時.Controls.Add(Me.rdo_施工グラフ_日付のみ)
        Me.grp_施工グラフ_施工日時.Controls.Add(Me.rdo_施工グラフ_日付と時間)
        resources.ApplyResources(Me.grp_施工グラフ_施工日時, "grp_施工グラフ_施工日時")
        Me.grp_施工グラフ_施工日時.Name = "grp_施工グラフ_施工日時"
        Me.grp_施工グラフ_施工日時.TabStop = False
        resources.ApplyResources(Me.rdo_施工グラフ_日付のみ, "rdo_施工グラフ_日付のみ")
        Me.rdo_施工グラフ_日付のみ.Checked = True
        Me.rdo_施工グラフ_日付のみ.Name = "rdo_施工グラフ_日付のみ"
        Me.rdo_施工グラフ_日付のみ.TabStop = True
        Me.rdo_施工グラフ_日付のみ.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.rdo_施工グラフ_日付と時間, "rdo_施工グラフ_日付と時間")
        Me.rdo_施工グラフ_日付と時間.Name = "rdo_施工グラフ_日付と時間"
        Me.rdo_施工グラフ_日付と時間.UseVisualStyleBackColor = True
        Me.grp_グラフ_背景色.Controls.Add(Me.lbl_施工グラフ_背景色)
        resources.ApplyResources(Me.grp_グラフ_背景色, "grp_グラフ_背景色")
        Me.grp_グラフ_背景色.Name = "grp_グラフ_背景色"
        Me.grp_グラフ_背景色.TabStop = False
        Me.lbl_施工グラフ_背景色.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_施工グラフ_背景色, "lbl_施工グラフ_背景色")
        Me.lbl_施工グラフ_背景色.Name = "lbl_施工グラフ_背景色"
        Me.GroupBox2.Controls.Add(Me.rdo_施工グラフ_個別表示)
        Me.GroupBox2.Controls.Add(Me.rdo_施工グラフ_集約表示)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        resources.ApplyResources(Me.rdo_施工グラフ_個別表示, "rdo_施工グラフ_個別表示")
        Me.rdo_施工グラフ_個別表示.Name = "rdo_施工グラフ_個別表示"
        Me.rdo_施工グラフ_個別表示.TabStop = True
        Me.rdo_施工グラフ_個別表示.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.rdo_施工グラフ_集約表示, "rdo_施工グラフ_集約表示")
        Me.rdo_施工グラフ_集約表示.Checked = True
        Me.rdo_施工グラフ_集約表示.Name = "rdo_施工グラフ_集約表示"
        Me.rdo_施工グラフ_集約表示.TabStop = True
        Me.rdo_施工グラフ_集約表示.UseVisualStyleBackColor = True
        Me.GroupBox1.Controls.Add(Me.btn_施工グラフ_フォント_パラメータ軸)
        Me.GroupBox1.Controls.Add(Me.rdo_施工グラフ_対時間)
        Me.GroupBox1.Controls.Add(Me.rdo_施工グラフ_対深度)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        resources.ApplyResources(Me.btn_施工グラフ_フォント_パラメータ軸, "btn_施工グラフ_フォント_パラメータ軸")
        Me.btn_施工グラフ_フォント_パラメータ軸.Name = "btn_施工グラフ_フォント_パラメータ軸"
        Me.btn_施工グラフ_フォント_パラメータ軸.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.rdo_施工グラフ_対時間, "rdo_施工グラフ_対時間")
        Me.rdo_施工グラフ_対時間.Checked = True
        Me.rdo_施工グラフ_対時間.Name = "rdo_施工グラフ_対時間"
        Me.rdo_施工グラフ_対時間.TabStop = True
        Me.rdo_施工グラフ_対時間.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.rdo_施工グラフ_対深度, "rdo_施工グラフ_対深度")
        Me.rdo_施工グラフ_対深度.Name = "rdo_施工グラフ_対深度"
        Me.rdo_施工グラフ_対深度.UseVisualStyleBackColor = True
        Me.tab_区間グラフ.BackColor = System.Drawing.SystemColors.Control
        Me.tab_区間グラフ.Controls.Add(Me.grp_区間グラフ_小数点桁数)
        Me.tab_区間グラフ.Controls.Add(Me.chk_区間グラフ_小数点表示)
        Me.tab_区間グラフ.Controls.Add(Me.Label40)
        Me.tab_区間グラフ.Controls.Add(Me.Label45)
        Me.tab_区間グラフ.Controls.Add(Me.chk_区間グラフ_深度一致線描画)
        Me.tab_区間グラフ.Controls.Add(Me.grp_区間グラフ_深度一致線描画)
        Me.tab_区間グラフ.Controls.Add(Me.btn_区間グラフ_TOTALデータ値フォント)
        Me.tab_区間グラフ.Controls.Add(Me.btn_区間グラフ_TOTALラベルフォント)
        Me.tab_区間グラフ.Controls.Add(Me.Label38)
        Me.tab_区間グラフ.Controls.Add(Me.chk_区間グラフ_TOTAL描画)
        Me.tab_区間グラフ.Controls.Add(Me.lbl_区間グラフ_区間羽根切色)
        Me.tab_区間グラフ.Controls.Add(Me.lbl_区間グラフ_区間流量色)
        Me.tab_区間グラフ.Controls.Add(Me.btn_区間グラフ_目盛フォント)
        Me.tab_区間グラフ.Controls.Add(Me.btn_区間グラフ_データ値フォント)
        Me.tab_区間グラフ.Controls.Add(Me.btn_区間グラフ_カラムヘッダーフォント)
        Me.tab_区間グラフ.Controls.Add(Me.Label26)
        resources.ApplyResources(Me.tab_区間グラフ, "tab_区間グラフ")
        Me.tab_区間グラフ.Name = "tab_区間グラフ"
        Me.grp_区間グラフ_小数点桁数.Controls.Add(Me.Label54)
        Me.grp_区間グラフ_小数点桁数.Controls.Add(Me.Label55)
        Me.grp_区間グラフ_小数点桁数.Controls.Add(Me.cbo_区間グラフ_小数点桁数)
        resources.ApplyResources(Me.grp_区間グラフ_小数点桁数, "grp_区間グラフ_小数点桁数")
        Me.grp_区間グラフ_小数点桁数.Name = "grp_区間グラフ_小数点桁数"
        Me.grp_区間グラフ_小数点桁数.TabStop = False
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        Me.cbo_区間グラフ_小数点桁数.CancelKeypressEnabled = True
        Me.cbo_区間グラフ_小数点桁数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_区間グラフ_小数点桁数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_区間グラフ_小数点桁数.FocusedColoring = True
        Me.cbo_区間グラフ_小数点桁数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_区間グラフ_小数点桁数.FormattingEnabled = True
        Me.cbo_区間グラフ_小数点桁数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Text
        resources.ApplyResources(Me.cbo_区間グラフ_小数点桁数, "cbo_区間グラフ_小数点桁数")
        Me.cbo_区間グラフ_小数点桁数.Name = "cbo_区間グラフ_小数点桁数"
        Me.cbo_区間グラフ_小数点桁数.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.chk_区間グラフ_小数点表示, "chk_区間グラフ_小数点表示")
        Me.chk_区間グラフ_小数点表示.Name = "chk_区間グラフ_小数点表示"
        Me.chk_区間グラフ_小数点表示.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Name = "Label40"
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        resources.ApplyResources(Me.chk_区間グラフ_深度一致線描画, "chk_区間グラフ_深度一致線描画")
        Me.chk_区間グラフ_深度一致線描画.Name = "chk_区間グラフ_深度一致線描画"
        Me.chk_区間グラフ_深度一致線描画.UseVisualStyleBackColor = True
        Me.grp_区間グラフ_深度一致線描画.Controls.Add(Me.cbo_区間グラフ_深度一致線線種)
        Me.grp_区間グラフ_深度一致線描画.Controls.Add(Me.Label41)
        Me.grp_区間グラフ_深度一致線描画.Controls.Add(Me.Label42)
        Me.grp_区間グラフ_深度一致線描画.Controls.Add(Me.txt_区間グラフ_深度一致線幅)
        Me.grp_区間グラフ_深度一致線描画.Controls.Add(Me.lbl_区間グラフ_深度一致線色)
        resources.ApplyResources(Me.grp_区間グラフ_深度一致線描画, "grp_区間グラフ_深度一致線描画")
        Me.grp_区間グラフ_深度一致線描画.Name = "grp_区間グラフ_深度一致線描画"
        Me.grp_区間グラフ_深度一致線描画.TabStop = False
        Me.cbo_区間グラフ_深度一致線線種.CancelKeypressEnabled = True
        Me.cbo_区間グラフ_深度一致線線種.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_区間グラフ_深度一致線線種.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_区間グラフ_深度一致線線種.FocusedColoring = True
        Me.cbo_区間グラフ_深度一致線線種.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_区間グラフ_深度一致線線種.FormattingEnabled = True
        Me.cbo_区間グラフ_深度一致線線種.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Text
        resources.ApplyResources(Me.cbo_区間グラフ_深度一致線線種, "cbo_区間グラフ_深度一致線線種")
        Me.cbo_区間グラフ_深度一致線線種.Name = "cbo_区間グラフ_深度一致線線種"
        Me.cbo_区間グラフ_深度一致線線種.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        Me.txt_区間グラフ_深度一致線幅.AllowDecimal = True
        Me.txt_区間グラフ_深度一致線幅.ColoringOnEdit = False
        Me.txt_区間グラフ_深度一致線幅.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.txt_区間グラフ_深度一致線幅.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.txt_区間グラフ_深度一致線幅.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_区間グラフ_深度一致線幅.ColumnsLimitLineCount = 48
        Me.txt_区間グラフ_深度一致線幅.ColumnsLimitLineVisible = False
        Me.txt_区間グラフ_深度一致線幅.Comma = False
        Me.txt_区間グラフ_深度一致線幅.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.txt_区間グラフ_深度一致線幅.DoNotChangeColorAtDisable = False
        Me.txt_区間グラフ_深度一致線幅.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_区間グラフ_深度一致線幅.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.All
        Me.txt_区間グラフ_深度一致線幅.FixOddOrEvenValid = False
        Me.txt_区間グラフ_深度一致線幅.FixPlace = 2
        Me.txt_区間グラフ_深度一致線幅.FixPlaceValid = False
        Me.txt_区間グラフ_深度一致線幅.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_区間グラフ_深度一致線幅.FocusedColoring = True
        Me.txt_区間グラフ_深度一致線幅.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_区間グラフ_深度一致線幅, "txt_区間グラフ_深度一致線幅")
        Me.txt_区間グラフ_深度一致線幅.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.ByteAndSymbol
        Me.txt_区間グラフ_深度一致線幅.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_区間グラフ_深度一致線幅.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_区間グラフ_深度一致線幅.Name = "txt_区間グラフ_深度一致線幅"
        Me.txt_区間グラフ_深度一致線幅.SelectAllAtMouseClick = False
        Me.txt_区間グラフ_深度一致線幅.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_区間グラフ_深度一致線幅.YenMark = False
        Me.lbl_区間グラフ_深度一致線色.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lbl_区間グラフ_深度一致線色, "lbl_区間グラフ_深度一致線色")
        Me.lbl_区間グラフ_深度一致線色.Name = "lbl_区間グラフ_深度一致線色"
        resources.ApplyResources(Me.btn_区間グラフ_TOTALデータ値フォント, "btn_区間グラフ_TOTALデータ値フォント")
        Me.btn_区間グラフ_TOTALデータ値フォント.Name = "btn_区間グラフ_TOTALデータ値フォント"
        Me.btn_区間グラフ_TOTALデータ値フォント.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_区間グラフ_TOTALラベルフォント, "btn_区間グラフ_TOTALラベルフォント")
        Me.btn_区間グラフ_TOTALラベルフォント.Name = "btn_区間グラフ_TOTALラベルフォント"
        Me.btn_区間グラフ_TOTALラベルフォント.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.Red
        Me.Label38.Name = "Label38"
        resources.ApplyResources(Me.chk_区間グラフ_TOTAL描画, "chk_区間グラフ_TOTAL描画")
        Me.chk_区間グラフ_TOTAL描画.Name = "chk_区間グラフ_TOTAL描画"
        Me.chk_区間グラフ_TOTAL描画.UseVisualStyleBackColor = True
        Me.lbl_区間グラフ_区間羽根切色.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_区間グラフ_区間羽根切色.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lbl_区間グラフ_区間羽根切色, "lbl_区間グラフ_区間羽根切色")
        Me.lbl_区間グラフ_区間羽根切色.Name = "lbl_区間グラフ_区間羽根切色"
        Me.lbl_区間グラフ_区間流量色.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_区間グラフ_区間流量色.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lbl_区間グラフ_区間流量色, "lbl_区間グラフ_区間流量色")
        Me.lbl_区間グラフ_区間流量色.Name = "lbl_区間グラフ_区間流量色"
        resources.ApplyResources(Me.btn_区間グラフ_目盛フォント, "btn_区間グラフ_目盛フォント")
        Me.btn_区間グラフ_目盛フォント.Name = "btn_区間グラフ_目盛フォント"
        Me.btn_区間グラフ_目盛フォント.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_区間グラフ_データ値フォント, "btn_区間グラフ_データ値フォント")
        Me.btn_区間グラフ_データ値フォント.Name = "btn_区間グラフ_データ値フォント"
        Me.btn_区間グラフ_データ値フォント.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_区間グラフ_カラムヘッダーフォント, "btn_区間グラフ_カラムヘッダーフォント")
        Me.btn_区間グラフ_カラムヘッダーフォント.Name = "btn_区間グラフ_カラムヘッダーフォント"
        Me.btn_区間グラフ_カラムヘッダーフォント.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Name = "Label26"
        Me.tab_階層グラフ.BackColor = System.Drawing.SystemColors.Control
        Me.tab_階層グラフ.Controls.Add(Me.GroupBox7)
        Me.tab_階層グラフ.Controls.Add(Me.grp_階層グラフ_小数点桁数)
        Me.tab_階層グラフ.Controls.Add(Me.chk_階層グラフ_小数点表示)
        Me.tab_階層グラフ.Controls.Add(Me.GroupBox5)
        Me.tab_階層グラフ.Controls.Add(Me.lbl_階層_グラフ_ラベル枠色)
        Me.tab_階層グラフ.Controls.Add(Me.Label49)
        Me.tab_階層グラフ.Controls.Add(Me.cbo_階層_グラフ_グラフ種類)
        Me.tab_階層グラフ.Controls.Add(Me.btn_階層_グラフ_フォント)
        Me.tab_階層グラフ.Controls.Add(Me.Label48)
        Me.tab_階層グラフ.Controls.Add(Me.GroupBox4)
        Me.tab_階層グラフ.Controls.Add(Me.lbl_階層_グラフ_羽根切判定OK色)
        Me.tab_階層グラフ.Controls.Add(Me.lbl_階層_グラフ_流量判定OK色)
        Me.tab_階層グラフ.Controls.Add(Me.lbl_階層_グラフ_空掘色)
        resources.ApplyResources(Me.tab_階層グラフ, "tab_階層グラフ")
        Me.tab_階層グラフ.Name = "tab_階層グラフ"
        Me.GroupBox7.Controls.Add(Me.chk_階層_グラフ_フッター_積算羽根切)
        Me.GroupBox7.Controls.Add(Me.chk_階層_グラフ_フッター_積算流量)
        Me.GroupBox7.Controls.Add(Me.chk_階層_グラフ_フッター_左グラフ)
        Me.GroupBox7.Controls.Add(Me.chk_階層_グラフ_フッター_最大深度)
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        resources.ApplyResources(Me.chk_階層_グラフ_フッター_積算羽根切, "chk_階層_グラフ_フッター_積算羽根切")
        Me.chk_階層_グラフ_フッター_積算羽根切.Name = "chk_階層_グラフ_フッター_積算羽根切"
        Me.chk_階層_グラフ_フッター_積算羽根切.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_フッター_積算流量, "chk_階層_グラフ_フッター_積算流量")
        Me.chk_階層_グラフ_フッター_積算流量.Name = "chk_階層_グラフ_フッター_積算流量"
        Me.chk_階層_グラフ_フッター_積算流量.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_フッター_左グラフ, "chk_階層_グラフ_フッター_左グラフ")
        Me.chk_階層_グラフ_フッター_左グラフ.Name = "chk_階層_グラフ_フッター_左グラフ"
        Me.chk_階層_グラフ_フッター_左グラフ.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_フッター_最大深度, "chk_階層_グラフ_フッター_最大深度")
        Me.chk_階層_グラフ_フッター_最大深度.Name = "chk_階層_グラフ_フッター_最大深度"
        Me.chk_階層_グラフ_フッター_最大深度.UseVisualStyleBackColor = True
        Me.grp_階層グラフ_小数点桁数.Controls.Add(Me.Label56)
        Me.grp_階層グラフ_小数点桁数.Controls.Add(Me.Label57)
        Me.grp_階層グラフ_小数点桁数.Controls.Add(Me.cbo_階層グラフ_小数点桁数)
        resources.ApplyResources(Me.grp_階層グラフ_小数点桁数, "grp_階層グラフ_小数点桁数")
        Me.grp_階層グラフ_小数点桁数.Name = "grp_階層グラフ_小数点桁数"
        Me.grp_階層グラフ_小数点桁数.TabStop = False
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        Me.cbo_階層グラフ_小数点桁数.CancelKeypressEnabled = True
        Me.cbo_階層グラフ_小数点桁数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_階層グラフ_小数点桁数.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_階層グラフ_小数点桁数.FocusedColoring = True
        Me.cbo_階層グラフ_小数点桁数.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_階層グラフ_小数点桁数.FormattingEnabled = True
        Me.cbo_階層グラフ_小数点桁数.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Text
        resources.ApplyResources(Me.cbo_階層グラフ_小数点桁数, "cbo_階層グラフ_小数点桁数")
        Me.cbo_階層グラフ_小数点桁数.Name = "cbo_階層グラフ_小数点桁数"
        Me.cbo_階層グラフ_小数点桁数.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.chk_階層グラフ_小数点表示, "chk_階層グラフ_小数点表示")
        Me.chk_階層グラフ_小数点表示.Name = "chk_階層グラフ_小数点表示"
        Me.chk_階層グラフ_小数点表示.UseVisualStyleBackColor = True
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_ｾﾒﾝﾄ比重)
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_羽根枚数)
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_WC)
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_改良径)
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め)
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_施工時間)
        Me.GroupBox5.Controls.Add(Me.btn_階層_グラフ_ヘッダー_フォント)
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_施工日時)
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_杭番)
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_号棟)
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_担当)
        Me.GroupBox5.Controls.Add(Me.chk_階層_グラフ_ヘッダー_現場)
        Me.GroupBox5.Controls.Add(Me.grp_階層_グラフ_ヘッダー_施工日時)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_ｾﾒﾝﾄ比重, "chk_階層_グラフ_ヘッダー_ｾﾒﾝﾄ比重")
        Me.chk_階層_グラフ_ヘッダー_ｾﾒﾝﾄ比重.Name = "chk_階層_グラフ_ヘッダー_ｾﾒﾝﾄ比重"
        Me.chk_階層_グラフ_ヘッダー_ｾﾒﾝﾄ比重.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_羽根枚数, "chk_階層_グラフ_ヘッダー_羽根枚数")
        Me.chk_階層_グラフ_ヘッダー_羽根枚数.Name = "chk_階層_グラフ_ヘッダー_羽根枚数"
        Me.chk_階層_グラフ_ヘッダー_羽根枚数.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_WC, "chk_階層_グラフ_ヘッダー_WC")
        Me.chk_階層_グラフ_ヘッダー_WC.Name = "chk_階層_グラフ_ヘッダー_WC"
        Me.chk_階層_グラフ_ヘッダー_WC.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_改良径, "chk_階層_グラフ_ヘッダー_改良径")
        Me.chk_階層_グラフ_ヘッダー_改良径.Name = "chk_階層_グラフ_ヘッダー_改良径"
        Me.chk_階層_グラフ_ヘッダー_改良径.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め, "chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め")
        Me.chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め.Name = "chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め"
        Me.ttp_main.SetToolTip(Me.chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め, resources.GetString("chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め.ToolTip"))
        Me.chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_施工時間, "chk_階層_グラフ_ヘッダー_施工時間")
        Me.chk_階層_グラフ_ヘッダー_施工時間.Name = "chk_階層_グラフ_ヘッダー_施工時間"
        Me.chk_階層_グラフ_ヘッダー_施工時間.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.btn_階層_グラフ_ヘッダー_フォント, "btn_階層_グラフ_ヘッダー_フォント")
        Me.btn_階層_グラフ_ヘッダー_フォント.Name = "btn_階層_グラフ_ヘッダー_フォント"
        Me.btn_階層_グラフ_ヘッダー_フォント.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_施工日時, "chk_階層_グラフ_ヘッダー_施工日時")
        Me.chk_階層_グラフ_ヘッダー_施工日時.Name = "chk_階層_グラフ_ヘッダー_施工日時"
        Me.chk_階層_グラフ_ヘッダー_施工日時.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_杭番, "chk_階層_グラフ_ヘッダー_杭番")
        Me.chk_階層_グラフ_ヘッダー_杭番.Name = "chk_階層_グラフ_ヘッダー_杭番"
        Me.chk_階層_グラフ_ヘッダー_杭番.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_号棟, "chk_階層_グラフ_ヘッダー_号棟")
        Me.chk_階層_グラフ_ヘッダー_号棟.Name = "chk_階層_グラフ_ヘッダー_号棟"
        Me.chk_階層_グラフ_ヘッダー_号棟.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_担当, "chk_階層_グラフ_ヘッダー_担当")
        Me.chk_階層_グラフ_ヘッダー_担当.Name = "chk_階層_グラフ_ヘッダー_担当"
        Me.chk_階層_グラフ_ヘッダー_担当.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_ヘッダー_現場, "chk_階層_グラフ_ヘッダー_現場")
        Me.chk_階層_グラフ_ヘッダー_現場.Name = "chk_階層_グラフ_ヘッダー_現場"
        Me.chk_階層_グラフ_ヘッダー_現場.UseVisualStyleBackColor = True
        Me.grp_階層_グラフ_ヘッダー_施工日時.Controls.Add(Me.rdo_階層_グラフ_ヘッダー_日付のみ)
        Me.grp_階層_グラフ_ヘッダー_施工日時.Controls.Add(Me.rdo_階層_グラフ_ヘッダー_日付と時間)
        resources.ApplyResources(Me.grp_階層_グラフ_ヘッダー_施工日時, "grp_階層_グラフ_ヘッダー_施工日時")
        Me.grp_階層_グラフ_ヘッダー_施工日時.Name = "grp_階層_グラフ_ヘッダー_施工日時"
        Me.grp_階層_グラフ_ヘッダー_施工日時.TabStop = False
        resources.ApplyResources(Me.rdo_階層_グラフ_ヘッダー_日付のみ, "rdo_階層_グラフ_ヘッダー_日付のみ")
        Me.rdo_階層_グラフ_ヘッダー_日付のみ.Checked = True
        Me.rdo_階層_グラフ_ヘッダー_日付のみ.Name = "rdo_階層_グラフ_ヘッダー_日付のみ"
        Me.rdo_階層_グラフ_ヘッダー_日付のみ.TabStop = True
        Me.rdo_階層_グラフ_ヘッダー_日付のみ.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.rdo_階層_グラフ_ヘッダー_日付と時間, "rdo_階層_グラフ_ヘッダー_日付と時間")
        Me.rdo_階層_グラフ_ヘッダー_日付と時間.Name = "rdo_階層_グラフ_ヘッダー_日付と時間"
        Me.rdo_階層_グラフ_ヘッダー_日付と時間.UseVisualStyleBackColor = True
        Me.lbl_階層_グラフ_ラベル枠色.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_階層_グラフ_ラベル枠色.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lbl_階層_グラフ_ラベル枠色, "lbl_階層_グラフ_ラベル枠色")
        Me.lbl_階層_グラフ_ラベル枠色.Name = "lbl_階層_グラフ_ラベル枠色"
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        Me.cbo_階層_グラフ_グラフ種類.CancelKeypressEnabled = True
        Me.cbo_階層_グラフ_グラフ種類.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_階層_グラフ_グラフ種類.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_階層_グラフ_グラフ種類.FocusedColoring = True
        Me.cbo_階層_グラフ_グラフ種類.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_階層_グラフ_グラフ種類.FormattingEnabled = True
        Me.cbo_階層_グラフ_グラフ種類.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Text
        resources.ApplyResources(Me.cbo_階層_グラフ_グラフ種類, "cbo_階層_グラフ_グラフ種類")
        Me.cbo_階層_グラフ_グラフ種類.Name = "cbo_階層_グラフ_グラフ種類"
        Me.cbo_階層_グラフ_グラフ種類.SelectAllAtMouseClick = False
        resources.ApplyResources(Me.btn_階層_グラフ_フォント, "btn_階層_グラフ_フォント")
        Me.btn_階層_グラフ_フォント.Name = "btn_階層_グラフ_フォント"
        Me.btn_階層_グラフ_フォント.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.ForeColor = System.Drawing.Color.Blue
        Me.Label48.Name = "Label48"
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_添加量)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_階層)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_圧入力)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_回転トルク)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_積算羽根切)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_積算流量)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_実施羽根切2)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_実施羽根切1)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_実施流量2)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_実施流量1)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_貫入速度)
        Me.GroupBox4.Controls.Add(Me.chk_階層_グラフ_列_距離)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        resources.ApplyResources(Me.chk_階層_グラフ_列_添加量, "chk_階層_グラフ_列_添加量")
        Me.chk_階層_グラフ_列_添加量.Name = "chk_階層_グラフ_列_添加量"
        Me.chk_階層_グラフ_列_添加量.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_階層, "chk_階層_グラフ_列_階層")
        Me.chk_階層_グラフ_列_階層.Name = "chk_階層_グラフ_列_階層"
        Me.chk_階層_グラフ_列_階層.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_圧入力, "chk_階層_グラフ_列_圧入力")
        Me.chk_階層_グラフ_列_圧入力.Name = "chk_階層_グラフ_列_圧入力"
        Me.chk_階層_グラフ_列_圧入力.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_回転トルク, "chk_階層_グラフ_列_回転トルク")
        Me.chk_階層_グラフ_列_回転トルク.Name = "chk_階層_グラフ_列_回転トルク"
        Me.chk_階層_グラフ_列_回転トルク.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_積算羽根切, "chk_階層_グラフ_列_積算羽根切")
        Me.chk_階層_グラフ_列_積算羽根切.Name = "chk_階層_グラフ_列_積算羽根切"
        Me.chk_階層_グラフ_列_積算羽根切.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_積算流量, "chk_階層_グラフ_列_積算流量")
        Me.chk_階層_グラフ_列_積算流量.Name = "chk_階層_グラフ_列_積算流量"
        Me.chk_階層_グラフ_列_積算流量.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_実施羽根切2, "chk_階層_グラフ_列_実施羽根切2")
        Me.chk_階層_グラフ_列_実施羽根切2.Name = "chk_階層_グラフ_列_実施羽根切2"
        Me.chk_階層_グラフ_列_実施羽根切2.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_実施羽根切1, "chk_階層_グラフ_列_実施羽根切1")
        Me.chk_階層_グラフ_列_実施羽根切1.Name = "chk_階層_グラフ_列_実施羽根切1"
        Me.chk_階層_グラフ_列_実施羽根切1.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_実施流量2, "chk_階層_グラフ_列_実施流量2")
        Me.chk_階層_グラフ_列_実施流量2.Name = "chk_階層_グラフ_列_実施流量2"
        Me.chk_階層_グラフ_列_実施流量2.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_実施流量1, "chk_階層_グラフ_列_実施流量1")
        Me.chk_階層_グラフ_列_実施流量1.Name = "chk_階層_グラフ_列_実施流量1"
        Me.chk_階層_グラフ_列_実施流量1.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_貫入速度, "chk_階層_グラフ_列_貫入速度")
        Me.chk_階層_グラフ_列_貫入速度.Name = "chk_階層_グラフ_列_貫入速度"
        Me.chk_階層_グラフ_列_貫入速度.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.chk_階層_グラフ_列_距離, "chk_階層_グラフ_列_距離")
        Me.chk_階層_グラフ_列_距離.Name = "chk_階層_グラフ_列_距離"
        Me.chk_階層_グラフ_列_距離.UseVisualStyleBackColor = True
        Me.lbl_階層_グラフ_羽根切判定OK色.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_階層_グラフ_羽根切判定OK色.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lbl_階層_グラフ_羽根切判定OK色, "lbl_階層_グラフ_羽根切判定OK色")
        Me.lbl_階層_グラフ_羽根切判定OK色.Name = "lbl_階層_グラフ_羽根切判定OK色"
        Me.lbl_階層_グラフ_流量判定OK色.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_階層_グラフ_流量判定OK色.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lbl_階層_グラフ_流量判定OK色, "lbl_階層_グラフ_流量判定OK色")
        Me.lbl_階層_グラフ_流量判定OK色.Name = "lbl_階層_グラフ_流量判定OK色"
        Me.lbl_階層_グラフ_空掘色.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_階層_グラフ_空掘色.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lbl_階層_グラフ_空掘色, "lbl_階層_グラフ_空掘色")
        Me.lbl_階層_グラフ_空掘色.Name = "lbl_階層_グラフ_空掘色"
        Me.iml_Tab.ImageStream = CType(resources.GetObject("iml_Tab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Tab.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Tab.Images.SetKeyName(0, "data.ico")
        Me.iml_Tab.Images.SetKeyName(1, "graph.ico")
        Me.iml_Tab.Images.SetKeyName(2, "treat.ico")
        Me.ttp_main.IsBalloon = True
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.tbc_Main)
        Me.Panel1.Name = "Panel1"
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.Panel2.Controls.Add(Me.btn_初期値柱状)
        Me.Panel2.Controls.Add(Me.btn_初期値鋼管)
        Me.Panel2.Controls.Add(Me.btn_キャンセル)
        Me.Panel2.Controls.Add(Me.btn_OK)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        resources.ApplyResources(Me.chk_階層_グラフ_フッター_左グラフ_一致, "chk_階層_グラフ_フッター_左グラフ_一致")
        Me.chk_階層_グラフ_フッター_左グラフ_一致.Name = "chk_階層_グラフ_フッター_左グラフ_一致"
        Me.chk_階層_グラフ_フッター_左グラフ_一致.UseVisualStyleBackColor = True
        Me.GroupBox8.Controls.Add(Me.chk_階層_グラフ_フッター_左グラフ_一致)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.MinimizeBox = False
        Me.Name = "PileRepSettingsForm"
        Me.grp_施工グラフ_深度.ResumeLayout(False)
        Me.grp_施工グラフ_深度.PerformLayout()
        Me.grp_施工グラフ_フィード速度.ResumeLayout(False)
        Me.grp_施工グラフ_フィード速度.PerformLayout()
        Me.grp_施工グラフ_瞬時流量.ResumeLayout(False)
        Me.grp_施工グラフ_瞬時流量.PerformLayout()
        Me.grp_施工グラフ_積算流量.ResumeLayout(False)
        Me.grp_施工グラフ_積算流量.PerformLayout()
        Me.grp_施工グラフ_回転数.ResumeLayout(False)
        Me.grp_施工グラフ_回転数.PerformLayout()
        Me.grp_施工グラフ_積算回転数.ResumeLayout(False)
        Me.grp_施工グラフ_積算回転数.PerformLayout()
        Me.grp_施工グラフ_回転トルク.ResumeLayout(False)
        Me.grp_施工グラフ_回転トルク.PerformLayout()
        Me.grp_施工グラフ_圧入力.ResumeLayout(False)
        Me.grp_施工グラフ_圧入力.PerformLayout()
        Me.tbc_Main.ResumeLayout(False)
        Me.tab_施工データ.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.pnl_データ_最大値_電流.ResumeLayout(False)
        Me.pnl_データ_最大値_電流.PerformLayout()
        Me.SuperPanel3.ResumeLayout(False)
        Me.SuperPanel3.PerformLayout()
        Me.pnl_データ_最小値_圧入力.ResumeLayout(False)
        Me.pnl_データ_最小値_圧入力.PerformLayout()
        Me.pnl_データ_最小値_回転トルク.ResumeLayout(False)
        Me.pnl_データ_最小値_回転トルク.PerformLayout()
        Me.pnl_データ_最小値_羽根切回数.ResumeLayout(False)
        Me.pnl_データ_最小値_羽根切回数.PerformLayout()
        Me.pnl_データ_最小値_羽根切回転数.ResumeLayout(False)
        Me.pnl_データ_最小値_羽根切回転数.PerformLayout()
        Me.pnl_データ_最小値_積算回転数.ResumeLayout(False)
        Me.pnl_データ_最小値_積算回転数.PerformLayout()
        Me.pnl_データ_最小値_回転数.ResumeLayout(False)
        Me.pnl_データ_最小値_回転数.PerformLayout()
        Me.pnl_データ_最小値_積算流量.ResumeLayout(False)
        Me.pnl_データ_最小値_積算流量.PerformLayout()
        Me.pnl_データ_最小値_フィード速度.ResumeLayout(False)
        Me.pnl_データ_最小値_フィード速度.PerformLayout()
        Me.pnl_データ_最小値_瞬時流量.ResumeLayout(False)
        Me.pnl_データ_最小値_瞬時流量.PerformLayout()
        Me.pnl_データ_最小値_深度.ResumeLayout(False)
        Me.pnl_データ_最小値_深度.PerformLayout()
        Me.SuperPanel1.ResumeLayout(False)
        Me.SuperPanel1.PerformLayout()
        Me.SuperPanel2.ResumeLayout(False)
        Me.SuperPanel2.PerformLayout()
        Me.pnl_データ_最大値_深度.ResumeLayout(False)
        Me.pnl_データ_最大値_深度.PerformLayout()
        Me.pnl_データ_最大値_瞬時流量.ResumeLayout(False)
        Me.pnl_データ_最大値_瞬時流量.PerformLayout()
        Me.pnl_データ_最大値_フィード速度.ResumeLayout(False)
        Me.pnl_データ_最大値_フィード速度.PerformLayout()
        Me.pnl_データ_最大値_積算流量.ResumeLayout(False)
        Me.pnl_データ_最大値_積算流量.PerformLayout()
        Me.pnl_データ_最大値_回転数.ResumeLayout(False)
        Me.pnl_データ_最大値_回転数.PerformLayout()
        Me.pnl_データ_最大値_積算回転数.ResumeLayout(False)
        Me.pnl_データ_最大値_積算回転数.PerformLayout()
        Me.pnl_データ_最大値_羽根切回転数.ResumeLayout(False)
        Me.pnl_データ_最大値_羽根切回転数.PerformLayout()
        Me.pnl_データ_最大値_羽根切回数.ResumeLayout(False)
        Me.pnl_データ_最大値_羽根切回数.PerformLayout()
        Me.pnl_データ_最大値_回転トルク.ResumeLayout(False)
        Me.pnl_データ_最大値_回転トルク.PerformLayout()
        Me.pnl_データ_最大値_圧入力.ResumeLayout(False)
        Me.pnl_データ_最大値_圧入力.PerformLayout()
        Me.pnl_データ_最小値_電流.ResumeLayout(False)
        Me.pnl_データ_最小値_電流.PerformLayout()
        Me.tab_施工グラフ.ResumeLayout(False)
        Me.tab_施工グラフ.PerformLayout()
        Me.grp_施工グラフ_電流.ResumeLayout(False)
        Me.grp_施工グラフ_電流.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grp_施工グラフ_施工日時.ResumeLayout(False)
        Me.grp_施工グラフ_施工日時.PerformLayout()
        Me.grp_グラフ_背景色.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tab_区間グラフ.ResumeLayout(False)
        Me.tab_区間グラフ.PerformLayout()
        Me.grp_区間グラフ_小数点桁数.ResumeLayout(False)
        Me.grp_区間グラフ_小数点桁数.PerformLayout()
        Me.grp_区間グラフ_深度一致線描画.ResumeLayout(False)
        Me.grp_区間グラフ_深度一致線描画.PerformLayout()
        Me.tab_階層グラフ.ResumeLayout(False)
        Me.tab_階層グラフ.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.grp_階層グラフ_小数点桁数.ResumeLayout(False)
        Me.grp_階層グラフ_小数点桁数.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grp_階層_グラフ_ヘッダー_施工日時.ResumeLayout(False)
        Me.grp_階層_グラフ_ヘッダー_施工日時.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
