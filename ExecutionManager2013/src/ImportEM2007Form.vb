' Imports from a chosen folder through ImportEM2007.DoIt, passing an ImportEM2007Param built from
' the folder text and the selected duplicate-handling radio button. The same button starts a run
' and, while one is running, offers to cancel it; its caption decides which. onDoing is the
' progress callback: it updates the bar and label, pumps messages so the cancel click can be
' handled, and hands m_cancelFlag back to DoIt. On load the folder defaults to the most recently
' written subdirectory of the user path.
Option Explicit On 

Imports System.IO

Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control

Public Class ImportEM2007Form
    ''' <summary>
    ''' Set by the cancel confirmation, read by onDoing, and reset to False at the start of each
    ''' run.
    ''' </summary>
    Private m_cancelFlag As Boolean = False

    ' ファイル名
    Private Sub btn_ファイル名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ファイル名.Click
        Dim globalize As GlobalizeBase = GlobalizeBase.GetObject()
        Dim dlg As New FolderBrowserDialog()

        dlg.ShowNewFolderButton = False
        dlg.Description = globalize.GetMessage("ImportEM2007_フォルダ選択")
        ' A folder that does not exist is not preselected in the dialog.
        If (Directory.Exists(Me.txt_ファイル名.Text)) Then
            dlg.SelectedPath = Me.txt_ファイル名.Text
        End If
        If (dlg.ShowDialog() = DialogResult.OK) Then
            Me.txt_ファイル名.Text = dlg.SelectedPath
        End If
    End Sub

    ' アクト実行（コールバック関数）
    Private Sub onDoing(ByVal count As Integer, ByVal maxCount As Integer, ByVal desc As String, ByRef cancel As Boolean)
        ' cancel is ByRef, so DoIt sees a request on its next progress call.
        cancel = m_cancelFlag
        ' Maximum is set before Value so that a count is checked against the new range, not the
        ' previous one.
        Me.prg_進捗.Maximum = maxCount
        Me.prg_進捗.Value = count
        Me.lbl_進捗.Text = desc

        ' Lets a click on btn_実行 run mid-import; that reentrant click takes the Else branch
        ' because the caption now reads the stop text.
        Application.DoEvents()

    End Sub

    ' 実行する
    Private Sub btn_実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_実行.Click
        Dim resMessage As ResMessage = ResMessage.GetObject()

        ' The caption is the only record of whether a run is in progress.
        If (Me.btn_実行.Text = resMessage.GetMessage("ImportEM2007_実行")) Then
            ' イニシャライズ
            If (Me.txt_ファイル名.Text.Trim.Length = 0) Then
                ExtMessageBox.Show(resMessage.GetMessage("ImportEM2007_フォルダ名無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return
            End If

            m_cancelFlag = False

            ' btn_実行 stays enabled while the other inputs are locked, so it can serve as the stop
            ' button.
            Me.btn_実行.Text = resMessage.GetMessage("ImportEM2007_中止")
            Me.btn_キャンセル.Enabled = False
            Me.btn_ファイル名.Enabled = False
            Me.txt_ファイル名.Enabled = False
            Me.grp_オプション.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            Me.prg_進捗.Visible = True
            Me.prg_進捗.Value = 0
            Me.prg_進捗.Minimum = 0
            Me.prg_進捗.Maximum = 0
            Me.lbl_進捗.Visible = True


            Dim param As New ImportEM2007Param()

            param.読込先 = Me.txt_ファイル名.Text

            ' If no radio button is checked, 同一現場処理区分 keeps whatever the new param holds by
            ' default.
            If (Me.rdo_同一現場上書き.Checked = True) Then
                param.同一現場処理区分 = ImportEM2007DupProc.同一現場上書き
            ElseIf (Me.rdo_同一現場不可.Checked = True) Then
                param.同一現場処理区分 = ImportEM2007DupProc.同一現場不可
            ElseIf (Me.rdo_同一現場追記.Checked = True) Then
                param.同一現場処理区分 = ImportEM2007DupProc.同一現場追記
            ElseIf (Me.rdo_同一現場杭追記.Checked = True) Then
                param.同一現場処理区分 = ImportEM2007DupProc.同一現場杭追記
            End If

            If (ImportEM2007.DoIt(param, AddressOf onDoing)) Then
                ExtMessageBox.Show(resMessage.GetMessage("ImportEM2007_完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ExtMessageBox.Show(resMessage.GetMessage("ImportEM2007_未完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If

            Me.lbl_進捗.Visible = False
            Me.prg_進捗.Visible = False

            Me.Cursor = Cursors.Default
            Me.btn_キャンセル.Enabled = True
            Me.btn_ファイル名.Enabled = True
            Me.txt_ファイル名.Enabled = True
            Me.grp_オプション.Enabled = True

            Me.btn_実行.Text = resMessage.GetMessage("ImportEM2007_実行")
            ' The form closes after every finished run, whether or not DoIt succeeded.
            Me.Close()
        Else
            ' Only Yes sets the flag, and stopping waits until DoIt next calls onDoing.
            If (ExtMessageBox.Show(resMessage.GetMessage("ImportEM2007_中止確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                m_cancelFlag = True
            End If
        End If

    End Sub

    Private Sub frm_ImportEM2007_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.lbl_進捗.Text = ""
        Me.txt_ファイル名.Text = AppFolder.GetUserPath

        ' 一番新しいフォルダが初期値
        Dim dirs() As String = System.IO.Directory.GetDirectories(Me.txt_ファイル名.Text)
        Dim newest As String = ""
        ' Nothing gives DateTime.MinValue, so any real write time compares greater.
        Dim lastDt As DateTime = Nothing
        For Each dir As String In dirs
            Dim dt As DateTime = System.IO.Directory.GetLastWriteTime(dir)
            ' Strictly greater, so on a tie the directory listed first is kept.
            If Date.Compare(dt, lastDt) > 0 Then
                lastDt = dt
                newest = dir
            End If
        Next
        ' Without subdirectories, the plain user path stays as the default.
        If (newest.Trim.Length > 0) Then
            ' GetDirectories returns entries prefixed with the searched path, so when that path is
            ' rooted Combine yields newest itself.
            Me.txt_ファイル名.Text = System.IO.Path.Combine(Me.txt_ファイル名.Text, newest)
        End If
    End Sub

End Class
