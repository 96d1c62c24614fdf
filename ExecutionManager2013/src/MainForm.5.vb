' Saves piles read into a sheet to the database, either adding them to an existing site record
' (save_柱状_追記) or under a new site built from the form's inputs (save_GIタッチパネル_新規). Each sheet row
' carries a DataPair in its row tag and file objects in cell tags. For each row, both save methods
' build a revision-1 pile from the original data and a revision-100 pile from the filtered data,
' or from the original data when there is no filtered data. They queue both piles in a
' StoreDataEntry and ask the user about duplicates as they go. whichIsOverloadOrAdd decides
' whether a repeated pile's new results should be appended to the queued pile or replace it. The
' whole entry is written once through DataMediator.StoreToDatabase, and the form is then switched
' to the pile list, searched by site number.
Imports C1.Win.C1Command
Imports C1.Win.C1Ribbon
Imports EMData
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.DataProvider
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Printing
Imports TELVOTOR.LanriVik.Printing.Holders

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Private WithEvents newRecipe As Object  ' newRecipe は MainForm.3.vb の宣言を使う

#Region "柱状データ取込2016"

    ''' <summary>
    ''' Saves every sheet row into the existing site 現場 and returns True only when StoreToDatabase
    ''' succeeds. Returns False when the store fails or the user cancels. The form stays disabled
    ''' until the Finally block. Exceptions are not caught here; they reach the caller after the
    ''' Finally block has restored the sheet and the form.
    ''' </summary>
    Private Function save_柱状_追記(現場 As Field, sht保存 As Sheet, saveFromCFCard As Boolean) As Boolean
        ' Disabling the whole form keeps the user from editing the sheet while rows are read and
        ' confirmation dialogs are shown.
        Me.Enabled = False
        Dim saveSuccess As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.stprg_進捗.Visible = True
            Me.stprg_進捗.Minimum = 0
            Me.stprg_進捗.Value = 0
            Dim res As ResMessage = ResMessage.GetObject()
            Me.stlbl_メッセージ.Text = res.GetMessage("柱状_保存中")
            ' Redraw stays off through the pre-save sort and the row loop, and the Finally block
            ' turns it back on.
            sht保存.Redraw = False


            ' The pre-save sort fixes the order in which rows are visited, and so which duplicate
            ' is met first. The Finally block calls sort_読込シート to put the display order back.
            sort_読込シート_保存前_ZL(sht保存)

            Dim dm = DataMediator.GetObject()

            Dim sd As New StoreDataEntry
            Dim savecancel As Boolean = False

            ' The passed Field object itself is stored in the entry, so its 最終保存区分 changes even if
            ' the save is later cancelled.
            sd.Field = 現場
            If saveFromCFCard = True Then
                sd.Field.最終保存区分 = Field_LastSaveType.CF柱状
            Else
                sd.Field.最終保存区分 = Field_LastSaveType.メモリ柱状
            End If

            'データベース上の杭を取得
            Dim oldpiles As List(Of Pile) = dm.LoadPiles(現場)

            ' oldpiles holds the piles already stored for this site and is only used to detect key
            ' clashes; it may be Nothing, which the checks below allow for. Each row yields up to
            ' two queued piles, revision 1 and revision 100.
            For row As Integer = 0 To sht保存.MaxRows - 1

                Dim currentPile As Pile 'データセット上の杭
                Dim results As List(Of ExecutionResult) '作業結果
                Dim section As SectionData = Nothing '断面データ
                Dim classes As List(Of ClassData) '区分データ

                'オリジナル達観シート
                Dim dp As DataPair = DirectCast(sht保存.Rows(row).Tag, DataPair)

                ' Columns 18 and 19 hold the section file and the class file in their cell tags.
                ' Either may be empty, and its data is then stored as Nothing.
                Dim propsec As CFSECFile = DirectCast(sht保存(18, row).Tag, CFSECFile)
                Dim propclass As CFClassFile = DirectCast(sht保存(19, row).Tag, CFClassFile)
                Dim us As UserSetting = UserSetting.GetObject(True)
                ' Revision 1 is the unfiltered pile. The building and pile-number text in columns
                ' 0 and 1 replace whatever GenPile put there, so edits made in the sheet win.
                currentPile = dp.Original.GenPile(現場)
                currentPile.施工種別 = Pile.施工.柱状
                currentPile.Revision = 1

                currentPile.号棟 = CStr(sht保存(0, row).Text)
                currentPile.杭番 = CStr(sht保存(1, row).Text)
                currentPile.データ区分 = Pile.区分.通常
                currentPile.ユーザー編集 = Pile.編集.未編集

                results = dp.Original.GenExecutionResults(Nothing)

                If propsec IsNot Nothing Then
                    section = propsec.GenSectionData(Nothing)
                Else
                    section = Nothing
                End If

                If propclass IsNot Nothing Then
                    classes = propclass.GenClassDatas(Nothing)
                Else
                    classes = Nothing
                End If

                ' newRecipe is cleared before each of the row's two piles is queued.
                Me.newRecipe = Nothing

                Dim add As Boolean = True
                Dim loopOut As Boolean = False
                '同日にデータがあるかチェック
                '日付のみで比較する
                For Each savePar In sd.PilesAndResults
                    ' A pile is a duplicate when building, pile number (both trimmed) and revision
                    ' all match. The first pass looks only at piles already queued from earlier
                    ' rows.
                    If currentPile.号棟.Trim = savePar.Pile.号棟.Trim And currentPile.杭番.Trim = savePar.Pile.杭番.Trim And currentPile.Revision = savePar.Pile.Revision Then

                        Dim dresult As DialogResult = _
                                            ExtMessageBox.Show(String.Format(res.GetMessage("柱状_上書き確認"), currentPile.号棟.Trim, currentPile.杭番.Trim, savePar.Pile.開始日 & " " & savePar.Pile.開始時間, currentPile.開始日 & " " & currentPile.開始時間), Nothing, _
                                                        MessageBoxButtons.YesNoCancel, _
                                                        MessageBoxIcon.Question)

                        ' Yes replaces the queued pair's contents in place, so the earlier row's
                        ' data is dropped and no second pair is added.
                        If dresult = Windows.Forms.DialogResult.Yes Then
                            savePar.Pile = currentPile
                            savePar.ExecutionResults = results
                            savePar.SectionData = section
                            savePar.ClassDatas = classes
                            add = False
                        ElseIf dresult = Windows.Forms.DialogResult.No Then
                            '次の行へ
                            GoTo NextRow2

                        ElseIf dresult = Windows.Forms.DialogResult.Cancel Then
                            '処理中止
                            savecancel = True
                            ' Cancel abandons the whole save. Nothing queued so far is stored,
                            ' because savecancel stops StoreToDatabase from running.
                            GoTo SaveEnd
                        End If

                        ' Set after a Yes, so the database check below is skipped for a pile that
                        ' already replaced a queued one.
                        loopOut = True
                        Exit For
                    End If
                Next

                ' The database check runs only when no queued pile matched. Both operands are
                ' plain Booleans, so the non-short-circuit And has no side effect here.
                If Not oldpiles Is Nothing And loopOut = False Then

                    For Each op As Pile In oldpiles

                        If currentPile.号棟.Trim = op.号棟.Trim And currentPile.杭番.Trim = op.杭番.Trim And currentPile.Revision = op.Revision Then

                            Dim dresult As DialogResult = _
                                ExtMessageBox.Show(String.Format(res.GetMessage("柱状_上書き確認"), currentPile.号棟.Trim, currentPile.杭番.Trim, op.開始日 & " " & op.開始時間, currentPile.開始日 & " " & currentPile.開始時間), Nothing, _
                                               MessageBoxButtons.YesNoCancel, _
                                               MessageBoxIcon.Question)

                            ' Yes puts the stored pile in OldPiles and leaves add True, so the new
                            ' pile is queued as well. No skips the whole row, including its
                            ' revision-100 pile.
                            If dresult = Windows.Forms.DialogResult.Yes Then
                                sd.OldPiles.Add(op)
                                Exit For
                            ElseIf dresult = Windows.Forms.DialogResult.No Then
                                '次の行へ
                                GoTo NextRow2
                            ElseIf dresult = Windows.Forms.DialogResult.Cancel Then
                                '処理中止
                                savecancel = True
                                GoTo SaveEnd
                            End If

                            ' Only the first stored pile with a matching key is considered.
                            Exit For
                        End If

                    Next


                End If

                ' add is False only after a Yes on a queued duplicate; every other path that
                ' reaches here queues a new pair.
                If add Then
                    Dim newPar As New PileAndResults
                    newPar.Pile = currentPile
                    newPar.ExecutionResults = results
                    newPar.SectionData = section
                    newPar.ClassDatas = classes
                    sd.PilesAndResults.Add(newPar)
                End If


                ' Revision 100 is the second pile for the row. It is marked フィルタリング when filtered
                ' data exists; otherwise the original data is reused and marked 通常.
                If dp.Filtered IsNot Nothing Then

                    currentPile = dp.Filtered.GenPile(現場)
                    currentPile.施工種別 = Pile.施工.柱状
                    currentPile.Revision = 100

                    currentPile.号棟 = CStr(sht保存(0, row).Text)
                    currentPile.杭番 = CStr(sht保存(1, row).Text)
                    currentPile.データ区分 = Pile.区分.フィルタリング
                    currentPile.ユーザー編集 = Pile.編集.未編集

                    results = dp.Filtered.GenExecutionResults(Nothing)
                Else
                    'Filteredデータがないとき

                    currentPile = dp.Original.GenPile(現場)
                    currentPile.施工種別 = Pile.施工.柱状
                    currentPile.Revision = 100

                    currentPile.号棟 = CStr(sht保存(0, row).Text)
                    currentPile.杭番 = CStr(sht保存(1, row).Text)
                    currentPile.データ区分 = Pile.区分.通常
                    currentPile.ユーザー編集 = Pile.編集.未編集

                    results = dp.Original.GenExecutionResults(Nothing)

                End If

                If propsec IsNot Nothing Then
                    section = propsec.GenSectionData(Nothing)
                Else
                    section = Nothing
                End If

                If propclass IsNot Nothing Then
                    classes = propclass.GenClassDatas(Nothing)
                Else
                    classes = Nothing
                End If

                Me.newRecipe = Nothing

                '新しい杭の作成
                add = True
                loopOut = False
                '同日にデータがあるかチェック
                '日付のみで比較する
                For Each savePar In sd.PilesAndResults
                    ' Unlike revision 1, a revision-100 clash with a queued pile is replaced
                    ' without asking, and it keeps the queued pile's 杭ID. For example, a second
                    ' row with the same building and pile number overwrites the first row's
                    ' revision-100 data.
                    If currentPile.号棟.Trim = savePar.Pile.号棟.Trim And currentPile.杭番.Trim = savePar.Pile.杭番.Trim And currentPile.Revision = savePar.Pile.Revision Then
                        '杭は上書きするので、DBから取得する杭IDは最新のものを取得する
                        currentPile.杭ID = savePar.Pile.杭ID
                        savePar.Pile = currentPile
                        savePar.ExecutionResults = results
                        savePar.SectionData = section
                        savePar.ClassDatas = classes
                        add = False
                        loopOut = True
                        Exit For
                    End If
                Next
                ' A stored revision-100 pile with the same key goes into OldPiles without a
                ' prompt. By this point the user has already agreed to overwrite that row's
                ' revision-1 pile, or no revision-1 clash existed.
                If oldpiles IsNot Nothing And loopOut = False Then

                    For Each op As Pile In oldpiles

                        If currentPile.号棟.Trim = op.号棟.Trim And currentPile.杭番.Trim = op.杭番.Trim And currentPile.Revision = op.Revision Then
                            sd.OldPiles.Add(op)
                            Exit For
                        End If
                    Next
                End If

                If add Then
                    Dim newPar As New PileAndResults
                    newPar.Pile = currentPile
                    newPar.ExecutionResults = results
                    newPar.SectionData = section
                    newPar.ClassDatas = classes
                    sd.PilesAndResults.Add(newPar)
                End If

    ' A No answer jumps here, so the row's remaining work is skipped and the outer loop moves on
    ' to the next row.
    NextRow2:
            Next
    ' Reached either after the last row or from a Cancel, with savecancel telling the two cases
    ' apart.
    SaveEnd:

            If savecancel = False Then
                ' Everything queued in sd is written in one StoreToDatabase call, with
                ' onSavingData passed as the callback.
                If dm.StoreToDatabase(sd, AddressOf onSavingData) Then
                    ExtMessageBox.Show(res.GetMessage("柱状_保存成功"), Nothing, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
                    '検索
                    Me.txt_杭一覧_現場No.Text = 現場.現場No
                    ' After a successful save, the site number is put into the pile-list search
                    ' box and the search handler is called directly, so the new piles show up in
                    ' the list tab.
                    Me.btn_杭一覧_検索_Click(Nothing, Nothing)
                    Me.dtbc_Main.SelectedTab = Me.dtab_杭一覧
                    saveSuccess = True
                Else
                    ExtMessageBox.Show(res.GetMessage("柱状_保存失敗"), Nothing, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                    saveSuccess = False
                End If
            Else
                ExtMessageBox.Show(res.GetMessage("柱状_保存中断"), Nothing, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                saveSuccess = False
            End If
        Finally
            ' This runs on success, failure, cancel and exceptions alike. It restores the sheet's
            ' display sort and redraw, clears the status bar and re-enables the form.
            sort_読込シート(sht保存)
            sht保存.Redraw = True

            Me.stlbl_メッセージ.Text = ""
            Me.stprg_進捗.Visible = False
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try

        Return saveSuccess

    End Function
#End Region

#Region "オーバーロードか追記か調べる"
    ''' <summary>
    ''' Decides whether a repeated pile's new results continue the queued pile (Add) or replace it
    ''' (Overload). questMsg returns a confirmation text for Overload and "" for Add; the callers in
    ''' this file ignore it. newResults must hold at least one element, since index 0 of an empty
    ''' list throws.
    ''' </summary>
    Private Function whichIsOverloadOrAdd(oldPile As Pile, newPile As Pile, newResults As List(Of ExecutionResult),
                                          ByRef questMsg As String) As whichIsOverloadOrAddResult
        Dim res As ResMessage = ResMessage.GetObject
        ' The timestamps are built by joining date and time strings with no separator. All the
        ' comparisons below are therefore text comparisons, not parsed dates.
        Dim newFirstDateTime As String = newResults(0).日付 & newResults(0).時間
        Dim oldPileFirstDateTime As String = oldPile.開始日 & oldPile.開始時間
        ' The old pile's last moment is built from its start date joined to its end time.
        Dim oldPileLastDateTime As String = oldPile.開始日 & oldPile.終了時間

        questMsg = ""
        ' If the new data begins at exactly the old pile's start, it is the same run again and
        ' counts as an Overload with message 1.
        If newFirstDateTime = oldPileFirstDateTime Then
            whichIsOverloadOrAdd = whichIsOverloadOrAddResult.Overload
            questMsg = String.Format(res.GetMessage("鋼管_上書き確認1"), oldPile.号棟.Trim, oldPile.杭番.Trim, oldPile.開始日 & " " & oldPile.開始時間, newPile.開始日 & " " & newPile.開始時間)
        ElseIf oldPileLastDateTime < newFirstDateTime Then
            ' Only new data that sorts after the old pile's end text counts as a continuation.
            ' Anything that starts inside the old run, or before it, falls to Overload with
            ' message 2.
            whichIsOverloadOrAdd = whichIsOverloadOrAddResult.Add
        Else
            whichIsOverloadOrAdd = whichIsOverloadOrAddResult.Overload
            questMsg = String.Format(res.GetMessage("鋼管_上書き確認2"), oldPile.号棟.Trim, oldPile.杭番.Trim, oldPile.開始日 & " " & oldPile.開始時間, newPile.開始日 & " " & newPile.開始時間)
        End If

    End Function
#End Region

    ''' <summary>
    ''' Builds a new site from the given controls and values, then saves every sheet row under it.
    ''' It returns True only when StoreToDatabase succeeds. Duplicates are checked only among rows
    ''' queued in this call, since the site is new and no stored piles are loaded.
    ''' </summary>
    Private Function save_GIタッチパネル_新規(cbo担当者 As ComboBox, cbo機種 As ComboBox _
                                , txt現場No As TextBox, txt現場名 As TextBox, txt住所 As TextBox _
                                , txt施工開始日 As TextBox, txt施工終了日 As TextBox _
                                , pセメント比重 As Single, p配合比 As Single, p羽根枚数 As Integer _
                                , txt備考 As TextBox, sht保存 As Sheet) As Boolean
        Me.Enabled = False
        Dim saveSuccess As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.stprg_進捗.Visible = True
            Me.stprg_進捗.Minimum = 0
            Me.stprg_進捗.Value = 0
            Dim res As ResMessage = ResMessage.GetObject()
            Me.stlbl_メッセージ.Text = res.GetMessage("柱状_保存中")
            sht保存.Redraw = False

            ' This variant uses the EMDAT pre-save sort. The Finally block again restores the
            ' order with sort_読込シート.
            sort_読込シート_保存前_EMDAT(sht保存)

            Dim dm As DataMediator = DataMediator.GetObject()

            Dim sd As New StoreDataEntry
            ' The new site is filled from the controls' trimmed text. When a combo has no
            ' selection, its 担当者ID or 機種ID keeps the Field's default.
            Dim f As New Field

            Dim savecancel As Boolean = False

            ' DirectCast yields Nothing when SelectedItem is Nothing. That is why both settings
            ' are tested before their Data is read.
            Dim Cbo担当者Setting As ComboBoxItem(Of Charge) = DirectCast(cbo担当者.SelectedItem, ComboBoxItem(Of Charge))
            Dim cbo機種Setting As ComboBoxItem(Of Model) = DirectCast(cbo機種.SelectedItem, ComboBoxItem(Of Model))


            f.現場No = txt現場No.Text.Trim
            f.現場名 = txt現場名.Text.Trim
            f.住所 = txt住所.Text.Trim
            f.施工開始日 = txt施工開始日.Text.Trim
            f.施工終了日 = txt施工終了日.Text.Trim
            If Cbo担当者Setting IsNot Nothing Then
                f.担当者ID = Cbo担当者Setting.Data.担当者ID
            End If
            f.セメント比重 = pセメント比重
            f.配合比 = p配合比
            f.備考 = txt備考.Text.Trim
            f.最終保存区分 = Field_LastSaveType.新タッチパネル
            f.羽根枚数 = p羽根枚数
            If cbo機種Setting IsNot Nothing Then
                f.機種ID = cbo機種Setting.Data.機種ID
            End If

            sd.Field = f

            ' Each row again queues a revision-1 and a revision-100 pile. Here each pile also
            ' carries class settings, automatic-operation data and multilayer data.
            For row As Integer = 0 To sht保存.MaxRows - 1

                Dim currentPile As Pile 'データセット上の杭
                Dim results As List(Of ExecutionResult) '作業結果
                Dim section As SectionData = Nothing '断面データ
                Dim classes As List(Of ClassData) '区分データ
                Dim newClassSettings As List(Of ClassSetting)
                Dim Auto As AutoOperationColumnar = Nothing
                Dim Multilayer As List(Of MultilayerData)

                'オリジナル達観シート
                Dim dp As DataPair = DirectCast(sht保存.Rows(row).Tag, DataPair)

                ' The cell tags in columns 17 to 21 hold the section, class, multilayer,
                ' automatic-operation and class-setting files. Each may be empty, and its data is
                ' then stored as Nothing.
                Dim propsec As GiTouchPanelSecFile = DirectCast(sht保存(17, row).Tag, GiTouchPanelSecFile)
                Dim propclass As GiTouchPanelClassFile = DirectCast(sht保存(18, row).Tag, GiTouchPanelClassFile)
                Dim propClassSetting As GiTouchPanelClassSettingFile = DirectCast(sht保存(21, row).Tag, GiTouchPanelClassSettingFile)
                Dim propAuto As GiTouchPanelAutoOCFile = DirectCast(sht保存(20, row).Tag, GiTouchPanelAutoOCFile)
                Dim propMultilayer As GiTouchPanelMultilayerFile = DirectCast(sht保存(19, row).Tag, GiTouchPanelMultilayerFile)
                Dim us As UserSetting = UserSetting.GetObject(True)
                ' 施工種別 is not set here, so whatever GenPile produced decides the 柱状 test below.
                currentPile = dp.Original.GenPile(Nothing)
                currentPile.Revision = 1

                currentPile.号棟 = CStr(sht保存(0, row).Text)
                currentPile.杭番 = CStr(sht保存(1, row).Text)
                currentPile.データ区分 = Pile.区分.通常
                currentPile.ユーザー編集 = Pile.編集.未編集

                results = dp.Original.GenExecutionResults(Nothing)

                If propsec IsNot Nothing Then
                    section = propsec.GenSectionData(Nothing)
                Else
                    section = Nothing
                End If

                If propclass IsNot Nothing Then
                    classes = propclass.GenClassDatas(Nothing)
                Else
                    classes = Nothing
                End If

                If propClassSetting IsNot Nothing Then
                    newClassSettings = propClassSetting.GenClassSetting(Nothing)
                Else
                    newClassSettings = Nothing
                End If

                If propAuto IsNot Nothing Then
                    Auto = propAuto.GenAutoOC(Nothing)
                Else
                    Auto = Nothing
                End If

                If propMultilayer IsNot Nothing Then
                    Multilayer = propMultilayer.GenMultilayerDatas(Nothing)
                Else
                    Multilayer = Nothing
                End If

                ' Same key as in save_柱状_追記: trimmed building, trimmed pile number and revision,
                ' checked against piles queued from earlier rows.
                Dim add As Boolean = True
                Dim loopOut As Boolean = False
                '同日にデータがあるかチェック
                '日付のみで比較する
                For Each savePar In sd.PilesAndResults
                    If currentPile.号棟.Trim = savePar.Pile.号棟.Trim And currentPile.杭番.Trim = savePar.Pile.杭番.Trim And currentPile.Revision = savePar.Pile.Revision Then
                        ' When both piles are 柱状, no dialog is shown. whichIsOverloadOrAdd either
                        ' merges the new results into the queued pile or replaces it silently.
                        If currentPile.施工種別 = Pile.施工.柱状 AndAlso savePar.Pile.施工種別 = Pile.施工.柱状 Then
                            Dim ana As String = ""
                            Dim ana0 As whichIsOverloadOrAddResult = whichIsOverloadOrAdd(savePar.Pile, currentPile, results, ana)
                            If ana0 = whichIsOverloadOrAddResult.Add Then
                                ' A queued pile with no results cannot be extended. Exit For
                                ' leaves add True, so the new pile is queued as a separate pair
                                ' with the same key.
                                If savePar.ExecutionResults Is Nothing Then
                                    Exit For
                                End If
                                Dim oldFirstDateTime As Date
                                ' When the old first date and time do not parse, TryParse leaves
                                ' oldFirstDateTime at Date.MinValue, and the dates computed below
                                ' count from there.
                                Date.TryParse(savePar.ExecutionResults.Item(0).日付 & " " & savePar.ExecutionResults.Item(0).時間, oldFirstDateTime)

                                ' The last old record gives the offsets: its 差分時間 in seconds and
                                ' its cumulative depth, flow volume and revolution count.
                                Dim oldLastDeltaTime As Integer = UnitConverter.TimeToSeconds(savePar.ExecutionResults.Item(savePar.ExecutionResults.Count - 1).差分時間)
                                Dim oldLastDepth As Decimal = savePar.ExecutionResults.Item(savePar.ExecutionResults.Count - 1).深度
                                Dim oldLastVolume As Decimal = savePar.ExecutionResults.Item(savePar.ExecutionResults.Count - 1).積算流量
                                Dim oldLastRevolution As Decimal = savePar.ExecutionResults.Item(savePar.ExecutionResults.Count - 1).積算回転数
                                ' Each new record is moved onto the end of the old run. For
                                ' example, with an old last 差分時間 of 600 s and a new one of 30 s,
                                ' the new record gets 630 s. If the old first record was at 23:55,
                                ' those 630 s fall after midnight, so its 日付 becomes the next day.
                                ' Depth 1.2 added to an old last depth of 5.0 gives 6.2. Only 日付,
                                ' 差分時間 and the three totals change; 時間 is left as read.
                                For Each r In results
                                    r.杭 = savePar.Pile
                                    r.杭ID = savePar.Pile.杭ID
                                    '現データを特定する
                                    Dim currentDeltaTime As Integer = UnitConverter.TimeToSeconds(r.差分時間)
                                    '登録されている最後のデータの時刻（差分なのでdate＋差分）に現データ時刻の差分を足す
                                    r.日付 = oldFirstDateTime.AddSeconds(oldLastDeltaTime + currentDeltaTime).ToString("yyyy/MM/dd")
                                    r.差分時間 = UnitConverter.SecondsToTime(oldLastDeltaTime + currentDeltaTime)
                                    'それまでの無負荷による変化を考慮する
                                    r.深度 += oldLastDepth
                                    r.積算流量 += oldLastVolume
                                    r.積算回転数 += oldLastRevolution

                                    ' The records are re-pointed to the queued pile and appended
                                    ' to its list, so they are saved as part of that pile.
                                    savePar.ExecutionResults.Add(r)
                                Next

                                '結果の統合によるデータの更新
                                If savePar.Pile.ユーザー編集 = Pile.編集.未編集 Then
                                    ' An unedited merged pile stays 通常 only when both parts are
                                    ' 通常, and becomes フィルタリング otherwise. A pile already marked as
                                    ' user-edited is set to 通常.
                                    If savePar.Pile.データ区分 = Pile.区分.通常 And currentPile.データ区分 = Pile.区分.通常 Then
                                        savePar.Pile.データ区分 = Pile.区分.通常
                                    Else
                                        savePar.Pile.データ区分 = Pile.区分.フィルタリング
                                    End If
                                Else
                                    savePar.Pile.データ区分 = Pile.区分.通常
                                End If

                                ' The edit flags of both piles are combined with Or, so an edit
                                ' flag set on either pile carries over to the merged pile.
                                savePar.Pile.ユーザー編集 = savePar.Pile.ユーザー編集 Or currentPile.ユーザー編集

                                ' With the results merged, the pile's own values are recalculated
                                ' from the combined result list.
                                savePar.Pile.UpdateFromExecutionResults(savePar.ExecutionResults)

                                add = False

                                loopOut = True
                                Exit For
                            Else
                                ' Overload for two 柱状 piles replaces the queued pair entirely,
                                ' without a prompt and without carrying over the old 杭ID.
                                savePar.Pile = currentPile
                                savePar.ExecutionResults = results
                                savePar.SectionData = section
                                savePar.ClassDatas = classes
                                savePar.ClassSettings = newClassSettings
                                savePar.AutoOperationColumnar = Auto
                                savePar.MultilayerDatas = Multilayer
                                add = False

                                loopOut = True
                                Exit For
                            End If
                        Else
                            ' Piles that are not both 柱状 go through the same Yes/No/Cancel prompt
                            ' as save_柱状_追記.
                            Dim dresult As DialogResult =
                                            ExtMessageBox.Show(String.Format(res.GetMessage("柱状_上書き確認"), currentPile.号棟.Trim, currentPile.杭番.Trim, savePar.Pile.開始日 & " " & savePar.Pile.開始時間, currentPile.開始日 & " " & currentPile.開始時間), Nothing,
                                                        MessageBoxButtons.YesNoCancel,
                                                        MessageBoxIcon.Question)

                            If dresult = Windows.Forms.DialogResult.Yes Then
                                '杭は上書きするので、DBから取得する杭IDは最新のものを取得する
                                currentPile.杭ID = savePar.Pile.杭ID
                                ' On Yes, the new pile takes over the queued pile's 杭ID and
                                ' replaces all seven parts of the pair.
                                savePar.Pile = currentPile
                                savePar.ExecutionResults = results
                                savePar.SectionData = section
                                savePar.ClassDatas = classes
                                savePar.ClassSettings = newClassSettings
                                savePar.AutoOperationColumnar = Auto
                                savePar.MultilayerDatas = Multilayer
                                add = False
                                loopOut = True
                                Exit For
                            ElseIf dresult = Windows.Forms.DialogResult.No Then
                                '次の行へ
                                GoTo NextRow2
                            ElseIf dresult = Windows.Forms.DialogResult.Cancel Then
                                '処理中止
                                savecancel = True
                                GoTo SaveEnd
                            End If
                        End If
                        ' Reached only from paths that did not already leave the loop, such as a
                        ' dialog result other than Yes, No or Cancel.
                        loopOut = True
                        Exit For
                    End If
                Next

                ' A new pair is queued whenever no earlier pair was merged or replaced, including
                ' when the queued duplicate had no results.
                If add Then
                    Dim newPar As New PileAndResults
                    newPar.Pile = currentPile
                    newPar.ExecutionResults = results
                    newPar.SectionData = section
                    newPar.ClassDatas = classes
                    newPar.ClassSettings = newClassSettings

                    newPar.AutoOperationColumnar = Auto
                    newPar.MultilayerDatas = Multilayer
                    sd.PilesAndResults.Add(newPar)
                End If


                ' The revision-100 pile uses the filtered data when it exists and the original
                ' data otherwise, matching the other save method.
                If dp.Filtered IsNot Nothing Then

                    currentPile = dp.Filtered.GenPile(Nothing)
                    currentPile.Revision = 100

                    currentPile.号棟 = CStr(sht保存(0, row).Text)
                    currentPile.杭番 = CStr(sht保存(1, row).Text)
                    currentPile.データ区分 = Pile.区分.フィルタリング
                    currentPile.ユーザー編集 = Pile.編集.未編集

                    results = dp.Filtered.GenExecutionResults(Nothing)
                Else
                    'Filteredデータがないとき

                    currentPile = dp.Original.GenPile(Nothing)
                    currentPile.Revision = 100

                    currentPile.号棟 = CStr(sht保存(0, row).Text)
                    currentPile.杭番 = CStr(sht保存(1, row).Text)
                    currentPile.データ区分 = Pile.区分.通常
                    currentPile.ユーザー編集 = Pile.編集.未編集

                    results = dp.Original.GenExecutionResults(Nothing)

                End If

                If propsec IsNot Nothing Then
                    section = propsec.GenSectionData(Nothing)
                Else
                    section = Nothing
                End If

                If propclass IsNot Nothing Then
                    classes = propclass.GenClassDatas(Nothing)
                Else
                    classes = Nothing
                End If

                If propClassSetting IsNot Nothing Then
                    newClassSettings = propClassSetting.GenClassSetting(Nothing)
                Else
                    newClassSettings = Nothing
                End If

                If propAuto IsNot Nothing Then
                    Auto = propAuto.GenAutoOC(Nothing)
                Else
                    Auto = Nothing
                End If

                If propMultilayer IsNot Nothing Then
                    Multilayer = propMultilayer.GenMultilayerDatas(Nothing)
                Else
                    Multilayer = Nothing
                End If

                '新しい杭の作成
                add = True
                loopOut = False
                '同日にデータがあるかチェック
                '日付のみで比較する
                For Each savePar In sd.PilesAndResults
                    If currentPile.号棟.Trim = savePar.Pile.号棟.Trim And currentPile.杭番.Trim = savePar.Pile.杭番.Trim And currentPile.Revision = savePar.Pile.Revision Then
                        ' The revision-100 pass repeats the merge-or-replace logic. Only the pair
                        ' whose revision is also 100 can match.
                        If currentPile.施工種別 = Pile.施工.柱状 AndAlso savePar.Pile.施工種別 = Pile.施工.柱状 Then
                            Dim ana As String = ""
                            Dim ana0 As whichIsOverloadOrAddResult = whichIsOverloadOrAdd(savePar.Pile, currentPile, results, ana)
                            If ana0 = whichIsOverloadOrAddResult.Add Then
                                If savePar.ExecutionResults Is Nothing Then
                                    Exit For
                                End If
                                Dim oldFirstDateTime As Date
                                Date.TryParse(savePar.ExecutionResults.Item(0).日付 & " " & savePar.ExecutionResults.Item(0).時間, oldFirstDateTime)

                                Dim oldLastDeltaTime As Integer = UnitConverter.TimeToSeconds(savePar.ExecutionResults.Item(savePar.ExecutionResults.Count - 1).差分時間)
                                Dim oldLastDepth As Decimal = savePar.ExecutionResults.Item(savePar.ExecutionResults.Count - 1).深度
                                Dim oldLastVolume As Decimal = savePar.ExecutionResults.Item(savePar.ExecutionResults.Count - 1).積算流量
                                Dim oldLastRevolution As Decimal = savePar.ExecutionResults.Item(savePar.ExecutionResults.Count - 1).積算回転数
                                For Each r In results
                                    r.杭 = savePar.Pile
                                    r.杭ID = savePar.Pile.杭ID
                                    '現データを特定する
                                    Dim currentDeltaTime As Integer = UnitConverter.TimeToSeconds(r.差分時間)
                                    '登録されている最後のデータの時刻（差分なのでdate＋差分）に現データ時刻の差分を足す
                                    r.日付 = oldFirstDateTime.AddSeconds(oldLastDeltaTime + currentDeltaTime).ToString("yyyy/MM/dd")
                                    r.差分時間 = UnitConverter.SecondsToTime(oldLastDeltaTime + currentDeltaTime)
                                    'それまでの無負荷による変化を考慮する
                                    r.深度 += oldLastDepth
                                    r.積算流量 += oldLastVolume
                                    r.積算回転数 += oldLastRevolution

                                    savePar.ExecutionResults.Add(r)
                                Next

                                '結果の統合によるデータの更新
                                If savePar.Pile.ユーザー編集 = Pile.編集.未編集 Then
                                    If savePar.Pile.データ区分 = Pile.区分.通常 And currentPile.データ区分 = Pile.区分.通常 Then
                                        savePar.Pile.データ区分 = Pile.区分.通常
                                    Else
                                        savePar.Pile.データ区分 = Pile.区分.フィルタリング
                                    End If
                                Else
                                    savePar.Pile.データ区分 = Pile.区分.通常
                                End If

                                savePar.Pile.ユーザー編集 = savePar.Pile.ユーザー編集 Or currentPile.ユーザー編集

                                savePar.Pile.UpdateFromExecutionResults(savePar.ExecutionResults)

                                add = False

                                loopOut = True
                                Exit For
                            Else
                                savePar.Pile = currentPile
                                savePar.ExecutionResults = results
                                savePar.SectionData = section
                                savePar.ClassDatas = classes
                                savePar.ClassSettings = newClassSettings
                                savePar.AutoOperationColumnar = Auto
                                savePar.MultilayerDatas = Multilayer
                                add = False

                                loopOut = True
                                Exit For
                            End If
                        Else
                            '杭は上書きするので、DBから取得する杭IDは最新のものを取得する
                            currentPile.杭ID = savePar.Pile.杭ID
                            ' A revision-100 clash that is not 柱状 on both sides is replaced
                            ' without asking, keeping the queued 杭ID.
                            savePar.Pile = currentPile
                            savePar.ExecutionResults = results
                            savePar.SectionData = section
                            savePar.ClassDatas = classes
                            savePar.ClassSettings = newClassSettings
                            savePar.AutoOperationColumnar = Auto
                            savePar.MultilayerDatas = Multilayer
                            add = False
                            loopOut = True
                            Exit For
                        End If
                    End If
                Next

                ' The pair is queued when nothing above merged or replaced an existing one.
                If add Then
                    Dim newPar As New PileAndResults
                    newPar.Pile = currentPile
                    newPar.ExecutionResults = results
                    newPar.SectionData = section
                    newPar.ClassDatas = classes
                    newPar.ClassSettings = newClassSettings

                    newPar.AutoOperationColumnar = Auto
                    newPar.MultilayerDatas = Multilayer
                    sd.PilesAndResults.Add(newPar)
                End If

    NextRow2:
            Next
    SaveEnd:

            ' The whole new site and all its piles are stored in one StoreToDatabase call.
            If savecancel = False Then
                If dm.StoreToDatabase(sd, AddressOf onSavingData) Then
                    ExtMessageBox.Show(res.GetMessage("柱状_保存成功"), Nothing, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
                    '検索
                    Me.txt_杭一覧_現場No.Text = sd.Field.現場No
                    ' The pile list is searched by the new site's number, so the saved piles are
                    ' shown.
                    Me.btn_杭一覧_検索_Click(Nothing, Nothing)
                    Me.dtbc_Main.SelectedTab = Me.dtab_杭一覧
                    saveSuccess = True
                Else
                    ExtMessageBox.Show(res.GetMessage("柱状_保存失敗"), Nothing, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                    saveSuccess = False
                End If
            Else
                ' saveSuccess keeps its initial False, so a cancelled save returns False.
                ExtMessageBox.Show(res.GetMessage("柱状_保存中断"), Nothing, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        Finally
            ' Restores the sheet sort, redraw, status bar, cursor and form state on every exit
            ' path.
            sort_読込シート(sht保存)
            sht保存.Redraw = True

            Me.stlbl_メッセージ.Text = ""
            Me.stprg_進捗.Visible = False
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try

        ' True only when the store succeeded. A cancelled save or a failed store returns False.
        Return saveSuccess
    End Function


End Class
