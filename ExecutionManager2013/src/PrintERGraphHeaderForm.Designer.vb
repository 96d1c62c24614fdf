<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintERGraphHeaderForm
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
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.txt_深度 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_フィード速度 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_積算流量 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_瞬時流量 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_積算回転数 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_回転数 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_圧入力 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_回転トルク = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(192, 368)
        Me.btn_OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(87, 29)
        Me.btn_OK.TabIndex = 10
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Location = New System.Drawing.Point(287, 368)
        Me.btn_キャンセル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 9
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'txt_深度
        '
        Me.txt_深度.Location = New System.Drawing.Point(103, 76)
        Me.txt_深度.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_深度.Name = "txt_深度"
        Me.txt_深度.Size = New System.Drawing.Size(184, 23)
        Me.txt_深度.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 15)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "深度"
        '
        'txt_フィード速度
        '
        Me.txt_フィード速度.Location = New System.Drawing.Point(103, 108)
        Me.txt_フィード速度.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_フィード速度.Name = "txt_フィード速度"
        Me.txt_フィード速度.Size = New System.Drawing.Size(184, 23)
        Me.txt_フィード速度.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 15)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "フィード速度"
        '
        'txt_積算流量
        '
        Me.txt_積算流量.Location = New System.Drawing.Point(103, 170)
        Me.txt_積算流量.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_積算流量.Name = "txt_積算流量"
        Me.txt_積算流量.Size = New System.Drawing.Size(184, 23)
        Me.txt_積算流量.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 174)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 15)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "積算流量"
        '
        'txt_瞬時流量
        '
        Me.txt_瞬時流量.Location = New System.Drawing.Point(103, 139)
        Me.txt_瞬時流量.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_瞬時流量.Name = "txt_瞬時流量"
        Me.txt_瞬時流量.Size = New System.Drawing.Size(184, 23)
        Me.txt_瞬時流量.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 15)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "瞬時流量"
        '
        'txt_積算回転数
        '
        Me.txt_積算回転数.Location = New System.Drawing.Point(103, 232)
        Me.txt_積算回転数.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_積算回転数.Name = "txt_積算回転数"
        Me.txt_積算回転数.Size = New System.Drawing.Size(184, 23)
        Me.txt_積算回転数.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 236)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 15)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "積算回転数"
        '
        'txt_回転数
        '
        Me.txt_回転数.Location = New System.Drawing.Point(103, 201)
        Me.txt_回転数.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_回転数.Name = "txt_回転数"
        Me.txt_回転数.Size = New System.Drawing.Size(184, 23)
        Me.txt_回転数.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(22, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 15)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "回転数"
        '
        'txt_圧入力
        '
        Me.txt_圧入力.Location = New System.Drawing.Point(103, 295)
        Me.txt_圧入力.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_圧入力.Name = "txt_圧入力"
        Me.txt_圧入力.Size = New System.Drawing.Size(184, 23)
        Me.txt_圧入力.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 299)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 15)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "圧入力"
        '
        'txt_回転トルク
        '
        Me.txt_回転トルク.Location = New System.Drawing.Point(103, 264)
        Me.txt_回転トルク.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_回転トルク.Name = "txt_回転トルク"
        Me.txt_回転トルク.Size = New System.Drawing.Size(184, 23)
        Me.txt_回転トルク.TabIndex = 26
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 268)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 15)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "回転トルク"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(14, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(406, 44)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "変更したい場合は入力してください。空白ならデフォルトの表記になります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "単位は自動的に付加されます。"
        '
        'PrintERGraphHeaderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 411)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txt_圧入力)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt_回転トルク)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txt_積算回転数)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_回転数)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_積算流量)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_瞬時流量)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt_フィード速度)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_深度)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "PrintERGraphHeaderForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "表記"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents txt_深度 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_フィード速度 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_積算流量 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_瞬時流量 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_積算回転数 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_回転数 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_圧入力 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_回転トルク As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
