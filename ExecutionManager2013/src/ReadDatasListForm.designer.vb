<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReadDatasListForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReadDatasListForm))
        Me.sht_読込データ一覧 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        CType(Me.sht_読込データ一覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sht_読込データ一覧
        '
        Me.sht_読込データ一覧.Data = CType(resources.GetObject("sht_読込データ一覧.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_読込データ一覧.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sht_読込データ一覧.Location = New System.Drawing.Point(0, 0)
        Me.sht_読込データ一覧.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sht_読込データ一覧.Name = "sht_読込データ一覧"
        Me.sht_読込データ一覧.Size = New System.Drawing.Size(640, 560)
        Me.sht_読込データ一覧.TabIndex = 0
        '
        'ReadDatasListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 560)
        Me.Controls.Add(Me.sht_読込データ一覧)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "ReadDatasListForm"
        Me.Text = "読込データ一覧"
        CType(Me.sht_読込データ一覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sht_読込データ一覧 As GrapeCity.Win.ElTabelleSheet.Sheet
End Class
