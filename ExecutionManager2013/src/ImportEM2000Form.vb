' Runs an import from a chosen data folder through ImportEM2000.DoIt, either as a real run or as a
' diagnosis run with 診断 set to True. Both runs pass onDoing_編集前 as the progress callback. That
' callback updates the bar and label, pumps messages, and returns m_cancelFlag through its ByRef
' argument. During a run the import button's caption is swapped, so a second click handled inside
' DoEvents takes the stop branch. Load must set that caption first.
Imports TELVOTOR.LanriVik.Control

Public Class ImportEM2000Form

    ''' <summary>
    ''' Reset to False at the start of each run and set True only after the user confirms the stop
    ''' prompt.
    ''' </summary>
    Private m_cancelFlag As Boolean = False

    Private Sub onDoing_編集前(ByVal count As Integer, ByVal maxCount As Integer, ByVal desc As String, ByRef cancel As Boolean)
        cancel = m_cancelFlag

        ' Maximum is set before Value because a ProgressBar rejects a Value above Maximum. After
        ' the reset Maximum is 0, so count 5 of 10 would throw if Value were set first.
        Me.prg_編集前_進捗.Maximum = maxCount
        Me.prg_編集前_進捗.Value = count
        Me.lbl_編集前_進捗.Text = desc
        ' Lets the form repaint and handle the import button's click while DoIt is still running,
        ' and that reentrant click is what sets m_cancelFlag.
        Application.DoEvents()
    End Sub

    Private Sub btn_編集前_実行_Click(sender As Object, e As EventArgs) Handles btn_編集前_インポート実行.Click
        Dim res As ResMessage = ResMessage.GetObject
        ' The branch is chosen by comparing caption text, so it depends on Load and the end of a
        ' run setting this same resource string.
        If Me.btn_編集前_インポート実行.Text = res.GetMessage("ImportEM2000_実行") Then
            If Me.inputCheck_編集前 = False Then
                Exit Sub
            End If

            m_cancelFlag = False
            Me.btn_編集前_インポート実行.Text = res.GetMessage("ImportEM2000_中止")
            ' Every other input is disabled, so the only click that can reenter during DoEvents is
            ' on the import button.
            Me.btn_編集前_キャンセル.Enabled = False
            Me.btn_編集前_診断.Enabled = False
            Me.btn_編集前_データフォルダ名.Enabled = False
            Me.txt_編集前_データフォルダ名.Enabled = False
            Me.txt_編集前_備考.Enabled = False
            Me.chk_編集前_エラー続行.Enabled = False
            Cursor = Cursors.WaitCursor 'アプリケーションのカーソルを砂時計にする
            Me.prg_編集前_進捗.Visible = True
            Me.prg_編集前_進捗.Value = 0
            Me.prg_編集前_進捗.Minimum = 0
            Me.prg_編集前_進捗.Maximum = 0
            Me.lbl_編集前_進捗.Visible = True

            Dim param As New ImportEM2000.Param
            param.読込先 = Me.txt_編集前_データフォルダ名.Text
            param.備考 = Me.txt_編集前_備考.Text
            param.診断 = False
            ' The checkbox means continue on error, so エラー中断 takes its negation.
            param.エラー中断 = Not Me.chk_編集前_エラー続行.Checked
            If ImportEM2000.DoIt(param, AddressOf Me.onDoing_編集前) Then
                '完了
                ExtMessageBox.Show(res.GetMessage("ImportEM2000_完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                '未完了
                ExtMessageBox.Show(res.GetMessage("ImportEM2000_未完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Me.lbl_編集前_進捗.Visible = False
            Me.prg_編集前_進捗.Visible = False
            Cursor = Cursors.Default 'アプリケーションのカーソルを元に戻す
            Me.btn_編集前_キャンセル.Enabled = True
            Me.btn_編集前_診断.Enabled = True
            Me.btn_編集前_データフォルダ名.Enabled = True
            Me.txt_編集前_データフォルダ名.Enabled = True
            Me.txt_編集前_備考.Enabled = True
            Me.chk_編集前_エラー続行.Enabled = True
            Me.btn_編集前_インポート実行.Text = res.GetMessage("ImportEM2000_実行")
            ' The form closes after the message whether the import succeeded or not.
            Me.Close()

        Else
            '「中止」ボタン
            If ExtMessageBox.Show(res.GetMessage("ImportEM2000_中止確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The flag reaches DoIt on the next call of onDoing_編集前.
                m_cancelFlag = True
                '完了時ボタンをEnabledに等のボタン操作はここでは行わない
                '終了時の処理を正常終了と中止時の両方で行う方が良い
            End If
        End If
    End Sub

    Private Function inputCheck_編集前() As Boolean
        Dim res As ResMessage = ResMessage.GetObject
        ' Trim makes a whitespace-only folder name count as empty; whether the folder exists is
        ' not checked here.
        If Me.txt_編集前_データフォルダ名.Text.Trim.Length = 0 Then
            ExtMessageBox.Show(res.GetMessage("ImportEM2000_フォルダ名無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txt_編集前_データフォルダ名.Select()
            Return False
        End If
        Return True
    End Function

    Private Sub btn_編集前_データフォルダ名_Click(sender As Object, e As EventArgs) Handles btn_編集前_データフォルダ名.Click
        Dim res As ResMessage = ResMessage.GetObject
        Dim dlg As New FolderBrowserDialog
        dlg.ShowNewFolderButton = False
        dlg.Description = res.GetMessage("ImportEM2000_フォルダ選択")
        ' The dialog is seeded only with an existing directory, and cancelling it leaves the text
        ' box unchanged.
        If IO.Directory.Exists(Me.txt_編集前_データフォルダ名.Text) Then
            dlg.SelectedPath = Me.txt_編集前_データフォルダ名.Text
        End If
        If dlg.ShowDialog = DialogResult.OK Then
            Me.txt_編集前_データフォルダ名.Text = dlg.SelectedPath
        End If
    End Sub

    Private Sub frm_ImportEM2000_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim res As ResMessage = ResMessage.GetObject
        Me.txt_編集前_備考.Text = res.GetMessage("ImportEM2000_備考")
        Me.lbl_編集前_進捗.Text = ""
        Me.btn_編集前_インポート実行.Text = res.GetMessage("ImportEM2000_実行")
        Me.irc_注意書き.Text = res.GetMessage("ImportEM2000_注意書き")
    End Sub

    Private Sub btn_編集前_診断_Click(sender As Object, e As EventArgs) Handles btn_編集前_診断.Click
        Dim res As ResMessage = ResMessage.GetObject
        If Me.inputCheck_編集前 = False Then
            Exit Sub
        End If
        m_cancelFlag = False
        ' Unlike the import, the whole form is disabled, so there is no stop button and
        ' m_cancelFlag stays False.
        Me.Enabled = False
        Cursor = Cursors.WaitCursor 'アプリケーションのカーソルを砂時計にする
        Me.prg_編集前_進捗.Visible = True
        Me.prg_編集前_進捗.Value = 0
        Me.prg_編集前_進捗.Minimum = 0
        Me.prg_編集前_進捗.Maximum = 0
        Me.lbl_編集前_進捗.Visible = True

        Dim param As New ImportEM2000.Param
        param.読込先 = Me.txt_編集前_データフォルダ名.Text
        param.備考 = Me.txt_編集前_備考.Text
        param.診断 = True
        param.エラー中断 = Not Me.chk_編集前_エラー続行.Checked
        ' The result is ignored. The same message follows either way, and the form stays open.
        ImportEM2000.DoIt(param, AddressOf Me.onDoing_編集前)
        ExtMessageBox.Show(res.GetMessage("ImportEM2000_診断完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.lbl_編集前_進捗.Visible = False
        Me.prg_編集前_進捗.Visible = False
        Cursor = Cursors.Default 'アプリケーションのカーソルを元に戻す
        Me.Enabled = True
    End Sub
End Class
