<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CFSelectGiTouchPanelForm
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
        Me.components = New System.ComponentModel.Container()
        Me.btn_施工_フォルダ選択 = New System.Windows.Forms.Button()
        Me.txt_施工_選択中のフォルダ = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.fbd_main = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btn_施工_フォルダ選択
        '
        Me.btn_施工_フォルダ選択.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_施工_フォルダ選択.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_施工_フォルダ選択.Location = New System.Drawing.Point(433, 36)
        Me.btn_施工_フォルダ選択.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_施工_フォルダ選択.Name = "btn_施工_フォルダ選択"
        Me.btn_施工_フォルダ選択.Size = New System.Drawing.Size(28, 29)
        Me.btn_施工_フォルダ選択.TabIndex = 10
        Me.btn_施工_フォルダ選択.Text = "..."
        Me.btn_施工_フォルダ選択.UseVisualStyleBackColor = True
        '
        'txt_施工_選択中のフォルダ
        '
        Me.txt_施工_選択中のフォルダ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_施工_選択中のフォルダ.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_施工_選択中のフォルダ.ColumnsLimitLineCount = 48
        Me.txt_施工_選択中のフォルダ.ColumnsLimitLineVisible = False
        Me.txt_施工_選択中のフォルダ.DoNotChangeColorAtDisable = False
        Me.txt_施工_選択中のフォルダ.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_施工_選択中のフォルダ.FocusedColoring = False
        Me.txt_施工_選択中のフォルダ.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_施工_選択中のフォルダ.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        Me.txt_施工_選択中のフォルダ.Location = New System.Drawing.Point(14, 39)
        Me.txt_施工_選択中のフォルダ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_施工_選択中のフォルダ.Name = "txt_施工_選択中のフォルダ"
        Me.txt_施工_選択中のフォルダ.SelectAllAtMouseClick = False
        Me.txt_施工_選択中のフォルダ.Size = New System.Drawing.Size(411, 23)
        Me.txt_施工_選択中のフォルダ.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 15)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "フォルダ(LOGフォルダ)"
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.ForeColor = System.Drawing.Color.Red
        Me.btn_キャンセル.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_キャンセル.Location = New System.Drawing.Point(373, 76)
        Me.btn_キャンセル.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 14
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OK.Location = New System.Drawing.Point(279, 76)
        Me.btn_OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(87, 29)
        Me.btn_OK.TabIndex = 13
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'fbd_main
        '
        Me.fbd_main.Description = "データファイルが入っているフォルダを選択してください。"
        Me.fbd_main.ShowNewFolderButton = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        '
        'CFSelectGiTouchPanelForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(475, 120)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_施工_フォルダ選択)
        Me.Controls.Add(Me.txt_施工_選択中のフォルダ)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.Name = "CFSelectGiTouchPanelForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "読込先変更"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_施工_フォルダ選択 As System.Windows.Forms.Button
    Friend WithEvents txt_施工_選択中のフォルダ As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents fbd_main As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
