' Copies the Field given to the constructor into the database after a Yes confirmation, showing
' progress in the status bar, and sets DialogResult to OK only on success.
Imports TELVOTOR.LanriVik.Control

Public Class FieldCloneForm
    Private _field As Field = Nothing

    Public Sub New(f As Field)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _field = f
    End Sub

    ''' <summary>
    ''' Progress callback passed to CopySelfToDatabase; DoEvents lets the bar repaint while the copy
    ''' blocks the UI thread.
    ''' </summary>
    Private Sub onSavingData(count As Integer, maxCount As Integer)
        Me.stsprg_main.Minimum = 0
        Me.stsprg_main.Maximum = maxCount
        Me.stsprg_main.Value = count
        Application.DoEvents()
    End Sub

    Private Sub btn_複製_Click(sender As System.Object, e As System.EventArgs) Handles btn_複製.Click
        Dim res = ResMessage.GetObject()

        If ExtMessageBox.Show(res.GetMessage("杭追加_複製確認"), Nothing, _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Disabling the form stops clicks pumped by DoEvents from starting a second copy.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Me.stsprg_main.Visible = True
        stslbl_message.Text = res.GetMessage("杭追加_複製中")

        Dim rc As Boolean
        rc = _field.CopySelfToDatabase(AddressOf onSavingData)

        If rc = True Then
            ExtMessageBox.Show(res.GetMessage("杭追加_複製完了"), Nothing, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ExtMessageBox.Show(res.GetMessage("杭追加_複製失敗"), Nothing, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        stslbl_message.Text = ""
        Me.stsprg_main.Visible = False
        Me.Cursor = Cursors.Default
        Me.Enabled = True

        ' Only success sets DialogResult, which closes the form if it was shown with ShowDialog;
        ' after a failure it stays open.
        If rc = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
