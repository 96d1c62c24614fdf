<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExcelAGMForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExcelAGMForm))
        Me.btn_出力 = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.cbo_Excel形式 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_出力ファイル名 = New System.Windows.Forms.TextBox()
        Me.btn_出力ファイル名 = New System.Windows.Forms.Button()
        Me.sfd_出力ファイル名 = New System.Windows.Forms.SaveFileDialog()
        Me.chk_Excel開く = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbo_グラフ画像形式 = New System.Windows.Forms.ComboBox()
        Me.lbl_メタファイル注意書き = New System.Windows.Forms.Label()
        Me.chk_AGM仕様のグラフを出力 = New System.Windows.Forms.CheckBox()
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chk_号棟を出力 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btn_出力
        '
        Me.btn_出力.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_出力.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_出力.Location = New System.Drawing.Point(615, 281)
        Me.btn_出力.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_出力.Name = "btn_出力"
        Me.btn_出力.Size = New System.Drawing.Size(87, 29)
        Me.btn_出力.TabIndex = 4
        Me.btn_出力.Text = "出力"
        Me.btn_出力.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_キャンセル.Location = New System.Drawing.Point(709, 281)
        Me.btn_キャンセル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 3
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'cbo_Excel形式
        '
        Me.cbo_Excel形式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Excel形式.FormattingEnabled = True
        Me.cbo_Excel形式.Location = New System.Drawing.Point(617, 129)
        Me.cbo_Excel形式.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbo_Excel形式.Name = "cbo_Excel形式"
        Me.cbo_Excel形式.Size = New System.Drawing.Size(121, 23)
        Me.cbo_Excel形式.TabIndex = 5
        Me.cbo_Excel形式.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(544, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Excel形式"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "出力ファイル名"
        '
        'txt_出力ファイル名
        '
        Me.txt_出力ファイル名.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_出力ファイル名.Location = New System.Drawing.Point(107, 95)
        Me.txt_出力ファイル名.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_出力ファイル名.Name = "txt_出力ファイル名"
        Me.txt_出力ファイル名.Size = New System.Drawing.Size(660, 23)
        Me.txt_出力ファイル名.TabIndex = 8
        '
        'btn_出力ファイル名
        '
        Me.btn_出力ファイル名.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_出力ファイル名.Location = New System.Drawing.Point(768, 92)
        Me.btn_出力ファイル名.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_出力ファイル名.Name = "btn_出力ファイル名"
        Me.btn_出力ファイル名.Size = New System.Drawing.Size(30, 29)
        Me.btn_出力ファイル名.TabIndex = 9
        Me.btn_出力ファイル名.Text = "..."
        Me.btn_出力ファイル名.UseVisualStyleBackColor = True
        '
        'sfd_出力ファイル名
        '
        Me.sfd_出力ファイル名.Filter = "Excel97-2003ファイル|*.xls"
        '
        'chk_Excel開く
        '
        Me.chk_Excel開く.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Excel開く.AutoSize = True
        Me.chk_Excel開く.Checked = True
        Me.chk_Excel開く.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Excel開く.Location = New System.Drawing.Point(445, 287)
        Me.chk_Excel開く.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chk_Excel開く.Name = "chk_Excel開く"
        Me.chk_Excel開く.Size = New System.Drawing.Size(162, 19)
        Me.chk_Excel開く.TabIndex = 10
        Me.chk_Excel開く.Text = "出力後にExcelファイルを開く"
        Me.chk_Excel開く.UseVisualStyleBackColor = True
        Me.chk_Excel開く.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(13, 288)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(363, 26)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "※データの量が多いと、出力に数分以上掛かることがあります。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "グラフの画像形式"
        '
        'cbo_グラフ画像形式
        '
        Me.cbo_グラフ画像形式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_グラフ画像形式.FormattingEnabled = True
        Me.cbo_グラフ画像形式.Location = New System.Drawing.Point(125, 134)
        Me.cbo_グラフ画像形式.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbo_グラフ画像形式.Name = "cbo_グラフ画像形式"
        Me.cbo_グラフ画像形式.Size = New System.Drawing.Size(103, 23)
        Me.cbo_グラフ画像形式.TabIndex = 13
        '
        'lbl_メタファイル注意書き
        '
        Me.lbl_メタファイル注意書き.BackColor = System.Drawing.SystemColors.Info
        Me.lbl_メタファイル注意書き.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lbl_メタファイル注意書き.Location = New System.Drawing.Point(122, 162)
        Me.lbl_メタファイル注意書き.Name = "lbl_メタファイル注意書き"
        Me.lbl_メタファイル注意書き.Size = New System.Drawing.Size(309, 72)
        Me.lbl_メタファイル注意書き.TabIndex = 14
        Me.lbl_メタファイル注意書き.Text = "※メタファイルを選んだ場合、サービスパックが適用されていないExcelで開くとグラフがプレビュー時に縮小し" &
    "てしまうことがあります。このPCにExcel2007以降がインストールされていれば問題ありません。"
        Me.lbl_メタファイル注意書き.Visible = False
        '
        'chk_AGM仕様のグラフを出力
        '
        Me.chk_AGM仕様のグラフを出力.AutoSize = True
        Me.chk_AGM仕様のグラフを出力.Location = New System.Drawing.Point(22, 251)
        Me.chk_AGM仕様のグラフを出力.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chk_AGM仕様のグラフを出力.Name = "chk_AGM仕様のグラフを出力"
        Me.chk_AGM仕様のグラフを出力.Size = New System.Drawing.Size(145, 19)
        Me.chk_AGM仕様のグラフを出力.TabIndex = 15
        Me.chk_AGM仕様のグラフを出力.Text = "AGM仕様のグラフを出力"
        Me.chk_AGM仕様のグラフを出力.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(15, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(596, 20)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "※他社仕様のデータファイルを出力する機能です。弊社の出力仕様と互換性はありません。"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(15, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(639, 20)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "※「杭集計表」シートは他社形式に合わせるため作成されますが、内容については出力され" &
    "ません。"
        '
        'chk_号棟を出力
        '
        Me.chk_号棟を出力.AutoSize = True
        Me.chk_号棟を出力.Location = New System.Drawing.Point(210, 251)
        Me.chk_号棟を出力.Name = "chk_号棟を出力"
        Me.chk_号棟を出力.Size = New System.Drawing.Size(83, 19)
        Me.chk_号棟を出力.TabIndex = 19
        Me.chk_号棟を出力.Text = "号棟を出力"
        Me.chk_号棟を出力.UseVisualStyleBackColor = True
        '
        'ExcelAGMForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 325)
        Me.Controls.Add(Me.chk_号棟を出力)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chk_AGM仕様のグラフを出力)
        Me.Controls.Add(Me.lbl_メタファイル注意書き)
        Me.Controls.Add(Me.cbo_グラフ画像形式)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chk_Excel開く)
        Me.Controls.Add(Me.btn_出力ファイル名)
        Me.Controls.Add(Me.txt_出力ファイル名)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbo_Excel形式)
        Me.Controls.Add(Me.btn_出力)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExcelAGMForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Excel出力(AGM仕様)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_出力 As Button
    Friend WithEvents btn_キャンセル As Button
    Friend WithEvents cbo_Excel形式 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_出力ファイル名 As TextBox
    Friend WithEvents btn_出力ファイル名 As Button
    Friend WithEvents sfd_出力ファイル名 As SaveFileDialog
    Friend WithEvents chk_Excel開く As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cbo_グラフ画像形式 As ComboBox
    Friend WithEvents lbl_メタファイル注意書き As Label
    Friend WithEvents chk_AGM仕様のグラフを出力 As CheckBox
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents chk_号棟を出力 As CheckBox
End Class
