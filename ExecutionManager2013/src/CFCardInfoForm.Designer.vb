<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CFCardInfoForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CFCardInfoForm))
        Me.lbl_フォーマット = New System.Windows.Forms.Label()
        Me.txt_フォーマット = New System.Windows.Forms.TextBox()
        Me.lbl_ドライブタイプ = New System.Windows.Forms.Label()
        Me.txt_ドライブタイプ = New System.Windows.Forms.TextBox()
        Me.lbl_空き容量 = New System.Windows.Forms.Label()
        Me.txt_空き容量 = New System.Windows.Forms.TextBox()
        Me.lbl_総容量 = New System.Windows.Forms.Label()
        Me.txt_総容量 = New System.Windows.Forms.TextBox()
        Me.txt_パス = New System.Windows.Forms.TextBox()
        Me.lbl_パス = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_フォーマット
        '
        resources.ApplyResources(Me.lbl_フォーマット, "lbl_フォーマット")
        Me.lbl_フォーマット.Name = "lbl_フォーマット"
        '
        'txt_フォーマット
        '
        resources.ApplyResources(Me.txt_フォーマット, "txt_フォーマット")
        Me.txt_フォーマット.Name = "txt_フォーマット"
        Me.txt_フォーマット.ReadOnly = True
        '
        'lbl_ドライブタイプ
        '
        resources.ApplyResources(Me.lbl_ドライブタイプ, "lbl_ドライブタイプ")
        Me.lbl_ドライブタイプ.Name = "lbl_ドライブタイプ"
        '
        'txt_ドライブタイプ
        '
        resources.ApplyResources(Me.txt_ドライブタイプ, "txt_ドライブタイプ")
        Me.txt_ドライブタイプ.Name = "txt_ドライブタイプ"
        Me.txt_ドライブタイプ.ReadOnly = True
        '
        'lbl_空き容量
        '
        resources.ApplyResources(Me.lbl_空き容量, "lbl_空き容量")
        Me.lbl_空き容量.Name = "lbl_空き容量"
        '
        'txt_空き容量
        '
        resources.ApplyResources(Me.txt_空き容量, "txt_空き容量")
        Me.txt_空き容量.Name = "txt_空き容量"
        Me.txt_空き容量.ReadOnly = True
        '
        'lbl_総容量
        '
        resources.ApplyResources(Me.lbl_総容量, "lbl_総容量")
        Me.lbl_総容量.Name = "lbl_総容量"
        '
        'txt_総容量
        '
        resources.ApplyResources(Me.txt_総容量, "txt_総容量")
        Me.txt_総容量.Name = "txt_総容量"
        Me.txt_総容量.ReadOnly = True
        '
        'txt_パス
        '
        resources.ApplyResources(Me.txt_パス, "txt_パス")
        Me.txt_パス.Name = "txt_パス"
        Me.txt_パス.ReadOnly = True
        '
        'lbl_パス
        '
        resources.ApplyResources(Me.lbl_パス, "lbl_パス")
        Me.lbl_パス.Name = "lbl_パス"
        '
        'CFCardInfoForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txt_パス)
        Me.Controls.Add(Me.lbl_パス)
        Me.Controls.Add(Me.txt_総容量)
        Me.Controls.Add(Me.lbl_総容量)
        Me.Controls.Add(Me.txt_空き容量)
        Me.Controls.Add(Me.lbl_空き容量)
        Me.Controls.Add(Me.txt_ドライブタイプ)
        Me.Controls.Add(Me.lbl_ドライブタイプ)
        Me.Controls.Add(Me.txt_フォーマット)
        Me.Controls.Add(Me.lbl_フォーマット)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CFCardInfoForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_フォーマット As System.Windows.Forms.Label
    Friend WithEvents txt_フォーマット As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ドライブタイプ As System.Windows.Forms.Label
    Friend WithEvents txt_ドライブタイプ As System.Windows.Forms.TextBox
    Friend WithEvents lbl_空き容量 As System.Windows.Forms.Label
    Friend WithEvents txt_空き容量 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_総容量 As System.Windows.Forms.Label
    Friend WithEvents txt_総容量 As System.Windows.Forms.TextBox
    Friend WithEvents txt_パス As System.Windows.Forms.TextBox
    Friend WithEvents lbl_パス As System.Windows.Forms.Label
End Class
