<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportEM2000Form
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportEM2000Form))
        Me.btn_実行 = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.prg_進捗 = New System.Windows.Forms.ProgressBar()
        Me.txt_出力先名 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.btn_出力先名 = New System.Windows.Forms.Button()
        Me.lbl_進捗 = New System.Windows.Forms.Label()
        Me.grp_指定の現場Noのみ = New System.Windows.Forms.GroupBox()
        Me.btn_現場No_終了 = New System.Windows.Forms.Button()
        Me.btn_現場No_開始 = New System.Windows.Forms.Button()
        Me.txt_現場No_終了 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.lbl_現場no = New System.Windows.Forms.Label()
        Me.txt_現場No_開始 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_出力先 = New System.Windows.Forms.Label()
        Me.chk_指定の現場Noのみ = New System.Windows.Forms.CheckBox()
        Me.pnl_条件 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grp_指定の現場Noのみ.SuspendLayout()
        Me.pnl_条件.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_実行
        '
        resources.ApplyResources(Me.btn_実行, "btn_実行")
        Me.btn_実行.Name = "btn_実行"
        Me.btn_実行.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        resources.ApplyResources(Me.btn_キャンセル, "btn_キャンセル")
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'prg_進捗
        '
        resources.ApplyResources(Me.prg_進捗, "prg_進捗")
        Me.prg_進捗.Name = "prg_進捗"
        '
        'txt_出力先名
        '
        resources.ApplyResources(Me.txt_出力先名, "txt_出力先名")
        Me.txt_出力先名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_出力先名.ColumnsLimitLineCount = 48
        Me.txt_出力先名.ColumnsLimitLineVisible = False
        Me.txt_出力先名.DoNotChangeColorAtDisable = False
        Me.txt_出力先名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_出力先名.FocusedColoring = True
        Me.txt_出力先名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_出力先名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_出力先名.Name = "txt_出力先名"
        Me.txt_出力先名.SelectAllAtMouseClick = False
        '
        'btn_出力先名
        '
        resources.ApplyResources(Me.btn_出力先名, "btn_出力先名")
        Me.btn_出力先名.Name = "btn_出力先名"
        Me.btn_出力先名.UseVisualStyleBackColor = True
        '
        'lbl_進捗
        '
        resources.ApplyResources(Me.lbl_進捗, "lbl_進捗")
        Me.lbl_進捗.Name = "lbl_進捗"
        '
        'grp_指定の現場Noのみ
        '
        Me.grp_指定の現場Noのみ.Controls.Add(Me.btn_現場No_終了)
        Me.grp_指定の現場Noのみ.Controls.Add(Me.btn_現場No_開始)
        Me.grp_指定の現場Noのみ.Controls.Add(Me.txt_現場No_終了)
        Me.grp_指定の現場Noのみ.Controls.Add(Me.lbl_現場no)
        Me.grp_指定の現場Noのみ.Controls.Add(Me.txt_現場No_開始)
        Me.grp_指定の現場Noのみ.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.grp_指定の現場Noのみ, "grp_指定の現場Noのみ")
        Me.grp_指定の現場Noのみ.Name = "grp_指定の現場Noのみ"
        Me.grp_指定の現場Noのみ.TabStop = False
        '
        'btn_現場No_終了
        '
        resources.ApplyResources(Me.btn_現場No_終了, "btn_現場No_終了")
        Me.btn_現場No_終了.Name = "btn_現場No_終了"
        Me.btn_現場No_終了.UseVisualStyleBackColor = True
        '
        'btn_現場No_開始
        '
        resources.ApplyResources(Me.btn_現場No_開始, "btn_現場No_開始")
        Me.btn_現場No_開始.Name = "btn_現場No_開始"
        Me.btn_現場No_開始.UseVisualStyleBackColor = True
        '
        'txt_現場No_終了
        '
        Me.txt_現場No_終了.AllowDecimal = False
        Me.txt_現場No_終了.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_現場No_終了.ColumnsLimitLineCount = 48
        Me.txt_現場No_終了.ColumnsLimitLineVisible = False
        Me.txt_現場No_終了.Comma = False
        Me.txt_現場No_終了.DoNotChangeColorAtDisable = False
        Me.txt_現場No_終了.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_現場No_終了.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.Non
        Me.txt_現場No_終了.FixOddOrEvenValid = False
        Me.txt_現場No_終了.FixPlace = 2
        Me.txt_現場No_終了.FixPlaceValid = False
        Me.txt_現場No_終了.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_現場No_終了.FocusedColoring = False
        Me.txt_現場No_終了.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_現場No_終了, "txt_現場No_終了")
        Me.txt_現場No_終了.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Integer
        Me.txt_現場No_終了.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_現場No_終了.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_現場No_終了.Name = "txt_現場No_終了"
        Me.txt_現場No_終了.SelectAllAtMouseClick = False
        Me.txt_現場No_終了.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_現場No_終了.YenMark = False
        '
        'lbl_現場no
        '
        resources.ApplyResources(Me.lbl_現場no, "lbl_現場no")
        Me.lbl_現場no.Name = "lbl_現場no"
        '
        'txt_現場No_開始
        '
        Me.txt_現場No_開始.AllowDecimal = False
        Me.txt_現場No_開始.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_現場No_開始.ColumnsLimitLineCount = 48
        Me.txt_現場No_開始.ColumnsLimitLineVisible = False
        Me.txt_現場No_開始.Comma = False
        Me.txt_現場No_開始.DoNotChangeColorAtDisable = False
        Me.txt_現場No_開始.EditTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_現場No_開始.FixOddOrEven = TELVOTOR.LanriVik.Control.NumberTextBoxOddOrEven.Non
        Me.txt_現場No_開始.FixOddOrEvenValid = False
        Me.txt_現場No_開始.FixPlace = 2
        Me.txt_現場No_開始.FixPlaceValid = False
        Me.txt_現場No_開始.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_現場No_開始.FocusedColoring = False
        Me.txt_現場No_開始.FocusedForeColor = System.Drawing.SystemColors.InfoText
        resources.ApplyResources(Me.txt_現場No_開始, "txt_現場No_開始")
        Me.txt_現場No_開始.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Integer
        Me.txt_現場No_開始.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.txt_現場No_開始.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.txt_現場No_開始.Name = "txt_現場No_開始"
        Me.txt_現場No_開始.SelectAllAtMouseClick = False
        Me.txt_現場No_開始.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_現場No_開始.YenMark = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lbl_出力先
        '
        resources.ApplyResources(Me.lbl_出力先, "lbl_出力先")
        Me.lbl_出力先.Name = "lbl_出力先"
        '
        'chk_指定の現場Noのみ
        '
        resources.ApplyResources(Me.chk_指定の現場Noのみ, "chk_指定の現場Noのみ")
        Me.chk_指定の現場Noのみ.Name = "chk_指定の現場Noのみ"
        Me.chk_指定の現場Noのみ.UseVisualStyleBackColor = True
        '
        'pnl_条件
        '
        Me.pnl_条件.Controls.Add(Me.txt_出力先名)
        Me.pnl_条件.Controls.Add(Me.chk_指定の現場Noのみ)
        Me.pnl_条件.Controls.Add(Me.lbl_出力先)
        Me.pnl_条件.Controls.Add(Me.btn_出力先名)
        Me.pnl_条件.Controls.Add(Me.grp_指定の現場Noのみ)
        resources.ApplyResources(Me.pnl_条件, "pnl_条件")
        Me.pnl_条件.Name = "pnl_条件"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        '
        'ExportEM2000Form
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnl_条件)
        Me.Controls.Add(Me.prg_進捗)
        Me.Controls.Add(Me.lbl_進捗)
        Me.Controls.Add(Me.btn_実行)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExportEM2000Form"
        Me.grp_指定の現場Noのみ.ResumeLayout(False)
        Me.grp_指定の現場Noのみ.PerformLayout()
        Me.pnl_条件.ResumeLayout(False)
        Me.pnl_条件.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_実行 As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents prg_進捗 As System.Windows.Forms.ProgressBar
    Friend WithEvents txt_出力先名 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents btn_出力先名 As System.Windows.Forms.Button
    Friend WithEvents lbl_進捗 As System.Windows.Forms.Label
    Friend WithEvents grp_指定の現場Noのみ As System.Windows.Forms.GroupBox
    Friend WithEvents txt_現場No_終了 As TELVOTOR.LanriVik.Control.NumberTextBox
    Friend WithEvents lbl_現場no As System.Windows.Forms.Label
    Friend WithEvents txt_現場No_開始 As TELVOTOR.LanriVik.Control.NumberTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_出力先 As System.Windows.Forms.Label
    Friend WithEvents chk_指定の現場Noのみ As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_条件 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_現場No_開始 As System.Windows.Forms.Button
    Friend WithEvents btn_現場No_終了 As System.Windows.Forms.Button
End Class
