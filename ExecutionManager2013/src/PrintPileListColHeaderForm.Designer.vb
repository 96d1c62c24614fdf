<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPileListColHeaderForm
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
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_タイトル = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_カラム_行番号 = New System.Windows.Forms.TextBox()
        Me.txt_カラム_開始時間 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_カラム_終了時間 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_カラム_号棟 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_カラム_杭番 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_カラム_圧入力 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_カラム_回転トルク = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_カラム_積算回転数 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_カラム_積算流量 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_カラム_最大深度 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_カラム_固化材使用量 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_カラム_日付 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Location = New System.Drawing.Point(356, 515)
        Me.btn_キャンセル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 0
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(261, 515)
        Me.btn_OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(87, 29)
        Me.btn_OK.TabIndex = 1
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "タイトル"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "行番号（カラム）"
        '
        'txt_タイトル
        '
        Me.txt_タイトル.Location = New System.Drawing.Point(75, 81)
        Me.txt_タイトル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_タイトル.Name = "txt_タイトル"
        Me.txt_タイトル.Size = New System.Drawing.Size(184, 23)
        Me.txt_タイトル.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(406, 61)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "変更したい場合は入力してください。空白ならデフォルトの表記になります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "単位は自動的に付加さ" &
    "れます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "改行をしたい場合は、\nを任意の場所に入力して下さい。"
        '
        'txt_カラム_行番号
        '
        Me.txt_カラム_行番号.Location = New System.Drawing.Point(162, 125)
        Me.txt_カラム_行番号.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_行番号.Name = "txt_カラム_行番号"
        Me.txt_カラム_行番号.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_行番号.TabIndex = 6
        '
        'txt_カラム_開始時間
        '
        Me.txt_カラム_開始時間.Location = New System.Drawing.Point(162, 188)
        Me.txt_カラム_開始時間.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_開始時間.Name = "txt_カラム_開始時間"
        Me.txt_カラム_開始時間.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_開始時間.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 191)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "開始時間（カラム）"
        '
        'txt_カラム_終了時間
        '
        Me.txt_カラム_終了時間.Location = New System.Drawing.Point(162, 219)
        Me.txt_カラム_終了時間.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_終了時間.Name = "txt_カラム_終了時間"
        Me.txt_カラム_終了時間.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_終了時間.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 222)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "終了時間（カラム）"
        '
        'txt_カラム_号棟
        '
        Me.txt_カラム_号棟.Location = New System.Drawing.Point(162, 250)
        Me.txt_カラム_号棟.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_号棟.Name = "txt_カラム_号棟"
        Me.txt_カラム_号棟.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_号棟.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 254)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "号棟（カラム）"
        '
        'txt_カラム_杭番
        '
        Me.txt_カラム_杭番.Location = New System.Drawing.Point(162, 281)
        Me.txt_カラム_杭番.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_杭番.Name = "txt_カラム_杭番"
        Me.txt_カラム_杭番.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_杭番.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 285)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 15)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "杭番（カラム）"
        '
        'txt_カラム_圧入力
        '
        Me.txt_カラム_圧入力.Location = New System.Drawing.Point(162, 438)
        Me.txt_カラム_圧入力.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_圧入力.Name = "txt_カラム_圧入力"
        Me.txt_カラム_圧入力.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_圧入力.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 441)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 15)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "圧入力（カラム）"
        '
        'txt_カラム_回転トルク
        '
        Me.txt_カラム_回転トルク.Location = New System.Drawing.Point(162, 406)
        Me.txt_カラム_回転トルク.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_回転トルク.Name = "txt_カラム_回転トルク"
        Me.txt_カラム_回転トルク.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_回転トルク.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 410)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 15)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "回転トルク（カラム）"
        '
        'txt_カラム_積算回転数
        '
        Me.txt_カラム_積算回転数.Location = New System.Drawing.Point(162, 375)
        Me.txt_カラム_積算回転数.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_積算回転数.Name = "txt_カラム_積算回転数"
        Me.txt_カラム_積算回転数.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_積算回転数.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 379)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "積算回転数（カラム）"
        '
        'txt_カラム_積算流量
        '
        Me.txt_カラム_積算流量.Location = New System.Drawing.Point(162, 344)
        Me.txt_カラム_積算流量.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_積算流量.Name = "txt_カラム_積算流量"
        Me.txt_カラム_積算流量.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_積算流量.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 348)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 15)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "積算流量（カラム）"
        '
        'txt_カラム_最大深度
        '
        Me.txt_カラム_最大深度.Location = New System.Drawing.Point(162, 312)
        Me.txt_カラム_最大深度.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_最大深度.Name = "txt_カラム_最大深度"
        Me.txt_カラム_最大深度.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_最大深度.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 316)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(106, 15)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "最大深度（カラム）"
        '
        'txt_カラム_固化材使用量
        '
        Me.txt_カラム_固化材使用量.Location = New System.Drawing.Point(162, 469)
        Me.txt_カラム_固化材使用量.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_固化材使用量.Name = "txt_カラム_固化材使用量"
        Me.txt_カラム_固化材使用量.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_固化材使用量.TabIndex = 26
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 472)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 15)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "固化材使用量（カラム）"
        '
        'txt_カラム_日付
        '
        Me.txt_カラム_日付.Location = New System.Drawing.Point(162, 156)
        Me.txt_カラム_日付.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_カラム_日付.Name = "txt_カラム_日付"
        Me.txt_カラム_日付.Size = New System.Drawing.Size(184, 23)
        Me.txt_カラム_日付.TabIndex = 28
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(20, 160)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 15)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "日付（カラム）"
        '
        'PrintPileListColHeaderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(457, 559)
        Me.Controls.Add(Me.txt_カラム_日付)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txt_カラム_固化材使用量)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txt_カラム_圧入力)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt_カラム_回転トルク)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txt_カラム_積算回転数)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txt_カラム_積算流量)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txt_カラム_最大深度)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txt_カラム_杭番)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_カラム_号棟)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_カラム_終了時間)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt_カラム_開始時間)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_カラム_行番号)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_タイトル)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "PrintPileListColHeaderForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "表記"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_キャンセル As Button
    Friend WithEvents btn_OK As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_タイトル As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_カラム_行番号 As TextBox
    Friend WithEvents txt_カラム_開始時間 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_カラム_終了時間 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_カラム_号棟 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_カラム_杭番 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_カラム_圧入力 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_カラム_回転トルク As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txt_カラム_積算回転数 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txt_カラム_積算流量 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txt_カラム_最大深度 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txt_カラム_固化材使用量 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txt_カラム_日付 As TextBox
    Friend WithEvents Label14 As Label
End Class
