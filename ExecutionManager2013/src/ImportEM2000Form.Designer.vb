<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportEM2000Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportEM2000Form))
        Me.btn_編集前_インポート実行 = New System.Windows.Forms.Button()
        Me.btn_編集前_キャンセル = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_編集前_データフォルダ名 = New System.Windows.Forms.Button()
        Me.prg_編集前_進捗 = New System.Windows.Forms.ProgressBar()
        Me.lbl_編集前_進捗 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chk_編集前_エラー続行 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_編集前_診断 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.irc_注意書き = New TELVOTOR.LanriVik.Control.InfoRepCtrl()
        Me.txt_編集前_データフォルダ名 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.txt_編集前_備考 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.SuspendLayout()
        '
        'btn_編集前_インポート実行
        '
        resources.ApplyResources(Me.btn_編集前_インポート実行, "btn_編集前_インポート実行")
        Me.btn_編集前_インポート実行.Name = "btn_編集前_インポート実行"
        Me.btn_編集前_インポート実行.UseVisualStyleBackColor = True
        '
        'btn_編集前_キャンセル
        '
        resources.ApplyResources(Me.btn_編集前_キャンセル, "btn_編集前_キャンセル")
        Me.btn_編集前_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_編集前_キャンセル.Name = "btn_編集前_キャンセル"
        Me.btn_編集前_キャンセル.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btn_編集前_データフォルダ名
        '
        resources.ApplyResources(Me.btn_編集前_データフォルダ名, "btn_編集前_データフォルダ名")
        Me.btn_編集前_データフォルダ名.Name = "btn_編集前_データフォルダ名"
        Me.btn_編集前_データフォルダ名.UseVisualStyleBackColor = True
        '
        'prg_編集前_進捗
        '
        resources.ApplyResources(Me.prg_編集前_進捗, "prg_編集前_進捗")
        Me.prg_編集前_進捗.Name = "prg_編集前_進捗"
        '
        'lbl_編集前_進捗
        '
        resources.ApplyResources(Me.lbl_編集前_進捗, "lbl_編集前_進捗")
        Me.lbl_編集前_進捗.Name = "lbl_編集前_進捗"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'chk_編集前_エラー続行
        '
        resources.ApplyResources(Me.chk_編集前_エラー続行, "chk_編集前_エラー続行")
        Me.chk_編集前_エラー続行.Checked = True
        Me.chk_編集前_エラー続行.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_編集前_エラー続行.Name = "chk_編集前_エラー続行"
        Me.chk_編集前_エラー続行.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'btn_編集前_診断
        '
        resources.ApplyResources(Me.btn_編集前_診断, "btn_編集前_診断")
        Me.btn_編集前_診断.Name = "btn_編集前_診断"
        Me.btn_編集前_診断.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Name = "Label6"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Name = "Label4"
        '
        'irc_注意書き
        '
        resources.ApplyResources(Me.irc_注意書き, "irc_注意書き")
        Me.irc_注意書き.ForeColor = System.Drawing.Color.Black
        Me.irc_注意書き.GizagizaAngle = 60.0!
        Me.irc_注意書き.GizagizaBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.irc_注意書き.GizagizaLineColor = System.Drawing.Color.RoyalBlue
        Me.irc_注意書き.GizagizaLineWidth = 1
        Me.irc_注意書き.GizagizaWidth = 5.0!
        Me.irc_注意書き.Name = "irc_注意書き"
        Me.irc_注意書き.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_編集前_データフォルダ名
        '
        resources.ApplyResources(Me.txt_編集前_データフォルダ名, "txt_編集前_データフォルダ名")
        Me.txt_編集前_データフォルダ名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_編集前_データフォルダ名.ColumnsLimitLineCount = 48
        Me.txt_編集前_データフォルダ名.ColumnsLimitLineVisible = False
        Me.txt_編集前_データフォルダ名.DoNotChangeColorAtDisable = False
        Me.txt_編集前_データフォルダ名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_編集前_データフォルダ名.FocusedColoring = True
        Me.txt_編集前_データフォルダ名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_編集前_データフォルダ名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.なし
        Me.txt_編集前_データフォルダ名.Name = "txt_編集前_データフォルダ名"
        Me.txt_編集前_データフォルダ名.SelectAllAtMouseClick = False
        '
        'txt_編集前_備考
        '
        resources.ApplyResources(Me.txt_編集前_備考, "txt_編集前_備考")
        Me.txt_編集前_備考.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_編集前_備考.ColumnsLimitLineCount = 48
        Me.txt_編集前_備考.ColumnsLimitLineVisible = False
        Me.txt_編集前_備考.DoNotChangeColorAtDisable = False
        Me.txt_編集前_備考.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_編集前_備考.FocusedColoring = True
        Me.txt_編集前_備考.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_編集前_備考.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.なし
        Me.txt_編集前_備考.Name = "txt_編集前_備考"
        Me.txt_編集前_備考.SelectAllAtMouseClick = False
        '
        'ImportEM2000Form
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.irc_注意書き)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_編集前_データフォルダ名)
        Me.Controls.Add(Me.btn_編集前_データフォルダ名)
        Me.Controls.Add(Me.btn_編集前_診断)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chk_編集前_エラー続行)
        Me.Controls.Add(Me.btn_編集前_キャンセル)
        Me.Controls.Add(Me.lbl_編集前_進捗)
        Me.Controls.Add(Me.txt_編集前_備考)
        Me.Controls.Add(Me.prg_編集前_進捗)
        Me.Controls.Add(Me.btn_編集前_インポート実行)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImportEM2000Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_編集前_インポート実行 As System.Windows.Forms.Button
    Friend WithEvents btn_編集前_キャンセル As System.Windows.Forms.Button
    Friend WithEvents txt_編集前_データフォルダ名 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_編集前_データフォルダ名 As System.Windows.Forms.Button
    Friend WithEvents prg_編集前_進捗 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_編集前_進捗 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_編集前_備考 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents chk_編集前_エラー続行 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btn_編集前_診断 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents irc_注意書き As TELVOTOR.LanriVik.Control.InfoRepCtrl
End Class
