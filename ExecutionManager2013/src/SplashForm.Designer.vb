<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashForm
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_タイトル = New System.Windows.Forms.Label()
        Me.lbl_メッセージ = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_タイトル
        '
        Me.lbl_タイトル.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_タイトル.Font = New System.Drawing.Font(Me.Font.FontFamily, 18.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_タイトル.Name = "lbl_タイトル"
        Me.lbl_タイトル.Text = "ExecutionManager2013"
        Me.lbl_タイトル.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_メッセージ
        '
        Me.lbl_メッセージ.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl_メッセージ.Name = "lbl_メッセージ"
        Me.lbl_メッセージ.Size = New System.Drawing.Size(400, 30)
        Me.lbl_メッセージ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplashForm
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(400, 200)
        Me.Controls.Add(Me.lbl_タイトル)
        Me.Controls.Add(Me.lbl_メッセージ)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SplashForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_タイトル As System.Windows.Forms.Label
    Friend WithEvents lbl_メッセージ As System.Windows.Forms.Label
End Class
