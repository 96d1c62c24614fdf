<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportFirebirdDBForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportFirebirdDBForm))
        Me.btn_実行 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_File = New System.Windows.Forms.TextBox()
        Me.btn_File = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ofd_File = New System.Windows.Forms.OpenFileDialog()
        Me.grp_Log = New System.Windows.Forms.GroupBox()
        Me.txt_Log = New System.Windows.Forms.TextBox()
        Me.grp_Log.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_実行
        '
        Me.btn_実行.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_実行.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_実行.Location = New System.Drawing.Point(504, 130)
        Me.btn_実行.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_実行.Name = "btn_実行"
        Me.btn_実行.Size = New System.Drawing.Size(87, 29)
        Me.btn_実行.TabIndex = 3
        Me.btn_実行.Text = "実行"
        Me.btn_実行.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ﾌｧｲﾙ"
        '
        'txt_File
        '
        Me.txt_File.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_File.Location = New System.Drawing.Point(61, 82)
        Me.txt_File.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_File.Name = "txt_File"
        Me.txt_File.Size = New System.Drawing.Size(493, 23)
        Me.txt_File.TabIndex = 5
        '
        'btn_File
        '
        Me.btn_File.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_File.Location = New System.Drawing.Point(555, 80)
        Me.btn_File.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_File.Name = "btn_File"
        Me.btn_File.Size = New System.Drawing.Size(30, 29)
        Me.btn_File.TabIndex = 6
        Me.btn_File.Text = "..."
        Me.btn_File.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(14, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(577, 68)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "※ﾃﾞｰﾀﾍﾞｰｽ全体を指定ﾌｧｲﾙの内容に置き換えます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　現在入っている全てのﾃﾞｰﾀは無く" & _
            "なりますので、ご注意下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(15, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(221, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "※処理はﾃﾞｰﾀの量に応じた時間が掛かります"
        '
        'ofd_File
        '
        Me.ofd_File.DefaultExt = "gbk"
        Me.ofd_File.FileName = "EM2007FDB.gbk"
        Me.ofd_File.Filter = "FirebirdBackupFile|*.gbk"
        '
        'grp_Log
        '
        Me.grp_Log.Controls.Add(Me.txt_Log)
        Me.grp_Log.Location = New System.Drawing.Point(14, 180)
        Me.grp_Log.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grp_Log.Name = "grp_Log"
        Me.grp_Log.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grp_Log.Size = New System.Drawing.Size(584, 272)
        Me.grp_Log.TabIndex = 17
        Me.grp_Log.TabStop = False
        Me.grp_Log.Text = "実行ﾛｸﾞ"
        '
        'txt_Log
        '
        Me.txt_Log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Log.Location = New System.Drawing.Point(3, 20)
        Me.txt_Log.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_Log.Multiline = True
        Me.txt_Log.Name = "txt_Log"
        Me.txt_Log.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Log.Size = New System.Drawing.Size(578, 248)
        Me.txt_Log.TabIndex = 0
        '
        'ImportFirebirdDBForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 468)
        Me.Controls.Add(Me.grp_Log)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_File)
        Me.Controls.Add(Me.txt_File)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_実行)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImportFirebirdDBForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "リストア(復旧)"
        Me.grp_Log.ResumeLayout(False)
        Me.grp_Log.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_実行 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_File As System.Windows.Forms.TextBox
    Friend WithEvents btn_File As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ofd_File As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grp_Log As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Log As System.Windows.Forms.TextBox
End Class
