<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPreviewForm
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl_上 = New System.Windows.Forms.Panel()
        Me.cbo_帳票 = New System.Windows.Forms.ComboBox()
        Me.btn_前ページ = New System.Windows.Forms.Button()
        Me.btn_次ページ = New System.Windows.Forms.Button()
        Me.lbl_ページ = New System.Windows.Forms.Label()
        Me.cbo_倍率 = New System.Windows.Forms.ComboBox()
        Me.btn_印刷 = New System.Windows.Forms.Button()
        Me.btn_閉じる = New System.Windows.Forms.Button()
        Me.ppc_Main = New System.Windows.Forms.PrintPreviewControl()
        Me.pnl_上.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_上
        '
        Me.pnl_上.Controls.Add(Me.cbo_帳票)
        Me.pnl_上.Controls.Add(Me.btn_前ページ)
        Me.pnl_上.Controls.Add(Me.btn_次ページ)
        Me.pnl_上.Controls.Add(Me.lbl_ページ)
        Me.pnl_上.Controls.Add(Me.cbo_倍率)
        Me.pnl_上.Controls.Add(Me.btn_印刷)
        Me.pnl_上.Controls.Add(Me.btn_閉じる)
        Me.pnl_上.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_上.Location = New System.Drawing.Point(0, 0)
        Me.pnl_上.Name = "pnl_上"
        Me.pnl_上.Size = New System.Drawing.Size(800, 36)
        Me.pnl_上.TabIndex = 0
        '
        'cbo_帳票
        '
        Me.cbo_帳票.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_帳票.Location = New System.Drawing.Point(6, 7)
        Me.cbo_帳票.Name = "cbo_帳票"
        Me.cbo_帳票.Size = New System.Drawing.Size(180, 23)
        Me.cbo_帳票.TabIndex = 0
        '
        'btn_前ページ
        '
        Me.btn_前ページ.Location = New System.Drawing.Point(194, 5)
        Me.btn_前ページ.Name = "btn_前ページ"
        Me.btn_前ページ.Size = New System.Drawing.Size(70, 26)
        Me.btn_前ページ.TabIndex = 1
        Me.btn_前ページ.Text = "前ページ"
        Me.btn_前ページ.UseVisualStyleBackColor = True
        '
        'btn_次ページ
        '
        Me.btn_次ページ.Location = New System.Drawing.Point(268, 5)
        Me.btn_次ページ.Name = "btn_次ページ"
        Me.btn_次ページ.Size = New System.Drawing.Size(70, 26)
        Me.btn_次ページ.TabIndex = 2
        Me.btn_次ページ.Text = "次ページ"
        Me.btn_次ページ.UseVisualStyleBackColor = True
        '
        'lbl_ページ
        '
        Me.lbl_ページ.Location = New System.Drawing.Point(344, 10)
        Me.lbl_ページ.Name = "lbl_ページ"
        Me.lbl_ページ.Size = New System.Drawing.Size(80, 18)
        Me.lbl_ページ.TabIndex = 3
        '
        'cbo_倍率
        '
        Me.cbo_倍率.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_倍率.Location = New System.Drawing.Point(430, 7)
        Me.cbo_倍率.Name = "cbo_倍率"
        Me.cbo_倍率.Size = New System.Drawing.Size(80, 23)
        Me.cbo_倍率.TabIndex = 4
        '
        'btn_印刷
        '
        Me.btn_印刷.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_印刷.Location = New System.Drawing.Point(628, 5)
        Me.btn_印刷.Name = "btn_印刷"
        Me.btn_印刷.Size = New System.Drawing.Size(80, 26)
        Me.btn_印刷.TabIndex = 5
        Me.btn_印刷.Text = "印刷"
        Me.btn_印刷.UseVisualStyleBackColor = True
        '
        'btn_閉じる
        '
        Me.btn_閉じる.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_閉じる.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_閉じる.Location = New System.Drawing.Point(712, 5)
        Me.btn_閉じる.Name = "btn_閉じる"
        Me.btn_閉じる.Size = New System.Drawing.Size(80, 26)
        Me.btn_閉じる.TabIndex = 6
        Me.btn_閉じる.Text = "閉じる"
        Me.btn_閉じる.UseVisualStyleBackColor = True
        '
        'ppc_Main
        '
        Me.ppc_Main.AutoZoom = True
        Me.ppc_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppc_Main.Location = New System.Drawing.Point(0, 36)
        Me.ppc_Main.Name = "ppc_Main"
        Me.ppc_Main.Size = New System.Drawing.Size(800, 564)
        Me.ppc_Main.TabIndex = 7
        '
        'PrintPreviewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_閉じる
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.ppc_Main)
        Me.Controls.Add(Me.pnl_上)
        Me.Name = "PrintPreviewForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "印刷プレビュー"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnl_上.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_上 As System.Windows.Forms.Panel
    Friend WithEvents cbo_帳票 As System.Windows.Forms.ComboBox
    Friend WithEvents btn_前ページ As System.Windows.Forms.Button
    Friend WithEvents btn_次ページ As System.Windows.Forms.Button
    Friend WithEvents lbl_ページ As System.Windows.Forms.Label
    Friend WithEvents cbo_倍率 As System.Windows.Forms.ComboBox
    Friend WithEvents btn_印刷 As System.Windows.Forms.Button
    Friend WithEvents btn_閉じる As System.Windows.Forms.Button
    Friend WithEvents ppc_Main As System.Windows.Forms.PrintPreviewControl
End Class
