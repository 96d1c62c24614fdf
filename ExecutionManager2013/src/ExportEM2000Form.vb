' Runs the ExportEM2000.DoIt export with the options and folder taken from the form's controls,
' then reports the result and closes. The run button doubles as a stop button: while the export
' runs, its caption changes, and clicking it again asks for confirmation and sets a cancel flag.
' DoIt calls back onDoing, which hands that flag back, updates the progress bar and label, and
' pumps the message loop so that second click can be handled mid-export.
Imports System.Management
Imports System.IO
Imports TELVOTOR.LanriVik.Control

Public Class ExportEM2000Form

    ''' <summary>
    ''' Reset at the start of each run and set True only after the user confirms stopping; onDoing
    ''' reads it.
    ''' </summary>
    Private m_cancelFlag As Boolean = False

    Private Sub btn_出力先名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_出力先名.Click
        Dim dialog As FolderBrowserDialog = New FolderBrowserDialog()
        ' Only an existing folder is preselected; otherwise the dialog opens at its own default.
        If Directory.Exists(txt_出力先名.Text) = True Then
            dialog.SelectedPath = txt_出力先名.Text
        End If
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_出力先名.Text = dialog.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Callback for DoIt; the ByRef cancel parameter returns the stop request to the export on
    ''' every progress step.
    ''' </summary>
    Private Sub onDoing(ByVal count As Integer, ByVal maxCount As Integer, ByVal desc As String, ByRef cancel As Boolean)
        cancel = m_cancelFlag

        ' Maximum is set before Value so that a count within the new range (for example 5 of 10)
        ' never exceeds the old maximum, which the progress bar would reject.
        prg_進捗.Maximum = maxCount
        prg_進捗.Value = count

        lbl_進捗.Text = desc
        ' Processes pending clicks while DoIt is still running, which is what lets the stop button
        ' work at all.
        Application.DoEvents()
    End Sub

    Private Sub btn_実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_実行.Click

        Dim msg As ResMessage = ResMessage.GetObject()

        ' The caption picks the mode: the run caption starts an export; any other caption means an
        ' export is in progress and this click is a stop request.
        If btn_実行.Text = msg.GetMessage("ExportEM2007_実行") Then

            ' 事前のチェック
            If txt_出力先名.Text.Trim().Length() = 0 Then
                ExtMessageBox.Show(msg.GetMessage("ExportEM2007_出力先名無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            If Directory.Exists(txt_出力先名.Text.Trim()) = False Then
                ExtMessageBox.Show(msg.GetMessage("ExportEM2007_フォルダ無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            'インポート処理中は、いろいろとdisableにする
            m_cancelFlag = False
            pnl_条件.Enabled = False
            ' The conditions panel and btn_キャンセル stay disabled during the run, leaving btn_実行 as
            ' the only live control.
            btn_キャンセル.Enabled = False
            btn_実行.Text = msg.GetMessage("ExportEM2007_中止")

            Me.Cursor = Cursors.WaitCursor
            prg_進捗.Visible = True
            prg_進捗.Value = 0
            prg_進捗.Minimum = 0
            ' Stays zero until the first onDoing call supplies the real total.
            prg_進捗.Maximum = 0
            lbl_進捗.Visible = True

            Dim successFlag As Boolean = ExportEM2000.DoIt(
                New ExportEM2000.Param() With {
                    .番号指定 = chk_指定の現場Noのみ.Checked,
                    .現場No開始 = Convert.ToInt32(txt_現場No_開始.Value),
                    .現場No終了 = Convert.ToInt32(txt_現場No_終了.Value),
                    .保存先 = txt_出力先名.Text
                },
                AddressOf onDoing
            )

            If successFlag = True Then
                ExtMessageBox.Show(msg.GetMessage("ExportEM2007_完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ExtMessageBox.Show(msg.GetMessage("ExportEM2007_未完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            lbl_進捗.Visible = False
            prg_進捗.Visible = False
            Me.Cursor = Cursors.Default

            'インポート処理が終わったので、Enableにする
            btn_実行.Text = msg.GetMessage("ExportEM2007_実行")
            btn_キャンセル.Enabled = True
            pnl_条件.Enabled = True

            Me.Close()

        Else

            ' Answering Yes only sets the flag; the export notices it at its next onDoing
            ' callback.
            If ExtMessageBox.Show(msg.GetMessage("ImportEM2007_中止確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                m_cancelFlag = True
            End If
        End If

    End Sub

    Private Sub chk_指定の現場Noのみ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_指定の現場Noのみ.CheckedChanged
        grp_指定の現場Noのみ.Enabled = chk_指定の現場Noのみ.Checked
    End Sub

    Private Sub btn_現場No_開始_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場No_開始.Click
        FieldSearchForm.StartPosition = FormStartPosition.CenterParent
        Dim result As DialogResult = FieldSearchForm.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            Dim item As Field = FieldSearchForm.SelectedItem
            If Not item Is Nothing Then
                ' Val reads the leading numeric part of the trimmed 現場No, so "120A" gives 120.
                Me.txt_現場No_開始.Value = Val(item.現場No.Trim)
            End If
        End If
    End Sub

    Private Sub btn_現場No_終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場No_終了.Click
        FieldSearchForm.StartPosition = FormStartPosition.CenterParent
        Dim result As DialogResult = FieldSearchForm.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            Dim item As Field = FieldSearchForm.SelectedItem
            If Not item Is Nothing Then
                Me.txt_現場No_終了.Value = Val(item.現場No.Trim)
            End If
        End If

    End Sub

    Private Sub txt_現場No_開始_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_現場No_開始.TextChanged
        ' Keeps the end at or above the start: entering a start of 50 while the end is 30 raises
        ' the end to 50.
        If Val(txt_現場No_開始.Text) >= Val(txt_現場No_終了.Text) Then
            Me.txt_現場No_終了.Value = Val(Me.txt_現場No_開始.Text)
        End If
    End Sub

End Class
