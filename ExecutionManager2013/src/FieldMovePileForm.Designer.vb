<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FieldMovePileForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FieldMovePileForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_現場No = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sht_a = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.btn_移動 = New System.Windows.Forms.Button()
        Me.lbl_現場 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.stslbl_message = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsprg_main = New System.Windows.Forms.ToolStripProgressBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_現場No = New System.Windows.Forms.Button()
        CType(Me.sht_a, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "以下のチェックが入った行の杭を、現場No."
        '
        'txt_現場No
        '
        Me.txt_現場No.BackColor = System.Drawing.SystemColors.Window
        Me.txt_現場No.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_現場No.ColumnsLimitLineCount = 48
        Me.txt_現場No.ColumnsLimitLineVisible = False
        Me.txt_現場No.DoNotChangeColorAtDisable = False
        Me.txt_現場No.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_現場No.FocusedColoring = True
        Me.txt_現場No.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_現場No.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_現場No.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt_現場No.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.半角英数
        Me.txt_現場No.Location = New System.Drawing.Point(266, 24)
        Me.txt_現場No.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_現場No.MaxLength = 10
        Me.txt_現場No.Name = "txt_現場No"
        Me.txt_現場No.SelectAllAtMouseClick = False
        Me.txt_現場No.Size = New System.Drawing.Size(77, 23)
        Me.txt_現場No.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(385, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 15)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "の現場に移動する。"
        '
        'sht_a
        '
        Me.sht_a.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sht_a.Data = CType(resources.GetObject("sht_a.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_a.Location = New System.Drawing.Point(28, 82)
        Me.sht_a.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sht_a.Name = "sht_a"
        Me.sht_a.Size = New System.Drawing.Size(803, 455)
        Me.sht_a.TabIndex = 33
        '
        'btn_移動
        '
        Me.btn_移動.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_移動.Location = New System.Drawing.Point(28, 545)
        Me.btn_移動.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_移動.Name = "btn_移動"
        Me.btn_移動.Size = New System.Drawing.Size(87, 29)
        Me.btn_移動.TabIndex = 34
        Me.btn_移動.Text = "移動"
        Me.btn_移動.UseVisualStyleBackColor = True
        '
        'lbl_現場
        '
        Me.lbl_現場.AutoSize = True
        Me.lbl_現場.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_現場.Location = New System.Drawing.Point(264, 51)
        Me.lbl_現場.Name = "lbl_現場"
        Me.lbl_現場.Size = New System.Drawing.Size(45, 15)
        Me.lbl_現場.TabIndex = 35
        Me.lbl_現場.Text = "Label4"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stslbl_message, Me.stsprg_main})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 596)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(845, 22)
        Me.StatusStrip1.TabIndex = 36
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'stslbl_message
        '
        Me.stslbl_message.Name = "stslbl_message"
        Me.stslbl_message.Size = New System.Drawing.Size(0, 17)
        '
        'stsprg_main
        '
        Me.stsprg_main.Name = "stsprg_main"
        Me.stsprg_main.Size = New System.Drawing.Size(117, 20)
        Me.stsprg_main.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(122, 549)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(311, 20)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "※同じ号棟・杭番があったら、移動できません。"
        '
        'btn_現場No
        '
        Me.btn_現場No.Location = New System.Drawing.Point(345, 21)
        Me.btn_現場No.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_現場No.Name = "btn_現場No"
        Me.btn_現場No.Size = New System.Drawing.Size(36, 29)
        Me.btn_現場No.TabIndex = 38
        Me.btn_現場No.Text = "..."
        Me.btn_現場No.UseVisualStyleBackColor = True
        '
        'FieldMovePileForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(845, 618)
        Me.Controls.Add(Me.btn_現場No)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lbl_現場)
        Me.Controls.Add(Me.btn_移動)
        Me.Controls.Add(Me.sht_a)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_現場No)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FieldMovePileForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "杭を別の現場へ移動"
        CType(Me.sht_a, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_現場No As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sht_a As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents btn_移動 As System.Windows.Forms.Button
    Friend WithEvents lbl_現場 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents stslbl_message As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsprg_main As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btn_現場No As System.Windows.Forms.Button
End Class
