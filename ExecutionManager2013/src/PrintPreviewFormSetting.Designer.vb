<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPreviewFormSetting
    Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャが必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintPreviewFormSetting))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tab_ページ = New System.Windows.Forms.TabPage()
        Me.lbl_印刷品質 = New System.Windows.Forms.Label()
        Me.lbl_用紙サイズ = New System.Windows.Forms.Label()
        Me.cbo_印刷品質 = New System.Windows.Forms.ComboBox()
        Me.cbo_用紙サイズ = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdo_向き_横 = New System.Windows.Forms.RadioButton()
        Me.rdo_向き_縦 = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tab_余白 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nud_余白_上 = New System.Windows.Forms.NumericUpDown()
        Me.nud_余白_下 = New System.Windows.Forms.NumericUpDown()
        Me.nud_余白_右 = New System.Windows.Forms.NumericUpDown()
        Me.nud_余白_左 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tab_ページ.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_余白.SuspendLayout()
        CType(Me.nud_余白_上, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_余白_下, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_余白_右, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_余白_左, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tab_ページ)
        Me.TabControl1.Controls.Add(Me.tab_余白)
        Me.TabControl1.Location = New System.Drawing.Point(7, 9)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(481, 304)
        Me.TabControl1.TabIndex = 0
        '
        'tab_ページ
        '
        Me.tab_ページ.Controls.Add(Me.lbl_印刷品質)
        Me.tab_ページ.Controls.Add(Me.lbl_用紙サイズ)
        Me.tab_ページ.Controls.Add(Me.cbo_印刷品質)
        Me.tab_ページ.Controls.Add(Me.cbo_用紙サイズ)
        Me.tab_ページ.Controls.Add(Me.Label6)
        Me.tab_ページ.Controls.Add(Me.Panel1)
        Me.tab_ページ.Controls.Add(Me.Label2)
        Me.tab_ページ.Controls.Add(Me.Label1)
        Me.tab_ページ.Location = New System.Drawing.Point(4, 24)
        Me.tab_ページ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tab_ページ.Name = "tab_ページ"
        Me.tab_ページ.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tab_ページ.Size = New System.Drawing.Size(473, 276)
        Me.tab_ページ.TabIndex = 0
        Me.tab_ページ.Text = "ページ"
        Me.tab_ページ.UseVisualStyleBackColor = True
        '
        'lbl_印刷品質
        '
        Me.lbl_印刷品質.AutoSize = True
        Me.lbl_印刷品質.Location = New System.Drawing.Point(13, 149)
        Me.lbl_印刷品質.Name = "lbl_印刷品質"
        Me.lbl_印刷品質.Size = New System.Drawing.Size(79, 15)
        Me.lbl_印刷品質.TabIndex = 16
        Me.lbl_印刷品質.Text = "印刷品質(&Q):"
        '
        'lbl_用紙サイズ
        '
        Me.lbl_用紙サイズ.AutoSize = True
        Me.lbl_用紙サイズ.Location = New System.Drawing.Point(13, 116)
        Me.lbl_用紙サイズ.Name = "lbl_用紙サイズ"
        Me.lbl_用紙サイズ.Size = New System.Drawing.Size(83, 15)
        Me.lbl_用紙サイズ.TabIndex = 15
        Me.lbl_用紙サイズ.Text = "用紙サイズ(&Z):"
        '
        'cbo_印刷品質
        '
        Me.cbo_印刷品質.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_印刷品質.FormattingEnabled = True
        Me.cbo_印刷品質.Location = New System.Drawing.Point(107, 145)
        Me.cbo_印刷品質.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbo_印刷品質.Name = "cbo_印刷品質"
        Me.cbo_印刷品質.Size = New System.Drawing.Size(265, 23)
        Me.cbo_印刷品質.TabIndex = 13
        '
        'cbo_用紙サイズ
        '
        Me.cbo_用紙サイズ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_用紙サイズ.FormattingEnabled = True
        Me.cbo_用紙サイズ.Location = New System.Drawing.Point(107, 112)
        Me.cbo_用紙サイズ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbo_用紙サイズ.Name = "cbo_用紙サイズ"
        Me.cbo_用紙サイズ.Size = New System.Drawing.Size(265, 23)
        Me.cbo_用紙サイズ.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(9, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(426, 2)
        Me.Label6.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdo_向き_横)
        Me.Panel1.Controls.Add(Me.rdo_向き_縦)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(9, 22)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(370, 69)
        Me.Panel1.TabIndex = 6
        '
        'rdo_向き_横
        '
        Me.rdo_向き_横.AutoSize = True
        Me.rdo_向き_横.Location = New System.Drawing.Point(246, 28)
        Me.rdo_向き_横.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rdo_向き_横.Name = "rdo_向き_横"
        Me.rdo_向き_横.Size = New System.Drawing.Size(54, 19)
        Me.rdo_向き_横.TabIndex = 7
        Me.rdo_向き_横.TabStop = True
        Me.rdo_向き_横.Text = "横(&L)"
        Me.rdo_向き_横.UseVisualStyleBackColor = True
        '
        'rdo_向き_縦
        '
        Me.rdo_向き_縦.AutoSize = True
        Me.rdo_向き_縦.Location = New System.Drawing.Point(75, 28)
        Me.rdo_向き_縦.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rdo_向き_縦.Name = "rdo_向き_縦"
        Me.rdo_向き_縦.Size = New System.Drawing.Size(55, 19)
        Me.rdo_向き_縦.TabIndex = 6
        Me.rdo_向き_縦.TabStop = True
        Me.rdo_向き_縦.Text = "縦(&T)"
        Me.rdo_向き_縦.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 18)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(33, 42)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(177, 22)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(40, 34)
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(84, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(350, 2)
        Me.Label2.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(7, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "印刷の向き"
        '
        'tab_余白
        '
        Me.tab_余白.Controls.Add(Me.Label12)
        Me.tab_余白.Controls.Add(Me.Label11)
        Me.tab_余白.Controls.Add(Me.Label10)
        Me.tab_余白.Controls.Add(Me.Label8)
        Me.tab_余白.Controls.Add(Me.Label9)
        Me.tab_余白.Controls.Add(Me.Label5)
        Me.tab_余白.Controls.Add(Me.Label4)
        Me.tab_余白.Controls.Add(Me.Label3)
        Me.tab_余白.Controls.Add(Me.nud_余白_上)
        Me.tab_余白.Controls.Add(Me.nud_余白_下)
        Me.tab_余白.Controls.Add(Me.nud_余白_右)
        Me.tab_余白.Controls.Add(Me.nud_余白_左)
        Me.tab_余白.Controls.Add(Me.PictureBox3)
        Me.tab_余白.Location = New System.Drawing.Point(4, 24)
        Me.tab_余白.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tab_余白.Name = "tab_余白"
        Me.tab_余白.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tab_余白.Size = New System.Drawing.Size(473, 276)
        Me.tab_余白.TabIndex = 1
        Me.tab_余白.Text = "余白"
        Me.tab_余白.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(106, 134)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 15)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "[mm]"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(237, 231)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 15)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "[mm]"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(355, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 15)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "[mm]"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(237, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 15)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "[mm]"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(171, 210)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "下(&B):"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(289, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "右(&R):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "左(&L):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(171, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "上(&T):"
        '
        'nud_余白_上
        '
        Me.nud_余白_上.Location = New System.Drawing.Point(174, 29)
        Me.nud_余白_上.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nud_余白_上.Name = "nud_余白_上"
        Me.nud_余白_上.Size = New System.Drawing.Size(56, 23)
        Me.nud_余白_上.TabIndex = 4
        '
        'nud_余白_下
        '
        Me.nud_余白_下.Location = New System.Drawing.Point(174, 229)
        Me.nud_余白_下.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nud_余白_下.Name = "nud_余白_下"
        Me.nud_余白_下.Size = New System.Drawing.Size(56, 23)
        Me.nud_余白_下.TabIndex = 3
        '
        'nud_余白_右
        '
        Me.nud_余白_右.Location = New System.Drawing.Point(292, 131)
        Me.nud_余白_右.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nud_余白_右.Name = "nud_余白_右"
        Me.nud_余白_右.Size = New System.Drawing.Size(56, 23)
        Me.nud_余白_右.TabIndex = 2
        '
        'nud_余白_左
        '
        Me.nud_余白_左.Location = New System.Drawing.Point(43, 131)
        Me.nud_余白_左.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.nud_余白_左.Name = "nud_余白_左"
        Me.nud_余白_左.Size = New System.Drawing.Size(56, 23)
        Me.nud_余白_左.TabIndex = 1
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(150, 60)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(100, 146)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Location = New System.Drawing.Point(392, 320)
        Me.btn_キャンセル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 1
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(297, 320)
        Me.btn_OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(87, 29)
        Me.btn_OK.TabIndex = 2
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'PrintPreviewFormSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 364)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintPreviewFormSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ページ設定"
        Me.TabControl1.ResumeLayout(False)
        Me.tab_ページ.ResumeLayout(False)
        Me.tab_ページ.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_余白.ResumeLayout(False)
        Me.tab_余白.PerformLayout()
        CType(Me.nud_余白_上, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_余白_下, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_余白_右, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_余白_左, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tab_ページ As System.Windows.Forms.TabPage
    Friend WithEvents tab_余白 As System.Windows.Forms.TabPage
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdo_向き_横 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_向き_縦 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents cbo_印刷品質 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_用紙サイズ As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl_印刷品質 As System.Windows.Forms.Label
    Friend WithEvents lbl_用紙サイズ As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents nud_余白_上 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_余白_下 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_余白_右 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_余白_左 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
