<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RS232AutoPortSearchForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btn_検索開始 As System.Windows.Forms.Button

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RS232AutoPortSearchForm))
        Me.btn_検索開始 = New System.Windows.Forms.Button()
        Me.btn_検索中止 = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_検索開始
        '
        resources.ApplyResources(Me.btn_検索開始, "btn_検索開始")
        Me.btn_検索開始.Name = "btn_検索開始"
        Me.btn_検索開始.UseVisualStyleBackColor = True
        '
        'btn_検索中止
        '
        resources.ApplyResources(Me.btn_検索中止, "btn_検索中止")
        Me.btn_検索中止.Name = "btn_検索中止"
        Me.btn_検索中止.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        resources.ApplyResources(Me.btn_キャンセル, "btn_キャンセル")
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'RS232AutoPortSearchForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.btn_検索中止)
        Me.Controls.Add(Me.btn_検索開始)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RS232AutoPortSearchForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_検索中止 As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RS232MemCardInfoForm 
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RS232MemCardInfoForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_種類 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.txt_容量 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.txt_電池電圧 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_残容量 = New TELVOTOR.LanriVik.Control.SuperTextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txt_種類
        '
        Me.txt_種類.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_種類.ColumnsLimitLineCount = 48
        Me.txt_種類.ColumnsLimitLineVisible = False
        Me.txt_種類.DoNotChangeColorAtDisable = False
        Me.txt_種類.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_種類.FocusedColoring = False
        Me.txt_種類.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_種類.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Non
        resources.ApplyResources(Me.txt_種類, "txt_種類")
        Me.txt_種類.Name = "txt_種類"
        Me.txt_種類.ReadOnly = True
        Me.txt_種類.SelectAllAtMouseClick = False
        '
        'txt_容量
        '
        Me.txt_容量.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_容量.ColumnsLimitLineCount = 48
        Me.txt_容量.ColumnsLimitLineVisible = False
        Me.txt_容量.DoNotChangeColorAtDisable = False
        Me.txt_容量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_容量.FocusedColoring = False
        Me.txt_容量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_容量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Non
        resources.ApplyResources(Me.txt_容量, "txt_容量")
        Me.txt_容量.Name = "txt_容量"
        Me.txt_容量.ReadOnly = True
        Me.txt_容量.SelectAllAtMouseClick = False
        '
        'txt_電池電圧
        '
        Me.txt_電池電圧.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_電池電圧.ColumnsLimitLineCount = 48
        Me.txt_電池電圧.ColumnsLimitLineVisible = False
        Me.txt_電池電圧.DoNotChangeColorAtDisable = False
        Me.txt_電池電圧.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_電池電圧.FocusedColoring = False
        Me.txt_電池電圧.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_電池電圧.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Non
        resources.ApplyResources(Me.txt_電池電圧, "txt_電池電圧")
        Me.txt_電池電圧.Name = "txt_電池電圧"
        Me.txt_電池電圧.ReadOnly = True
        Me.txt_電池電圧.SelectAllAtMouseClick = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txt_残容量
        '
        Me.txt_残容量.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_残容量.ColumnsLimitLineCount = 48
        Me.txt_残容量.ColumnsLimitLineVisible = False
        Me.txt_残容量.DoNotChangeColorAtDisable = False
        Me.txt_残容量.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_残容量.FocusedColoring = False
        Me.txt_残容量.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_残容量.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.Non
        resources.ApplyResources(Me.txt_残容量, "txt_残容量")
        Me.txt_残容量.Name = "txt_残容量"
        Me.txt_残容量.ReadOnly = True
        Me.txt_残容量.SelectAllAtMouseClick = False
        '
        'RS232MemCardInfoForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txt_残容量)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_電池電圧)
        Me.Controls.Add(Me.txt_容量)
        Me.Controls.Add(Me.txt_種類)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RS232MemCardInfoForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_種類 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_容量 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_電池電圧 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_残容量 As TELVOTOR.LanriVik.Control.SuperTextBox
End Class
