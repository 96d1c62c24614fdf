<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PileDepthRepForm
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_深度差分 = New TELVOTOR.LanriVik.Control.NumberTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "頂点とみなす深度差分"
        '
        'txt_深度差分
        '
        Me.txt_深度差分.AllowDecimal = False
        Me.txt_深度差分.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.NumericOnly
        Me.txt_深度差分.Location = New System.Drawing.Point(150, 15)
        Me.txt_深度差分.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txt_深度差分.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txt_深度差分.Name = "txt_深度差分"
        Me.txt_深度差分.Size = New System.Drawing.Size(60, 23)
        Me.txt_深度差分.TabIndex = 1
        Me.txt_深度差分.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(216, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "cm"
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(74, 52)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(80, 27)
        Me.btn_OK.TabIndex = 3
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Location = New System.Drawing.Point(160, 52)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(80, 27)
        Me.btn_キャンセル.TabIndex = 4
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'PileDepthRepForm
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_キャンセル
        Me.ClientSize = New System.Drawing.Size(252, 91)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_深度差分)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PileDepthRepForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "頂点表示設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_深度差分 As TELVOTOR.LanriVik.Control.NumberTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
End Class
