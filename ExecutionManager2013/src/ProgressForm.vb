''' <summary>
''' Shows a block-style progress bar under a fixed wait message, and callers move it through
''' SetValue.
''' </summary>
Public Class ProgressForm

    Private Sub frm_progress_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        prg_a.Style = ProgressBarStyle.Blocks
        Me.Text = "処理中です。しばらくお待ち下さい..."
    End Sub
    ''' <summary>
    ''' プログレスバーの値を設定
    ''' </summary>
    Public Sub SetValue(min As Integer, max As Integer, val As Integer)
        ' A value outside the min to max range raises ArgumentOutOfRangeException.
        prg_a.Minimum = min
        prg_a.Maximum = max
        prg_a.Value = val
    End Sub
End Class
