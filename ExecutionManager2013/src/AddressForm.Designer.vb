<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddressForm))
        Me.cbo_階層別_都道府県 = New System.Windows.Forms.ComboBox()
        Me.cbo_階層別_市区町村 = New System.Windows.Forms.ComboBox()
        Me.cbo_階層別_町域 = New System.Windows.Forms.ComboBox()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbc_Main = New System.Windows.Forms.TabControl()
        Me.tab_階層別 = New System.Windows.Forms.TabPage()
        Me.tab_検索1 = New System.Windows.Forms.TabPage()
        Me.txt_検索1_検索文字列 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.cbo_検索1_検索結果 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.lbl_検索1_検索結果 = New System.Windows.Forms.Label()
        Me.btn_検索1_検索 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tab_検索2 = New System.Windows.Forms.TabPage()
        Me.btn_検索2_検索 = New System.Windows.Forms.Button()
        Me.txt_検索2_郵便番号 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.cbo_検索2_検索結果 = New TELVOTOR.LanriVik.Control.SuperComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbc_Main.SuspendLayout()
        Me.tab_階層別.SuspendLayout()
        Me.tab_検索1.SuspendLayout()
        Me.tab_検索2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbo_階層別_都道府県
        '
        resources.ApplyResources(Me.cbo_階層別_都道府県, "cbo_階層別_都道府県")
        Me.cbo_階層別_都道府県.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_階層別_都道府県.FormattingEnabled = True
        Me.cbo_階層別_都道府県.Name = "cbo_階層別_都道府県"
        '
        'cbo_階層別_市区町村
        '
        resources.ApplyResources(Me.cbo_階層別_市区町村, "cbo_階層別_市区町村")
        Me.cbo_階層別_市区町村.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_階層別_市区町村.FormattingEnabled = True
        Me.cbo_階層別_市区町村.Name = "cbo_階層別_市区町村"
        '
        'cbo_階層別_町域
        '
        resources.ApplyResources(Me.cbo_階層別_町域, "cbo_階層別_町域")
        Me.cbo_階層別_町域.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_階層別_町域.FormattingEnabled = True
        Me.cbo_階層別_町域.Name = "cbo_階層別_町域"
        '
        'btn_OK
        '
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        resources.ApplyResources(Me.btn_キャンセル, "btn_キャンセル")
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'tbc_Main
        '
        Me.tbc_Main.Controls.Add(Me.tab_階層別)
        Me.tbc_Main.Controls.Add(Me.tab_検索1)
        Me.tbc_Main.Controls.Add(Me.tab_検索2)
        resources.ApplyResources(Me.tbc_Main, "tbc_Main")
        Me.tbc_Main.Name = "tbc_Main"
        Me.tbc_Main.SelectedIndex = 0
        '
        'tab_階層別
        '
        Me.tab_階層別.Controls.Add(Me.cbo_階層別_都道府県)
        Me.tab_階層別.Controls.Add(Me.Label3)
        Me.tab_階層別.Controls.Add(Me.cbo_階層別_市区町村)
        Me.tab_階層別.Controls.Add(Me.Label2)
        Me.tab_階層別.Controls.Add(Me.cbo_階層別_町域)
        Me.tab_階層別.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.tab_階層別, "tab_階層別")
        Me.tab_階層別.Name = "tab_階層別"
        Me.tab_階層別.UseVisualStyleBackColor = True
        '
        'tab_検索1
        '
        Me.tab_検索1.Controls.Add(Me.txt_検索1_検索文字列)
        Me.tab_検索1.Controls.Add(Me.cbo_検索1_検索結果)
        Me.tab_検索1.Controls.Add(Me.lbl_検索1_検索結果)
        Me.tab_検索1.Controls.Add(Me.btn_検索1_検索)
        Me.tab_検索1.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.tab_検索1, "tab_検索1")
        Me.tab_検索1.Name = "tab_検索1"
        Me.tab_検索1.UseVisualStyleBackColor = True
        '
        'txt_検索1_検索文字列
        '
        Me.txt_検索1_検索文字列.BackColor = System.Drawing.SystemColors.Window
        Me.txt_検索1_検索文字列.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_検索1_検索文字列.ColumnsLimitLineCount = 48
        Me.txt_検索1_検索文字列.ColumnsLimitLineVisible = False
        Me.txt_検索1_検索文字列.DoNotChangeColorAtDisable = False
        Me.txt_検索1_検索文字列.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_検索1_検索文字列.FocusedColoring = True
        Me.txt_検索1_検索文字列.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_検索1_検索文字列.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_検索1_検索文字列.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_検索1_検索文字列, "txt_検索1_検索文字列")
        Me.txt_検索1_検索文字列.Name = "txt_検索1_検索文字列"
        Me.txt_検索1_検索文字列.SelectAllAtMouseClick = False
        '
        'cbo_検索1_検索結果
        '
        resources.ApplyResources(Me.cbo_検索1_検索結果, "cbo_検索1_検索結果")
        Me.cbo_検索1_検索結果.CancelKeypressEnabled = True
        Me.cbo_検索1_検索結果.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_検索1_検索結果.FocusedColoring = True
        Me.cbo_検索1_検索結果.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_検索1_検索結果.FormattingEnabled = True
        Me.cbo_検索1_検索結果.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.cbo_検索1_検索結果.Name = "cbo_検索1_検索結果"
        Me.cbo_検索1_検索結果.SelectAllAtMouseClick = False
        '
        'lbl_検索1_検索結果
        '
        resources.ApplyResources(Me.lbl_検索1_検索結果, "lbl_検索1_検索結果")
        Me.lbl_検索1_検索結果.Name = "lbl_検索1_検索結果"
        '
        'btn_検索1_検索
        '
        resources.ApplyResources(Me.btn_検索1_検索, "btn_検索1_検索")
        Me.btn_検索1_検索.Name = "btn_検索1_検索"
        Me.btn_検索1_検索.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'tab_検索2
        '
        Me.tab_検索2.Controls.Add(Me.btn_検索2_検索)
        Me.tab_検索2.Controls.Add(Me.txt_検索2_郵便番号)
        Me.tab_検索2.Controls.Add(Me.cbo_検索2_検索結果)
        Me.tab_検索2.Controls.Add(Me.Label5)
        Me.tab_検索2.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.tab_検索2, "tab_検索2")
        Me.tab_検索2.Name = "tab_検索2"
        Me.tab_検索2.UseVisualStyleBackColor = True
        '
        'btn_検索2_検索
        '
        resources.ApplyResources(Me.btn_検索2_検索, "btn_検索2_検索")
        Me.btn_検索2_検索.Name = "btn_検索2_検索"
        Me.btn_検索2_検索.UseVisualStyleBackColor = True
        '
        'txt_検索2_郵便番号
        '
        Me.txt_検索2_郵便番号.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_検索2_郵便番号.ColumnsLimitLineCount = 48
        Me.txt_検索2_郵便番号.ColumnsLimitLineVisible = False
        Me.txt_検索2_郵便番号.DoNotChangeColorAtDisable = False
        Me.txt_検索2_郵便番号.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_検索2_郵便番号.FocusedColoring = True
        Me.txt_検索2_郵便番号.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_検索2_郵便番号.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.NumericOnly
        resources.ApplyResources(Me.txt_検索2_郵便番号, "txt_検索2_郵便番号")
        Me.txt_検索2_郵便番号.Name = "txt_検索2_郵便番号"
        Me.txt_検索2_郵便番号.SelectAllAtMouseClick = True
        '
        'cbo_検索2_検索結果
        '
        resources.ApplyResources(Me.cbo_検索2_検索結果, "cbo_検索2_検索結果")
        Me.cbo_検索2_検索結果.CancelKeypressEnabled = True
        Me.cbo_検索2_検索結果.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.cbo_検索2_検索結果.FocusedColoring = True
        Me.cbo_検索2_検索結果.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.cbo_検索2_検索結果.FormattingEnabled = True
        Me.cbo_検索2_検索結果.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.cbo_検索2_検索結果.Name = "cbo_検索2_検索結果"
        Me.cbo_検索2_検索結果.SelectAllAtMouseClick = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'AddressForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbc_Main)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.btn_OK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddressForm"
        Me.tbc_Main.ResumeLayout(False)
        Me.tab_階層別.ResumeLayout(False)
        Me.tab_階層別.PerformLayout()
        Me.tab_検索1.ResumeLayout(False)
        Me.tab_検索1.PerformLayout()
        Me.tab_検索2.ResumeLayout(False)
        Me.tab_検索2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbo_階層別_都道府県 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_階層別_市区町村 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_階層別_町域 As System.Windows.Forms.ComboBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbc_Main As System.Windows.Forms.TabControl
    Friend WithEvents tab_階層別 As System.Windows.Forms.TabPage
    Friend WithEvents tab_検索1 As System.Windows.Forms.TabPage
    Friend WithEvents btn_検索1_検索 As System.Windows.Forms.Button
    Friend WithEvents txt_検索1_検索文字列 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbo_検索1_検索結果 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents lbl_検索1_検索結果 As System.Windows.Forms.Label
    Friend WithEvents tab_検索2 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbo_検索2_検索結果 As TELVOTOR.LanriVik.Control.SuperComboBox
    Friend WithEvents btn_検索2_検索 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_検索2_郵便番号 As TELVOTOR.LanriVik.Control.SuperTextBox
End Class
