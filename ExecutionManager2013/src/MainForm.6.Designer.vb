Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.NumberTextBox1.ColoringOnEdit = False
        Me.NumberTextBox1.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.NumberTextBox1.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.NumberTextBox1.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.NumberTextBox1.ColumnsLimitLineCount = 48
        Me.NumberTextBox1.ColumnsLimitLineVisible = False
        Me.NumberTextBox1.Comma = False
        Me.NumberTextBox1.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.NumberTextBox1.DoNotChangeColorAtDisable = False
        Me.NumberTextBox1.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.NumberTextBox1.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.NumberTextBox1.FixOddOrEvenValid = False
        Me.NumberTextBox1.FixPlace = 2
        Me.NumberTextBox1.FixPlaceValid = True
        Me.NumberTextBox1.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.NumberTextBox1.FocusedColoring = False
        Me.NumberTextBox1.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.NumberTextBox1.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.SignNumber
        Me.NumberTextBox1.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.NumberTextBox1.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.NumberTextBox1.Name = "NumberTextBox1"
        Me.NumberTextBox1.ReadOnly = True
        Me.NumberTextBox1.SelectAllAtMouseClick = False
        Me.NumberTextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumberTextBox1.YenMark = False
        '
        'tim_更新通知
        '
        Me.tim_更新通知.Interval = 1000
        '
        'tim_toolTipClose
        '
        Me.tim_toolTipClose.Interval = 5000
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'SuperPanel1
        '
        Me.SuperPanel1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SuperPanel1, "SuperPanel1")
        Me.SuperPanel1.EndColor = System.Drawing.Color.Empty
        Me.SuperPanel1.Gradient = False
        Me.SuperPanel1.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Horizontal
        Me.SuperPanel1.Name = "SuperPanel1"
        Me.SuperPanel1.StartColor = System.Drawing.Color.Empty
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.Controls.Add(Me.Button1)
        Me.Panel20.Controls.Add(Me.NumericUpDown1)
        Me.Panel20.Controls.Add(Me.Label66)
        Me.Panel20.Controls.Add(Me.Label67)
        Me.Panel20.Controls.Add(Me.Button2)
        resources.ApplyResources(Me.Panel20, "Panel20")
        Me.Panel20.Name = "Panel20"
        '
        'NumericUpDown1
        '
        resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Name = "Label67"
        '
        'NumberTextBox2
        '
        Me.NumberTextBox2.AllowDecimal = True
        Me.NumberTextBox2.ColoringOnEdit = False
        Me.NumberTextBox2.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.NumberTextBox2.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.NumberTextBox2.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.NumberTextBox2.ColumnsLimitLineCount = 48
        Me.NumberTextBox2.ColumnsLimitLineVisible = False
        Me.NumberTextBox2.Comma = False
        Me.NumberTextBox2.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.NumberTextBox2.DoNotChangeColorAtDisable = False
        Me.NumberTextBox2.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.NumberTextBox2.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.NumberTextBox2.FixOddOrEvenValid = False
        Me.NumberTextBox2.FixPlace = 2
        Me.NumberTextBox2.FixPlaceValid = False
        Me.NumberTextBox2.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.NumberTextBox2.FocusedColoring = True
        Me.NumberTextBox2.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.NumberTextBox2, "NumberTextBox2")
        Me.NumberTextBox2.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.SignNumber
        Me.NumberTextBox2.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.NumberTextBox2.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.NumberTextBox2.Name = "NumberTextBox2"
        Me.NumberTextBox2.SelectAllAtMouseClick = False
        Me.NumberTextBox2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumberTextBox2.YenMark = False
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'NumberTextBox3
        '
        Me.NumberTextBox3.AllowDecimal = True
        Me.NumberTextBox3.ColoringOnEdit = False
        Me.NumberTextBox3.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.NumberTextBox3.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.NumberTextBox3.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.NumberTextBox3.ColumnsLimitLineCount = 48
        Me.NumberTextBox3.ColumnsLimitLineVisible = False
        Me.NumberTextBox3.Comma = False
        Me.NumberTextBox3.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.NumberTextBox3.DoNotChangeColorAtDisable = False
        Me.NumberTextBox3.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.NumberTextBox3.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.NumberTextBox3.FixOddOrEvenValid = False
        Me.NumberTextBox3.FixPlace = 2
        Me.NumberTextBox3.FixPlaceValid = False
        Me.NumberTextBox3.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.NumberTextBox3.FocusedColoring = True
        Me.NumberTextBox3.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.NumberTextBox3, "NumberTextBox3")
        Me.NumberTextBox3.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.SignNumber
        Me.NumberTextBox3.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.NumberTextBox3.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.NumberTextBox3.Name = "NumberTextBox3"
        Me.NumberTextBox3.SelectAllAtMouseClick = False
        Me.NumberTextBox3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumberTextBox3.YenMark = False
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'SuperLabel1
        '
        Me.SuperLabel1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel1, "SuperLabel1")
        Me.SuperLabel1.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel1.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel1.Gradient = True
        Me.SuperLabel1.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel1.Name = "SuperLabel1"
        Me.SuperLabel1.StartColor = System.Drawing.Color.DarkGray
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.ForeColor = System.Drawing.Color.Black
        Me.Label70.Name = "Label70"
        '
        'SuperTextBox2
        '
        resources.ApplyResources(Me.SuperTextBox2, "SuperTextBox2")
        Me.SuperTextBox2.ColoringOnEdit = False
        Me.SuperTextBox2.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox2.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox2.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox2.ColumnsLimitLineCount = 48
        Me.SuperTextBox2.ColumnsLimitLineVisible = False
        Me.SuperTextBox2.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox2.DoNotChangeColorAtDisable = False
        Me.SuperTextBox2.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox2.FocusedColoring = True
        Me.SuperTextBox2.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.SuperTextBox2.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperTextBox2.Name = "SuperTextBox2"
        Me.SuperTextBox2.SelectAllAtMouseClick = False
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Name = "Label71"
        '
        'SuperComboBox1
        '
        resources.ApplyResources(Me.SuperComboBox1, "SuperComboBox1")
        Me.SuperComboBox1.CancelKeypressEnabled = True
        Me.SuperComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SuperComboBox1.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperComboBox1.FocusedColoring = True
        Me.SuperComboBox1.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.SuperComboBox1.FormattingEnabled = True
        Me.SuperComboBox1.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperComboBox1.Name = "SuperComboBox1"
        Me.SuperComboBox1.SelectAllAtMouseClick = False
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.ForeColor = System.Drawing.Color.Black
        Me.Label72.Name = "Label72"
        '
        'SuperTextBox3
        '
        resources.ApplyResources(Me.SuperTextBox3, "SuperTextBox3")
        Me.SuperTextBox3.ColoringOnEdit = False
        Me.SuperTextBox3.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox3.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox3.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox3.ColumnsLimitLineCount = 48
        Me.SuperTextBox3.ColumnsLimitLineVisible = False
        Me.SuperTextBox3.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox3.DoNotChangeColorAtDisable = False
        Me.SuperTextBox3.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox3.FocusedColoring = True
        Me.SuperTextBox3.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.SuperTextBox3.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperTextBox3.Name = "SuperTextBox3"
        Me.SuperTextBox3.SelectAllAtMouseClick = False
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.ForeColor = System.Drawing.Color.Black
        Me.Label73.Name = "Label73"
        '
        'SuperTextBox4
        '
        Me.SuperTextBox4.ColoringOnEdit = False
        Me.SuperTextBox4.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox4.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox4.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox4.ColumnsLimitLineCount = 48
        Me.SuperTextBox4.ColumnsLimitLineVisible = False
        Me.SuperTextBox4.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox4.DoNotChangeColorAtDisable = False
        Me.SuperTextBox4.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox4.FocusedColoring = True
        Me.SuperTextBox4.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.SuperTextBox4, "SuperTextBox4")
        Me.SuperTextBox4.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperTextBox4.Name = "SuperTextBox4"
        Me.SuperTextBox4.SelectAllAtMouseClick = False
        '
        'DateTextBox1
        '
        Me.DateTextBox1.ColoringOnEdit = False
        Me.DateTextBox1.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.DateTextBox1.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.DateTextBox1.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.DateTextBox1.ColumnsLimitLineCount = 48
        Me.DateTextBox1.ColumnsLimitLineVisible = False
        Me.DateTextBox1.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.DateTextBox1.Date = New Date(CType(0, Long))
        Me.DateTextBox1.DoNotChangeColorAtDisable = False
        Me.DateTextBox1.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.DateTextBox1.FocusedColoring = True
        Me.DateTextBox1.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.DateTextBox1, "DateTextBox1")
        Me.DateTextBox1.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Number
        Me.DateTextBox1.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        Me.DateTextBox1.Name = "DateTextBox1"
        Me.DateTextBox1.ReadOnly = True
        Me.DateTextBox1.SelectAllAtMouseClick = False
        Me.DateTextBox1.ShowDatePicker = True
        '
        'Label74
        '
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.ForeColor = System.Drawing.Color.Black
        Me.Label74.Name = "Label74"
        '
        'DateTextBox2
        '
        Me.DateTextBox2.ColoringOnEdit = False
        Me.DateTextBox2.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.DateTextBox2.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.DateTextBox2.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.DateTextBox2.ColumnsLimitLineCount = 48
        Me.DateTextBox2.ColumnsLimitLineVisible = False
        Me.DateTextBox2.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.DateTextBox2.Date = New Date(CType(0, Long))
        Me.DateTextBox2.DoNotChangeColorAtDisable = False
        Me.DateTextBox2.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.DateTextBox2.FocusedColoring = True
        Me.DateTextBox2.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.DateTextBox2, "DateTextBox2")
        Me.DateTextBox2.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Number
        Me.DateTextBox2.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        Me.DateTextBox2.Name = "DateTextBox2"
        Me.DateTextBox2.ReadOnly = True
        Me.DateTextBox2.SelectAllAtMouseClick = False
        Me.DateTextBox2.ShowDatePicker = True
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.Label75)
        resources.ApplyResources(Me.Panel22, "Panel22")
        Me.Panel22.Name = "Panel22"
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Name = "Label75"
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.Panel24, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel26, 1, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.Sheet1)
        Me.Panel24.Controls.Add(Me.SuperLabel17)
        resources.ApplyResources(Me.Panel24, "Panel24")
        Me.Panel24.Name = "Panel24"
        '
        'Sheet1
        '
        Me.Sheet1.AllowDrop = True
        Me.Sheet1.ContextMenuStrip = Me.cmn_CF柱状_読込先
        Me.Sheet1.Data = CType(resources.GetObject("Sheet1.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.Sheet1, "Sheet1")
        Me.Sheet1.Name = "Sheet1"
        '
        'SuperLabel17
        '
        Me.SuperLabel17.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel17, "SuperLabel17")
        Me.SuperLabel17.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel17.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel17.Gradient = True
        Me.SuperLabel17.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel17.Name = "SuperLabel17"
        Me.SuperLabel17.StartColor = System.Drawing.Color.DarkGray
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.TableLayoutPanel8)
        resources.ApplyResources(Me.Panel26, "Panel26")
        Me.Panel26.Name = "Panel26"
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.SuperPanel2, 0, 1)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'SuperPanel2
        '
        Me.SuperPanel2.Controls.Add(Me.Button5)
        Me.SuperPanel2.Controls.Add(Me.Button11)
        Me.SuperPanel2.Controls.Add(Me.Button12)
        Me.SuperPanel2.Controls.Add(Me.Button13)
        resources.ApplyResources(Me.SuperPanel2, "SuperPanel2")
        Me.SuperPanel2.EndColor = System.Drawing.Color.Empty
        Me.SuperPanel2.Gradient = False
        Me.SuperPanel2.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Horizontal
        Me.SuperPanel2.Name = "SuperPanel2"
        Me.SuperPanel2.StartColor = System.Drawing.Color.Empty
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.Sheet2)
        Me.Panel28.Controls.Add(Me.SuperLabel18)
        resources.ApplyResources(Me.Panel28, "Panel28")
        Me.Panel28.Name = "Panel28"
        '
        'Sheet2
        '
        Me.Sheet2.AllowDrop = True
        Me.Sheet2.ContextMenuStrip = Me.cmn_CF柱状_保存先
        Me.Sheet2.Data = CType(resources.GetObject("Sheet2.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.Sheet2, "Sheet2")
        Me.Sheet2.Name = "Sheet2"
        '
        'SuperLabel18
        '
        Me.SuperLabel18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel18, "SuperLabel18")
        Me.SuperLabel18.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel18.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel18.Gradient = True
        Me.SuperLabel18.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel18.Name = "SuperLabel18"
        Me.SuperLabel18.StartColor = System.Drawing.Color.DarkGray
        '
        'SuperPanel3
        '
        Me.SuperPanel3.BackColor = System.Drawing.SystemColors.Control
        Me.SuperPanel3.Controls.Add(Me.TableLayoutPanel9)
        resources.ApplyResources(Me.SuperPanel3, "SuperPanel3")
        Me.SuperPanel3.EndColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.SuperPanel3.Gradient = False
        Me.SuperPanel3.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperPanel3.Name = "SuperPanel3"
        Me.SuperPanel3.StartColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(249, Byte), Integer))
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.Panel29, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel30, 0, 1)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel29.Controls.Add(Me.Button14)
        Me.Panel29.Controls.Add(Me.NumericUpDown2)
        Me.Panel29.Controls.Add(Me.Label76)
        Me.Panel29.Controls.Add(Me.Label77)
        Me.Panel29.Controls.Add(Me.Button15)
        Me.Panel29.Controls.Add(Me.NumberTextBox4)
        Me.Panel29.Controls.Add(Me.Label78)
        Me.Panel29.Controls.Add(Me.NumberTextBox5)
        Me.Panel29.Controls.Add(Me.Label79)
        Me.Panel29.Controls.Add(Me.Button16)
        Me.Panel29.Controls.Add(Me.SuperTextBox5)
        Me.Panel29.Controls.Add(Me.SuperLabel19)
        Me.Panel29.Controls.Add(Me.Label80)
        Me.Panel29.Controls.Add(Me.SuperTextBox6)
        Me.Panel29.Controls.Add(Me.Label81)
        Me.Panel29.Controls.Add(Me.SuperComboBox2)
        Me.Panel29.Controls.Add(Me.Label82)
        Me.Panel29.Controls.Add(Me.SuperTextBox7)
        Me.Panel29.Controls.Add(Me.Label83)
        Me.Panel29.Controls.Add(Me.SuperTextBox8)
        Me.Panel29.Controls.Add(Me.DateTextBox5)
        Me.Panel29.Controls.Add(Me.Label84)
        Me.Panel29.Controls.Add(Me.DateTextBox6)
        Me.Panel29.Controls.Add(Me.Button17)
        resources.ApplyResources(Me.Panel29, "Panel29")
        Me.Panel29.Name = "Panel29"
        '
        'NumericUpDown2
        '
        resources.ApplyResources(Me.NumericUpDown2, "NumericUpDown2")
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Name = "Label77"
        '
        'NumberTextBox4
        '
        Me.NumberTextBox4.AllowDecimal = True
        Me.NumberTextBox4.ColoringOnEdit = False
        Me.NumberTextBox4.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.NumberTextBox4.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.NumberTextBox4.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.NumberTextBox4.ColumnsLimitLineCount = 48
        Me.NumberTextBox4.ColumnsLimitLineVisible = False
        Me.NumberTextBox4.Comma = False
        Me.NumberTextBox4.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.NumberTextBox4.DoNotChangeColorAtDisable = False
        Me.NumberTextBox4.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.NumberTextBox4.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.NumberTextBox4.FixOddOrEvenValid = False
        Me.NumberTextBox4.FixPlace = 2
        Me.NumberTextBox4.FixPlaceValid = False
        Me.NumberTextBox4.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.NumberTextBox4.FocusedColoring = True
        Me.NumberTextBox4.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.NumberTextBox4, "NumberTextBox4")
        Me.NumberTextBox4.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.SignNumber
        Me.NumberTextBox4.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.NumberTextBox4.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.NumberTextBox4.Name = "NumberTextBox4"
        Me.NumberTextBox4.SelectAllAtMouseClick = False
        Me.NumberTextBox4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumberTextBox4.YenMark = False
        '
        'Label78
        '
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.Name = "Label78"
        '
        'NumberTextBox5
        '
        Me.NumberTextBox5.AllowDecimal = True
        Me.NumberTextBox5.ColoringOnEdit = False
        Me.NumberTextBox5.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.NumberTextBox5.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.NumberTextBox5.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.NumberTextBox5.ColumnsLimitLineCount = 48
        Me.NumberTextBox5.ColumnsLimitLineVisible = False
        Me.NumberTextBox5.Comma = False
        Me.NumberTextBox5.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.NumberTextBox5.DoNotChangeColorAtDisable = False
        Me.NumberTextBox5.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.NumberTextBox5.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.NumberTextBox5.FixOddOrEvenValid = False
        Me.NumberTextBox5.FixPlace = 2
        Me.NumberTextBox5.FixPlaceValid = False
        Me.NumberTextBox5.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.NumberTextBox5.FocusedColoring = True
        Me.NumberTextBox5.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.NumberTextBox5, "NumberTextBox5")
        Me.NumberTextBox5.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.SignNumber
        Me.NumberTextBox5.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.NumberTextBox5.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.NumberTextBox5.Name = "NumberTextBox5"
        Me.NumberTextBox5.SelectAllAtMouseClick = False
        Me.NumberTextBox5.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumberTextBox5.YenMark = False
        '
        'Label79
        '
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'SuperLabel19
        '
        Me.SuperLabel19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel19, "SuperLabel19")
        Me.SuperLabel19.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel19.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel19.Gradient = True
        Me.SuperLabel19.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel19.Name = "SuperLabel19"
        Me.SuperLabel19.StartColor = System.Drawing.Color.DarkGray
        '
        'Label80
        '
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Name = "Label80"
        '
        'SuperTextBox6
        '
        resources.ApplyResources(Me.SuperTextBox6, "SuperTextBox6")
        Me.SuperTextBox6.ColoringOnEdit = False
        Me.SuperTextBox6.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox6.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox6.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox6.ColumnsLimitLineCount = 48
        Me.SuperTextBox6.ColumnsLimitLineVisible = False
        Me.SuperTextBox6.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox6.DoNotChangeColorAtDisable = False
        Me.SuperTextBox6.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox6.FocusedColoring = True
        Me.SuperTextBox6.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.SuperTextBox6.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperTextBox6.Name = "SuperTextBox6"
        Me.SuperTextBox6.SelectAllAtMouseClick = False
        '
        'Label81
        '
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Name = "Label81"
        '
        'SuperComboBox2
        '
        resources.ApplyResources(Me.SuperComboBox2, "SuperComboBox2")
        Me.SuperComboBox2.CancelKeypressEnabled = True
        Me.SuperComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SuperComboBox2.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperComboBox2.FocusedColoring = True
        Me.SuperComboBox2.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.SuperComboBox2.FormattingEnabled = True
        Me.SuperComboBox2.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperComboBox2.Name = "SuperComboBox2"
        Me.SuperComboBox2.SelectAllAtMouseClick = False
        '
        'Label82
        '
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Name = "Label82"
        '
        'SuperTextBox7
        '
        resources.ApplyResources(Me.SuperTextBox7, "SuperTextBox7")
        Me.SuperTextBox7.ColoringOnEdit = False
        Me.SuperTextBox7.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox7.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox7.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox7.ColumnsLimitLineCount = 48
        Me.SuperTextBox7.ColumnsLimitLineVisible = False
        Me.SuperTextBox7.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox7.DoNotChangeColorAtDisable = False
        Me.SuperTextBox7.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox7.FocusedColoring = True
        Me.SuperTextBox7.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.SuperTextBox7.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperTextBox7.Name = "SuperTextBox7"
        Me.SuperTextBox7.SelectAllAtMouseClick = False
        '
        'Label83
        '
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.ForeColor = System.Drawing.Color.Black
        Me.Label83.Name = "Label83"
        '
        'SuperTextBox8
        '
        Me.SuperTextBox8.ColoringOnEdit = False
        Me.SuperTextBox8.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.SuperTextBox8.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.SuperTextBox8.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.SuperTextBox8.ColumnsLimitLineCount = 48
        Me.SuperTextBox8.ColumnsLimitLineVisible = False
        Me.SuperTextBox8.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.SuperTextBox8.DoNotChangeColorAtDisable = False
        Me.SuperTextBox8.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.SuperTextBox8.FocusedColoring = True
        Me.SuperTextBox8.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.SuperTextBox8, "SuperTextBox8")
        Me.SuperTextBox8.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.SuperTextBox8.Name = "SuperTextBox8"
        Me.SuperTextBox8.SelectAllAtMouseClick = False
        '
        'DateTextBox5
        '
        Me.DateTextBox5.ColoringOnEdit = False
        Me.DateTextBox5.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.DateTextBox5.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.DateTextBox5.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.DateTextBox5.ColumnsLimitLineCount = 48
        Me.DateTextBox5.ColumnsLimitLineVisible = False
        Me.DateTextBox5.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.DateTextBox5.Date = New Date(CType(0, Long))
        Me.DateTextBox5.DoNotChangeColorAtDisable = False
        Me.DateTextBox5.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.DateTextBox5.FocusedColoring = True
        Me.DateTextBox5.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.DateTextBox5, "DateTextBox5")
        Me.DateTextBox5.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Number
        Me.DateTextBox5.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        Me.DateTextBox5.Name = "DateTextBox5"
        Me.DateTextBox5.ReadOnly = True
        Me.DateTextBox5.SelectAllAtMouseClick = False
        Me.DateTextBox5.ShowDatePicker = True
        '
        'Label84
        '
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.ForeColor = System.Drawing.Color.Black
        Me.Label84.Name = "Label84"
        '
        'DateTextBox6
        '
        Me.DateTextBox6.ColoringOnEdit = False
        Me.DateTextBox6.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.DateTextBox6.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.DateTextBox6.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.DateTextBox6.ColumnsLimitLineCount = 48
        Me.DateTextBox6.ColumnsLimitLineVisible = False
        Me.DateTextBox6.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.DateTextBox6.Date = New Date(CType(0, Long))
        Me.DateTextBox6.DoNotChangeColorAtDisable = False
        Me.DateTextBox6.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.DateTextBox6.FocusedColoring = True
        Me.DateTextBox6.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.DateTextBox6, "DateTextBox6")
        Me.DateTextBox6.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Number
        Me.DateTextBox6.InvalidateDate = New Date(1780, 1, 1, 0, 0, 0, 0)
        Me.DateTextBox6.Name = "DateTextBox6"
        Me.DateTextBox6.ReadOnly = True
        Me.DateTextBox6.SelectAllAtMouseClick = False
        Me.DateTextBox6.ShowDatePicker = True
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.Label85)
        Me.Panel30.Controls.Add(Me.TableLayoutPanel10)
        resources.ApplyResources(Me.Panel30, "Panel30")
        Me.Panel30.Name = "Panel30"
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label85, "Label85")
        Me.Label85.ForeColor = System.Drawing.Color.Black
        Me.Label85.Name = "Label85"
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.Panel31, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel32, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel33, 2, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.Sheet5)
        Me.Panel31.Controls.Add(Me.SuperLabel20)
        resources.ApplyResources(Me.Panel31, "Panel31")
        Me.Panel31.Name = "Panel31"
        '
        'Sheet5
        '
        Me.Sheet5.AllowDrop = True
        Me.Sheet5.ContextMenuStrip = Me.cmn_CF柱状_読込先
        Me.Sheet5.Data = CType(resources.GetObject("Sheet5.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.Sheet5, "Sheet5")
        Me.Sheet5.Name = "Sheet5"
        '
        'SuperLabel20
        '
        Me.SuperLabel20.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel20, "SuperLabel20")
        Me.SuperLabel20.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel20.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel20.Gradient = True
        Me.SuperLabel20.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel20.Name = "SuperLabel20"
        Me.SuperLabel20.StartColor = System.Drawing.Color.DarkGray
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.TableLayoutPanel11)
        resources.ApplyResources(Me.Panel32, "Panel32")
        Me.Panel32.Name = "Panel32"
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.SuperPanel4, 0, 1)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'SuperPanel4
        '
        Me.SuperPanel4.Controls.Add(Me.Button18)
        Me.SuperPanel4.Controls.Add(Me.Button19)
        Me.SuperPanel4.Controls.Add(Me.Button20)
        Me.SuperPanel4.Controls.Add(Me.Button21)
        resources.ApplyResources(Me.SuperPanel4, "SuperPanel4")
        Me.SuperPanel4.EndColor = System.Drawing.Color.Empty
        Me.SuperPanel4.Gradient = False
        Me.SuperPanel4.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Horizontal
        Me.SuperPanel4.Name = "SuperPanel4"
        Me.SuperPanel4.StartColor = System.Drawing.Color.Empty
        '
        'Panel33
        '
        Me.Panel33.Controls.Add(Me.Sheet6)
        Me.Panel33.Controls.Add(Me.SuperLabel21)
        resources.ApplyResources(Me.Panel33, "Panel33")
        Me.Panel33.Name = "Panel33"
        '
        'Sheet6
        '
        Me.Sheet6.AllowDrop = True
        Me.Sheet6.ContextMenuStrip = Me.cmn_CF柱状_保存先
        Me.Sheet6.Data = CType(resources.GetObject("Sheet6.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        resources.ApplyResources(Me.Sheet6, "Sheet6")
        Me.Sheet6.Name = "Sheet6"
        '
        'SuperLabel21
        '
        Me.SuperLabel21.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SuperLabel21, "SuperLabel21")
        Me.SuperLabel21.EndColor = System.Drawing.Color.Gainsboro
        Me.SuperLabel21.ForeColor = System.Drawing.Color.Black
        Me.SuperLabel21.Gradient = True
        Me.SuperLabel21.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Vertical
        Me.SuperLabel21.Name = "SuperLabel21"
        Me.SuperLabel21.StartColor = System.Drawing.Color.DarkGray
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator19, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripSeparator20, Me.ToolStripButton9, Me.ToolStripButton10})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton1
        '
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripButton2
        '
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        resources.ApplyResources(Me.ToolStripSeparator19, "ToolStripSeparator19")
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton4, "ToolStripButton4")
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'ToolStripButton5
        '
        resources.ApplyResources(Me.ToolStripButton5, "ToolStripButton5")
        Me.ToolStripButton5.Name = "ToolStripButton5"
        '
        'ToolStripButton6
        '
        resources.ApplyResources(Me.ToolStripButton6, "ToolStripButton6")
        Me.ToolStripButton6.Name = "ToolStripButton6"
        '
        'ToolStripButton7
        '
        resources.ApplyResources(Me.ToolStripButton7, "ToolStripButton7")
        Me.ToolStripButton7.Name = "ToolStripButton7"
        '
        'ToolStripButton8
        '
        resources.ApplyResources(Me.ToolStripButton8, "ToolStripButton8")
        Me.ToolStripButton8.Name = "ToolStripButton8"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        resources.ApplyResources(Me.ToolStripSeparator20, "ToolStripSeparator20")
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton9, "ToolStripButton9")
        Me.ToolStripButton9.Name = "ToolStripButton9"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton10, "ToolStripButton10")
        Me.ToolStripButton10.Name = "ToolStripButton10"
        '
        'SuperPanel6
        '
        Me.SuperPanel6.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SuperPanel6, "SuperPanel6")
        Me.SuperPanel6.EndColor = System.Drawing.Color.Empty
        Me.SuperPanel6.Gradient = False
        Me.SuperPanel6.GradientMode = TELVOTOR.LanriVik.Control.ExtGradientMode.Horizontal
        Me.SuperPanel6.Name = "SuperPanel6"
        Me.SuperPanel6.StartColor = System.Drawing.Color.Empty
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel34.Controls.Add(Me.Button22)
        Me.Panel34.Controls.Add(Me.NumericUpDown3)
        Me.Panel34.Controls.Add(Me.Label96)
        Me.Panel34.Controls.Add(Me.Label97)
        Me.Panel34.Controls.Add(Me.Button23)
        resources.ApplyResources(Me.Panel34, "Panel34")
        Me.Panel34.Name = "Panel34"
        '
        'NumericUpDown3
        '
        resources.ApplyResources(Me.NumericUpDown3, "NumericUpDown3")
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label96
        '
        resources.ApplyResources(Me.Label96, "Label96")
        Me.Label96.Name = "Label96"
        '
        'Label97
        '
        resources.ApplyResources(Me.Label97, "Label97")
        Me.Label97.ForeColor = System.Drawing.Color.Black
        Me.Label97.Name = "Label97"
        '
        'NumberTextBox6
        '
        Me.NumberTextBox6.AllowDecimal = True
        Me.NumberTextBox6.ColoringOnEdit = False
        Me.NumberTextBox6.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.NumberTextBox6.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.NumberTextBox6.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.NumberTextBox6.ColumnsLimitLineCount = 48
        Me.NumberTextBox6.ColumnsLimitLineVisible = False
        Me.NumberTextBox6.Comma = False
        Me.NumberTextBox6.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.NumberTextBox6.DoNotChangeColorAtDisable = False
        Me.NumberTextBox6.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.NumberTextBox6.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.NumberTextBox6.FixOddOrEvenValid = False
        Me.NumberTextBox6.FixPlace = 2
        Me.NumberTextBox6.FixPlaceValid = False
        Me.NumberTextBox6.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.NumberTextBox6.FocusedColoring = True
        Me.NumberTextBox6.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.NumberTextBox6, "NumberTextBox6")
        Me.NumberTextBox6.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.SignNumber
        Me.NumberTextBox6.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.NumberTextBox6.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.NumberTextBox6.Name = "NumberTextBox6"
        Me.NumberTextBox6.SelectAllAtMouseClick = False
        Me.NumberTextBox6.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumberTextBox6.YenMark = False
        '
        'Label98
        '
        resources.ApplyResources(Me.Label98, "Label98")
        Me.Label98.Name = "Label98"
        '
        'NumberTextBox7
        '
        Me.NumberTextBox7.AllowDecimal = True
        Me.NumberTextBox7.ColoringOnEdit = False
        Me.NumberTextBox7.ColoringOnEditChangedColor = System.Drawing.Color.Cyan
        Me.NumberTextBox7.ColoringOnEditDefaultColor = System.Drawing.SystemColors.Window
        Me.NumberTextBox7.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.NumberTextBox7.ColumnsLimitLineCount = 48
        Me.NumberTextBox7.ColumnsLimitLineVisible = False
        Me.NumberTextBox7.Comma = False
        Me.NumberTextBox7.CommitKeys = New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.Enter}
        Me.NumberTextBox7.DoNotChangeColorAtDisable = False
        Me.NumberTextBox7.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.NumberTextBox7.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.None
        Me.NumberTextBox7.FixOddOrEvenValid = False
        Me.NumberTextBox7.FixPlace = 2
        Me.NumberTextBox7.FixPlaceValid = False
        Me.NumberTextBox7.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.NumberTextBox7.FocusedColoring = True
        Me.NumberTextBox7.FocusedForeColor = System.Drawing.SystemColors.InfoText
    End Sub

End Class
