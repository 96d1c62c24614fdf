<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.lbl_Message = New System.Windows.Forms.Label()
        Me.btn_全削除実行 = New System.Windows.Forms.Button()
        Me.btn_止める = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.stprg_進捗 = New System.Windows.Forms.ToolStripProgressBar()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Message
        '
        resources.ApplyResources(Me.lbl_Message, "lbl_Message")
        Me.lbl_Message.ForeColor = System.Drawing.Color.Red
        Me.lbl_Message.Name = "lbl_Message"
        '
        'btn_全削除実行
        '
        resources.ApplyResources(Me.btn_全削除実行, "btn_全削除実行")
        Me.btn_全削除実行.ForeColor = System.Drawing.Color.Red
        Me.btn_全削除実行.Name = "btn_全削除実行"
        Me.btn_全削除実行.UseVisualStyleBackColor = True
        '
        'btn_止める
        '
        resources.ApplyResources(Me.btn_止める, "btn_止める")
        Me.btn_止める.Name = "btn_止める"
        Me.btn_止める.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stprg_進捗})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'stprg_進捗
        '
        Me.stprg_進捗.Name = "stprg_進捗"
        resources.ApplyResources(Me.stprg_進捗, "stprg_進捗")
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btn_止める)
        Me.Controls.Add(Me.btn_全削除実行)
        Me.Controls.Add(Me.lbl_Message)
        Me.Name = "Form1"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents btn_全削除実行 As System.Windows.Forms.Button
    Friend WithEvents btn_止める As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents stprg_進捗 As System.Windows.Forms.ToolStripProgressBar

End Class
