<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CombinePileForm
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
        Me.btn_結合 = New System.Windows.Forms.Button()
        Me.grp_１本目 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_杭番1 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.txt_号棟1 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.grp_２本目 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_杭番2 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.txt_号棟2 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grp_１本目.SuspendLayout()
        Me.grp_２本目.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(486, 72)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "２つの杭を適当に結合する。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "深度、積算流量、積算回転数は１本目に加算。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "時間は、１本目の最終時間＝" & _
            "２本目の開始時間として結合。"
        '
        'btn_結合
        '
        Me.btn_結合.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_結合.Location = New System.Drawing.Point(335, 100)
        Me.btn_結合.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_結合.Name = "btn_結合"
        Me.btn_結合.Size = New System.Drawing.Size(252, 166)
        Me.btn_結合.TabIndex = 1
        Me.btn_結合.Text = "結合!"
        Me.btn_結合.UseVisualStyleBackColor = True
        '
        'grp_１本目
        '
        Me.grp_１本目.Controls.Add(Me.Label3)
        Me.grp_１本目.Controls.Add(Me.Label7)
        Me.grp_１本目.Controls.Add(Me.txt_杭番1)
        Me.grp_１本目.Controls.Add(Me.txt_号棟1)
        Me.grp_１本目.Location = New System.Drawing.Point(45, 100)
        Me.grp_１本目.Margin = New System.Windows.Forms.Padding(2)
        Me.grp_１本目.Name = "grp_１本目"
        Me.grp_１本目.Padding = New System.Windows.Forms.Padding(2)
        Me.grp_１本目.Size = New System.Drawing.Size(271, 68)
        Me.grp_１本目.TabIndex = 24
        Me.grp_１本目.TabStop = False
        Me.grp_１本目.Text = "１本目"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(154, 30)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 15)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "杭番"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(6, 30)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 15)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "号棟"
        '
        'txt_杭番1
        '
        Me.txt_杭番1.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭番1.ColumnsLimitLineCount = 48
        Me.txt_杭番1.ColumnsLimitLineVisible = False
        Me.txt_杭番1.DoNotChangeColorAtDisable = False
        Me.txt_杭番1.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭番1.FocusedColoring = True
        Me.txt_杭番1.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_杭番1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_杭番1.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.半角英数字
        Me.txt_杭番1.Location = New System.Drawing.Point(199, 25)
        Me.txt_杭番1.Margin = New System.Windows.Forms.Padding(2)
        Me.txt_杭番1.MaxLength = 4
        Me.txt_杭番1.Name = "txt_杭番1"
        Me.txt_杭番1.SelectAllAtMouseClick = False
        Me.txt_杭番1.Size = New System.Drawing.Size(47, 24)
        Me.txt_杭番1.TabIndex = 21
        Me.txt_杭番1.Text = "1234"
        '
        'txt_号棟1
        '
        Me.txt_号棟1.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_号棟1.ColumnsLimitLineCount = 48
        Me.txt_号棟1.ColumnsLimitLineVisible = False
        Me.txt_号棟1.DoNotChangeColorAtDisable = False
        Me.txt_号棟1.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_号棟1.FocusedColoring = True
        Me.txt_号棟1.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_号棟1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_号棟1.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.全角
        Me.txt_号棟1.Location = New System.Drawing.Point(51, 26)
        Me.txt_号棟1.Margin = New System.Windows.Forms.Padding(2)
        Me.txt_号棟1.MaxLength = 10
        Me.txt_号棟1.Name = "txt_号棟1"
        Me.txt_号棟1.SelectAllAtMouseClick = False
        Me.txt_号棟1.Size = New System.Drawing.Size(96, 24)
        Me.txt_号棟1.TabIndex = 20
        Me.txt_号棟1.Text = "1234567890"
        '
        'grp_２本目
        '
        Me.grp_２本目.Controls.Add(Me.Label2)
        Me.grp_２本目.Controls.Add(Me.Label4)
        Me.grp_２本目.Controls.Add(Me.txt_杭番2)
        Me.grp_２本目.Controls.Add(Me.txt_号棟2)
        Me.grp_２本目.Location = New System.Drawing.Point(45, 184)
        Me.grp_２本目.Margin = New System.Windows.Forms.Padding(2)
        Me.grp_２本目.Name = "grp_２本目"
        Me.grp_２本目.Padding = New System.Windows.Forms.Padding(2)
        Me.grp_２本目.Size = New System.Drawing.Size(271, 68)
        Me.grp_２本目.TabIndex = 25
        Me.grp_２本目.TabStop = False
        Me.grp_２本目.Text = "２本目"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(154, 30)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 15)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "杭番"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(6, 30)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "号棟"
        '
        'txt_杭番2
        '
        Me.txt_杭番2.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_杭番2.ColumnsLimitLineCount = 48
        Me.txt_杭番2.ColumnsLimitLineVisible = False
        Me.txt_杭番2.DoNotChangeColorAtDisable = False
        Me.txt_杭番2.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_杭番2.FocusedColoring = True
        Me.txt_杭番2.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_杭番2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_杭番2.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.半角英数字
        Me.txt_杭番2.Location = New System.Drawing.Point(199, 25)
        Me.txt_杭番2.Margin = New System.Windows.Forms.Padding(2)
        Me.txt_杭番2.MaxLength = 4
        Me.txt_杭番2.Name = "txt_杭番2"
        Me.txt_杭番2.SelectAllAtMouseClick = False
        Me.txt_杭番2.Size = New System.Drawing.Size(47, 24)
        Me.txt_杭番2.TabIndex = 21
        Me.txt_杭番2.Text = "1234"
        '
        'txt_号棟2
        '
        Me.txt_号棟2.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_号棟2.ColumnsLimitLineCount = 48
        Me.txt_号棟2.ColumnsLimitLineVisible = False
        Me.txt_号棟2.DoNotChangeColorAtDisable = False
        Me.txt_号棟2.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_号棟2.FocusedColoring = True
        Me.txt_号棟2.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_号棟2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_号棟2.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.全角
        Me.txt_号棟2.Location = New System.Drawing.Point(51, 26)
        Me.txt_号棟2.Margin = New System.Windows.Forms.Padding(2)
        Me.txt_号棟2.MaxLength = 10
        Me.txt_号棟2.Name = "txt_号棟2"
        Me.txt_号棟2.SelectAllAtMouseClick = False
        Me.txt_号棟2.Size = New System.Drawing.Size(96, 24)
        Me.txt_号棟2.TabIndex = 20
        Me.txt_号棟2.Text = "1234567890"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(43, 270)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(544, 40)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "※この機能ではデータベースに直接杭データを作成します。したがって、今開いている現場データを再読込する" & _
            "ので、編集中のデータがあれば先に保存しておいてください。"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 325)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(446, 30)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "区間データ付の杭には対応していません！！"
        '
        'CombinePileForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(601, 380)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.grp_２本目)
        Me.Controls.Add(Me.grp_１本目)
        Me.Controls.Add(Me.btn_結合)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "CombinePileForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "杭の結合"
        Me.grp_１本目.ResumeLayout(False)
        Me.grp_１本目.PerformLayout()
        Me.grp_２本目.ResumeLayout(False)
        Me.grp_２本目.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_結合 As System.Windows.Forms.Button
    Friend WithEvents grp_１本目 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_杭番1 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_号棟1 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents grp_２本目 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_杭番2 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_号棟2 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
