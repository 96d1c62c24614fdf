<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FieldSearchForm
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
        Me.txt_現場名 = New System.Windows.Forms.TextBox()
        Me.btn_検索 = New System.Windows.Forms.Button()
        Me.lvw_現場一覧 = New System.Windows.Forms.ListView()
        Me.col_現場No = New System.Windows.Forms.ColumnHeader()
        Me.col_現場名 = New System.Windows.Forms.ColumnHeader()
        Me.col_住所 = New System.Windows.Forms.ColumnHeader()
        Me.col_施工開始日 = New System.Windows.Forms.ColumnHeader()
        Me.col_施工終了日 = New System.Windows.Forms.ColumnHeader()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "現場名"
        '
        'txt_現場名
        '
        Me.txt_現場名.Location = New System.Drawing.Point(64, 12)
        Me.txt_現場名.Name = "txt_現場名"
        Me.txt_現場名.Size = New System.Drawing.Size(320, 23)
        Me.txt_現場名.TabIndex = 1
        '
        'btn_検索
        '
        Me.btn_検索.Location = New System.Drawing.Point(392, 9)
        Me.btn_検索.Name = "btn_検索"
        Me.btn_検索.Size = New System.Drawing.Size(87, 29)
        Me.btn_検索.TabIndex = 2
        Me.btn_検索.Text = "検索"
        Me.btn_検索.UseVisualStyleBackColor = True
        '
        'lvw_現場一覧
        '
        Me.lvw_現場一覧.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvw_現場一覧.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_現場No, Me.col_現場名, Me.col_住所, Me.col_施工開始日, Me.col_施工終了日})
        Me.lvw_現場一覧.FullRowSelect = True
        Me.lvw_現場一覧.GridLines = True
        Me.lvw_現場一覧.HideSelection = False
        Me.lvw_現場一覧.Location = New System.Drawing.Point(12, 46)
        Me.lvw_現場一覧.MultiSelect = False
        Me.lvw_現場一覧.Name = "lvw_現場一覧"
        Me.lvw_現場一覧.Size = New System.Drawing.Size(560, 300)
        Me.lvw_現場一覧.TabIndex = 3
        Me.lvw_現場一覧.UseCompatibleStateImageBehavior = False
        Me.lvw_現場一覧.View = System.Windows.Forms.View.Details
        '
        'col_現場No
        '
        Me.col_現場No.Text = "現場No"
        Me.col_現場No.Width = 70
        '
        'col_現場名
        '
        Me.col_現場名.Text = "現場名"
        Me.col_現場名.Width = 180
        '
        'col_住所
        '
        Me.col_住所.Text = "住所"
        Me.col_住所.Width = 120
        '
        'col_施工開始日
        '
        Me.col_施工開始日.Text = "施工開始日"
        Me.col_施工開始日.Width = 90
        '
        'col_施工終了日
        '
        Me.col_施工終了日.Text = "施工終了日"
        Me.col_施工終了日.Width = 90
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(392, 356)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(87, 29)
        Me.btn_OK.TabIndex = 4
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Location = New System.Drawing.Point(485, 356)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(87, 29)
        Me.btn_キャンセル.TabIndex = 5
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'FieldSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_キャンセル
        Me.ClientSize = New System.Drawing.Size(584, 397)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.lvw_現場一覧)
        Me.Controls.Add(Me.btn_検索)
        Me.Controls.Add(Me.txt_現場名)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FieldSearchForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "現場検索"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_現場名 As System.Windows.Forms.TextBox
    Friend WithEvents btn_検索 As System.Windows.Forms.Button
    Friend WithEvents lvw_現場一覧 As System.Windows.Forms.ListView
    Friend WithEvents col_現場No As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_現場名 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_住所 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_施工開始日 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_施工終了日 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
End Class
