' Lets the user choose a source folder and a same-site handling option, then runs
' ImportEM2013.DoIt and shows its progress. When the form loads, the folder box is filled with the
' most recently written subfolder of the user path. The run button has two modes. Once a run
' starts, the same click handler is still inside DoIt. A second click is processed during the
' progress callback's DoEvents and only sets the cancel flag, which the callback hands back to the
' import.
Imports TELVOTOR.LanriVik.Control
Imports NC2IO

Public Class ImportEM2013Form

    ''' <summary>
    ''' Set by the stop-mode branch of the run button and read by onDoing. It is reset to False at
    ''' the start of each run.
    ''' </summary>
    Private m_cancelFlag As Boolean = False

    Private Sub btn_ファイル名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ファイル名.Click

        Dim rm As GlobalizeBase = GlobalizeBase.GetObject()
        Dim dlg As New FolderBrowserDialog
        dlg.ShowNewFolderButton = False
        dlg.Description = rm.GetMessage("ImportEM2007_フォルダ選択")
        ' The dialog opens at the typed path only if that path already exists as a directory.
        If System.IO.Directory.Exists(Me.txt_ファイル名.Text) = True Then
            dlg.SelectedPath = Me.txt_ファイル名.Text
        End If

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txt_ファイル名.Text = dlg.SelectedPath
        End If

    End Sub

    '**********************************************************************************
    '処理説明：実行時に呼ばれる
    '引　数  ：なし
    '戻り値  ：なし
    '**********************************************************************************
    Private Sub onDoing(ByVal count As Integer, ByVal maxCount As Integer, ByVal desc As String, ByRef cancel As Boolean)
        ' Passes the cancel request back ByRef, so the import learns of it at its next progress
        ' report.
        cancel = Me.m_cancelFlag
        Me.prg_進捗.Maximum = maxCount
        Me.prg_進捗.Value = count
        Me.lbl_進捗.Text = desc

        ' Pumps window messages so the progress bar repaints and a stop click can run
        ' re-entrantly.
        Application.DoEvents()
    End Sub
    '**********************************************************************************
    '処理説明：実行ボタン押下
    '引　数  ：なし
    '戻り値  ：なし
    '**********************************************************************************
    Private Sub btn_実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_実行.Click
        Dim rm As ResMessage = ResMessage.GetObject()
        ' The button's caption picks the mode. The caption is compared with the localized message
        ' text, so it must match the text set after the run.
        If Me.btn_実行.Text = rm.GetMessage("ImportEM2007_実行") Then
            If Me.txt_ファイル名.Text.Trim().Length = 0 Then
                ExtMessageBox.Show(rm.GetMessage("ImportEM2007_フォルダ名無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Clearing the flag keeps a stop answered during an earlier run from cancelling this
            ' one.
            Me.m_cancelFlag = False
            Me.btn_実行.Text = rm.GetMessage("ImportEM2007_中止")
            Me.btn_キャンセル.Enabled = False
            Me.btn_ファイル名.Enabled = False
            Me.txt_ファイル名.Enabled = False
            Me.grp_オプション.Enabled = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Me.prg_進捗.Visible = True
            Me.prg_進捗.Value = 0
            Me.prg_進捗.Minimum = 0
            Me.prg_進捗.Maximum = 0
            Me.lbl_進捗.Visible = True

            ' If no option button is checked, 同一現場処理区分 keeps the value ImportEM2013Param gives it.
            Dim prm As New ImportEM2013Param
            prm.読込先 = Me.txt_ファイル名.Text

            If Me.rdo_同一現場上書き.Checked Then
                prm.同一現場処理区分 = ImportEM2013DupProc.同一現場上書き
            ElseIf Me.rdo_同一現場不可.Checked Then
                prm.同一現場処理区分 = ImportEM2013DupProc.同一現場不可
            ElseIf Me.rdo_同一現場追記.Checked Then
                prm.同一現場処理区分 = ImportEM2013DupProc.同一現場追記
            ElseIf Me.rdo_同一現場杭追記.Checked Then
                prm.同一現場処理区分 = ImportEM2013DupProc.同一現場杭追記
            End If

            If ImportEM2013.DoIt(prm, AddressOf Me.onDoing) Then
                ExtMessageBox.Show(rm.GetMessage("ImportEM2007_完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ExtMessageBox.Show(rm.GetMessage("ImportEM2007_未完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Me.lbl_進捗.Visible = False
            Me.prg_進捗.Visible = False

            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.btn_キャンセル.Enabled = True
            Me.btn_ファイル名.Enabled = True
            Me.txt_ファイル名.Enabled = True
            Me.grp_オプション.Enabled = True
            Me.btn_実行.Text = rm.GetMessage("ImportEM2007_実行")

            ' The form closes after every run, whether it succeeded, failed or was stopped.
            Me.Close()
        Else
            Dim ans As DialogResult = ExtMessageBox.Show(rm.GetMessage("ImportEM2007_中止確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' A No answer leaves the import running unchanged.
            If ans = Windows.Forms.DialogResult.Yes Then
                Me.m_cancelFlag = True
            End If
            Exit Sub
        End If
    End Sub

    Private Sub frm_ImportEM2007_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lbl_進捗.Text = ""
        Me.txt_ファイル名.Text = AppFolder.GetUserPath()

        ' GetDirectories returns full paths. Path.Combine returns its second argument when that
        ' argument is rooted. So for user path C:\U whose newest subfolder is B, the box becomes
        ' C:\U\B.
        Dim dirAry() As String = IO.Directory.GetDirectories(Me.txt_ファイル名.Text)
        Dim dirName As String = ""
        Dim dirLastDate As Date = Date.MinValue
        For Each folderName As String In dirAry
            Dim lastDate As Date = IO.Directory.GetLastWriteTime(folderName)
            If lastDate > dirLastDate Then
                dirLastDate = lastDate
                dirName = folderName
            End If
        Next
        ' With no subfolders, dirName stays empty and the box keeps the user path.
        If dirName.Trim.Length > 0 Then
            Me.txt_ファイル名.Text = IO.Path.Combine(Me.txt_ファイル名.Text, dirName)
        End If
    End Sub

End Class
