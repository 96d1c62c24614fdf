<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AppProtectForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AppProtectForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btn_OK = New System.Windows.Forms.Button
        Me.txt_Key1 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_Key2 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_Key8 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_Key7 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_Key6 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_Key5 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_Key4 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.txt_Key3 = New TELVOTOR.LanriVik.Control.SuperTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btn_OK
        '
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'txt_Key1
        '
        Me.txt_Key1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Key1.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_Key1.ColumnsLimitLineCount = 48
        Me.txt_Key1.ColumnsLimitLineVisible = False
        Me.txt_Key1.DoNotChangeColorAtDisable = False
        Me.txt_Key1.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_Key1.FocusedColoring = False
        Me.txt_Key1.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_Key1.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_Key1, "txt_Key1")
        Me.txt_Key1.Name = "txt_Key1"
        Me.txt_Key1.SelectAllAtMouseClick = False
        '
        'txt_Key2
        '
        Me.txt_Key2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Key2.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_Key2.ColumnsLimitLineCount = 48
        Me.txt_Key2.ColumnsLimitLineVisible = False
        Me.txt_Key2.DoNotChangeColorAtDisable = False
        Me.txt_Key2.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_Key2.FocusedColoring = False
        Me.txt_Key2.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_Key2.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_Key2, "txt_Key2")
        Me.txt_Key2.Name = "txt_Key2"
        Me.txt_Key2.SelectAllAtMouseClick = False
        '
        'txt_Key8
        '
        Me.txt_Key8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Key8.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_Key8.ColumnsLimitLineCount = 48
        Me.txt_Key8.ColumnsLimitLineVisible = False
        Me.txt_Key8.DoNotChangeColorAtDisable = False
        Me.txt_Key8.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_Key8.FocusedColoring = False
        Me.txt_Key8.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_Key8.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_Key8, "txt_Key8")
        Me.txt_Key8.Name = "txt_Key8"
        Me.txt_Key8.SelectAllAtMouseClick = False
        '
        'txt_Key7
        '
        Me.txt_Key7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Key7.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_Key7.ColumnsLimitLineCount = 48
        Me.txt_Key7.ColumnsLimitLineVisible = False
        Me.txt_Key7.DoNotChangeColorAtDisable = False
        Me.txt_Key7.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_Key7.FocusedColoring = False
        Me.txt_Key7.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_Key7.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_Key7, "txt_Key7")
        Me.txt_Key7.Name = "txt_Key7"
        Me.txt_Key7.SelectAllAtMouseClick = False
        '
        'txt_Key6
        '
        Me.txt_Key6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Key6.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_Key6.ColumnsLimitLineCount = 48
        Me.txt_Key6.ColumnsLimitLineVisible = False
        Me.txt_Key6.DoNotChangeColorAtDisable = False
        Me.txt_Key6.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_Key6.FocusedColoring = False
        Me.txt_Key6.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_Key6.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_Key6, "txt_Key6")
        Me.txt_Key6.Name = "txt_Key6"
        Me.txt_Key6.SelectAllAtMouseClick = False
        '
        'txt_Key5
        '
        Me.txt_Key5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Key5.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_Key5.ColumnsLimitLineCount = 48
        Me.txt_Key5.ColumnsLimitLineVisible = False
        Me.txt_Key5.DoNotChangeColorAtDisable = False
        Me.txt_Key5.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_Key5.FocusedColoring = False
        Me.txt_Key5.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_Key5.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_Key5, "txt_Key5")
        Me.txt_Key5.Name = "txt_Key5"
        Me.txt_Key5.SelectAllAtMouseClick = False
        '
        'txt_Key4
        '
        Me.txt_Key4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Key4.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_Key4.ColumnsLimitLineCount = 48
        Me.txt_Key4.ColumnsLimitLineVisible = False
        Me.txt_Key4.DoNotChangeColorAtDisable = False
        Me.txt_Key4.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_Key4.FocusedColoring = False
        Me.txt_Key4.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_Key4.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_Key4, "txt_Key4")
        Me.txt_Key4.Name = "txt_Key4"
        Me.txt_Key4.SelectAllAtMouseClick = False
        '
        'txt_Key3
        '
        Me.txt_Key3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Key3.ColumnsLimitLineColor = System.Drawing.Color.Blue
        Me.txt_Key3.ColumnsLimitLineCount = 48
        Me.txt_Key3.ColumnsLimitLineVisible = False
        Me.txt_Key3.DoNotChangeColorAtDisable = False
        Me.txt_Key3.FocusedBackColor = System.Drawing.SystemColors.Info
        Me.txt_Key3.FocusedColoring = False
        Me.txt_Key3.FocusedForeColor = System.Drawing.SystemColors.InfoText
        Me.txt_Key3.InputLimit = TELVOTOR.LanriVik.Control.SuperTextBoxInputLimit.None
        resources.ApplyResources(Me.txt_Key3, "txt_Key3")
        Me.txt_Key3.Name = "txt_Key3"
        Me.txt_Key3.SelectAllAtMouseClick = False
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
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'AppProtectForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Key3)
        Me.Controls.Add(Me.txt_Key4)
        Me.Controls.Add(Me.txt_Key5)
        Me.Controls.Add(Me.txt_Key6)
        Me.Controls.Add(Me.txt_Key7)
        Me.Controls.Add(Me.txt_Key8)
        Me.Controls.Add(Me.txt_Key2)
        Me.Controls.Add(Me.txt_Key1)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "AppProtectForm"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents txt_Key1 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_Key2 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_Key8 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_Key7 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_Key6 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_Key4 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents txt_Key3 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_Key5 As TELVOTOR.LanriVik.Control.SuperTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
