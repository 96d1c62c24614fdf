<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NC2FormatForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NC2FormatForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.prg_Main = New System.Windows.Forms.ProgressBar
        Me.lbl_Msg = New System.Windows.Forms.Label
        Me.btn_キャンセル = New System.Windows.Forms.Button
        Me.btn_フォーマット = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(14, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(317, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "メモリーカードを初期化すると、メモリーカードのデータは失われます。"
        '
        'prg_Main
        '
        Me.prg_Main.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prg_Main.Location = New System.Drawing.Point(16, 50)
        Me.prg_Main.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.prg_Main.Name = "prg_Main"
        Me.prg_Main.Size = New System.Drawing.Size(462, 21)
        Me.prg_Main.TabIndex = 1
        '
        'lbl_Msg
        '
        Me.lbl_Msg.AutoSize = True
        Me.lbl_Msg.Location = New System.Drawing.Point(14, 75)
        Me.lbl_Msg.Name = "lbl_Msg"
        Me.lbl_Msg.Size = New System.Drawing.Size(45, 15)
        Me.lbl_Msg.TabIndex = 2
        Me.lbl_Msg.Text = "Label2"
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Location = New System.Drawing.Point(391, 114)
        Me.btn_キャンセル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 3
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'btn_フォーマット
        '
        Me.btn_フォーマット.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_フォーマット.Location = New System.Drawing.Point(287, 114)
        Me.btn_フォーマット.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_フォーマット.Name = "btn_フォーマット"
        Me.btn_フォーマット.Size = New System.Drawing.Size(97, 29)
        Me.btn_フォーマット.TabIndex = 4
        Me.btn_フォーマット.Text = "フォーマット"
        Me.btn_フォーマット.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(17, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(462, 2)
        Me.Label3.TabIndex = 8
        '
        'NC2FormatForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 158)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btn_フォーマット)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.lbl_Msg)
        Me.Controls.Add(Me.prg_Main)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NC2FormatForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "メモリカードフォーマット"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents prg_Main As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_Msg As System.Windows.Forms.Label
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents btn_フォーマット As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
