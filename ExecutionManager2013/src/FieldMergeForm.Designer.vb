<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FieldMergeForm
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_現場No = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbl_現場 = New System.Windows.Forms.Label
        Me.btn_結合 = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.stslbl_message = New System.Windows.Forms.ToolStripStatusLabel
        Me.stsprg_main = New System.Windows.Forms.ToolStripProgressBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.btn_現場No = New System.Windows.Forms.Button
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "今開いている現場を、現場No."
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
        Me.txt_現場No.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.英数
        Me.txt_現場No.Location = New System.Drawing.Point(222, 149)
        Me.txt_現場No.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_現場No.MaxLength = 10
        Me.txt_現場No.Name = "txt_現場No"
        Me.txt_現場No.SelectAllAtMouseClick = False
        Me.txt_現場No.Size = New System.Drawing.Size(77, 23)
        Me.txt_現場No.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(344, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 15)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "の現場に結合する。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(14, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(243, 40)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "※今開いている現場はなくなります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　また、結合後は元に戻せません。"
        '
        'lbl_現場
        '
        Me.lbl_現場.AutoSize = True
        Me.lbl_現場.Location = New System.Drawing.Point(222, 181)
        Me.lbl_現場.Name = "lbl_現場"
        Me.lbl_現場.Size = New System.Drawing.Size(45, 15)
        Me.lbl_現場.TabIndex = 24
        Me.lbl_現場.Text = "Label4"
        '
        'btn_結合
        '
        Me.btn_結合.Location = New System.Drawing.Point(44, 215)
        Me.btn_結合.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_結合.Name = "btn_結合"
        Me.btn_結合.Size = New System.Drawing.Size(87, 29)
        Me.btn_結合.TabIndex = 25
        Me.btn_結合.Text = "結合"
        Me.btn_結合.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stslbl_message, Me.stsprg_main})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 284)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(486, 22)
        Me.StatusStrip1.TabIndex = 26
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
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(15, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(311, 20)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "※同じ号棟・杭番があったら、結合できません。"
        '
        'btn_現場No
        '
        Me.btn_現場No.Location = New System.Drawing.Point(301, 146)
        Me.btn_現場No.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_現場No.Name = "btn_現場No"
        Me.btn_現場No.Size = New System.Drawing.Size(36, 29)
        Me.btn_現場No.TabIndex = 39
        Me.btn_現場No.Text = "..."
        Me.btn_現場No.UseVisualStyleBackColor = True
        '
        'FieldMergeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 306)
        Me.Controls.Add(Me.btn_現場No)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btn_結合)
        Me.Controls.Add(Me.lbl_現場)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_現場No)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FieldMergeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "現場の結合"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_現場No As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_現場 As System.Windows.Forms.Label
    Friend WithEvents btn_結合 As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents stslbl_message As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsprg_main As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btn_現場No As System.Windows.Forms.Button
End Class
