<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NC2DumpForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NC2DumpForm))
        Me.btn_実行 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_結果を保存 = New System.Windows.Forms.Button()
        Me.lvi_杭 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txt_杭本数 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_診断結果 = New System.Windows.Forms.Label()
        Me.txt_最終アドレス = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_実行
        '
        Me.btn_実行.Location = New System.Drawing.Point(22, 16)
        Me.btn_実行.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btn_実行.Name = "btn_実行"
        Me.btn_実行.Size = New System.Drawing.Size(124, 39)
        Me.btn_実行.TabIndex = 0
        Me.btn_実行.Text = "実行"
        Me.btn_実行.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btn_結果を保存)
        Me.GroupBox1.Controls.Add(Me.lvi_杭)
        Me.GroupBox1.Controls.Add(Me.txt_杭本数)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lbl_診断結果)
        Me.GroupBox1.Controls.Add(Me.txt_最終アドレス)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 90)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(502, 496)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "診断結果"
        '
        'btn_結果を保存
        '
        Me.btn_結果を保存.Image = CType(resources.GetObject("btn_結果を保存.Image"), System.Drawing.Image)
        Me.btn_結果を保存.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_結果を保存.Location = New System.Drawing.Point(299, 54)
        Me.btn_結果を保存.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_結果を保存.Name = "btn_結果を保存"
        Me.btn_結果を保存.Size = New System.Drawing.Size(178, 41)
        Me.btn_結果を保存.TabIndex = 6
        Me.btn_結果を保存.Text = "結果を保存"
        Me.btn_結果を保存.UseVisualStyleBackColor = True
        Me.btn_結果を保存.Visible = False
        '
        'lvi_杭
        '
        Me.lvi_杭.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvi_杭.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvi_杭.Location = New System.Drawing.Point(42, 190)
        Me.lvi_杭.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lvi_杭.Name = "lvi_杭"
        Me.lvi_杭.Size = New System.Drawing.Size(434, 284)
        Me.lvi_杭.TabIndex = 5
        Me.lvi_杭.UseCompatibleStateImageBehavior = False
        Me.lvi_杭.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "No."
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "開始アドレス"
        Me.ColumnHeader2.Width = 144
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "行数"
        Me.ColumnHeader3.Width = 101
        '
        'txt_杭本数
        '
        Me.txt_杭本数.Location = New System.Drawing.Point(407, 135)
        Me.txt_杭本数.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_杭本数.Name = "txt_杭本数"
        Me.txt_杭本数.Size = New System.Drawing.Size(70, 28)
        Me.txt_杭本数.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(336, 140)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "杭本数"
        '
        'lbl_診断結果
        '
        Me.lbl_診断結果.AutoSize = True
        Me.lbl_診断結果.Font = New System.Drawing.Font("Meiryo UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_診断結果.Location = New System.Drawing.Point(36, 54)
        Me.lbl_診断結果.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_診断結果.Name = "lbl_診断結果"
        Me.lbl_診断結果.Size = New System.Drawing.Size(130, 41)
        Me.lbl_診断結果.TabIndex = 2
        Me.lbl_診断結果.Text = "Label2"
        Me.lbl_診断結果.Visible = False
        '
        'txt_最終アドレス
        '
        Me.txt_最終アドレス.Location = New System.Drawing.Point(203, 134)
        Me.txt_最終アドレス.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_最終アドレス.Name = "txt_最終アドレス"
        Me.txt_最終アドレス.Size = New System.Drawing.Size(118, 28)
        Me.txt_最終アドレス.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 139)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "データ最終アドレス値"
        '
        'NC2DumpForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(544, 606)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btn_実行)
        Me.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "NC2DumpForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ﾃﾞｰﾀﾍｯﾀﾞ診断"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_実行 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_最終アドレス As System.Windows.Forms.TextBox
    Friend WithEvents lbl_診断結果 As System.Windows.Forms.Label
    Friend WithEvents txt_杭本数 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lvi_杭 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_結果を保存 As System.Windows.Forms.Button
End Class
