<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NC2ErrorsList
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
        Me.btn_閉じる = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvw_エラー
        '
        Me.lvw_エラー.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvw_エラー.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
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
        Me.ColumnHeader1.Text = "杭"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "理由"
        Me.ColumnHeader2.Width = 440
        '
        'btn_閉じる
        '
        Me.btn_閉じる.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_閉じる.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_閉じる.Location = New System.Drawing.Point(572, 322)
        Me.btn_閉じる.Name = "btn_閉じる"
        Me.btn_閉じる.Size = New System.Drawing.Size(100, 32)
        Me.btn_閉じる.TabIndex = 1
        Me.btn_閉じる.Text = "閉じる"
        Me.btn_閉じる.UseVisualStyleBackColor = True
        '
        'NC2ErrorsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_閉じる
        Me.ClientSize = New System.Drawing.Size(684, 366)
        Me.Controls.Add(Me.btn_閉じる)
        Me.Controls.Add(Me.lvw_エラー)
        Me.MinimizeBox = False
        Me.Name = "NC2ErrorsList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "エラー一覧"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvw_エラー As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_閉じる As System.Windows.Forms.Button
End Class
