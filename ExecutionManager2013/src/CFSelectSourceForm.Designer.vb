<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CFSelectSourceForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CFSelectSourceForm))
        Me.fle_施工_Main = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_キャンセル = New System.Windows.Forms.Button
        Me.fbd_main = New System.Windows.Forms.FolderBrowserDialog
        Me.btn_施工_フォルダ選択 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fle_区間_Main = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.fle_階層_Main = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
        Me.txt_施工_選択中のフォルダ = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.lbl_施工_一覧 = New System.Windows.Forms.Label
        Me.chk_区間_読込 = New System.Windows.Forms.CheckBox
        Me.lbl_区間_一覧 = New System.Windows.Forms.Label
        Me.lbl_階層_一覧 = New System.Windows.Forms.Label
        Me.chk_階層_読込 = New System.Windows.Forms.CheckBox
        Me.flp_a = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnl_区間 = New System.Windows.Forms.Panel
        Me.pnl_階層 = New System.Windows.Forms.Panel
        Me.flp_a.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnl_区間.SuspendLayout()
        Me.pnl_階層.SuspendLayout()
        Me.SuspendLayout()
        '
        'fle_施工_Main
        '
        resources.ApplyResources(Me.fle_施工_Main, "fle_施工_Main")
        Me.fle_施工_Main.FormattingEnabled = True
        Me.fle_施工_Main.Name = "fle_施工_Main"
        Me.fle_施工_Main.Pattern = "*.*"
        Me.ToolTip1.SetToolTip(Me.fle_施工_Main, resources.GetString("fle_施工_Main.ToolTip"))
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
        Me.btn_キャンセル.ForeColor = System.Drawing.Color.Red
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'fbd_main
        '
        resources.ApplyResources(Me.fbd_main, "fbd_main")
        Me.fbd_main.ShowNewFolderButton = False
        '
        'btn_施工_フォルダ選択
        '
        resources.ApplyResources(Me.btn_施工_フォルダ選択, "btn_施工_フォルダ選択")
        Me.btn_施工_フォルダ選択.Name = "btn_施工_フォルダ選択"
        Me.btn_施工_フォルダ選択.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        '
        'fle_区間_Main
        '
        resources.ApplyResources(Me.fle_区間_Main, "fle_区間_Main")
        Me.fle_区間_Main.FormattingEnabled = True
        Me.fle_区間_Main.Name = "fle_区間_Main"
        Me.fle_区間_Main.Pattern = "*.*"
        Me.ToolTip1.SetToolTip(Me.fle_区間_Main, resources.GetString("fle_区間_Main.ToolTip"))
        '
        'fle_階層_Main
        '
        resources.ApplyResources(Me.fle_階層_Main, "fle_階層_Main")
        Me.fle_階層_Main.FormattingEnabled = True
        Me.fle_階層_Main.Name = "fle_階層_Main"
        Me.fle_階層_Main.Pattern = "*.*"
        Me.ToolTip1.SetToolTip(Me.fle_階層_Main, resources.GetString("fle_階層_Main.ToolTip"))
        '
        'txt_施工_選択中のフォルダ
        '
        resources.ApplyResources(Me.txt_施工_選択中のフォルダ, "txt_施工_選択中のフォルダ")
        Me.txt_施工_選択中のフォルダ.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工_選択中のフォルダ.ColumnsLimitLineCount = 48
        Me.txt_施工_選択中のフォルダ.ColumnsLimitLineVisible = False
        Me.txt_施工_選択中のフォルダ.DoNotChangeColorAtDisable = False
        Me.txt_施工_選択中のフォルダ.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工_選択中のフォルダ.FocusedColoring = False
        Me.txt_施工_選択中のフォルダ.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_施工_選択中のフォルダ.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_施工_選択中のフォルダ.Name = "txt_施工_選択中のフォルダ"
        Me.txt_施工_選択中のフォルダ.SelectAllAtMouseClick = False
        '
        'lbl_施工_一覧
        '
        resources.ApplyResources(Me.lbl_施工_一覧, "lbl_施工_一覧")
        Me.lbl_施工_一覧.Name = "lbl_施工_一覧"
        '
        'chk_区間_読込
        '
        resources.ApplyResources(Me.chk_区間_読込, "chk_区間_読込")
        Me.chk_区間_読込.Checked = True
        Me.chk_区間_読込.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_区間_読込.Name = "chk_区間_読込"
        Me.chk_区間_読込.UseVisualStyleBackColor = True
        '
        'lbl_区間_一覧
        '
        resources.ApplyResources(Me.lbl_区間_一覧, "lbl_区間_一覧")
        Me.lbl_区間_一覧.Name = "lbl_区間_一覧"
        '
        'lbl_階層_一覧
        '
        resources.ApplyResources(Me.lbl_階層_一覧, "lbl_階層_一覧")
        Me.lbl_階層_一覧.Name = "lbl_階層_一覧"
        '
        'chk_階層_読込
        '
        resources.ApplyResources(Me.chk_階層_読込, "chk_階層_読込")
        Me.chk_階層_読込.Checked = True
        Me.chk_階層_読込.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_階層_読込.Name = "chk_階層_読込"
        Me.chk_階層_読込.UseVisualStyleBackColor = True
        '
        'flp_a
        '
        resources.ApplyResources(Me.flp_a, "flp_a")
        Me.flp_a.Controls.Add(Me.Panel1)
        Me.flp_a.Controls.Add(Me.pnl_区間)
        Me.flp_a.Controls.Add(Me.pnl_階層)
        Me.flp_a.Name = "flp_a"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbl_施工_一覧)
        Me.Panel1.Controls.Add(Me.fle_施工_Main)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'pnl_区間
        '
        Me.pnl_区間.Controls.Add(Me.chk_区間_読込)
        Me.pnl_区間.Controls.Add(Me.lbl_区間_一覧)
        Me.pnl_区間.Controls.Add(Me.fle_区間_Main)
        resources.ApplyResources(Me.pnl_区間, "pnl_区間")
        Me.pnl_区間.Name = "pnl_区間"
        '
        'pnl_階層
        '
        Me.pnl_階層.Controls.Add(Me.chk_階層_読込)
        Me.pnl_階層.Controls.Add(Me.lbl_階層_一覧)
        Me.pnl_階層.Controls.Add(Me.fle_階層_Main)
        resources.ApplyResources(Me.pnl_階層, "pnl_階層")
        Me.pnl_階層.Name = "pnl_階層"
        '
        'CFSelectSourceForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.flp_a)
        Me.Controls.Add(Me.btn_施工_フォルダ選択)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_施工_選択中のフォルダ)
        Me.Controls.Add(Me.Label1)
        Me.MinimizeBox = False
        Me.Name = "CFSelectSourceForm"
        Me.flp_a.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnl_区間.ResumeLayout(False)
        Me.pnl_区間.PerformLayout()
        Me.pnl_階層.ResumeLayout(False)
        Me.pnl_階層.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fle_施工_Main As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents fbd_main As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btn_施工_フォルダ選択 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txt_施工_選択中のフォルダ As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents lbl_施工_一覧 As System.Windows.Forms.Label
    Friend WithEvents fle_区間_Main As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents lbl_区間_一覧 As System.Windows.Forms.Label
    Friend WithEvents chk_区間_読込 As System.Windows.Forms.CheckBox
    Friend WithEvents fle_階層_Main As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents lbl_階層_一覧 As System.Windows.Forms.Label
    Friend WithEvents chk_階層_読込 As System.Windows.Forms.CheckBox
    Friend WithEvents flp_a As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnl_区間 As System.Windows.Forms.Panel
    Friend WithEvents pnl_階層 As System.Windows.Forms.Panel
End Class
