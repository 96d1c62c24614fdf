<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextEditorForErrorForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextEditorForErrorForm))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_cut = New System.Windows.Forms.ToolStripButton()
        Me.btn_copy = New System.Windows.Forms.ToolStripButton()
        Me.btn_paste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_undo = New System.Windows.Forms.ToolStripButton()
        Me.txt_a = New ScintillaNet.Scintilla()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_gotoError = New System.Windows.Forms.ToolStripButton()
        Me.btn_openFolder = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.txt_a, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_save, Me.ToolStripSeparator1, Me.btn_cut, Me.btn_copy, Me.btn_paste, Me.ToolStripSeparator2, Me.btn_undo, Me.ToolStripSeparator3, Me.btn_gotoError, Me.btn_openFolder})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(902, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_save
        '
        Me.btn_save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_save.Enabled = False
        Me.btn_save.Image = CType(resources.GetObject("btn_save.Image"), System.Drawing.Image)
        Me.btn_save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(23, 22)
        Me.btn_save.Text = "保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btn_cut
        '
        Me.btn_cut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_cut.Image = CType(resources.GetObject("btn_cut.Image"), System.Drawing.Image)
        Me.btn_cut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_cut.Name = "btn_cut"
        Me.btn_cut.Size = New System.Drawing.Size(23, 22)
        Me.btn_cut.Text = "切り取り"
        '
        'btn_copy
        '
        Me.btn_copy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_copy.Image = CType(resources.GetObject("btn_copy.Image"), System.Drawing.Image)
        Me.btn_copy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_copy.Name = "btn_copy"
        Me.btn_copy.Size = New System.Drawing.Size(23, 22)
        Me.btn_copy.Text = "コピー"
        '
        'btn_paste
        '
        Me.btn_paste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_paste.Image = CType(resources.GetObject("btn_paste.Image"), System.Drawing.Image)
        Me.btn_paste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_paste.Name = "btn_paste"
        Me.btn_paste.Size = New System.Drawing.Size(23, 22)
        Me.btn_paste.Text = "貼り付け"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btn_undo
        '
        Me.btn_undo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_undo.Image = CType(resources.GetObject("btn_undo.Image"), System.Drawing.Image)
        Me.btn_undo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_undo.Name = "btn_undo"
        Me.btn_undo.Size = New System.Drawing.Size(23, 22)
        Me.btn_undo.Text = "アンドゥ"
        '
        'txt_a
        '
        Me.txt_a.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_a.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_a.Location = New System.Drawing.Point(0, 0)
        Me.txt_a.Margins.Margin0.Width = 30
        Me.txt_a.Name = "txt_a"
        Me.txt_a.Size = New System.Drawing.Size(898, 487)
        Me.txt_a.TabIndex = 3
        Me.txt_a.Text = resources.GetString("txt_a.Text")
        Me.txt_a.UseFont = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txt_a)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(902, 491)
        Me.Panel1.TabIndex = 4
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btn_gotoError
        '
        Me.btn_gotoError.Image = CType(resources.GetObject("btn_gotoError.Image"), System.Drawing.Image)
        Me.btn_gotoError.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_gotoError.Name = "btn_gotoError"
        Me.btn_gotoError.Size = New System.Drawing.Size(112, 22)
        Me.btn_gotoError.Text = "エラー行へ移動"
        '
        'btn_openFolder
        '
        Me.btn_openFolder.Image = CType(resources.GetObject("btn_openFolder.Image"), System.Drawing.Image)
        Me.btn_openFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_openFolder.Name = "btn_openFolder"
        Me.btn_openFolder.Size = New System.Drawing.Size(148, 22)
        Me.btn_openFolder.Text = "ファイルの場所を開く"
        '
        'TextEditorForErrorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 516)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_erroredit"
        Me.Text = "frm_erroredit"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.txt_a, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_save As System.Windows.Forms.ToolStripButton
    Friend WithEvents txt_a As ScintillaNet.Scintilla
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_copy As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_paste As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_cut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_undo As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_gotoError As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_openFolder As System.Windows.Forms.ToolStripButton
End Class
