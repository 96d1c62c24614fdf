Imports System.IO
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Common.ElTabelle

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' 上部の高さを記録　新タッチパネル
    ''' </summary>
    Private m_giTouchPanelUpperHeight As Integer

#Region "メインフォーム"

    Private Sub frm_メイン_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' スプラッシュ（最前面）が閉じた後、メイン画面を前に出す
        Me.Activate()
    End Sub

    ''' <summary>
    ''' 保存をうながす表示を閉じる
    ''' </summary>
    Private Sub tim_toolTipClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tim_toolTipClose.Tick
        ' Stopping the timer first makes this a one-shot close. The flag is cleared in the same
        ' step as hiding the tip so the two stay in step.
        tim_toolTipClose.Enabled = False
        tlt_Main.Hide(tol_杭一覧)
        _toolTipCloseEventRaise = False
    End Sub

    ''' <summary>
    ''' 各タブの上部（現場欄）の表示・非表示を切り替える。隠すときは高さを記録しておき、戻すときに使う。
    ''' </summary>
    Private Sub btn_上部切替_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場検索_上部切替.Click, btn_杭一覧_上部切替.Click, _
            btn_CF柱状_上部切替.Click, btn_CF鋼管_上部切替.Click, btn_メモリ柱状_上部切替.Click, btn_メモリ鋼管_上部切替.Click, btn_新タッチパネル_上部切替.Click
        ' The sender is matched by reference, and the final Else takes the new touch panel button.
        ' A button added to the Handles list without its own branch would therefore toggle that
        ' panel. Each panel has its own height field, passed ByRef so toggleUpper can write the
        ' saved height back into it.
        If sender Is btn_現場検索_上部切替 Then
            toggleUpper(tlp_現場検索, m_fieldSearchUpperHeight)
        ElseIf sender Is btn_杭一覧_上部切替 Then
            toggleUpper(tlp_杭一覧, m_pilesListUpperHeight)
        ElseIf sender Is btn_CF柱状_上部切替 Then
            toggleUpper(tlp_CF柱状, m_cfColumnarUpperHeight)
        ElseIf sender Is btn_CF鋼管_上部切替 Then
            toggleUpper(tlp_CF鋼管, m_cfSteelUpperHeight)
        ElseIf sender Is btn_メモリ柱状_上部切替 Then
            toggleUpper(tlp_メモリ柱状, m_rs232ColumnarUpperHeight)
        ElseIf sender Is btn_メモリ鋼管_上部切替 Then
            toggleUpper(tlp_メモリ鋼管, m_rs232SteelUpperHeight)
        Else
            toggleUpper(tlp_新タッチパネル, m_giTouchPanelUpperHeight)
        End If
    End Sub

    ''' <summary>
    ''' Row 0 of the panel is the upper area. If its height is above 0, that height is saved and the
    ''' row collapses to 0. Otherwise the saved height is restored. Example: at 120, a click stores
    ''' 120 and sets 0, and the next click sets 120 again. If the row is already 0 before anything
    ''' was saved, the field still holds 0 and the row stays collapsed. ByRef is needed because the
    ''' fields are Integers, and a ByVal copy would lose the saved height.
    ''' </summary>
    Private Sub toggleUpper(ByVal tlp As TableLayoutPanel, ByRef upperHeight As Integer)
        If tlp.RowStyles(0).Height > 0 Then
            upperHeight = CInt(tlp.RowStyles(0).Height)
            tlp.RowStyles(0).Height = 0
        Else
            tlp.RowStyles(0).Height = upperHeight
        End If
    End Sub

#End Region

#Region "リボン"

    ''' <summary>
    ''' The form is picked by sender, and the final Else means the 2013 format. ShowDialog blocks
    ''' until the form closes. The site search then reruns whatever the dialog returned. It is
    ''' called with Nothing for sender and e, so that handler must not rely on them.
    ''' </summary>
    Private Sub btn_インポート_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_インポート_旧形式.Click, _
            btn_インポート_旧形式_単一現場.Click, btn_インポート_2007形式.Click, btn_インポート_2013形式.Click
        Dim frm As Form
        If sender Is btn_インポート_旧形式 Then
            frm = New ImportEM2000Form()
        ElseIf sender Is btn_インポート_旧形式_単一現場 Then
            frm = New ImportEM2000UnitForm()
        ElseIf sender Is btn_インポート_2007形式 Then
            frm = New ImportEM2007Form()
        Else
            frm = New ImportEM2013Form()
        End If
        frm.ShowDialog()
        ' 取り込んだ現場を現場一覧に出す
        btn_現場検索_検索_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Same sender-based selection as import. Here the final Else is the 2013 format, and no list
    ''' refresh follows the dialog.
    ''' </summary>
    Private Sub btn_エクスポート_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_エクスポート_旧形式.Click, _
            btn_エクスポート2007形式.Click, btn_エクスポート_2013形式.Click
        Dim frm As Form
        If sender Is btn_エクスポート_旧形式 Then
            frm = New ExportEM2000Form()
        ElseIf sender Is btn_エクスポート2007形式 Then
            frm = New ExportEM2007Form()
        Else
            frm = New ExportEM2013Form()
        End If
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' データ形式（プロファイル）を切り替える。切り替えたら各タブをその形式で初期化し直す。
    ''' </summary>
    Private Sub rbtn_データ形式_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_データ形式.Click, _
            btn_CF柱状_データ形式.Click, btn_CF鋼管_データ形式.Click, btn_メモリ柱状_データ形式.Click, btn_メモリ鋼管_データ形式.Click
        ' All five buttons share this handler. setProfileNameRep runs only when the switch form
        ' returns OK, so cancelling leaves every tab as it was.
        If New ProfileSwitchForm().ShowDialog() = Windows.Forms.DialogResult.OK Then
            setProfileNameRep()
        End If
    End Sub

    Private Sub rbtn_バージョン情報_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_バージョン情報.Click
        ' The caption is the title text from the message resources plus the running assembly's
        ' version, read through My.Application.Info.
        ExtMessageBox.Show(ResMessage.GetObject().GetMessage("タイトル") & vbCrLf & "Version " & My.Application.Info.Version.ToString, _
                           Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub rbtn_マニュアル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_マニュアル.Click
        openHelpFile("emmanual.chm")
    End Sub

    Private Sub rbtn_サポートホームページ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_サポートホームページ.Click, rbtn_Webお問い合わせ.Click
        ' One handler serves both ribbon items. The resource key is chosen by sender, and the
        ' resource text is handed to startProcess, which opens it through the shell.
        Dim key As String = If(sender Is rbtn_Webお問い合わせ, "URL_お問い合わせ", "URL_サポートホームページ")
        startProcess(ResMessage.GetObject().GetMessage(key))
    End Sub

    ''' <summary>
    ''' リモートサポートのプログラム（実行ファイルのフォルダの RemoteSupport.exe）を起動する
    ''' </summary>
    Private Sub rbtn_リモートサポート_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_リモートサポート.Click
        ' The exe folder comes from PathUtil. If the file is not there, Process.Start throws and
        ' startProcess reports the message instead.
        startProcess(Path.Combine(PathUtil.GetExeFolder, "RemoteSupport.exe"))
    End Sub

    ''' <summary>
    ''' 施工条件登録のプログラム（実行ファイルのフォルダの 施工条件登録.exe）を起動する
    ''' </summary>
    Private Sub rbtn_施工条件登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_施工条件登録.Click
        startProcess(Path.Combine(PathUtil.GetExeFolder, "施工条件登録.exe"))
    End Sub

    ''' <summary>
    ''' 自動運転ツールの場所：起動フォルダの親の親の OBTAVAN\OBTAVAN 自動運転ツール\GITouchPanel.Monitor.exe
    ''' （起動フォルダが C:\A\B\C（/A/B/C）なら C:\A（/A）の下）。有無は initializeMainFrame で見る。
    ''' </summary>
    Private Function autoOperationToolPath() As String
        ' Path.Combine does not normalise "..", so the returned string keeps it literally, for
        ' example C:\A\B\..\… for a start folder of C:\A\B\C. The segment is resolved only when
        ' the path is used. If StartupPath is a drive root, GetDirectoryName returns Nothing and
        ' Path.Combine throws ArgumentNullException.
        Return Path.Combine(Path.GetDirectoryName(Application.StartupPath), "..", "OBTAVAN", "OBTAVAN 自動運転ツール", "GITouchPanel.Monitor.exe")
    End Function

    Private Sub rbtn_自動運転ツール_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_自動運転ツール.Click
        ' The path is built before startProcess is entered, so an exception from
        ' autoOperationToolPath is not caught by startProcess's Try.
        startProcess(autoOperationToolPath())
    End Sub

    Private Sub rbtn_最新版のダウンロード_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_最新版のダウンロード.Click
        checkLatestVersion(True)
    End Sub

    Private Sub rbtn_終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_終了.Click, rbtn_side_終了.Click
        ' Both the ribbon and the side-menu exit go through Close, the same route as the window's
        ' close box.
        Me.Close()
    End Sub

    ''' <summary>
    ''' URL やプログラムを開く。開けなければ理由を知らせる。
    ''' </summary>
    Private Sub startProcess(ByVal target As String)
        ' Process.Start(String) uses the shell, so both URLs and executable paths open with their
        ' default handlers. Any exception is shown to the user and swallowed. The caller gets no
        ' result and cannot tell whether anything started.
        Try
            System.Diagnostics.Process.Start(target)
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 継ぎ杭の説明
    ''' </summary>
    Private Sub btn_継ぎ杭ヘルプ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_継ぎ杭ヘルプ.Click, btn_メモリ鋼管_継ぎ杭ヘルプ.Click
        Dim frm As New HelpCombinePiles()
        frm.ShowDialog()
    End Sub

#End Region

#Region "現場検索"

    ''' <summary>
    ''' 選んでいる行の現場を開く（行の先頭をダブルクリックしたのと同じ）
    ''' </summary>
    Private Sub mnu_現場検索_現場データを開く_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_現場検索_現場データを開く.Click
        ' A row below 0 means there is no active row. Otherwise a synthetic double-click on column
        ' 0 of that row is passed to the sheet's CellNotify handler, so the opening logic stays in
        ' one place.
        If sht_現場一覧.ActivePosition.Row < 0 Then Exit Sub
        sht_現場一覧_CellNotify(sht_現場一覧, New CellNotifyEventArgs(New Position(0, sht_現場一覧.ActivePosition.Row), CellNotifyEvents.DoubleClick))
    End Sub

    ''' <summary>
    ''' １か月以内・３か月以内は、施工開始日をその期間の初めにして検索する
    ''' </summary>
    Private Sub rdo_現場検索_期間_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_現場検索_１か月以内.CheckedChanged, rdo_現場検索_３か月以内.CheckedChanged
        ' CheckedChanged fires for the radio being cleared as well as the one being set. The
        ' Checked test lets only the newly selected one act.
        Dim rdo As RadioButton = CType(sender, RadioButton)
        If Not rdo.Checked Then Exit Sub
        ' AddMonths keeps the day when it can and clamps it to the end of a shorter month. The end
        ' date is cleared so the range runs open-ended up to the present.
        txt_現場検索_施工開始日.Date = Date.Today.AddMonths(If(rdo Is rdo_現場検索_１か月以内, -1, -3))
        txt_現場検索_施工終了日.Text = ""
    End Sub

#End Region

#Region "杭一覧"

    Private Sub rdo_杭一覧_日付_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_杭一覧_日付_全て.CheckedChanged, rdo_杭一覧_日付_範囲指定.CheckedChanged
        ' Both radios share this handler, so one switch raises it twice, once for the radio
        ' cleared and once for the one checked. The list is redrawn each time a site is loaded.
        ' The argument passes whether the edited-first radio is checked.
        pnl_杭一覧_日付範囲指定.Enabled = rdo_杭一覧_日付_範囲指定.Checked
        If m_杭一覧.現場 IsNot Nothing Then
            changeRep_杭一覧(rdo_杭一覧_編集済み優先.Checked)
        End If
    End Sub

    Private Sub cbo_杭一覧_日付_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_杭一覧_日付開始.SelectedIndexChanged, cbo_杭一覧_日付終了.SelectedIndexChanged
        ' 候補を入れ直している間は表示を変えない
        If m_now_changing_condition_of_piles_date OrElse m_杭一覧.現場 Is Nothing Then Exit Sub
        changeRep_杭一覧(rdo_杭一覧_編集済み優先.Checked)
    End Sub

    ''' <summary>
    ''' 変更を捨てて、現場を読み込み直す
    ''' </summary>
    Private Sub btn_杭一覧_元に戻す_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_元に戻す.Click
        ' With no site loaded there is nothing to revert.
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        If ExtMessageBox.Show(ResMessage.GetObject().GetMessage("杭一覧_初期化確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The site is reloaded from storage by its ID, and only the first match is shown. If
        ' nothing comes back, the sheet keeps its current contents, but the cursor is still reset.
        Dim fields As List(Of Field) = DataMediator.GetObject().LoadFields_現場ID(m_杭一覧.現場.現場ID, True)
        If fields IsNot Nothing AndAlso fields.Count > 0 Then
            loadAndRepresent_杭一覧(fields(0))
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' 選んでいる行の印刷する・しない（列1）を反転する
    ''' </summary>
    Private Sub btn_杭一覧_印刷可否反転_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_印刷可否反転.Click
        ' The selection can hold several blocks. Row indexes outside 0 to MaxRows-1 are skipped,
        ' and hidden rows are left alone. A value of 1 becomes 0, and anything else, including
        ' empty, becomes 1. A row that lies in two overlapping blocks is flipped twice and ends
        ' unchanged.
        For Each rng As Range In sht_杭一覧.GetBlocks(BlocksType.Selection)
            For r As Integer = rng.TopRow To rng.BottomRow
                If r >= 0 AndAlso r < sht_杭一覧.MaxRows AndAlso Not sht_杭一覧.Rows(r).Hidden Then
                    sht_杭一覧(1, r).Value = If(sht_杭一覧(1, r).Value = 1, 0, 1)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' 選んでいるセルの値を、その下の（表示中の）行へ続けて写す
    ''' </summary>
    Private Sub mnu_杭一覧_下セル連続コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_下セル連続コピー.Click
        ' With no active cell there is nothing to copy. The same value object goes into every
        ' visible row below. Example: active row 3 in a 10-row sheet writes rows 4 to 9, skipping
        ' hidden ones.
        Dim pos As Position = sht_杭一覧.ActivePosition
        If pos.Row < 0 OrElse pos.Column < 0 Then Exit Sub
        Dim v As Object = sht_杭一覧(pos.Column, pos.Row).Value
        For r As Integer = pos.Row + 1 To sht_杭一覧.MaxRows - 1
            If Not sht_杭一覧.Rows(r).Hidden Then
                sht_杭一覧(pos.Column, r).Value = v
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rows are read top to bottom, so the list order matches the sheet. Each row's Tag is cast to
    ''' Pile: an empty Tag gives a Nothing entry, and a Tag of another type throws
    ''' InvalidCastException. The callers here pass False, so the dialogs receive hidden
    ''' (filtered-out) piles too.
    ''' </summary>
    Private Function piles_杭一覧(ByVal onlyShown As Boolean) As List(Of Pile)
        Dim ret As New List(Of Pile)
        For r As Integer = 0 To sht_杭一覧.MaxRows - 1
            If Not onlyShown OrElse Not sht_杭一覧.Rows(r).Hidden Then
                ret.Add(CType(sht_杭一覧.Rows(r).Tag, Pile))
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' 二本の杭を一本に結合する。結合したら読み直す。
    ''' </summary>
    Private Sub mnu_杭一覧_杭の結合_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_杭の結合.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        Dim frm As New CombinePileForm(m_杭一覧.現場, piles_杭一覧(False))
        ' Only on OK is Save switched off and the pile search rerun, so the sheet is rebuilt after
        ' the combine.
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_杭一覧_保存.Enabled = False
            btn_杭一覧_検索_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub mnu_杭一覧_アライブExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_アライブExcel.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        ' The Excel form receives the current site and all of its rows' piles, not only the
        ' visible ones.
        Dim frm As New ExcelAGMForm(m_杭一覧.現場, piles_杭一覧(False))
        frm.ShowDialog()
    End Sub

    Private Sub mnu_杭一覧_元CSVファイル生成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_元CSVファイル生成.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        Dim frm As New ZLFileForm(m_杭一覧.現場)
        frm.ShowDialog()
    End Sub

#End Region

#Region "読込・保存シート"

    ''' <summary>
    ''' 読込・保存シートで号棟（列0）か杭番（列1）を書き換えたとき、連番の設定なら下の行へ続けて振る（杭一覧と同じ）。
    ''' 読込や行の移動など処理中（待ちカーソル・画面無効）の書き込みでは何もしない。
    ''' </summary>
    Private Sub sht_読込保存_ValueChanged(ByVal sender As Object, ByVal e As ValueChangedEventArgs) Handles _
            sht_CF柱状_読込.ValueChanged, sht_CF柱状_保存.ValueChanged, sht_CF鋼管_読込.ValueChanged, sht_CF鋼管_保存.ValueChanged, _
            sht_メモリ柱状_読込.ValueChanged, sht_メモリ柱状_保存.ValueChanged, sht_メモリ鋼管_読込.ValueChanged, sht_メモリ鋼管_保存.ValueChanged, _
            sht_新タッチパネル_読込.ValueChanged, sht_新タッチパネル_保存.ValueChanged
        ' m_now_changing_memory_cell stops this handler from reacting to its own writes below,
        ' which raise ValueChanged again. Only columns 0 and 1 are handled.
        If m_now_changing_memory_cell OrElse Not Me.Enabled OrElse Me.Cursor Is Cursors.WaitCursor Then Exit Sub
        If e.Position.Column > 1 Then Exit Sub

        Dim s As Sheet = CType(sender, Sheet)
        ' The flag is set before any write, including the row header caption, so none of them
        ' re-enter this handler.
        m_now_changing_memory_cell = True
        s.RowHeaders(e.Position.Row).Caption = ChangedRowMark
        ' The fill-down is offered only when the AutoPileNo setting is on, and only after the user
        ' confirms.
        If UserSetting.GetObject(True).AutoPileNo Then
            Dim rm As ResMessage = ResMessage.GetObject()
            If e.Position.Column = 0 Then
                If ExtMessageBox.Show(rm.GetMessage("柱状_号棟連番確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Every row below receives the edited text. Example: "A" typed in row 2 of a
                    ' 6-row sheet fills rows 3 to 5 with "A".
                    For i As Integer = e.Position.Row + 1 To s.MaxRows - 1
                        s(0, i).Text = s(0, e.Position.Row).Text
                    Next
                End If
            Else
                If ExtMessageBox.Show(rm.GetMessage("柱状_杭番連番確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim v As Integer
                    ' If the text is not an integer, v stays 0 and the rows below become 1, 2, 3
                    ' and so on. Example: "10" in row 2 gives 11, 12, 13 in rows 3 to 5.
                    ' Incrementing past Integer.MaxValue raises OverflowException.
                    Integer.TryParse(s(1, e.Position.Row).Text, v)
                    For i As Integer = e.Position.Row + 1 To s.MaxRows - 1
                        v += 1
                        s(1, i).Text = CStr(v)
                    Next
                End If
            End If
        End If
        m_now_changing_memory_cell = False
    End Sub

#End Region

#Region "新タッチパネル"

    ''' <summary>
    ''' 読込先の現場データ（ファイル）を選んで読込シートに表示する
    ''' </summary>
    Private Sub btn_新タッチパネル_表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル_表示.Click
        Dim frm As New CFSelectFieldForm
        Select Case frm.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                ' The selected file name is joined to the configured read folder. The error list
                ' from the scan is kept in the shared field, where the error-list button reads it
                ' again later.
                Dim filePath As String = Path.Combine(UserSetting.GetObject(True).CF新タッチパネル読込先, frm.GetValue())
                m_新タッチパネル柱状.エラーファイル = scanAndRep_CF新タッチパネルデータ(sht_新タッチパネル_読込, sht_新タッチパネル_保存, filePath, Path.GetFileNameWithoutExtension(filePath))
                ' Saving to the database is allowed only when the save sheet has at least one row.
                ' When the scan reports errors, the error list opens on its own after the message.
                btn_新タッチパネル_DB保存.Enabled = (sht_新タッチパネル_保存.MaxRows > 0)
                If m_新タッチパネル柱状.エラーファイル.Count > 0 Then
                    ExtMessageBox.Show(ResMessage.GetObject().GetMessage("読込_新タッチパネル_エラー"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    btn_新タッチパネル_エラー一覧_Click(Nothing, Nothing)
                End If
            Case Windows.Forms.DialogResult.Retry
                ' 読込先に読めるデータがないときは、読込先を選び直す
                btn_新タッチパネル_読込先_Click(Nothing, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' On OK this calls the display handler again. Together with the Retry branch there, the two
    ''' alternate until a file is chosen or a dialog is cancelled.
    ''' </summary>
    Private Sub btn_新タッチパネル_読込先_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル_読込先.Click
        Dim f As New CFSelectGiTouchPanelForm
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_新タッチパネル_表示_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btn_新タッチパネル_カード情報_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル_カード情報.Click
        Dim frm As New CFCardInfoForm(UserSetting.GetObject(True).CF新タッチパネル読込先)
        frm.ShowDialog()
    End Sub

    Private Sub btn_新タッチパネル_エラー一覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル_エラー一覧.Click
        Dim frm As New CFErrorsListForm(m_新タッチパネル柱状.エラーファイル)
        frm.ShowDialog()
    End Sub

    Private Sub btn_新タッチパネル_DB保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル_DB保存.Click
        ' If validation fails, nothing is saved and no prompt appears.
        If Not saveCheck_CF新タッチパネルデータ() Then Return

        Dim mess As ResMessage = ResMessage.GetObject()
        ' With no site loaded, a new site is built from the form's fields; otherwise the rows are
        ' appended to the loaded site. Both prompts default to the second button, so pressing
        ' Enter does not save. The tab is reset only on success, so on failure the entered data
        ' stays for another try.
        If m_新タッチパネル柱状.現場 Is Nothing Then
            If ExtMessageBox.Show(mess.GetMessage("柱状_保存確認_新規"), , MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Return
            If save_GIタッチパネル_新規(cbo_新タッチパネル_担当者名, cbo_新タッチパネル_機種名, txt_新タッチパネル_現場No, txt_新タッチパネル_現場名, txt_新タッチパネル_住所, _
                                    txt_新タッチパネル_施工開始日, txt_新タッチパネル_施工終了日, txt_新タッチパネル_セメント比重.Value, txt_新タッチパネル_配合比.Value, _
                                    nud_新タッチパネル_羽根枚数.Value, txt_新タッチパネル_備考, sht_新タッチパネル_保存) Then
                initializeTab_新タッチパネル読込柱状()
            End If
        Else
            If ExtMessageBox.Show(mess.GetMessage("柱状_保存確認_追記"), , MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Return
            If save_GIタッチパネル_追記(m_新タッチパネル柱状.現場, sht_新タッチパネル_保存) Then
                initializeTab_新タッチパネル読込柱状()
            End If
        End If
    End Sub

    Private Sub btn_新タッチパネル_クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル_クリア.Click
        ' The confirmation appears only when either sheet holds rows. Both MaxRows tests are
        ' always evaluated, because Or does not short-circuit.
        If sht_新タッチパネル_読込.MaxRows > 0 Or sht_新タッチパネル_保存.MaxRows > 0 Then
            If ExtMessageBox.Show(ResMessage.GetObject().GetMessage("柱状_クリア確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        initializeTab_新タッチパネル読込柱状()
        ' The Enter handler is called directly, since clicking a button inside an active tab does
        ' not raise Enter again. This reloads the autocomplete words and the next site number.
        dtab_GIタッチパネルデータ読込_Enter(Nothing, Nothing)
    End Sub

    Private Sub btn_新タッチパネル_並べ替え_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル_並べ替え.Click
        ' The sort form is kept in a field, so its choices survive between openings. The same keys
        ' are applied to both sheets so they stay in the same order, then stored in the user
        ' settings.
        If m_新タッチパネル柱状.並替画面.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_新タッチパネル柱状.並替画面.Sort(sht_新タッチパネル_読込)
            m_新タッチパネル柱状.並替画面.Sort(sht_新タッチパネル_保存)

            Dim usrSetting As UserSetting = UserSetting.GetObject(True)
            usrSetting.並び_新タッチパネル柱状1 = m_新タッチパネル柱状.並替画面.cbo_キー1.Text
            usrSetting.並び_新タッチパネル柱状2 = m_新タッチパネル柱状.並替画面.cbo_キー2.Text
            usrSetting.並び_新タッチパネル柱状3 = m_新タッチパネル柱状.並替画面.cbo_キー3.Text
            usrSetting.昇降_新タッチパネル柱状1 = m_新タッチパネル柱状.並替画面.rdo_昇順1.Checked
            usrSetting.昇降_新タッチパネル柱状2 = m_新タッチパネル柱状.並替画面.rdo_昇順2.Checked
            usrSetting.昇降_新タッチパネル柱状3 = m_新タッチパネル柱状.並替画面.rdo_昇順3.Checked
        End If
    End Sub

    Private Sub btn_新タッチパネル_住所_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル_住所.Click
        Me.Cursor = Cursors.WaitCursor
        ' The button's top-right corner is converted to screen coordinates through its panel, and
        ' the address form is placed there. The form is a shared default instance, so this
        ' placement is set again on every opening. Its text is copied back only on OK.
        Dim p As Point = pnl_新タッチパネル.PointToScreen(New Point(btn_新タッチパネル_住所.Right, btn_新タッチパネル_住所.Top))
        AddressForm.StartPosition = FormStartPosition.Manual
        AddressForm.Left = p.X
        AddressForm.Top = p.Y
        If AddressForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txt_新タッチパネル_住所.Text = AddressForm.SelectedText
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_新タッチパネル_現場no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル_現場no.Click
        ' The shared search form's SelectedItem can be Nothing even after OK, hence the check. The
        ' site number is written trimmed.
        If FieldSearchForm.ShowDialog() = DialogResult.OK Then
            Dim fld As Field = FieldSearchForm.SelectedItem
            If Not fld Is Nothing Then
                txt_新タッチパネル_現場No.Text = fld.現場No.Trim()
            End If
        End If
    End Sub

    Private Sub txt_新タッチパネル_現場No_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_新タッチパネル_現場No.KeyDown
        ' Down and Up move focus forward and back like Tab and Shift+Tab. Handled stops the text
        ' box's own arrow handling. Enter runs the search.
        If e.KeyCode = Keys.Down Then
            m_focusManager.ProcessTabKey(DirectCast(sender, Control), True)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            m_focusManager.ProcessTabKey(DirectCast(sender, Control), False)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            btn_新タッチパネル柱状_検索_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btn_新タッチパネル柱状_移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル柱状_追加.Click, _
            btn_新タッチパネル柱状_全追加.Click, btn_新タッチパネル柱状_削除.Click, btn_新タッチパネル柱状_全削除.Click
        ' Sender picks one of four moves between the read and save sheets, and the final Else is
        ' delete-all. After every move, database saving is allowed only when the save sheet has
        ' rows.
        If sender Is btn_新タッチパネル柱状_追加 Then
            add_保存シート(sht_新タッチパネル_読込, sht_新タッチパネル_保存, True)
        ElseIf sender Is btn_新タッチパネル柱状_全追加 Then
            addAll_保存シート(sht_新タッチパネル_読込, sht_新タッチパネル_保存, True)
        ElseIf sender Is btn_新タッチパネル柱状_削除 Then
            del_保存シート(sht_新タッチパネル_読込, sht_新タッチパネル_保存, True)
        Else
            delAll_保存シート(sht_新タッチパネル_読込, sht_新タッチパネル_保存, True)
        End If
        btn_新タッチパネル_DB保存.Enabled = (sht_新タッチパネル_保存.MaxRows > 0)
    End Sub

    ''' <summary>入力補完用データ取得（CF柱状のタブと同じ）</summary>
    Private Sub dtab_GIタッチパネルデータ読込_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtab_GIタッチパネルデータ読込.Enter
        ' Each box's list is cleared before the shared words are added, so repeated tab entries do
        ' not pile up duplicates. The next site number is filled in only while that box is
        ' enabled.
        Dim words As List(Of String) = AutoComplite.GetObject.Words
        For Each txt As TextBox In New TextBox() {txt_新タッチパネル_現場名, txt_新タッチパネル_住所, txt_新タッチパネル_備考}
            txt.AutoCompleteCustomSource.Clear()
            For Each str As String In words
                txt.AutoCompleteCustomSource.Add(str)
            Next
        Next
        If txt_新タッチパネル_現場No.Enabled Then
            txt_新タッチパネル_現場No.Text = DataMediator.GetObject.GetNextFieldNo
        End If
    End Sub

    Private Sub mnu_タッチパネル_コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_タッチパネル_読込先_コピー.Click, mnu_タッチパネル_保存先_コピー.Click
        ' One handler serves both sheets' menus. A single whole-row block asks whether to include
        ' headers, and Copy receives the negation of that choice. Any other selection passes True,
        ' the same value as declining headers. The cursor is reset after the Catch, so it is
        ' restored on error too.
        Dim s As Sheet = If(sender Is mnu_タッチパネル_読込先_コピー, sht_新タッチパネル_読込, sht_新タッチパネル_保存)
        Cursor = Cursors.WaitCursor
        Try
            Dim myRanges As Range() = s.GetBlocks()
            If myRanges.Length = 1 AndAlso myRanges(0).RangeStyle = RangeStyle.RowStyle Then
                If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    SpreadEmulate.Copy(s, CopyOptionForm.chk_withHeader.Checked = False, False)
                End If
            Else
                SpreadEmulate.Copy(s, True, False)
            End If
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub mnu_タッチパネル_貼付_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_タッチパネル_読込先_貼付.Click, mnu_タッチパネル_保存先_貼付.Click
        SpreadEmulate.Paste(If(sender Is mnu_タッチパネル_読込先_貼付, sht_新タッチパネル_読込, sht_新タッチパネル_保存), False, False)
    End Sub

#End Region

#Region "機種マスター"

    Private Sub btn_機種M_保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_機種M_保存.Click
        Dim res As ResMessage = ResMessage.GetObject
        ' Anything other than Yes cancels the save.
        If ExtMessageBox.Show(res.GetMessage("機種M_保存確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

        ' Ending edit mode first makes a cell still being typed in part of the rows read below.
        ' The form is locked and the progress bar reset while saving.
        sht_機種M.EditState = False
        Me.Enabled = False
        Cursor = Cursors.WaitCursor
        stprg_進捗.Visible = True
        stprg_進捗.Minimum = 0
        stprg_進捗.Value = 0

        ' 名前が空の行は保存しない
        Dim ms As New List(Of Model)
        For r As Integer = 0 To sht_機種M.MaxRows - 1
            If sht_機種M(0, r).Text.Trim.Length > 0 Then
                ' Whitespace-only names are skipped. A row with a Tag reuses its saved Model; a
                ' row without one gets a new Model. A blank row that had a Tag is neither saved
                ' nor added to the deleted list. The name is stored untrimmed.
                Dim m As Model = If(sht_機種M.Rows(r).Tag Is Nothing, New Model, CType(sht_機種M.Rows(r).Tag, Model))
                m.機種名 = sht_機種M(0, r).Text
                ms.Add(m)
            End If
        Next
        ' SaveModels receives the kept models, the models queued for deletion, and onSavingData as
        ' a callback.
        If DataMediator.GetObject.SaveModels(ms, m_機種M.削除した機種, AddressOf onSavingData) Then
            ExtMessageBox.Show(res.GetMessage("機種M_保存成功"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            represent_機種M()
            ' 杭一覧は選んでいる機種と保存ボタンの状態を保ったまま入れ直す
            Dim mi As ComboBoxItem(Of Model) = CType(cbo_杭一覧_機種名.SelectedItem, ComboBoxItem(Of Model))
            Dim f As Boolean = btn_杭一覧_保存.Enabled
            represent_機種名コンボ(cbo_杭一覧_機種名)
            If mi IsNot Nothing Then
                For Each item As ComboBoxItem(Of Model) In cbo_杭一覧_機種名.Items
                    If item.Data.機種ID = mi.Data.機種ID Then
                        cbo_杭一覧_機種名.SelectedItem = item
                        Exit For
                    End If
                Next
            End If
            btn_杭一覧_保存.Enabled = f
            btn_杭一覧_元に戻す.Enabled = f
            ' These combos are refilled without restoring their selection.
            For Each cbo As ComboBox In New ComboBox() {cbo_現場検索_機種名, cbo_新タッチパネル_機種名, cbo_CF柱状_機種名, cbo_CF鋼管_機種名, cbo_メモリ柱状_機種名, cbo_メモリ鋼管_機種名}
                represent_機種名コンボ(cbo)
            Next
        Else
            ExtMessageBox.Show(res.GetMessage("機種M_保存失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Runs after both success and failure, unlocking the form.
        stprg_進捗.Visible = False
        Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub btn_機種M_クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_機種M_クリア.Click
        ' An enabled Save button means there are unsaved edits, so reloading asks for confirmation
        ' first.
        If btn_機種M_保存.Enabled Then
            If ExtMessageBox.Show(ResMessage.GetObject.GetMessage("機種M_初期化確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then
                Return
            End If
        End If
        represent_機種M()
    End Sub

    Private Sub btn_機種M_コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_機種M_コピー.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim rs As Range() = sht_機種M.GetBlocks
            ' Here it is a single column block, not a whole-row block, that prompts for headers.
            ' As with the sheet copy, Copy receives the negation of the with-header choice.
            If rs.Length = 1 AndAlso rs(0).RangeStyle = RangeStyle.ColumnReference Then
                If CopyOptionForm.ShowDialog = DialogResult.OK Then
                    SpreadEmulate.Copy(sht_機種M, Not CopyOptionForm.chk_withHeader.Checked, False)
                End If
            Else
                SpreadEmulate.Copy(sht_機種M, True, False)
            End If
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btn_機種M_貼り付け_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_機種M_貼り付け.Click
        Cursor = Cursors.WaitCursor
        SpreadEmulate.Paste(sht_機種M, False, False)
        Cursor = Cursors.Default
    End Sub

    Private Sub btn_機種M_行追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_機種M_行追加.Click
        With sht_機種M
            ' Redraw is off while rows change, so the sheet repaints once at the end. The row
            ' count grows first, then a row is inserted at the new last index. It is marked "*" as
            ' a new row and activated at column 0 for typing.
            .Redraw = False
            .MaxRows += 1
            Dim row As Integer = .MaxRows - 1
            .InsertRow(row, 1)
            .RowHeaders(row).Caption = "*"
            .ActivePosition = New Position(0, row)
            .Select()
            .Redraw = True
        End With
        btn_機種M_保存.Enabled = True
        btn_機種M_クリア.Enabled = True
    End Sub

    Private Sub btn_機種M_行挿入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_機種M_行挿入.Click
        ' 選んでいる行に挿入する。なければ最後の行、空のシートなら先頭
        Dim row As Integer = sht_機種M.ActivePosition.Row
        ' Example: with no active row and 5 rows, the row goes in at index 4, ahead of the last
        ' row. An empty sheet uses 0. Unlike an appended row, an inserted row gets no "*" caption.
        If row = -1 Then row = Math.Max(sht_機種M.MaxRows - 1, 0)
        With sht_機種M
            .Redraw = False
            .MaxRows += 1
            .InsertRow(row, 1)
            .ActivePosition = New Position(0, row)
            .Select()
            .Redraw = True
        End With
        btn_機種M_保存.Enabled = True
        btn_機種M_クリア.Enabled = True
    End Sub

    Private Sub btn_機種M_行削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_機種M_行削除.Click
        ' Stops when the sheet is empty or nothing is selected.
        If sht_機種M.MaxRows = 0 Then Exit Sub
        Dim rs As Range() = sht_機種M.GetBlocks
        If rs.Length = 0 Then Exit Sub

        Dim res As ResMessage = ResMessage.GetObject
        If ExtMessageBox.Show(res.GetMessage("機種M_行削除確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then Exit Sub

        ' Within each block, rows are removed from the bottom up so earlier removals do not shift
        ' rows still to be processed. Example: a block of rows 2 to 4 removes 4, 3, 2.
        For i As Integer = rs.Length - 1 To 0 Step -1
            For r As Integer = rs(i).BottomRow To rs(i).TopRow Step -1
                ' 保存済みの機種は、現場で使われていれば削除できない
                If Not sht_機種M.Rows(r).Tag Is Nothing Then
                    ' The first model still in use stops the whole deletion. Rows already removed
                    ' stay removed, their models stay queued, and Save is enabled so the user can
                    ' commit or clear.
                    If DataMediator.GetObject.UsedModel(sht_機種M.Rows(r).Tag) Then
                        ExtMessageBox.Show(res.GetMessage("機種M_既に使われている"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        btn_機種M_保存.Enabled = True
                        btn_機種M_クリア.Enabled = True
                        Exit Sub
                    End If
                    ' Saved models are queued for SaveModels to delete. Rows without a Tag were
                    ' never stored and are simply dropped.
                    m_機種M.削除した機種.Add(sht_機種M.Rows(r).Tag)
                End If
                sht_機種M.RemoveRow(r, 1)
                ' RemoveRow does not lower the row count, so MaxRows is reduced by one for each
                ' removed row.
                sht_機種M.MaxRows -= 1
            Next
        Next
        btn_機種M_保存.Enabled = True
        btn_機種M_クリア.Enabled = True
    End Sub

#End Region

End Class
