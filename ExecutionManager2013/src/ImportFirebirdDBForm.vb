' Lets the user pick a file and restore it through VirtualDatabaseServer.Restore, showing progress
' messages in a log box. While a restore runs, the run and file buttons are disabled and the wait
' cursor is shown. On success, the callback undoes this when it sees the closing message; on
' failure, the run handler does. The log group starts hidden and collapsed, and it is revealed on
' the first run.
Imports TELVOTOR.LanriVik.Control
Public Class ImportFirebirdDBForm

#Region "メニュー・ボタンイベント"
    ''' <summary>
    ''' ファイル選択ボタンを選択する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_File.Click
        If ofd_File.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txt_File.Text = ofd_File.FileName
        End If
    End Sub

    ''' <summary>
    ''' Puts each message first, so the newest line is on top. DoEvents lets the log repaint while
    ''' Restore is still running.
    ''' </summary>
    Private Sub callback(ByVal msg As String)
        txt_Log.Text = msg & vbCrLf & txt_Log.Text
        If msg.IndexOf("finishing, closing") >= 0 Then
            Me.Cursor = Cursors.Default
            btn_実行.Enabled = True
            btn_File.Enabled = True
        End If
        Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub btn_実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_実行.Click
        Dim res_msg As ResMessage = ResMessage.GetObject
        If txt_File.Text.Trim.Length = 0 Then
            ExtMessageBox.Show(res_msg.GetMessage("FBRS_パス無し"), Nothing, _
                               MessageBoxButtons.OK, _
                               MessageBoxIcon.Error)
            Exit Sub
        End If
        If ExtMessageBox.Show(res_msg.GetMessage("FBRS_実行確認"), Nothing, _
                              MessageBoxButtons.YesNo, _
                              MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        btn_実行.Enabled = False
        btn_File.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        If grp_Log.Visible = False Then
            grp_Log.Visible = True
            ' Grows the form by the same height the constructor removed. The visibility guard
            ' stops later runs from growing it again.
            Me.Height += grp_Log.Bottom - btn_実行.Bottom
        End If
        txt_Log.Text = ""
        If VirtualDatabaseServer.GetObject.Restore(txt_File.Text, AddressOf callback) Then
            ExtMessageBox.Show(res_msg.GetMessage("FBRS_完了"), Nothing, _
                               MessageBoxButtons.OK, _
                               MessageBoxIcon.Information)
        Else
            ExtMessageBox.Show(res_msg.GetMessage("FBRS_失敗"), Nothing, _
                               MessageBoxButtons.OK, _
                               MessageBoxIcon.Error)
            ' On failure the controls are reset here; on success that is left to the callback's
            ' closing message.
            Me.Cursor = Cursors.Default
            btn_実行.Enabled = True
            btn_File.Enabled = True
        End If

    End Sub
#End Region

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        txt_File.Text = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), ofd_File.FileName)
        ' Shrinks the form so the hidden log group takes no space.
        Me.Height -= grp_Log.Bottom - btn_実行.Bottom
        grp_Log.Visible = False
    End Sub

    Private Sub frm_ImportFirebirdDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
