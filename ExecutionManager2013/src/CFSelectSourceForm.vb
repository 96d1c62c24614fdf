''' <summary>
''' Lets the user pick the folder that construction data is read from, and offers section and class
''' data found in sibling folders named SAMP02 and SAMP06. Load fills the controls from the shared
''' UserSetting, then runs the Leave2 handler once so the sibling lists match the loaded path. The
''' browse button and drag-and-drop rerun that handler after changing the text, as does leaving the
''' text box. The handler checks the path, warns about non-matching CSV files and shows or hides the
''' sibling lists. OK repeats the path check and only then writes the checkboxes and path back to
''' UserSetting.
''' </summary>
Public Class CFSelectSourceForm

    Private Sub frm_フォルダ選択_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim uss As UserSetting = UserSetting.GetObject(True)

        pnl_区間.Visible = uss.SectionDataEnabled
        chk_区間_読込.Checked = uss.CFSEC読込する

        pnl_階層.Visible = uss.ClassDataEnabled
        chk_階層_読込.Checked = uss.CFClass読込する

        fle_施工_Main.Pattern = uss.CFファイルパターン
        fle_区間_Main.Pattern = uss.CFSECファイルパターン
        fle_階層_Main.Pattern = uss.CFClassファイルパターン

        txt_施工_選択中のフォルダ.Text = uss.CF読込先
        ' The handler ignores its arguments, so passing Nothing just refreshes the sibling lists
        ' for the loaded path.
        txt_選択中のフォルダ_Leave2(Nothing, Nothing)

        Dim rso As ResMessage = ResMessage.GetObject
        lbl_施工_一覧.Text = String.Format(rso.GetMessage("フォルダ_施工_一覧"), fle_施工_Main.Pattern)
        lbl_区間_一覧.Text = String.Format(rso.GetMessage("フォルダ_区間_一覧"), fle_区間_Main.Pattern)
        lbl_階層_一覧.Text = String.Format(rso.GetMessage("フォルダ_階層_一覧"), fle_階層_Main.Pattern)
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' A path rejected by Leave2 keeps the dialog open and is not saved.
        If Not IsReadFolderAccepted(txt_施工_選択中のフォルダ.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        Dim uss As UserSetting = UserSetting.GetObject(True)
        uss.CFClass読込する = chk_階層_読込.Checked
        uss.CFSEC読込する = chk_区間_読込.Checked
        uss.CF読込先 = txt_施工_選択中のフォルダ.Text
    End Sub

    Private Function IsReadFolderAccepted(ByVal path As String) As Boolean
        ' Surrounding spaces are refused, as in Leave2: " C:\data" has length 8 but trimmed length
        ' 7.
        If path.Length <> path.Trim.Length Then Return False
        Try
            ' GetFileName takes the last segment, so "C:\data\SAMP06" yields "SAMP06" and is
            ' refused. A path that makes GetFileName throw is also refused.
            Dim name As String = System.IO.Path.GetFileName(path)
            Return name <> "SAMP02" AndAlso name <> "SAMP06"
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub btn_フォルダ選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_施工_フォルダ選択.Click

        ' The browser opens at whatever path the text box currently holds.
        fbd_main.SelectedPath = txt_施工_選択中のフォルダ.Text
        If fbd_main.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_施工_選択中のフォルダ.Text = fbd_main.SelectedPath
            txt_選択中のフォルダ_Leave2(Nothing, Nothing)
        End If
    End Sub

    Private Sub txt_選択中のフォルダ_Leave2(ByVal sender As System.Object, ByVal e As TELVOTOR.LanriVik.Control.SuperTextBox.Leave2EventArgs) Handles txt_施工_選択中のフォルダ.Leave2
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim rso As ResMessage = ResMessage.GetObject
            If txt_施工_選択中のフォルダ.Text.Length <> txt_施工_選択中のフォルダ.Text.Trim.Length Then
                Throw New Exception(rso.GetMessage("フォルダ_パス空白"))
            End If
            If System.IO.Path.GetFileName(txt_施工_選択中のフォルダ.Text) = "SAMP02" OrElse System.IO.Path.GetFileName(txt_施工_選択中のフォルダ.Text) = "SAMP06" Then
                Throw New Exception(rso.GetMessage("フォルダ_LOGじゃない"))
            End If
            Dim uss As UserSetting = UserSetting.GetObject(True)
            fle_施工_Main.Path = txt_施工_選択中のフォルダ.Text
            ' Counting all CSV files first and then the configured pattern finds CSV files outside
            ' that pattern. For example, 5 CSV files with 3 matching gives 3 - 5 = -2, so the
            ' notice is shown.
            fle_施工_Main.Pattern = "*.csv"
            Dim csv_cnt As Integer = fle_施工_Main.Items.Count
            ' The configured pattern is restored, so the list ends up showing only matching files.
            fle_施工_Main.Pattern = uss.CFファイルパターン
            If fle_施工_Main.Items.Count - csv_cnt <> 0 Then
                MessageBox.Show("施工管理システム2013対応ではないデータが存在します。" & vbCrLf &
                                "旧施工管理システムのデータは上部メニューインポートよりデータを取り込んでください。",
                                "読込先変更", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


            If uss.SectionDataEnabled Then

                Dim fd As String = ""

                Try
                    ' The section folder is a sibling of the selected one: "C:\data\LOG" gives
                    ' "C:\data\SAMP02".
                    fd = System.IO.Path.GetDirectoryName(txt_施工_選択中のフォルダ.Text)
                    fd = System.IO.Path.Combine(fd, "SAMP02")
                Catch ex As Exception
                End Try

                If System.IO.Directory.Exists(fd) Then
                    fle_区間_Main.Path = fd
                    chk_区間_読込.Visible = True
                    lbl_区間_一覧.Visible = True
                    fle_区間_Main.Visible = True
                    If chk_区間_読込.Visible Then
                        ' Removing and re-adding puts the class panel last in flp_a's controls,
                        ' after the section panel.
                        flp_a.Controls.Remove(pnl_階層)
                        flp_a.Controls.Add(pnl_階層)
                    End If
                Else
                    chk_区間_読込.Visible = False
                    lbl_区間_一覧.Visible = False
                    fle_区間_Main.Visible = False
                End If
            End If

            If uss.ClassDataEnabled Then

                Dim fd As String = ""

                Try
                    fd = System.IO.Path.GetDirectoryName(txt_施工_選択中のフォルダ.Text)
                    fd = System.IO.Path.Combine(fd, "SAMP06")
                Catch ex As Exception
                End Try

                If System.IO.Directory.Exists(fd) Then
                    fle_階層_Main.Path = fd
                    chk_階層_読込.Visible = True
                    lbl_階層_一覧.Visible = True
                    fle_階層_Main.Visible = True
                    ' With no section list shown, the section panel is moved last instead, below
                    ' the class panel.
                    If chk_区間_読込.Visible = False Then
                        flp_a.Controls.Remove(pnl_区間)
                        flp_a.Controls.Add(pnl_区間)
                    End If
                Else
                    chk_階層_読込.Visible = False
                    lbl_階層_一覧.Visible = False
                    fle_階層_Main.Visible = False
                End If
            End If
        Catch ex As Exception
            ' Rejection messages and file errors all end here, and the cursor is still reset below
            ' because nothing is rethrown.
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txt_施工_選択中のフォルダ_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_施工_選択中のフォルダ.DragEnter
        ' Only file drops get the Copy effect, and any other data leaves the effect unchanged.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub txt_施工_選択中のフォルダ_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txt_施工_選択中のフォルダ.DragDrop
        ' Only the first dropped item is taken, file or folder alike, and Leave2 then validates it
        ' like typed text.
        txt_施工_選択中のフォルダ.Text = e.Data.GetData(DataFormats.FileDrop)(0)
        txt_選択中のフォルダ_Leave2(Nothing, Nothing)
    End Sub
End Class
