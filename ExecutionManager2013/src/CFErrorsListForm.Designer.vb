<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CFErrorsListForm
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
        Me.lvw_エラー = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btn_編集 = New System.Windows.Forms.Button()
        Me.btn_メモ帳で表示 = New System.Windows.Forms.Button()
        Me.btn_閉じる = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvw_エラー
        '
        Me.lvw_エラー.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvw_エラー.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvw_エラー.FullRowSelect = True
        Me.lvw_エラー.HideSelection = False
        Me.lvw_エラー.Location = New System.Drawing.Point(12, 12)
        Me.lvw_エラー.MultiSelect = False
        Me.lvw_エラー.Name = "lvw_エラー"
        Me.lvw_エラー.Size = New System.Drawing.Size(660, 300)
        Me.lvw_エラー.TabIndex = 0
        Me.lvw_エラー.UseCompatibleStateImageBehavior = False
        Me.lvw_エラー.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ファイル名"
        Me.ColumnHeader1.Width = 280
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "行数"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "理由"
        Me.ColumnHeader3.Width = 300
        '
        'btn_編集
        '
        Me.btn_編集.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_編集.Location = New System.Drawing.Point(12, 322)
        Me.btn_編集.Name = "btn_編集"
        Me.btn_編集.Size = New System.Drawing.Size(140, 32)
        Me.btn_編集.TabIndex = 1
        Me.btn_編集.Text = "エラー箇所を編集"
        Me.btn_編集.UseVisualStyleBackColor = True
        '
        'btn_メモ帳で表示
        '
        Me.btn_メモ帳で表示.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_メモ帳で表示.Location = New System.Drawing.Point(160, 322)
        Me.btn_メモ帳で表示.Name = "btn_メモ帳で表示"
        Me.btn_メモ帳で表示.Size = New System.Drawing.Size(140, 32)
        Me.btn_メモ帳で表示.TabIndex = 2
        Me.btn_メモ帳で表示.Text = "メモ帳で表示"
        Me.btn_メモ帳で表示.UseVisualStyleBackColor = True
        Me.btn_メモ帳で表示.Visible = False
        '
        'btn_閉じる
        '
        Me.btn_閉じる.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_閉じる.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_閉じる.Location = New System.Drawing.Point(572, 322)
        Me.btn_閉じる.Name = "btn_閉じる"
        Me.btn_閉じる.Size = New System.Drawing.Size(100, 32)
        Me.btn_閉じる.TabIndex = 3
        Me.btn_閉じる.Text = "閉じる"
        Me.btn_閉じる.UseVisualStyleBackColor = True
        '
        'CFErrorsListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_閉じる
        Me.ClientSize = New System.Drawing.Size(684, 366)
        Me.Controls.Add(Me.btn_閉じる)
        Me.Controls.Add(Me.btn_メモ帳で表示)
        Me.Controls.Add(Me.btn_編集)
        Me.Controls.Add(Me.lvw_エラー)
        Me.MinimizeBox = False
        Me.Name = "CFErrorsListForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "エラー一覧"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvw_エラー As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_編集 As System.Windows.Forms.Button
    Friend WithEvents btn_メモ帳で表示 As System.Windows.Forms.Button
    Friend WithEvents btn_閉じる As System.Windows.Forms.Button
End Class
