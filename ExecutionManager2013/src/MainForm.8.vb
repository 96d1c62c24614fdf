' Saves 鋼管 pile rows from a loaded sheet into the database, and also handles form closing, a key
' combination that reveals extra controls, and a low-memory notice. save_鋼管_追記 walks each sheet
' row twice: first for the original data as Revision 1, then for a Revision 100 record built from
' the filtered data when a row has it, otherwise from the original again. Each pile is matched by
' trimmed 号棟, 杭番 and Revision, first against entries already collected in the in-memory
' StoreDataEntry and then against piles loaded through DataMediator. A match either appends,
' replaces, skips the row or cancels the whole save. The collected StoreDataEntry is written once,
' after the loop, through DataMediator.StoreToDatabase.
Imports System.Data.OleDb
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Common.XmlFile

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "プロパティ"


#End Region

#Region "メソッド"


    ''' <summary>
    ''' Returns True only when StoreToDatabase reports success, and False on a failed or cancelled
    ''' save. Each row's Tag must hold a DataPair; the Tags of columns 18 and 19 may be Nothing.
    ''' Because rows are merged top to bottom, the row order after sorting decides which duplicate
    ''' becomes the base that later rows are appended to.
    ''' </summary>
    Private Function save_鋼管_追記(現場 As Field, sht保存 As Sheet, saveFromCFCard As Boolean) As Boolean
        ' The form stays disabled while merge dialogs can appear mid-loop; the Finally block
        ' re-enables it even if an exception escapes.
        Me.Enabled = False
        Dim ret As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor

            Me.stprg_進捗.Visible = True
            Me.stprg_進捗.Minimum = 0
            Me.stprg_進捗.Value = 0

            Dim resmsg As ResMessage = ResMessage.GetObject()

            Me.stlbl_メッセージ.Text = resmsg.GetMessage("鋼管_保存中")

            ' Redraw is turned off while the rows are re-sorted for saving; the Finally block
            ' restores the display order with sort_読込シート and turns redraw back on.
            sht保存.Redraw = False
            sort_読込シート_保存前_ZL(sht保存)



            Dim dataMed As DataMediator = DataMediator.GetObject()

            Dim dataOnMemory As StoreDataEntry = New StoreDataEntry

            Dim cancelmerge_pile As Boolean = False

            ' 最終保存区分 records whether this save came from the CF card or from memory.
            dataOnMemory.Field = 現場
            If saveFromCFCard Then
                dataOnMemory.Field.最終保存区分 = Field_LastSaveType.CF鋼管
            Else
                dataOnMemory.Field.最終保存区分 = Field_LastSaveType.メモリ鋼管
            End If

            '重複チェック用にファイル中の全杭の一覧をDBから取得
            Dim all_piles_db As List(Of Pile) = dataMed.LoadPiles(現場)

            ' Each row can yield two piles, the Revision 1 original and the Revision 100 record,
            ' and both go through the same in-memory check and database check.
            For line = 0 To sht保存.MaxRows - 1


                ' Column 18 and 19 Tags may be Nothing, in which case sdat and cdats are Nothing
                ' for this row.
                Dim lne As DataPair = sht保存.Rows(line).Tag
                Dim sec As CFSECFile = sht保存(18, line).Tag
                Dim cls As CFClassFile = sht保存(19, line).Tag
                Dim sdat As SectionData = Nothing
                Dim cdats As List(Of ClassData)

                Dim usrSet As UserSetting = UserSetting.GetObject(True)

                '原本のデータを返す
                Dim pile As Pile = lne.Original.GenPile(現場)

                ' Revision 1 marks the original record, so it never collides with the Revision 100
                ' record built later for the same 号棟 and 杭番.
                pile.施工種別 = Pile.施工.鋼管
                pile.Revision = 1
                pile.号棟 = sht保存(0, line).Text
                pile.杭番 = sht保存(1, line).Text

                pile.データ区分 = Pile.区分.通常

                pile.ユーザー編集 = Pile.編集.未編集

                Dim execResults As List(Of ExecutionResult) = lne.Original.GenExecutionResults()

                If sec IsNot Nothing Then sdat = sec.GenSectionData() Else sdat = Nothing

                If cls IsNot Nothing Then cdats = cls.GenClassDatas() Else cdats = Nothing

                newRecipe = Nothing

                ' newPile becomes False once the row is merged into an existing entry,
                ' pileIsDefined stops the database check after an in-memory match, and skipLine
                ' drops the row.
                Dim newPile As Boolean = True
                Dim pileIsDefined As Boolean = False
                Dim skipLine As Boolean = False

                '保存済みの場所をチェック
                For Each pp As PileAndResults In dataOnMemory.PilesAndResults

                    ' The key is trimmed 号棟 plus trimmed 杭番 plus Revision, so "A1 " and "A1"
                    ' match. The non-short-circuit And evaluates all three comparisons.
                    If pile.号棟.Trim = pp.Pile.号棟.Trim And pile.杭番.Trim = pp.Pile.杭番.Trim And pile.Revision = pp.Pile.Revision Then
                        Dim msg As String = ""

                        ' A result of Add means the new results continue the existing ones; any
                        ' other result leaves msg holding the question that is shown to the user.
                        If whichIsOverloadOrAdd(pp.Pile, pile, execResults, msg) = whichIsOverloadOrAddResult.Add Then

                            '完了判定のため深度キープ
                            Dim previousDepth As Decimal
                            Dim previousTotalFlow As Decimal
                            Dim previousTotalRotation As Decimal

                            Dim lastTimeSpan As Integer
                            Dim lastTime As DateTime

                            ' When the matched entry has no results yet, the Else branch below
                            ' replaces the entry with this row instead of appending.
                            If pp.ExecutionResults IsNot Nothing Then
                                lastTime = New DateTime
                                ' The base timestamp comes from the first existing result's 日付 and
                                ' 時間. If TryParse fails, lastTime becomes DateTime.MinValue.
                                DateTime.TryParse(pp.ExecutionResults.Item(0).日付 & " " & pp.ExecutionResults.Item(0).時間, lastTime)

                                ' Elapsed seconds of the last existing result, so that new results
                                ' continue the time axis from there.
                                lastTimeSpan = UnitConverter.TimeToSeconds(pp.ExecutionResults.Item(pp.ExecutionResults.Count - 1).差分時間)

                                previousDepth = pp.ExecutionResults.Item(pp.ExecutionResults.Count - 1).深度
                                previousTotalFlow = pp.ExecutionResults.Item(pp.ExecutionResults.Count - 1).積算流量
                                previousTotalRotation = pp.ExecutionResults.Item(pp.ExecutionResults.Count - 1).積算回転数

                                For Each rslt In execResults

                                    rslt.杭 = pp.Pile
                                    rslt.杭ID = pp.Pile.杭ID

                                    Dim spanTmp As Integer = UnitConverter.TimeToSeconds(rslt.差分時間)

                                    ' Example: with lastTimeSpan 600 and a new result at 30 s,
                                    ' 差分時間 becomes 630 s and 日付 becomes the date of the base
                                    ' timestamp plus 630 s. Only 日付 and 差分時間 are rewritten here.
                                    rslt.日付 = lastTime.AddSeconds(lastTimeSpan + spanTmp).ToString("yyyy/MM/dd")
                                    rslt.差分時間 = UnitConverter.SecondsToTime(lastTimeSpan + spanTmp)


                                    ' The cumulative values continue from the last existing
                                    ' result. For example, a previous depth of 5.0 and a new depth
                                    ' of 0.5 give 5.5; flow and rotation work the same way.
                                    rslt.深度 += previousDepth
                                    rslt.積算流量 += previousTotalFlow
                                    rslt.積算回転数 += previousTotalRotation

                                    pp.ExecutionResults.Add(rslt)

                                Next

                                ' The pile's own summary is recomputed from the combined list.
                                ' newPile is False, so no second entry is created.
                                pp.Pile.UpdateFromExecutionResults(pp.ExecutionResults)

                                newPile = False

                            Else
                                pp.Pile = pile
                                pp.ExecutionResults = execResults
                                pp.SectionData = sdat
                                pp.ClassDatas = cdats
                                newPile = False

                            End If

                        Else
                            Dim ans As DialogResult

                            ' Yes replaces the entry with this row. No drops this row, including
                            ' its Revision 100 pass. Cancel stops the loop and prevents any
                            ' database write.
                            ans = ExtMessageBox.Show(msg, Nothing, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                            Select Case ans
                                Case DialogResult.Yes
                                    pp.Pile = pile
                                    pp.ExecutionResults = execResults
                                    pp.SectionData = sdat
                                    pp.ClassDatas = cdats
                                    newPile = False

                                Case DialogResult.No
                                    skipLine = True
                                    ' Exit For leaves only the inner loop; the checks right after
                                    ' the loop act on skipLine and cancelmerge_pile.
                                    Exit For

                                Case DialogResult.Cancel
                                    cancelmerge_pile = True
                                    Exit For
                            End Select

                        End If
                        ' Reached on the Add path and on Yes, because No and Cancel leave the loop
                        ' earlier. It suppresses the database check below.
                        pileIsDefined = True
                        Exit For
                    End If


                Next

                ' Continue For skips the rest of the row, so a row answered No also loses its
                ' Revision 100 record. Cancel leaves the row loop entirely.
                If skipLine Then Continue For
                If cancelmerge_pile Then Exit For

                ' The database is consulted only when no in-memory entry matched. Only the first
                ' matching stored pile is examined, because every match ends in Exit For.
                If all_piles_db IsNot Nothing And pileIsDefined = False Then

                    For Each db_pile As Pile In all_piles_db '登録済みの杭
                        If pile.号棟.Trim = db_pile.号棟.Trim And pile.杭番.Trim = db_pile.杭番.Trim And pile.Revision = db_pile.Revision Then

                            Dim pile_edit_mod As String = ""

                            ' On Add, the row takes the stored pile's 杭ID so that it targets that
                            ' record, and its results are offset onto the stored series.
                            If Me.whichIsOverloadOrAdd(db_pile, pile, execResults, pile_edit_mod) = whichIsOverloadOrAddResult.Add Then

                                pile.杭ID = db_pile.杭ID

                                ' If nothing is loaded, the loop exits and the row is still added
                                ' below as a new pile with its results unshifted.
                                Dim db_execResults As List(Of ExecutionResult) = dataMed.LoadExecutionResults(db_pile)

                                If db_execResults Is Nothing Then Exit For

                                Dim lastTime As DateTime
                                Dim lastTimeSpan As Integer
                                Dim previousDepth As Decimal
                                Dim previousTotalFlow As Decimal
                                Dim previousTotalRotation As Decimal

                                lastTime = New DateTime
                                DateTime.TryParse(db_execResults.Item(0).日付 & " " & db_execResults.Item(0).時間, lastTime)

                                lastTimeSpan = UnitConverter.TimeToSeconds(db_execResults.Item(db_execResults.Count - 1).差分時間)

                                previousDepth = db_execResults.Item(db_execResults.Count - 1).深度
                                previousTotalFlow = db_execResults.Item(db_execResults.Count - 1).積算流量
                                previousTotalRotation = db_execResults.Item(db_execResults.Count - 1).積算回転数

                                For Each rslt In execResults
                                    rslt.杭 = db_pile
                                    rslt.杭ID = db_pile.杭ID

                                    Dim spanTmp As Integer = UnitConverter.TimeToSeconds(rslt.差分時間)

                                    rslt.日付 = lastTime.AddSeconds(lastTimeSpan + spanTmp).ToString("yyyy/MM/dd")
                                    rslt.差分時間 = UnitConverter.SecondsToTime(lastTimeSpan + spanTmp)

                                    rslt.深度 += previousDepth
                                    rslt.積算流量 += previousTotalFlow
                                    rslt.積算回転数 += previousTotalRotation


                                    ' db_execResults only feeds the summary recalculation. The new
                                    ' PileAndResults stores execResults, which now carry the
                                    ' offsets and db_pile's 杭ID.
                                    db_execResults.Add(rslt)

                                Next

                                pile.UpdateFromExecutionResults(db_execResults)

                            Else
                                Dim ans As DialogResult

                                ' On Yes, db_pile is placed in OldPiles and the row itself is then
                                ' added as a new pile below.
                                ans = ExtMessageBox.Show(pile_edit_mod, Nothing, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                                Select Case ans
                                    Case DialogResult.Yes
                                        dataOnMemory.OldPiles.Add(db_pile)
                                    Case DialogResult.No
                                        skipLine = True
                                        Exit For
                                    Case DialogResult.Cancel
                                        cancelmerge_pile = True
                                        Exit For
                                End Select

                            End If


                            Exit For
                        End If


                    Next
                End If

                If skipLine Then Continue For
                If cancelmerge_pile Then Exit For

                ' A new entry is created when the row matched nothing, or when it matched only a
                ' stored pile.
                If newPile Then

                    Dim piar As New PileAndResults

                    piar.Pile = pile
                    piar.ExecutionResults = execResults
                    piar.SectionData = sdat
                    piar.ClassDatas = cdats

                    dataOnMemory.PilesAndResults.Add(piar)
                End If

                ' Second pass: the Revision 100 record uses the filtered data and is marked
                ' フィルタリング when the row has filtered data. Otherwise it is a 通常 copy of the
                ' original.
                If lne.Filtered IsNot Nothing Then 'フィルターあり

                    pile = lne.Filtered.GenPile(現場)

                    pile.施工種別 = Pile.施工.鋼管
                    pile.Revision = 100
                    pile.号棟 = sht保存(0, line).Text
                    pile.杭番 = sht保存(1, line).Text

                    pile.データ区分 = Pile.区分.フィルタリング

                    pile.ユーザー編集 = Pile.編集.未編集

                    execResults = lne.Filtered.GenExecutionResults()

                Else '無し

                    pile = lne.Original.GenPile(現場)

                    pile.施工種別 = Pile.施工.鋼管
                    pile.Revision = 100
                    pile.号棟 = sht保存(0, line).Text
                    pile.杭番 = sht保存(1, line).Text

                    pile.データ区分 = Pile.区分.通常

                    pile.ユーザー編集 = Pile.編集.未編集

                    execResults = lne.Original.GenExecutionResults()

                End If

                ' Section and class data are generated again, so the second entry gets its own
                ' objects rather than sharing the first pass's.
                If sec IsNot Nothing Then sdat = sec.GenSectionData Else sdat = Nothing

                If cls IsNot Nothing Then cdats = cls.GenClassDatas() Else cdats = Nothing

                newRecipe = Nothing

                ' skipLine needs no reset here, because a True value already left this iteration
                ' at the Continue For check.
                newPile = True
                pileIsDefined = False

                '保存済みの場所をチェック
                For Each pp As PileAndResults In dataOnMemory.PilesAndResults

                    ' Unlike the first pass, a matching entry is never asked about. It is either
                    ' appended to or silently replaced.
                    If pile.号棟.Trim = pp.Pile.号棟.Trim And pile.杭番.Trim = pp.Pile.杭番.Trim And pile.Revision = pp.Pile.Revision Then
                        Dim msg As String = ""

                        If whichIsOverloadOrAdd(pp.Pile, pile, execResults, msg) = whichIsOverloadOrAddResult.Add Then

                            If pp.ExecutionResults IsNot Nothing Then

                                Dim lastTime As DateTime
                                Dim lastTimeSpan As Integer
                                Dim previousDepth As Decimal
                                Dim previousTotalFlow As Decimal
                                Dim previousTotalRotation As Decimal

                                lastTime = New DateTime
                                DateTime.TryParse(pp.ExecutionResults.Item(0).日付 & " " & pp.ExecutionResults.Item(0).時間, lastTime)

                                lastTimeSpan = UnitConverter.TimeToSeconds(pp.ExecutionResults.Item(pp.ExecutionResults.Count - 1).差分時間)

                                previousDepth = pp.ExecutionResults.Item(pp.ExecutionResults.Count - 1).深度
                                previousTotalFlow = pp.ExecutionResults.Item(pp.ExecutionResults.Count - 1).積算流量
                                previousTotalRotation = pp.ExecutionResults.Item(pp.ExecutionResults.Count - 1).積算回転数

                                For Each rslt In execResults

                                    rslt.杭 = pp.Pile
                                    rslt.杭ID = pp.Pile.杭ID

                                    Dim spanTmp As Integer = UnitConverter.TimeToSeconds(rslt.差分時間)

                                    rslt.日付 = lastTime.AddSeconds(lastTimeSpan + spanTmp).ToString("yyyy/MM/dd")
                                    rslt.差分時間 = UnitConverter.SecondsToTime(lastTimeSpan + spanTmp)

                                    rslt.深度 += previousDepth
                                    rslt.積算流量 += previousTotalFlow
                                    rslt.積算回転数 += previousTotalRotation

                                    pp.ExecutionResults.Add(rslt)

                                Next

                                ' Rule for 区分: if the existing pile is 未編集, the result is 通常 only
                                ' when both sides are 通常, otherwise フィルタリング; an edited existing
                                ' pile becomes 通常.
                                If pp.Pile.ユーザー編集 = Pile.編集.未編集 Then
                                    If pp.Pile.データ区分 = Pile.区分.通常 And pile.データ区分 = Pile.区分.通常 Then
                                        pp.Pile.データ区分 = Pile.区分.通常
                                    Else
                                        pp.Pile.データ区分 = Pile.区分.フィルタリング
                                    End If
                                Else
                                    pp.Pile.データ区分 = Pile.区分.通常
                                End If

                                ' The edit state is merged with Or of the two enum values, so an
                                ' edit value from either side carries into the merged pile.
                                pp.Pile.ユーザー編集 = pp.Pile.ユーザー編集 Or pile.ユーザー編集

                                pp.Pile.UpdateFromExecutionResults(pp.ExecutionResults)

                                newPile = False

                            Else
                                pp.Pile = pile
                                pp.ExecutionResults = execResults
                                pp.SectionData = sdat
                                pp.ClassDatas = cdats
                                newPile = False
                            End If

                        Else
                            ' A non-Add result replaces the entry without a prompt on this pass.
                            pp.Pile = pile
                            pp.ExecutionResults = execResults
                            pp.SectionData = sdat
                            pp.ClassDatas = cdats
                            newPile = False
                        End If

                        pileIsDefined = True

                        Exit For

                    End If


                Next


                ' Database check for the Revision 100 record. It is the same as the first pass
                ' except that a non-Add match goes to OldPiles without asking.
                If all_piles_db IsNot Nothing And pileIsDefined = False Then

                    For Each db_pile As Pile In all_piles_db '登録済みの杭
                        If pile.号棟.Trim = db_pile.号棟.Trim And pile.杭番.Trim = db_pile.杭番.Trim And pile.Revision = db_pile.Revision Then

                            Dim pile_edit_mod As String = ""

                            If Me.whichIsOverloadOrAdd(db_pile, pile, execResults, pile_edit_mod) = whichIsOverloadOrAddResult.Add Then

                                pile.杭ID = db_pile.杭ID

                                Dim db_execResults As List(Of ExecutionResult) = dataMed.LoadExecutionResults(db_pile)

                                If db_execResults Is Nothing Then Exit For

                                Dim lastTime As DateTime
                                Dim lastTimeSpan As Integer
                                Dim previousDepth As Decimal
                                Dim previousTotalFlow As Decimal
                                Dim previousTotalRotation As Decimal

                                lastTime = New DateTime
                                DateTime.TryParse(db_execResults.Item(0).日付 & " " & db_execResults.Item(0).時間, lastTime)

                                lastTimeSpan = UnitConverter.TimeToSeconds(db_execResults.Item(db_execResults.Count - 1).差分時間)

                                previousDepth = db_execResults.Item(db_execResults.Count - 1).深度
                                previousTotalFlow = db_execResults.Item(db_execResults.Count - 1).積算流量
                                previousTotalRotation = db_execResults.Item(db_execResults.Count - 1).積算回転数

                                For Each rslt In execResults
                                    rslt.杭 = db_pile
                                    rslt.杭ID = db_pile.杭ID

                                    Dim spanTmp As Integer = UnitConverter.TimeToSeconds(rslt.差分時間)

                                    rslt.日付 = lastTime.AddSeconds(lastTimeSpan + spanTmp).ToString("yyyy/MM/dd")
                                    rslt.差分時間 = UnitConverter.SecondsToTime(lastTimeSpan + spanTmp)

                                    rslt.深度 += previousDepth
                                    rslt.積算流量 += previousTotalFlow
                                    rslt.積算回転数 += previousTotalRotation


                                    db_execResults.Add(rslt)

                                Next

                                ' The same 区分 rule as the in-memory merge, but written onto the
                                ' new pile, because db_pile itself is not kept in memory on this
                                ' path.
                                If db_pile.ユーザー編集 = Pile.編集.未編集 Then
                                    If db_pile.データ区分 = Pile.区分.通常 And pile.データ区分 = Pile.区分.通常 Then
                                        pile.データ区分 = Pile.区分.通常
                                    Else
                                        pile.データ区分 = Pile.区分.フィルタリング
                                    End If
                                Else
                                    pile.データ区分 = Pile.区分.通常
                                End If

                                pile.ユーザー編集 = pile.ユーザー編集 Or db_pile.ユーザー編集

                                pile.UpdateFromExecutionResults(db_execResults)

                            Else
                                'ユーザー編集が関わる重複なしでそのままdb_pileを追加
                                dataOnMemory.OldPiles.Add(db_pile)
                            End If

                            Exit For
                        End If
                    Next
                End If


                If newPile Then

                    Dim piar As New PileAndResults

                    piar.Pile = pile
                    piar.ExecutionResults = execResults
                    piar.SectionData = sdat
                    piar.ClassDatas = cdats

                    dataOnMemory.PilesAndResults.Add(piar)
                End If


            Next

            ' A cancel anywhere in the loop discards all rows gathered so far, because nothing is
            ' written before this point.
            If Not cancelmerge_pile Then

                ' onSavingData receives progress callbacks during the store.
                If dataMed.StoreToDatabase(dataOnMemory, AddressOf onSavingData) Then
                    ExtMessageBox.Show(resmsg.GetMessage("鋼管_保存成功"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' After a successful save, the 現場No is put into the pile list search box, the
                    ' search is run, and that tab is shown so the saved piles appear.
                    Me.txt_杭一覧_現場No.Text = 現場.現場No

                    Me.btn_杭一覧_検索_Click(Nothing, Nothing)

                    Me.dtbc_Main.SelectedTab = Me.dtab_杭一覧

                    ret = True
                Else

                    ExtMessageBox.Show(resmsg.GetMessage("鋼管_保存失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ret = False

                End If

            Else

                ExtMessageBox.Show(resmsg.GetMessage("鋼管_保存中断"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ret = False

            End If

        Finally
            ' Runs even if an exception escapes, so the sheet order, redraw, status bar, cursor
            ' and enabled state are always restored.
            sort_読込シート(sht保存)
            sht保存.Redraw = True

            Me.stlbl_メッセージ.Text = ""
            Me.stprg_進捗.Visible = False

            Me.Cursor = Cursors.Default

            Me.Enabled = True
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Skipped entirely while m_loadingApp is set: no prompt appears and no settings are saved.
    ''' Otherwise a visible and enabled save button on any tab is taken as a sign of unsaved work,
    ''' and this chooses between two confirmation messages.
    ''' </summary>
    Private Sub frm_メイン_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If m_loadingApp Then Exit Sub

        Dim resmsg As ResMessage = ResMessage.GetObject()

        ' AndAlso binds tighter than OrElse, so each button is tested as a Visible-and-Enabled
        ' pair.
        If Me.btn_CF鋼管_DB保存.Visible AndAlso Me.btn_CF鋼管_DB保存.Enabled _
            OrElse Me.btn_CF柱状_DB保存.Visible AndAlso Me.btn_CF柱状_DB保存.Enabled _
            OrElse Me.btn_メモリ鋼管_DB保存.Visible AndAlso Me.btn_メモリ鋼管_DB保存.Enabled _
            OrElse Me.btn_メモリ柱状_DB保存.Visible AndAlso Me.btn_メモリ柱状_DB保存.Enabled _
            OrElse Me.btn_杭一覧_保存.Visible AndAlso Me.btn_杭一覧_保存.Enabled _
            OrElse Me.btn_担当者M_保存.Visible AndAlso Me.btn_担当者M_保存.Enabled Then


            Dim ans As DialogResult

            ans = ExtMessageBox.Show(resmsg.GetMessage("メイン_未保存確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3)

            ' Any answer other than Yes cancels the close and leaves settings untouched.
            If ans <> DialogResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If
        Else

            Dim ans As DialogResult

            ans = ExtMessageBox.Show(resmsg.GetMessage("アプリ_終了確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3)

            If ans <> DialogResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If

        End If


        Me.Cursor = Cursors.WaitCursor

        Dim usrSet As UserSetting = UserSetting.GetObject(True)

        ' The size is saved only in the Normal state, so a maximized or minimized window does not
        ' overwrite the restored size.
        usrSet.WindowState = Me.WindowState

        If Me.WindowState = FormWindowState.Normal Then
            usrSet.Width = Me.Width
            usrSet.Height = Me.Height
        End If

        usrSet.リボン最小化 = Me.rbn_Main.Minimized

        ' Settings are saved, and then VirtualDatabaseServer.CompressData runs while the wait
        ' cursor is shown.
        usrSet.Save()

        VirtualDatabaseServer.GetObject.CompressData()

        Me.Cursor = Cursors.Default

        Exit Sub

    End Sub
#End Region

#Region "隠し機能"

    ''' <summary>
    ''' Progress callback that shows desc on the splash form and pumps messages so it repaints.
    ''' count, maxCount and cancel are not read or set.
    ''' </summary>
    Private Sub onDBUpdate(ByVal count As Integer, ByVal maxCount As Integer, ByVal desc As String, ByRef cancel As Boolean)
        SplashForm.SetMessage(desc)

        Application.DoEvents()
    End Sub
    '隠し機能を有効にする
    Private Sub enableHiddenFunction()

        Dim resm As ResMessage = ResMessage.GetObject()

        ' Shows the extra pile list, export, dump and CF section-output commands, and retitles the
        ' two pile list radio buttons with resource text.
        btn_杭一覧_その他操作.Visible = True
        btn_エクスポート_旧形式.Visible = True
        btn_メモリ柱状_ダンプ.Visible = True
        btn_メモリ鋼管_ダンプ.Visible = True
        mnu_CF柱状_区間データ出力.Visible = True

        rdo_杭一覧_編集済み優先.Text = resm.GetMessage("杭一覧_表記_編集済み優先")
        rdo_杭一覧_未編集優先.Text = resm.GetMessage("杭一覧_表記_未編集優先")
    End Sub

    Private Sub frm_main_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown


        ' The combination is Ctrl+Alt+T or Ctrl+Alt+E.
        If e.Control AndAlso e.Alt AndAlso (e.KeyCode = Keys.T Or e.KeyCode = Keys.E) Then

            Dim app As App = App.GetObject()

            ' HiddenFunctionOpen on the App object makes this a one-time action: once set, later
            ' presses do nothing.
            If app.HiddenFunctionOpen = False Then

                ExtMessageBox.Show(ResMessage.GetObject.GetMessage("隠し機能_有効メッセージ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.enableHiddenFunction()

                app.HiddenFunctionOpen = True

                Try
                    ' Opens emdevtutorial.chm from the executable's folder through the shell. Any
                    ' failure, such as a missing file, is swallowed so that the controls stay
                    ' enabled.
                    System.Diagnostics.Process.Start(System.IO.Path.Combine(PathUtil.GetExeFolder, "emdevtutorial.chm"))
                Catch ex As Exception

                End Try

            End If

        End If
    End Sub

#End Region

#Region "メモリ量の警告表示"

    ''' <summary>
    ''' Shows an informational message when available physical memory in bytes is below 5 * 1024 *
    ''' 1024 = 5,242,880. It does not stop anything.
    ''' </summary>
    Private Sub memoryMarginCheck()
        Dim memory As ULong = My.Computer.Info.AvailablePhysicalMemory 'TotalPhysicalMemoryでも

        If memory < 5 * 1024 * 1024 Then
            'このマシンの場合は UR_64 の対象となるアプリケーション（AnyCPU でも 32 ビットで動くアプリケーションも）
            'Windows 8 以上で 4GBを超えると何らかの外部要因による例外でメモリアクセス空間が確保出来ていれば4GB程度割り当てられる
            'ただし、物理・仮想メモリが7.5GB程度なので頻繁なページングファイルアクセスが発生する。
            'Windows 7 以前のPC あるいは 32ビットOSで動く場合、4GBを上回ると例外が発生する
            ExtMessageBox.Show(ResMessage.GetObject.GetMessage("メモリ不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

#End Region

End Class
