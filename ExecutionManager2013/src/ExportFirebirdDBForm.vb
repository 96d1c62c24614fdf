' Lets the user choose a target file and back up the Firebird database to it while showing
' progress messages in a log area. The run handler checks the path, asks for confirmation, locks
' the buttons, shows the log and passes the callback to VirtualDatabaseServer's Backup. The
' callback receives each progress message and unlocks the buttons when a "closing file" message
' arrives. On failure the run handler unlocks them itself. The constructor hides the log area by
' shrinking the form by the same height the run handler adds back.
Imports TELVOTOR.LanriVik.Control

Public Class ExportFirebirdDBForm
    Private Sub btn_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_File.Click
        If sfd_File.ShowDialog() = DialogResult.OK Then
            Me.txt_File.Text = sfd_File.FileName
        End If
    End Sub
    '処理状況を表示するためのコールバック関数
    Private Sub callback(ByVal msg As String)
        ' Each message is prepended, so the newest line is always at the top of the log.
        txt_Log.Text = msg & vbCrLf & txt_Log.Text

        '処理状況ログに closing file が出たら、退避処理が完了
        If (msg.IndexOf("closing file") >= 0) Then
            ' This is the only place the cursor and buttons are restored after a successful
            ' backup, since the success branch returns without doing so.
            Me.Cursor = Windows.Forms.Cursors.Default
            btn_実行.Enabled = True
            btn_File.Enabled = True
        End If
        'メッセージ表示の為の処理
        Application.DoEvents()
    End Sub

    Private Sub btn_実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_実行.Click
        Dim msg As ResMessage = ResMessage.GetObject()
        'ﾌｧｲﾙ名を入力してください
        If Me.txt_File.Text.Trim.Length = 0 Then
            ExtMessageBox.Show(msg.GetMessage("FBBK_パス無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        '実行してもよろしいですか？
        If ExtMessageBox.Show(msg.GetMessage("FBBK_実行確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
            Return
        End If

        ' Both buttons stay disabled while the backup runs so that a second backup or a path
        ' change cannot start midway.
        btn_実行.Enabled = False
        btn_File.Enabled = False

        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        'ログ領域を表示する
        If (Not grp_Log.Visible) Then
            grp_Log.Visible = True
            '画面サイズを調整
            Me.Height += grp_Log.Bottom - btn_実行.Bottom
        End If

        ' Clears messages from an earlier run before Backup starts calling back.
        txt_Log.Text = ""

        'Firebirdデータベースの退避
        Dim 結果 As Boolean = VirtualDatabaseServer.GetObject.Backup(Me.txt_File.Text, AddressOf callback)
        '結果を表示する
        If (結果) Then
            '退避成功しました。
            ExtMessageBox.Show(msg.GetMessage("FBBK_完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        Else
            '退避失敗しました。
            ExtMessageBox.Show(msg.GetMessage("FBBK_失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Windows.Forms.Cursors.Default
            btn_実行.Enabled = True
            btn_File.Enabled = True
        End If


    End Sub
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' The default path joins the desktop folder with the dialog's preset FileName.
        txt_File.Text = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), sfd_File.FileName)

        '起動する時、ログ領域だけ隠しておく
        Me.Height -= grp_Log.Bottom - btn_実行.Bottom
        grp_Log.Visible = False

    End Sub
End Class
