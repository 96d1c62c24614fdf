<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SortForm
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
        Me.cbo_キー1 = New System.Windows.Forms.ComboBox()
        Me.pnl_順序1 = New System.Windows.Forms.Panel()
        Me.rdo_昇順1 = New System.Windows.Forms.RadioButton()
        Me.rdo_降順1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbo_キー2 = New System.Windows.Forms.ComboBox()
        Me.pnl_順序2 = New System.Windows.Forms.Panel()
        Me.rdo_昇順2 = New System.Windows.Forms.RadioButton()
        Me.rdo_降順2 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbo_キー3 = New System.Windows.Forms.ComboBox()
        Me.pnl_順序3 = New System.Windows.Forms.Panel()
        Me.rdo_昇順3 = New System.Windows.Forms.RadioButton()
        Me.rdo_降順3 = New System.Windows.Forms.RadioButton()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.pnl_順序1.SuspendLayout()
        Me.pnl_順序2.SuspendLayout()
        Me.pnl_順序3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "第１キー"
        '
        'cbo_キー1
        '
        Me.cbo_キー1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_キー1.FormattingEnabled = True
        Me.cbo_キー1.Location = New System.Drawing.Point(76, 16)
        Me.cbo_キー1.Name = "cbo_キー1"
        Me.cbo_キー1.Size = New System.Drawing.Size(160, 23)
        Me.cbo_キー1.TabIndex = 1
        '
        'pnl_順序1
        '
        Me.pnl_順序1.Controls.Add(Me.rdo_昇順1)
        Me.pnl_順序1.Controls.Add(Me.rdo_降順1)
        Me.pnl_順序1.Location = New System.Drawing.Point(246, 14)
        Me.pnl_順序1.Name = "pnl_順序1"
        Me.pnl_順序1.Size = New System.Drawing.Size(140, 28)
        Me.pnl_順序1.TabIndex = 2
        '
        'rdo_昇順1
        '
        Me.rdo_昇順1.AutoSize = True
        Me.rdo_昇順1.Checked = True
        Me.rdo_昇順1.Location = New System.Drawing.Point(3, 5)
        Me.rdo_昇順1.Name = "rdo_昇順1"
        Me.rdo_昇順1.Size = New System.Drawing.Size(49, 19)
        Me.rdo_昇順1.TabIndex = 0
        Me.rdo_昇順1.TabStop = True
        Me.rdo_昇順1.Text = "昇順"
        Me.rdo_昇順1.UseVisualStyleBackColor = True
        '
        'rdo_降順1
        '
        Me.rdo_降順1.AutoSize = True
        Me.rdo_降順1.Location = New System.Drawing.Point(70, 5)
        Me.rdo_降順1.Name = "rdo_降順1"
        Me.rdo_降順1.Size = New System.Drawing.Size(49, 19)
        Me.rdo_降順1.TabIndex = 1
        Me.rdo_降順1.Text = "降順"
        Me.rdo_降順1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "第２キー"
        '
        'cbo_キー2
        '
        Me.cbo_キー2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_キー2.FormattingEnabled = True
        Me.cbo_キー2.Location = New System.Drawing.Point(76, 56)
        Me.cbo_キー2.Name = "cbo_キー2"
        Me.cbo_キー2.Size = New System.Drawing.Size(160, 23)
        Me.cbo_キー2.TabIndex = 4
        '
        'pnl_順序2
        '
        Me.pnl_順序2.Controls.Add(Me.rdo_昇順2)
        Me.pnl_順序2.Controls.Add(Me.rdo_降順2)
        Me.pnl_順序2.Location = New System.Drawing.Point(246, 54)
        Me.pnl_順序2.Name = "pnl_順序2"
        Me.pnl_順序2.Size = New System.Drawing.Size(140, 28)
        Me.pnl_順序2.TabIndex = 5
        '
        'rdo_昇順2
        '
        Me.rdo_昇順2.AutoSize = True
        Me.rdo_昇順2.Checked = True
        Me.rdo_昇順2.Location = New System.Drawing.Point(3, 5)
        Me.rdo_昇順2.Name = "rdo_昇順2"
        Me.rdo_昇順2.Size = New System.Drawing.Size(49, 19)
        Me.rdo_昇順2.TabIndex = 0
        Me.rdo_昇順2.TabStop = True
        Me.rdo_昇順2.Text = "昇順"
        Me.rdo_昇順2.UseVisualStyleBackColor = True
        '
        'rdo_降順2
        '
        Me.rdo_降順2.AutoSize = True
        Me.rdo_降順2.Location = New System.Drawing.Point(70, 5)
        Me.rdo_降順2.Name = "rdo_降順2"
        Me.rdo_降順2.Size = New System.Drawing.Size(49, 19)
        Me.rdo_降順2.TabIndex = 1
        Me.rdo_降順2.Text = "降順"
        Me.rdo_降順2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "第３キー"
        '
        'cbo_キー3
        '
        Me.cbo_キー3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_キー3.FormattingEnabled = True
        Me.cbo_キー3.Location = New System.Drawing.Point(76, 96)
        Me.cbo_キー3.Name = "cbo_キー3"
        Me.cbo_キー3.Size = New System.Drawing.Size(160, 23)
        Me.cbo_キー3.TabIndex = 7
        '
        'pnl_順序3
        '
        Me.pnl_順序3.Controls.Add(Me.rdo_昇順3)
        Me.pnl_順序3.Controls.Add(Me.rdo_降順3)
        Me.pnl_順序3.Location = New System.Drawing.Point(246, 94)
        Me.pnl_順序3.Name = "pnl_順序3"
        Me.pnl_順序3.Size = New System.Drawing.Size(140, 28)
        Me.pnl_順序3.TabIndex = 8
        '
        'rdo_昇順3
        '
        Me.rdo_昇順3.AutoSize = True
        Me.rdo_昇順3.Checked = True
        Me.rdo_昇順3.Location = New System.Drawing.Point(3, 5)
        Me.rdo_昇順3.Name = "rdo_昇順3"
        Me.rdo_昇順3.Size = New System.Drawing.Size(49, 19)
        Me.rdo_昇順3.TabIndex = 0
        Me.rdo_昇順3.TabStop = True
        Me.rdo_昇順3.Text = "昇順"
        Me.rdo_昇順3.UseVisualStyleBackColor = True
        '
        'rdo_降順3
        '
        Me.rdo_降順3.AutoSize = True
        Me.rdo_降順3.Location = New System.Drawing.Point(70, 5)
        Me.rdo_降順3.Name = "rdo_降順3"
        Me.rdo_降順3.Size = New System.Drawing.Size(49, 19)
        Me.rdo_降順3.TabIndex = 1
        Me.rdo_降順3.Text = "降順"
        Me.rdo_降順3.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(206, 136)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(87, 29)
        Me.btn_OK.TabIndex = 9
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Location = New System.Drawing.Point(299, 136)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 10
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'SortForm
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_キャンセル
        Me.ClientSize = New System.Drawing.Size(400, 178)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.pnl_順序1)
        Me.Controls.Add(Me.cbo_キー1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnl_順序2)
        Me.Controls.Add(Me.cbo_キー2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnl_順序3)
        Me.Controls.Add(Me.cbo_キー3)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SortForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "並べ替え"
        Me.pnl_順序1.ResumeLayout(False)
        Me.pnl_順序1.PerformLayout()
        Me.pnl_順序2.ResumeLayout(False)
        Me.pnl_順序2.PerformLayout()
        Me.pnl_順序3.ResumeLayout(False)
        Me.pnl_順序3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbo_キー1 As System.Windows.Forms.ComboBox
    Friend WithEvents pnl_順序1 As System.Windows.Forms.Panel
    Friend WithEvents rdo_昇順1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_降順1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbo_キー2 As System.Windows.Forms.ComboBox
    Friend WithEvents pnl_順序2 As System.Windows.Forms.Panel
    Friend WithEvents rdo_昇順2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_降順2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbo_キー3 As System.Windows.Forms.ComboBox
    Friend WithEvents pnl_順序3 As System.Windows.Forms.Panel
    Friend WithEvents rdo_昇順3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_降順3 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
End Class
