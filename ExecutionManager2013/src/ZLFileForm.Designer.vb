<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZLFileForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZLFileForm))
        Me.btn_出力フォルダ名 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_出力フォルダ名 = New System.Windows.Forms.TextBox
        Me.btn_実行 = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'btn_出力フォルダ名
        '
        Me.btn_出力フォルダ名.Location = New System.Drawing.Point(591, 18)
        Me.btn_出力フォルダ名.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_出力フォルダ名.Name = "btn_出力フォルダ名"
        Me.btn_出力フォルダ名.Size = New System.Drawing.Size(29, 29)
        Me.btn_出力フォルダ名.TabIndex = 0
        Me.btn_出力フォルダ名.Text = "..."
        Me.btn_出力フォルダ名.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "出力先フォルダ名"
        '
        'txt_出力フォルダ名
        '
        Me.txt_出力フォルダ名.Location = New System.Drawing.Point(124, 20)
        Me.txt_出力フォルダ名.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_出力フォルダ名.Name = "txt_出力フォルダ名"
        Me.txt_出力フォルダ名.Size = New System.Drawing.Size(460, 23)
        Me.txt_出力フォルダ名.TabIndex = 2
        '
        'btn_実行
        '
        Me.btn_実行.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_実行.Location = New System.Drawing.Point(544, 81)
        Me.btn_実行.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_実行.Name = "btn_実行"
        Me.btn_実行.Size = New System.Drawing.Size(87, 29)
        Me.btn_実行.TabIndex = 3
        Me.btn_実行.Text = "実行"
        Me.btn_実行.UseVisualStyleBackColor = True
        '
        'ZLFileForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 125)
        Me.Controls.Add(Me.btn_実行)
        Me.Controls.Add(Me.txt_出力フォルダ名)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_出力フォルダ名)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZLFileForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "元CSVデータ生成"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_出力フォルダ名 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_出力フォルダ名 As System.Windows.Forms.TextBox
    Friend WithEvents btn_実行 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
