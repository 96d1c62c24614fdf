<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportEM2000UnitForm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_フォルダ = New System.Windows.Forms.TextBox()
        Me.btn_フォルダ = New System.Windows.Forms.Button()
        Me.btn_実行 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "現場フォルダ"
        '
        'txt_フォルダ
        '
        Me.txt_フォルダ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_フォルダ.Location = New System.Drawing.Point(97, 15)
        Me.txt_フォルダ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_フォルダ.Name = "txt_フォルダ"
        Me.txt_フォルダ.Size = New System.Drawing.Size(521, 23)
        Me.txt_フォルダ.TabIndex = 1
        '
        'btn_フォルダ
        '
        Me.btn_フォルダ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_フォルダ.Location = New System.Drawing.Point(619, 12)
        Me.btn_フォルダ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_フォルダ.Name = "btn_フォルダ"
        Me.btn_フォルダ.Size = New System.Drawing.Size(31, 29)
        Me.btn_フォルダ.TabIndex = 2
        Me.btn_フォルダ.Text = "..."
        Me.btn_フォルダ.UseVisualStyleBackColor = True
        '
        'btn_実行
        '
        Me.btn_実行.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_実行.Location = New System.Drawing.Point(586, 169)
        Me.btn_実行.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_実行.Name = "btn_実行"
        Me.btn_実行.Size = New System.Drawing.Size(87, 29)
        Me.btn_実行.TabIndex = 3
        Me.btn_実行.Text = "実行"
        Me.btn_実行.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(475, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "フォルダの指定は、「現場フォルダ」￥「号棟フォルダ」￥「*.csv」の「現場フォルダ」を指定してください。"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(15, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(565, 98)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "一般ユーザー向けではないので、上記表記でよくわからない場合は使わないでください。"
        '
        'ImportEM2000UnitForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 212)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_実行)
        Me.Controls.Add(Me.btn_フォルダ)
        Me.Controls.Add(Me.txt_フォルダ)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "ImportEM2000UnitForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "インポート [旧YBM施工管理システム 形式 単一現場]"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_フォルダ As System.Windows.Forms.TextBox
    Friend WithEvents btn_フォルダ As System.Windows.Forms.Button
    Friend WithEvents btn_実行 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
