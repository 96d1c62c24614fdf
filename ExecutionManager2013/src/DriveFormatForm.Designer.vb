<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DriveFormatForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DriveFormatForm))
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.btn_フォーマット = New System.Windows.Forms.Button()
        Me.chk_クイックフォーマット = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_ドライブ名 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_ドライブタイプ = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_現在のフォーマット = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.pic_Drive = New System.Windows.Forms.PictureBox()
        Me.iml_Drive = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.pic_Drive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Location = New System.Drawing.Point(383, 150)
        Me.btn_キャンセル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 0
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'btn_フォーマット
        '
        Me.btn_フォーマット.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_フォーマット.Location = New System.Drawing.Point(269, 150)
        Me.btn_フォーマット.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_フォーマット.Name = "btn_フォーマット"
        Me.btn_フォーマット.Size = New System.Drawing.Size(106, 29)
        Me.btn_フォーマット.TabIndex = 1
        Me.btn_フォーマット.Text = "フォーマット"
        Me.btn_フォーマット.UseVisualStyleBackColor = True
        '
        'chk_クイックフォーマット
        '
        Me.chk_クイックフォーマット.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_クイックフォーマット.AutoSize = True
        Me.chk_クイックフォーマット.Location = New System.Drawing.Point(16, 156)
        Me.chk_クイックフォーマット.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chk_クイックフォーマット.Name = "chk_クイックフォーマット"
        Me.chk_クイックフォーマット.Size = New System.Drawing.Size(108, 19)
        Me.chk_クイックフォーマット.TabIndex = 2
        Me.chk_クイックフォーマット.Text = "クイックフォーマット"
        Me.chk_クイックフォーマット.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "ドライブ名"
        '
        'txt_ドライブ名
        '
        Me.txt_ドライブ名.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_ドライブ名.ColumnsLimitLineCount = 48
        Me.txt_ドライブ名.ColumnsLimitLineVisible = False
        Me.txt_ドライブ名.DoNotChangeColorAtDisable = False
        Me.txt_ドライブ名.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_ドライブ名.FocusedColoring = False
        Me.txt_ドライブ名.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_ドライブ名.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.なし
        Me.txt_ドライブ名.Location = New System.Drawing.Point(129, 8)
        Me.txt_ドライブ名.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_ドライブ名.Name = "txt_ドライブ名"
        Me.txt_ドライブ名.ReadOnly = True
        Me.txt_ドライブ名.SelectAllAtMouseClick = False
        Me.txt_ドライブ名.Size = New System.Drawing.Size(214, 23)
        Me.txt_ドライブ名.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "ドライブタイプ"
        '
        'txt_ドライブタイプ
        '
        Me.txt_ドライブタイプ.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_ドライブタイプ.ColumnsLimitLineCount = 48
        Me.txt_ドライブタイプ.ColumnsLimitLineVisible = False
        Me.txt_ドライブタイプ.DoNotChangeColorAtDisable = False
        Me.txt_ドライブタイプ.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_ドライブタイプ.FocusedColoring = False
        Me.txt_ドライブタイプ.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_ドライブタイプ.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.なし
        Me.txt_ドライブタイプ.Location = New System.Drawing.Point(129, 38)
        Me.txt_ドライブタイプ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_ドライブタイプ.Name = "txt_ドライブタイプ"
        Me.txt_ドライブタイプ.ReadOnly = True
        Me.txt_ドライブタイプ.SelectAllAtMouseClick = False
        Me.txt_ドライブタイプ.Size = New System.Drawing.Size(214, 23)
        Me.txt_ドライブタイプ.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(8, 138)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(467, 2)
        Me.Label3.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "現在のフォーマット"
        '
        'txt_現在のフォーマット
        '
        Me.txt_現在のフォーマット.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_現在のフォーマット.ColumnsLimitLineCount = 48
        Me.txt_現在のフォーマット.ColumnsLimitLineVisible = False
        Me.txt_現在のフォーマット.DoNotChangeColorAtDisable = False
        Me.txt_現在のフォーマット.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_現在のフォーマット.FocusedColoring = False
        Me.txt_現在のフォーマット.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_現在のフォーマット.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.なし
        Me.txt_現在のフォーマット.Location = New System.Drawing.Point(129, 68)
        Me.txt_現在のフォーマット.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_現在のフォーマット.Name = "txt_現在のフォーマット"
        Me.txt_現在のフォーマット.ReadOnly = True
        Me.txt_現在のフォーマット.SelectAllAtMouseClick = False
        Me.txt_現在のフォーマット.Size = New System.Drawing.Size(214, 23)
        Me.txt_現在のフォーマット.TabIndex = 9
        '
        'pic_Drive
        '
        Me.pic_Drive.Location = New System.Drawing.Point(351, 8)
        Me.pic_Drive.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pic_Drive.Name = "pic_Drive"
        Me.pic_Drive.Size = New System.Drawing.Size(110, 118)
        Me.pic_Drive.TabIndex = 10
        Me.pic_Drive.TabStop = False
        '
        'iml_Drive
        '
        Me.iml_Drive.ImageStream = CType(resources.GetObject("iml_Drive.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Drive.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Drive.Images.SetKeyName(0, "cd.png")
        Me.iml_Drive.Images.SetKeyName(1, "floppy.png")
        Me.iml_Drive.Images.SetKeyName(2, "hd.png")
        Me.iml_Drive.Images.SetKeyName(3, "network.png")
        Me.iml_Drive.Images.SetKeyName(4, "removable.png")
        Me.iml_Drive.Images.SetKeyName(5, "unknown.png")
        '
        'DriveFormatForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 194)
        Me.Controls.Add(Me.pic_Drive)
        Me.Controls.Add(Me.txt_現在のフォーマット)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_ドライブタイプ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_ドライブ名)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chk_クイックフォーマット)
        Me.Controls.Add(Me.btn_フォーマット)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DriveFormatForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ドライブフォーマット"
        CType(Me.pic_Drive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents btn_フォーマット As System.Windows.Forms.Button
    Friend WithEvents chk_クイックフォーマット As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_ドライブ名 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_ドライブタイプ As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_現在のフォーマット As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents pic_Drive As System.Windows.Forms.PictureBox
    Friend WithEvents iml_Drive As System.Windows.Forms.ImageList
End Class
