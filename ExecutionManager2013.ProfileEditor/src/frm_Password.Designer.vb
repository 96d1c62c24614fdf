<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Password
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Password))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_パスワード = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "パスワード"
        '
        'txt_パスワード
        '
        Me.txt_パスワード._Encoding = CType(resources.GetObject("txt_パスワード._Encoding"), System.Text.Encoding)
        Me.txt_パスワード.DoNotChangeColorAtDisable = False
        Me.txt_パスワード.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_パスワード.FocusedColoring = False
        Me.txt_パスワード.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_パスワード.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_パスワード.Location = New System.Drawing.Point(14, 24)
        Me.txt_パスワード.Name = "txt_パスワード"
        Me.txt_パスワード.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_パスワード.SelectAllAtMouseClick = False
        Me.txt_パスワード.Size = New System.Drawing.Size(100, 19)
        Me.txt_パスワード.TabIndex = 1
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.Location = New System.Drawing.Point(94, 55)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 2
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'frm_Password
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(181, 90)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_パスワード)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Password"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_パスワード As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
End Class
