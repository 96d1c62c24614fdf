<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportEM2007Form
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportEM2007Form))
        Me.txt_ファイル名 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_ファイル名 = New System.Windows.Forms.Button()
        Me.btn_実行 = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.prg_進捗 = New System.Windows.Forms.ProgressBar()
        Me.lbl_進捗 = New System.Windows.Forms.Label()
        Me.grp_オプション = New System.Windows.Forms.GroupBox()
        Me.rdo_同一現場杭追記 = New System.Windows.Forms.RadioButton()
        Me.rdo_同一現場追記 = New System.Windows.Forms.RadioButton()
        Me.rdo_同一現場不可 = New System.Windows.Forms.RadioButton()
        Me.rdo_同一現場上書き = New System.Windows.Forms.RadioButton()
        Me.grp_オプション.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_ファイル名
        '
        resources.ApplyResources(Me.txt_ファイル名, "txt_ファイル名")
        Me.txt_ファイル名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_ファイル名.ColumnsLimitLineCount = 48
        Me.txt_ファイル名.ColumnsLimitLineVisible = False
        Me.txt_ファイル名.DoNotChangeColorAtDisable = False
        Me.txt_ファイル名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_ファイル名.FocusedColoring = True
        Me.txt_ファイル名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_ファイル名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Non
        Me.txt_ファイル名.Name = "txt_ファイル名"
        Me.txt_ファイル名.SelectAllAtMouseClick = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btn_ファイル名
        '
        resources.ApplyResources(Me.btn_ファイル名, "btn_ファイル名")
        Me.btn_ファイル名.Name = "btn_ファイル名"
        Me.btn_ファイル名.UseVisualStyleBackColor = True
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
        'lbl_進捗
        '
        resources.ApplyResources(Me.lbl_進捗, "lbl_進捗")
        Me.lbl_進捗.Name = "lbl_進捗"
        '
        'grp_オプション
        '
        resources.ApplyResources(Me.grp_オプション, "grp_オプション")
        Me.grp_オプション.Controls.Add(Me.rdo_同一現場杭追記)
        Me.grp_オプション.Controls.Add(Me.rdo_同一現場追記)
        Me.grp_オプション.Controls.Add(Me.rdo_同一現場不可)
        Me.grp_オプション.Controls.Add(Me.rdo_同一現場上書き)
        Me.grp_オプション.Name = "grp_オプション"
        Me.grp_オプション.TabStop = False
        '
        'rdo_同一現場杭追記
        '
        resources.ApplyResources(Me.rdo_同一現場杭追記, "rdo_同一現場杭追記")
        Me.rdo_同一現場杭追記.Name = "rdo_同一現場杭追記"
        Me.rdo_同一現場杭追記.TabStop = True
        Me.rdo_同一現場杭追記.UseVisualStyleBackColor = True
        '
        'rdo_同一現場追記
        '
        resources.ApplyResources(Me.rdo_同一現場追記, "rdo_同一現場追記")
        Me.rdo_同一現場追記.Checked = True
        Me.rdo_同一現場追記.Name = "rdo_同一現場追記"
        Me.rdo_同一現場追記.TabStop = True
        Me.rdo_同一現場追記.UseVisualStyleBackColor = True
        '
        'rdo_同一現場不可
        '
        resources.ApplyResources(Me.rdo_同一現場不可, "rdo_同一現場不可")
        Me.rdo_同一現場不可.Name = "rdo_同一現場不可"
        Me.rdo_同一現場不可.UseVisualStyleBackColor = True
        '
        'rdo_同一現場上書き
        '
        resources.ApplyResources(Me.rdo_同一現場上書き, "rdo_同一現場上書き")
        Me.rdo_同一現場上書き.Name = "rdo_同一現場上書き"
        Me.rdo_同一現場上書き.UseVisualStyleBackColor = True
        '
        'ImportEM2007Form
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grp_オプション)
        Me.Controls.Add(Me.lbl_進捗)
        Me.Controls.Add(Me.prg_進捗)
        Me.Controls.Add(Me.btn_実行)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.txt_ファイル名)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_ファイル名)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImportEM2007Form"
        Me.grp_オプション.ResumeLayout(False)
        Me.grp_オプション.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_ファイル名 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_ファイル名 As System.Windows.Forms.Button
    Friend WithEvents btn_実行 As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents prg_進捗 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_進捗 As System.Windows.Forms.Label
    Friend WithEvents grp_オプション As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_同一現場不可 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_同一現場上書き As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_同一現場追記 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_同一現場杭追記 As System.Windows.Forms.RadioButton
End Class
