' Collects the settings for an ExportEM2007 run and starts it: an output parent folder, a new
' folder name, and optionally a start and end 現場No range whose site names are looked up and shown
' beside the boxes. The run button also serves as a stop button, and the click handler picks its
' role by comparing the button text with the resource message ExportEM2007_実行. While
' ExportEM2007.DoIt runs, it calls onDoing, which pumps messages, so a second click can set
' m_cancelFlag, and onDoing hands that flag back through its ByRef cancel argument on its next
' call.
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Common
Public Class ExportEM2007Form
    ''' <summary>
    ''' Set only by the stop confirmation, reset to False at the start of each run, and read only by
    ''' onDoing.
    ''' </summary>
    Private m_cancelFlag As Boolean = False

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        lbl_現場No_開始.Text = ""
        ' The site-name labels stay blank until a Leave2 lookup finds a matching Field.
        lbl_現場No_終了.Text = ""
    End Sub

    '！！！出力先名を設定
    Private Sub btn_ファイル名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_出力先名.Click
        Dim optionWindow As FolderBrowserDialog = New FolderBrowserDialog()

        ' The dialog opens at the current path only when that directory already exists, so a typed
        ' path that does not exist is ignored.
        If System.IO.Directory.Exists(txt_出力先名.Text) Then
            optionWindow.SelectedPath = txt_出力先名.Text
        End If

        If optionWindow.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txt_出力先名.Text = optionWindow.SelectedPath
        End If
    End Sub

    Private Sub chk_指定の現場Noのみ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_指定の現場Noのみ.CheckedChanged
        ' The range boxes can be edited only while the check box is on.
        grp_指定の現場Noのみ.Enabled = chk_指定の現場Noのみ.Checked

    End Sub

    Private Sub frm_ExportEM2007_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim rm As ResMessage = ResMessage.GetObject

        ' Called directly so the range group's enabled state matches the check box's initial
        ' state.
        chk_指定の現場Noのみ_CheckedChanged(Nothing, Nothing)
        ' This exact text marks the button as being in run mode, and btn_実行_Click tests for it.
        btn_実行.Text = rm.GetMessage("ExportEM2007_実行")

        lbl_進捗.Text = ""

        Me.txt_出力先名.Text = AppFolder.GetUserPath()
        ' The date-based default folder name still goes through the invalid-character scan when
        ' the run starts.
        Me.txt_フォルダ名.Text = Date.Now.ToLongDateString()

    End Sub

    '！！！処理中表示
    Private Sub onDoing(ByVal count As Integer, ByVal maxCount As Integer, ByVal desc As String, ByRef cancel As Boolean)
        cancel = m_cancelFlag

        ' Maximum is set before Value, so Value never exceeds the old Maximum, which the
        ' ProgressBar would reject.
        prg_進捗.Maximum = maxCount
        prg_進捗.Value = count
        lbl_進捗.Text = desc

        ' Lets the stop click be handled in the middle of the export, which is how m_cancelFlag
        ' can change between calls.
        Application.DoEvents()
    End Sub

    Private Sub btn_実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_実行.Click

        Dim rm As ResMessage = ResMessage.GetObject

        ' Any other button text means a run is in progress, and the click goes to the stop branch.
        If Me.btn_実行.Text = rm.GetMessage("ExportEM2007_実行") Then
            If Me.txt_出力先名.Text.Trim.Length = 0 Then
                ExtMessageBox.Show(rm.GetMessage("ExportEM2007_出力先名無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            '！！！フォルダ名が無ければ中止
            If Me.txt_フォルダ名.Text.Trim.Length = 0 Then
                ExtMessageBox.Show(rm.GetMessage("ExportEM2007_フォルダ名無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            '！！！フォルダが存在しない場合中止
            If Not System.IO.Directory.Exists(Me.txt_出力先名.Text.Trim()) Then
                ExtMessageBox.Show(rm.GetMessage("ExportEM2007_フォルダ無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            ' Val of empty text is 0. This check runs only when the range is turned on.
            If chk_指定の現場Noのみ.Checked AndAlso Val(txt_現場No_開始.Text) > Val(txt_現場No_終了.Text) Then
                ExtMessageBox.Show(rm.GetMessage("ExportEM2007_現場No指定異常"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            Dim badFileNameFlag As Boolean = False
            ' Checks every character of the folder name against each invalid character. The inner
            ' Exit For only leaves the character loop, so the flag check below is what ends the
            ' outer loop.
            For Each c As Char In System.IO.Path.GetInvalidFileNameChars
                For j As Integer = 0 To Me.txt_フォルダ名.Text.Length - 1
                    If c = Me.txt_フォルダ名.Text.Chars(j) Then
                        badFileNameFlag = True
                        Exit For
                    End If
                Next
                If badFileNameFlag = True Then

                    Exit For
                End If
            Next

            '！！！ファイル名が使用できる文字か確認
            If badFileNameFlag Then
                ExtMessageBox.Show(rm.GetMessage("ExportEM2007_フォルダ名無効"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            '!!!上書きの確認
            If System.IO.Directory.Exists(System.IO.Path.Combine(Me.txt_出力先名.Text(), Me.txt_フォルダ名.Text())) AndAlso ExtMessageBox.Show(rm.GetMessage("ExportEM2007_上書き確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                Return
            End If

            m_cancelFlag = False

            ' The conditions and the Cancel button are locked, and the button text switches,
            ' putting the button into stop mode for the length of the run.
            pnl_条件.Enabled = False
            btn_キャンセル.Enabled = False
            btn_実行.Text = rm.GetMessage("ExportEM2007_中止")
            Me.Cursor = Cursors.WaitCursor

            prg_進捗.Visible = True
            ' Value is set to 0 before Maximum is set to 0, so Value is never left above Maximum.
            prg_進捗.Value = 0
            prg_進捗.Minimum = 0
            prg_進捗.Maximum = 0

            lbl_進捗.Visible = True

            Dim m_param As ExportEM2007.Param = New ExportEM2007.Param

            ' The range values are copied whether or not the check box is on, and 番号指定 carries its
            ' state.
            m_param.番号指定 = chk_指定の現場Noのみ.Checked

            m_param.現場No開始 = CInt(txt_現場No_開始.Value)

            m_param.現場No終了 = CInt(txt_現場No_終了.Value)

            m_param.保存先 = txt_出力先名.Text

            m_param.フォルダ名 = Me.txt_フォルダ名.Text

            ' DoIt runs on the UI thread, so this call blocks until it returns, and only onDoing
            ' keeps the form responsive.
            If ExportEM2007.DoIt(m_param, AddressOf Me.onDoing) = True Then
                ExtMessageBox.Show(rm.GetMessage("ExportEM2007_完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ExtMessageBox.Show(rm.GetMessage("ExportEM2007_未完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            lbl_進捗.Visible = False
            prg_進捗.Visible = False

            Me.Cursor = Cursors.Default
            btn_実行.Text = rm.GetMessage("ExportEM2007_実行")
            btn_キャンセル.Enabled = True
            pnl_条件.Enabled = True

            ' The form closes after every finished run, whether DoIt reported success or not.
            Me.Close()

            Return
        Else
            If ExtMessageBox.Show(rm.GetMessage("ImportEM2007_中止確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' This takes effect only when onDoing is next called and passes the flag back to
                ' DoIt.
                m_cancelFlag = True
            End If

            Return
        End If
    End Sub

    Private Sub btn_現場No_開始_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場No_開始.Click
        FieldSearchForm.StartPosition = FormStartPosition.CenterParent
        If FieldSearchForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim item As Field = FieldSearchForm.SelectedItem

            If Not item Is Nothing Then
                txt_現場No_開始.Value = Val(item.現場No.Trim)
                ' Calls the Leave2 handler directly with a constructed event args, so the
                ' site-name lookup runs without the user leaving the box.
                txt_現場No_開始_Leave2(Nothing, New SuperTextBox.Leave2EventArgs(New System.EventArgs(), True, "", ""))
            End If
        End If
    End Sub

    Private Sub btn_現場No_終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場No_終了.Click
        FieldSearchForm.StartPosition = FormStartPosition.CenterParent
        If FieldSearchForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim item As Field = FieldSearchForm.SelectedItem

            If Not item Is Nothing Then
                txt_現場No_終了.Value = Val(item.現場No.Trim)
                txt_現場No_終了_Leave2(Nothing, New SuperTextBox.Leave2EventArgs(New System.EventArgs(), True, "", ""))
            End If
        End If
    End Sub


    Private Sub txt_現場No_開始_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_現場No_開始.TextChanged
        ' Keeps the end at or above the start. For example, typing 150 as the start while the end
        ' is 100 sets the end to 150. Only the start box does this, so a lower end typed later is
        ' caught at run time.
        If Val(txt_現場No_開始.Text) >= Val(txt_現場No_終了.Text) Then

            txt_現場No_終了.Value = Val(txt_現場No_開始.Text)
        End If
    End Sub

    Private Sub txt_現場No_開始_Leave2(ByVal sender As Object, ByVal e As SuperTextBox.Leave2EventArgs) Handles txt_現場No_開始.Leave2

        If e.isChange Then

            Me.Cursor = Cursors.WaitCursor
            ' The label is cleared first, so an empty box or a number with no match leaves it
            ' blank.
            lbl_現場No_開始.Text = ""
            If txt_現場No_開始.Text.Trim.Length > 0 Then
                Dim col As List(Of Field) = DataMediator.GetObject.LoadFields_現場No(txt_現場No_開始.Text.Trim)
                If Not col Is Nothing AndAlso col.Count > 0 Then
                    Dim sb As New System.Text.StringBuilder
                    ' Only the first match is shown, and that Field is kept in the label's Tag.
                    sb.Append(col.Item(0).現場名.Trim)
                    lbl_現場No_開始.Text = sb.ToString
                    lbl_現場No_開始.Tag = col.Item(0)
                End If
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub txt_現場No_終了_Leave2(ByVal sender As Object, ByVal e As SuperTextBox.Leave2EventArgs) Handles txt_現場No_終了.Leave2

        If e.isChange Then

            Me.Cursor = Cursors.WaitCursor
            ' Same lookup as the start box: cleared first, then filled from the first Field that
            ' matches the trimmed text.
            lbl_現場No_終了.Text = ""
            If txt_現場No_終了.Text.Trim.Length > 0 Then
                Dim col As List(Of Field) = DataMediator.GetObject.LoadFields_現場No(txt_現場No_終了.Text.Trim)
                If Not col Is Nothing AndAlso col.Count > 0 Then
                    Dim sb As New System.Text.StringBuilder
                    sb.Append(col.Item(0).現場名.Trim)
                    lbl_現場No_終了.Text = sb.ToString
                    lbl_現場No_終了.Tag = col.Item(0)
                End If
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
