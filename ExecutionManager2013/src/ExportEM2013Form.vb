' Dialog that gathers export settings (output folder, subfolder name and an optional range of site
' numbers), validates them and runs ExportEM2013.DoIt on the UI thread, passing onDoing as its
' progress callback. The run button has two roles: while an export runs its caption becomes the
' stop text, and a second click asks for confirmation and sets m_cancelFlag. onDoing hands that
' flag back to the export through its ByRef argument. Application.DoEvents inside onDoing is what
' lets that second click be handled mid-export. The site-number boxes look up each site's name
' through DataMediator and show it beside the box.
Option Explicit On
Imports TELVOTOR.LanriVik.Control

Public Class ExportEM2013Form

    ''' <summary>中止フラグ</summary>
    Private m_cancelFlag As Boolean = False

#Region " I N I T "

    ''' <summary>ｺﾝｽﾄﾗｸﾀ</summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        Me.lbl_現場No_開始.Text = ""
        ' These labels are filled only by the Leave2 handlers after a lookup finds a site, so they
        ' start empty.
        Me.lbl_現場No_終了.Text = ""
    End Sub

#End Region

#Region " C O N T R O L S "
    ''' <summary>出力先フォルダ名のフォルダ選択をクリックしたときの処理</summary>
    Private Sub btn_ファイル名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_出力先名.Click

        ' An existing folder typed in the box is preselected; otherwise the dialog opens at its
        ' own default location.
        Dim sfd As New FolderBrowserDialog()
        If System.IO.Directory.Exists(Me.txt_出力先名.Text) Then
            sfd.SelectedPath = Me.txt_出力先名.Text
        End If

        If sfd.ShowDialog() = DialogResult.OK Then
            Me.txt_出力先名.Text = sfd.SelectedPath
        End If
    End Sub

    ''' <summary>指定現場Noチェックボックスの状態が変わったときの処理</summary>
    Private Sub chk_指定の現場Noのみ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_指定の現場Noのみ.CheckedChanged

        grp_指定の現場Noのみ.Enabled = chk_指定の現場Noのみ.Checked
    End Sub

    ''' <summary>Form_Load</summary>
    Private Sub frm_ExportEM2007_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim resMessage As ResMessage = ResMessage.GetObject

        ' Called directly because CheckedChanged fires only when the state changes, so the group
        ' would otherwise not match the checkbox's initial state.
        Me.chk_指定の現場Noのみ_CheckedChanged(Nothing, Nothing)
        ' The caption is also the running-state test in btn_実行_Click, so it must be set to exactly
        ' this resource text.
        Me.btn_実行.Text = resMessage.GetMessage("ExportEM2007_実行")
        Me.lbl_進捗.Text = ""

        ' 保存先のデフォルトはユーザフォルダ
        Me.txt_出力先名.Text = AppFolder.GetUserPath

        ' The default subfolder name is today's date in the current culture's long format; the
        ' invalid-character scan in btn_実行_Click still checks it.
        Me.txt_フォルダ名.Text = Date.Now.ToLongDateString()
    End Sub

    ''' <summary>進捗状況をラベルに表示</summary>
    Private Sub onDoing(ByVal count As Integer, ByVal maxCount As Integer, ByVal desc As String, ByRef cancel As Boolean)
        ' Copying the flag into the ByRef parameter is how a stop request reaches the export on
        ' its next progress report.
        cancel = m_cancelFlag
        ' Maximum is set before Value because a ProgressBar throws ArgumentOutOfRangeException
        ' when Value falls outside Minimum..Maximum. For example, maxCount 10 and count 3 is
        ' valid, but count 11 would throw.
        Me.prg_進捗.Maximum = maxCount
        Me.prg_進捗.Value = count
        Me.lbl_進捗.Text = desc
        ' Pumping messages repaints the label and lets a click on the run/stop button re-enter
        ' btn_実行_Click while DoIt is still on the call stack.
        Application.DoEvents()
    End Sub

    ''' <summary>実行ボタンクリック</summary>
    Private Sub btn_実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_実行.Click

        Dim resMessage As ResMessage = ResMessage.GetObject

        ' A matching caption means no export is running, so this branch validates and starts one;
        ' any other caption goes to the stop-confirmation branch.
        If Me.btn_実行.Text = resMessage.GetMessage("ExportEM2007_実行") Then
            '-------------------------------------
            '  実行

            ' 入力チェック
            If Me.txt_出力先名.Text.Trim.Length = 0 Then
                ' 出力先指定してない
                ExtMessageBox.Show(resMessage.GetMessage("ExportEM2007_出力先名無し"), _
                                   Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            If Me.txt_フォルダ名.Text.Trim.Length = 0 Then
                ' フォルダ名指定してない
                ExtMessageBox.Show(resMessage.GetMessage("ExportEM2007_フォルダ名無し"), _
                                   Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            If System.IO.Directory.Exists(Me.txt_出力先名.Text.Trim()) = False Then
                ' フォルダ指定が無い
                ExtMessageBox.Show(resMessage.GetMessage("ExportEM2007_フォルダ無し"), _
                                   Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            ' This check runs only when the range checkbox is on, so an unused range does not
            ' block the export.
            If Me.chk_指定の現場Noのみ.Checked AndAlso Val(Me.txt_現場No_開始.Text) > Val(Me.txt_現場No_終了.Text) Then
                ' Val parses leading digits and returns 0 for empty text, so a start of 120 with
                ' an end of 100 is rejected here.
                ExtMessageBox.Show(resMessage.GetMessage("ExportEM2007_現場No指定異常"), _
                                   Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            ' Exit For leaves only the inner loop, so the illegal flag is checked again to stop
            ' the outer scan. For example, the name "a/b" stops at '/'.
            Dim illegal As Boolean = False
            For Each c As Char In IO.Path.GetInvalidFileNameChars
                For i As Integer = 0 To Me.txt_フォルダ名.Text.Length - 1
                    If c = Me.txt_フォルダ名.Text.Chars(i) Then
                        illegal = True
                        Exit For
                    End If
                Next
                If illegal Then
                    Exit For
                End If
            Next
            If illegal Then
                ' 無効な文字が含まれていた
                ExtMessageBox.Show(resMessage.GetMessage("ExportEM2007_フォルダ名無効"), _
                                   Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            ' AndAlso means the overwrite question appears only when the target folder already
            ' exists; any answer but Yes returns before the UI is locked.
            If IO.Directory.Exists(IO.Path.Combine(Me.txt_出力先名.Text, Me.txt_フォルダ名.Text)) _
            AndAlso ExtMessageBox.Show(resMessage.GetMessage("ExportEM2007_上書き確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                ' 上書き確認がいいえの場合
                Return
            End If

            ' 処理中
            Me.m_cancelFlag = False
            ' The run button stays enabled because it now serves as the stop button; the other
            ' inputs are frozen until DoIt returns.
            Me.pnl_条件.Enabled = False
            Me.btn_キャンセル.Enabled = False
            Me.btn_実行.Text = resMessage.GetMessage("ExportEM2007_中止")
            Me.Cursor = Cursors.WaitCursor
            Me.prg_進捗.Visible = True
            ' Value is zeroed before the bounds are set so it always stays inside them; onDoing
            ' later supplies the real maximum.
            Me.prg_進捗.Value = 0
            Me.prg_進捗.Minimum = 0
            Me.prg_進捗.Maximum = 0
            Me.lbl_進捗.Visible = True

            ' 実行

            If ExportEM2013.DoIt(New ExportEM2013.Param() With {.番号指定 = Me.chk_指定の現場Noのみ.Checked, _
                                                                .現場No開始 = CInt(Me.txt_現場No_開始.Value), _
                                                                .現場No終了 = CInt(Me.txt_現場No_終了.Value), _
                                                                .保存先 = Me.txt_出力先名.Text, _
                                                                .フォルダ名 = Me.txt_フォルダ名.Text}, _
                                  AddressOf Me.onDoing) Then
                '完了
                ExtMessageBox.Show(resMessage.GetMessage("ExportEM2007_完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' 未完了
                ExtMessageBox.Show(resMessage.GetMessage("ExportEM2007_未完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' 処理終了して後片付け
            Me.lbl_進捗.Visible = False
            Me.prg_進捗.Visible = False
            Me.Cursor = Cursors.Default
            Me.btn_実行.Text = resMessage.GetMessage("ExportEM2007_実行")
            Me.btn_キャンセル.Enabled = True
            Me.pnl_条件.Enabled = True

            ' The form closes after both the success and the failure message, once the controls
            ' above have been restored.
            Me.Close()
        Else
            '-------------------------------------
            '  中止
            '     中止確認して中止する
            If ExtMessageBox.Show(resMessage.GetMessage("ImportEM2007_中止確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                '中止
                Me.m_cancelFlag = True
            Else
                'やっぱ続ける
            End If

        End If
    End Sub

#End Region

    Private Sub btn_現場No_開始_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場No_開始.Click
        ' FieldSearchForm is used through Visual Basic's default form instance, so the same
        ' instance is reused and its SelectedItem comes from the latest dialog.
        FieldSearchForm.StartPosition = FormStartPosition.CenterParent

        If FieldSearchForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim field As Field = FieldSearchForm.SelectedItem
            If field IsNot Nothing Then
                Me.txt_現場No_開始.Value = Val(field.現場No.Trim)
                ' The Leave2 handler is called directly so the start label shows the name of the
                ' picked site without the user leaving the box.
                txt_現場No_開始_Leave2(Nothing, New TELVOTOR.LanriVik.Control.SuperTextBox.Leave2EventArgs(New EventArgs, True, "", ""))
            End If
        End If
    End Sub

    Private Sub btn_現場No_終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場No_終了.Click
        FieldSearchForm.StartPosition = FormStartPosition.CenterParent

        If FieldSearchForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim field As Field = FieldSearchForm.SelectedItem
            If field IsNot Nothing Then
                Me.txt_現場No_終了.Value = Val(field.現場No.Trim)
                ' Same as the start button: the end label is refreshed straight after a site is
                ' picked.
                txt_現場No_終了_Leave2(Nothing, New TELVOTOR.LanriVik.Control.SuperTextBox.Leave2EventArgs(New EventArgs, True, "", ""))
            End If
        End If
    End Sub

    Private Sub txt_現場No_開始_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_現場No_開始.TextChanged
        ' Raising the start to or above the end drags the end along. For example, typing 150 while
        ' the end is 100 sets the end to 150. This rule is applied only from the start box.
        If Val(txt_現場No_開始.Text) >= Val(txt_現場No_終了.Text) Then
            Me.txt_現場No_終了.Value = Val(txt_現場No_開始.Text)
        End If
    End Sub

    Private Sub txt_現場No_開始_Leave2(ByVal sender As Object, ByVal e As TELVOTOR.LanriVik.Control.SuperTextBox.Leave2EventArgs) Handles txt_現場No_開始.Leave2
        ' The database lookup runs only when the box content actually changed.
        If Not e.isChange Then
            Return
        End If

        Me.Cursor = Cursors.WaitCursor

        Me.lbl_現場No_開始.Text = ""
        If Me.txt_現場No_開始.Text.Trim.Length > 0 Then
            ' Only the first matching site is used; its name goes into the label and the Field
            ' object into the label's Tag.
            Dim fields As List(Of Field) = DataMediator.GetObject.LoadFields_現場No(Me.txt_現場No_開始.Text.Trim)
            If fields IsNot Nothing AndAlso fields.Count > 0 Then
                ' 該当現場有り
                Dim sb As New System.Text.StringBuilder
                sb.Append(fields(0).現場名.Trim)
                Me.lbl_現場No_開始.Text = sb.ToString()
                Me.lbl_現場No_開始.Tag = fields(0)
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txt_現場No_終了_Leave2(ByVal sender As Object, ByVal e As TELVOTOR.LanriVik.Control.SuperTextBox.Leave2EventArgs) Handles txt_現場No_終了.Leave2
        If Not e.isChange Then
            Return
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The label is cleared first, so it stays empty when the box is blank or no site matches.
        Me.lbl_現場No_終了.Text = ""
        If Me.txt_現場No_終了.Text.Trim.Length > 0 Then
            Dim fields As List(Of Field) = DataMediator.GetObject.LoadFields_現場No(Me.txt_現場No_終了.Text.Trim)
            If fields IsNot Nothing AndAlso fields.Count > 0 Then
                ' 該当現場有り
                Dim sb As New System.Text.StringBuilder
                sb.Append(fields(0).現場名.Trim)
                Me.lbl_現場No_終了.Text = sb.ToString()
                Me.lbl_現場No_終了.Tag = fields(0)
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

End Class
