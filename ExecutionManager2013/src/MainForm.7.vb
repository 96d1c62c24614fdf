' Saves a steel-pipe site (鋼管) from the load sheet to the database as one new StoreDataEntry.
' save_鋼管_新規 copies the form inputs into a Field. It then turns each sheet row into two
' PileAndResults entries: the original data at revision 1, and at revision 100 either the filtered
' data or, if there is none, the original again. Each entry is first matched against entries
' already collected in this call by 号棟, 杭番 and revision, and a match is merged, replaced after a
' Yes/No/Cancel prompt, or replaced silently. The finished entry goes to
' DataMediator.StoreToDatabase, and the form stays disabled with sheet redraw off until Finally
' restores both.
Imports EMData
Imports TELVOTOR.LanriVik.Control
Imports NC2IO

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Private Property newRecipe As Object  ' newRecipe は MainForm.3.vb の宣言を使う

#Region "Prototype"
    ''' <summary>
    ''' Returns True only when StoreToDatabase succeeds; cancel and a failed store return False.
    ''' There is no Catch, so an exception still runs Finally and then propagates. pセメント比重 and p配合比
    ''' are stored as Decimal.
    ''' </summary>
    Private Function save_鋼管_新規(ByVal cbo担当者 As ComboBox, ByVal cbo機種 As ComboBox, _
                               ByVal txt現場No As TextBox, ByVal txt現場名 As TextBox, _
                               ByVal txt住所 As TextBox, ByVal txt施工開始日 As TextBox, _
                               ByVal txt施工終了日 As TextBox, _
                               ByVal pセメント比重 As Single, _
                               ByVal p配合比 As Single, _
                               ByVal p羽根枚数 As Integer, _
                               ByVal txt備考 As TextBox, _
                               ByVal sht保存 As GrapeCity.Win.ElTabelleSheet.Sheet, _
                               ByVal saveFromCFCard As Boolean) As Boolean


        ' Stays True while no collected entry has absorbed the current pile; if it is still True
        ' after a scan, the pile is added as a new entry.
        Dim newFilteredData As Boolean

        ' Keeps every control unusable while the sheet is sorted and read; Finally re-enables the
        ' form even if an exception escapes.
        Me.Enabled = False
        Dim ret As Boolean = False
        Try
            Cursor = Cursors.WaitCursor

            stprg_進捗.Visible = True
            stprg_進捗.Minimum = 0
            ' Only the minimum and value are reset here; the bar is hidden again in Finally.
            stprg_進捗.Value = 0

            Dim rm As ResMessage = ResMessage.GetObject

            stlbl_メッセージ.Text = rm.GetMessage("鋼管_保存中")


            ' Redraw is off during the pre-save sort and the row walk, and Finally turns it back
            ' on.
            sht保存.Redraw = False
            ' Rows are read in this sorted order, so it decides which of two duplicate rows is
            ' collected first and which one is matched against it. Finally re-sorts with
            ' sort_読込シート.
            sort_読込シート_保存前_ZL(sht保存)


            'データ変換
            Dim dm As DataMediator = DataMediator.GetObject()

            ' oData starts empty, so the duplicate checks below compare only against rows already
            ' taken from this same sheet.
            Dim oData As New StoreDataEntry
            Dim fld As New Field

            Dim exfCanceled As Boolean = False


            ' With nothing selected these are Nothing, and 担当者ID or 機種ID is then left unset.
            Dim sel_charge As ComboBoxItem(Of Charge) = cbo担当者.SelectedItem
            Dim sel_model As ComboBoxItem(Of Model) = cbo機種.SelectedItem

            '現場名情報
            fld.現場No = txt現場No.Text.Trim

            fld.現場名 = txt現場名.Text.Trim


            '住所
            fld.住所 = txt住所.Text.Trim


            '施工開始日
            fld.施工開始日 = txt施工開始日.Text.Trim


            '施工終了日
            fld.施工終了日 = txt施工終了日.Text.Trim


            '担当者（ID）
            If sel_charge IsNot Nothing Then

                fld.担当者ID = sel_charge.Data.担当者ID
            End If

            'セメント比重
            fld.セメント比重 = CDec(pセメント比重)


            '配合比
            fld.配合比 = CDec(p配合比)

            '備考
            fld.備考 = txt備考.Text.Trim

            'Cfromカード保存区分
            If saveFromCFCard Then
                ' Saving from a CF card marks the field with 2; any other save uses 4.
                fld.最終保存区分 = 2
            Else
                fld.最終保存区分 = 4
            End If


            '羽根枚数
            fld.羽根枚数 = p羽根枚数


            '機種
            If sel_model IsNot Nothing Then

                fld.機種ID = sel_model.Data.機種ID
            End If

            oData.Field = fld

            Dim testPile As Pile
            Dim testResult As List(Of ExecutionResult)
            Dim testSectionData As SectionData = Nothing
            Dim testClassData As List(Of ClassData)

            Dim pAndR As PileAndResults


            For i As Integer = 0 To (sht保存.MaxRows - 1)


                ' The row Tag holds the DataPair, and the Tags of columns 18 and 19 hold optional
                ' CF files; when a CF Tag is Nothing, the section or class data is saved as
                ' Nothing.
                Dim pairRow As DataPair = sht保存.Rows(i).Tag
                Dim cf_se As CFSECFile = sht保存(18, i).Tag
                Dim cf_class As CFClassFile = sht保存(19, i).Tag

                Dim exc_us = UserSetting.GetObject(True)

                '今回新たに追加しているオリジナルデータのリストを追加
                testPile = pairRow.Original.GenPile(Nothing)
                ' First pass: the original data at revision 1, never flagged as user-edited.
                testPile.施工種別 = 1

                testPile.Revision = 1

                ' Columns 0 and 1 override 号棟 and 杭番 and become the keys for duplicate matching.
                testPile.号棟 = sht保存(0, i).Text
                testPile.杭番 = sht保存(1, i).Text

                testPile.データ区分 = 0 'As Integer '0(もしくはNULL)：オリジナルデータ　1:フィルター済みデータ

                'オリジナルの場合は必ず0
                testPile.ユーザー編集 = 0

                testResult = pairRow.Original.GenExecutionResults(Nothing)

                If cf_se IsNot Nothing Then
                    testSectionData = cf_se.GenSectionData(Nothing)
                Else
                    testSectionData = Nothing
                End If

                If cf_class IsNot Nothing Then

                    testClassData = cf_class.GenClassDatas(Nothing)
                Else
                    testClassData = Nothing
                End If

                newRecipe = Nothing

                '２０１３／０３／１９　フィルター時のリビジョン０の重複修正
                '杭、施工内容が既存データと一致した場合に
                '施工結果データのみ上書きするか、既存データにオーバーロードするか

                newFilteredData = True
                ' The outer pAndR is reused as the loop variable, so after a match it still points
                ' to the matched entry.
                For Each pAndR In oData.PilesAndResults

                    ' Both sides are trimmed, so surrounding spaces don't prevent a match. All
                    ' three keys must be equal, and And evaluates every comparison.
                    If testPile.号棟.Trim = pAndR.Pile.号棟.Trim _
                        And testPile.杭番.Trim = pAndR.Pile.杭番.Trim _
                        And testPile.Revision = pAndR.Pile.Revision Then

                        Dim msgStr As String = ""
                        ' For any outcome other than Add, msgStr is then used as the prompt text.
                        Select Case whichIsOverloadOrAdd(pAndR.Pile, _
                                                         testPile, _
                                                         testResult, _
                                                         msgStr)


                            Case whichIsOverloadOrAddResult.Add
                                'オーバーロード


                                If pAndR.ExecutionResults Is Nothing Then

                                    ' There are no existing results to append to, so the scan ends
                                    ' with newFilteredData still True and the pile becomes a
                                    ' separate entry.
                                    Exit For

                                End If

                                '施工結果同士をマージ

                                Dim startTime As DateTime = Nothing '施工開始時刻
                                ' The base date comes from the first existing result's 日付 and 時間.
                                ' If TryParse fails, startTime is DateTime.MinValue and new dates
                                ' count from there.
                                DateTime.TryParse((pAndR.ExecutionResults(0).日付 & " " & pAndR.ExecutionResults(0).時間), startTime)
                                Dim startTimeToSeconds As Integer '施工開始時刻の施工時間を秒に変換
                                Dim startDepth As Decimal '施工深度（上乗せする）
                                Dim startPassedFlow As Decimal '経過流量（上乗せする）
                                Dim startPassedRotaion As Decimal '経過回転数（上乗せする）


                                '計測開始（1行目）
                                startTimeToSeconds = UnitConverter.TimeToSeconds(pAndR.ExecutionResults(pAndR.ExecutionResults.Count - 1).差分時間) '施工時間を秒に変換

                                startDepth = pAndR.ExecutionResults(pAndR.ExecutionResults.Count - 1).深度

                                startPassedFlow = pAndR.ExecutionResults(pAndR.ExecutionResults.Count - 1).積算流量

                                startPassedRotaion = pAndR.ExecutionResults(pAndR.ExecutionResults.Count - 1).積算回転数

                                For Each result As ExecutionResult In testResult
                                    Dim diffTimeSecondBuf As Integer

                                    ' Each new result is moved to the existing pile and its ID and
                                    ' appended in order, so the merged list continues where the
                                    ' old one ended.
                                    result.杭 = pAndR.Pile
                                    result.杭ID = pAndR.Pile.杭ID


                                    diffTimeSecondBuf = UnitConverter.TimeToSeconds(result.差分時間)

                                    ' Only the date is recomputed; 時間 keeps the value produced by
                                    ' GenExecutionResults.
                                    result.日付 = startTime.AddSeconds(startTimeToSeconds + diffTimeSecondBuf).ToString("yyyy/MM/dd")

                                    result.差分時間 = UnitConverter.SecondsToTime(startTimeToSeconds + diffTimeSecondBuf)

                                    result.深度 += startDepth

                                    result.積算流量 += startPassedFlow

                                    result.積算回転数 += startPassedRotaion

                                    pAndR.ExecutionResults.Add(result)
                                Next


                                ' Recomputes the pile's own values from the merged result list.
                                pAndR.Pile.UpdateFromExecutionResults(pAndR.ExecutionResults)
                                newFilteredData = False
                                Exit For

                            Case Else
                                ' Yes replaces the matched entry. No skips the rest of this row,
                                ' including its revision-100 pass. Cancel stops all rows, and
                                ' nothing is stored.
                                Select Case ExtMessageBox.Show(msgStr, Nothing, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                                    Case DialogResult.Yes


                                        ' Yes replaces the pile, results, section and class data.
                                        pAndR.Pile = testPile
                                        pAndR.ExecutionResults = testResult
                                        pAndR.SectionData = testSectionData
                                        pAndR.ClassDatas = testClassData
                                        newFilteredData = False
                                        Exit For

                                    Case DialogResult.No
                                        ' dup_end sits just before Next, so processing resumes
                                        ' with the next sheet row.
                                        GoTo dup_end
                                    Case DialogResult.Cancel
                                        exfCanceled = True
                                        ' m_end follows the loop; exfCanceled makes the save step
                                        ' show the interrupted message instead of storing.
                                        GoTo m_end

                                End Select
                                ' Reached only for a dialog result other than Yes, No or Cancel;
                                ' newFilteredData stays True, so the pile is added as a new entry.
                                Exit For

                        End Select


                    End If

                Next

                '既存データとリビジョン・杭・号棟が一致しなかった場合
                If newFilteredData Then

                    ' No collected entry absorbed the pile, so it is added with its own results,
                    ' section data and class data.
                    pAndR = New PileAndResults
                    pAndR.Pile = testPile
                    pAndR.ExecutionResults = testResult
                    pAndR.SectionData = testSectionData
                    pAndR.ClassDatas = testClassData

                    oData.PilesAndResults.Add(pAndR)

                End If


                ' Second pass: revision 100, built from the filtered data when the row has it
                ' (データ区分 1).
                If pairRow.Filtered IsNot Nothing Then
                    testPile = pairRow.Filtered.GenPile(Nothing)
                    testPile.施工種別 = 1 'As Integer

                    testPile.Revision = 100

                    testPile.号棟 = sht保存(0, i).Text
                    testPile.杭番 = sht保存(1, i).Text

                    testPile.データ区分 = 1 'As Integer '0(もしくはNULL)：オリジナルデータ　1:フィルター済みデータ

                    'フィルター済みのデータの場合はユーザー編集商標は必ず0
                    testPile.ユーザー編集 = 0

                    testResult = pairRow.Filtered.GenExecutionResults(Nothing)
                Else
                    ' With no filtered data, the original is saved a second time at revision 100
                    ' with データ区分 0.
                    testPile = pairRow.Original.GenPile(Nothing)
                    testPile.施工種別 = 1 'As Integer

                    testPile.Revision = 100

                    testPile.号棟 = sht保存(0, i).Text
                    testPile.杭番 = sht保存(1, i).Text

                    testPile.データ区分 = 0 'As Integer '0(もしくはNULL)：オリジナルデータ　1:フィルター済みデータ

                    'フィルター済みのデータの場合はユーザー編集商標は必ず0
                    testPile.ユーザー編集 = 0

                    testResult = pairRow.Original.GenExecutionResults(Nothing)
                End If

                If cf_se IsNot Nothing Then
                    testSectionData = cf_se.GenSectionData(Nothing)
                Else
                    testSectionData = Nothing
                End If

                If cf_class IsNot Nothing Then

                    testClassData = cf_class.GenClassDatas(Nothing)
                Else
                    testClassData = Nothing
                End If

                newRecipe = Nothing

                '２０１３／０３／１９　フィルター時のリビジョン０の重複修正
                '杭、施工内容が既存データと一致した場合に
                '施工結果データのみ上書きするか、既存データにオーバーロードするか

                newFilteredData = True
                ' Same matching as the first pass, except that a non-Add outcome replaces the
                ' entry without asking.
                For Each pAndR In oData.PilesAndResults

                    If testPile.号棟.Trim = pAndR.Pile.号棟.Trim _
                        And testPile.杭番.Trim = pAndR.Pile.杭番.Trim _
                        And testPile.Revision = pAndR.Pile.Revision Then

                        Dim msgStr As String = ""
                        Select Case whichIsOverloadOrAdd(pAndR.Pile, _
                                                         testPile, _
                                                         testResult, _
                                                         msgStr)


                            Case whichIsOverloadOrAddResult.Add
                                'マージ


                                If pAndR.ExecutionResults Is Nothing Then

                                    Exit For

                                End If

                                '施工結果同士をマージ

                                Dim startTime As DateTime = Nothing '施工開始時刻
                                DateTime.TryParse((pAndR.ExecutionResults(0).日付 & " " & pAndR.ExecutionResults(0).時間), startTime)
                                Dim startTimeToSeconds As Integer '施工開始時刻の施工時間を秒に変換
                                Dim startDepth As Decimal '施工深度（上乗せする）
                                Dim startPassedFlow As Decimal '経過流量（上乗せする）
                                Dim startPassedRotaion As Decimal '経過回転数（上乗せする）


                                '計測開始（1行目）
                                startTimeToSeconds = UnitConverter.TimeToSeconds(pAndR.ExecutionResults(pAndR.ExecutionResults.Count - 1).差分時間) '施工時間を秒に変換

                                startDepth = pAndR.ExecutionResults(pAndR.ExecutionResults.Count - 1).深度

                                startPassedFlow = pAndR.ExecutionResults(pAndR.ExecutionResults.Count - 1).積算流量

                                startPassedRotaion = pAndR.ExecutionResults(pAndR.ExecutionResults.Count - 1).積算回転数

                                For Each result As ExecutionResult In testResult
                                    Dim diffTimeSecondBuf As Integer

                                    result.杭 = pAndR.Pile
                                    result.杭ID = pAndR.Pile.杭ID


                                    diffTimeSecondBuf = UnitConverter.TimeToSeconds(result.差分時間)

                                    result.日付 = startTime.AddSeconds(startTimeToSeconds + diffTimeSecondBuf).ToString("yyyy/MM/dd")

                                    result.差分時間 = UnitConverter.SecondsToTime(startTimeToSeconds + diffTimeSecondBuf)

                                    result.深度 += startDepth

                                    result.積算流量 += startPassedFlow

                                    result.積算回転数 += startPassedRotaion

                                    pAndR.ExecutionResults.Add(result)
                                Next
                                ' If the existing pile is not user-edited, データ区分 stays 0 only when
                                ' both sides are 0; for example, existing 0 plus new 1 gives 1. A
                                ' user-edited pile gets 0.
                                If pAndR.Pile.ユーザー編集 = 0 Then
                                    If pAndR.Pile.データ区分 = 0 And testPile.データ区分 = 0 Then
                                        pAndR.Pile.データ区分 = 0
                                    Else
                                        pAndR.Pile.データ区分 = 1
                                    End If
                                Else
                                    pAndR.Pile.データ区分 = 0
                                End If
                                ' testPile.ユーザー編集 is always 0 in this pass, so the OR leaves the
                                ' existing flag unchanged.
                                pAndR.Pile.ユーザー編集 = pAndR.Pile.ユーザー編集 Or testPile.ユーザー編集

                                pAndR.Pile.UpdateFromExecutionResults(pAndR.ExecutionResults)
                                newFilteredData = False
                                Exit For

                            ' The existing entry's pile, results, section data and class data are
                            ' all replaced by this row's data.
                            Case Else
                                pAndR.Pile = testPile
                                pAndR.ExecutionResults = testResult
                                pAndR.SectionData = testSectionData
                                pAndR.ClassDatas = testClassData
                                newFilteredData = False
                                Exit For

                        End Select


                    End If

                Next

                '既存データとリビジョン・杭・号棟が一致しなかった場合
                If newFilteredData Then


                    pAndR = New PileAndResults
                    pAndR.Pile = testPile
                    pAndR.ExecutionResults = testResult
                    pAndR.SectionData = testSectionData
                    pAndR.ClassDatas = testClassData

                    oData.PilesAndResults.Add(pAndR)

                End If
    ' The target of GoTo dup_end, placed before Next so a skipped row still advances the loop.
    dup_end:
            Next
    m_end:

            '保存先
            If exfCanceled = False Then

                ' The whole entry is stored in one call, with onSavingData passed as the callback;
                ' its Boolean result chooses the success or failure message.
                If dm.StoreToDatabase(oData, New DataMediator.OnSavingData(AddressOf onSavingData)) Then

                    ExtMessageBox.Show(rm.GetMessage("鋼管_保存成功"), _
                            Nothing, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)

                    ' Searches the pile list for the saved site number and switches to that tab,
                    ' so the new piles are shown. The click handler is called directly with
                    ' Nothing arguments.
                    txt_杭一覧_現場No.Text = oData.Field.現場No

                    btn_杭一覧_検索_Click(Nothing, Nothing)

                    dtbc_Main.SelectedTab = dtab_杭一覧

                    ret = True
                Else

                    ExtMessageBox.Show(rm.GetMessage("鋼管_保存失敗"), _
                               Nothing, _
                               MessageBoxButtons.OK, _
                               MessageBoxIcon.Error)
                    ret = False
                End If
            Else

                ExtMessageBox.Show(rm.GetMessage("鋼管_保存中断"), _
                               Nothing, _
                               MessageBoxButtons.OK, _
                               MessageBoxIcon.Error)
                ret = False
            End If

        Finally
            ' Runs after success, failure, cancel or an exception, and restores the sheet's sort
            ' after the pre-save sort.
            sort_読込シート(sht保存)


            sht保存.Redraw = True


            stlbl_メッセージ.Text = ""

            stprg_進捗.Visible = False


            Cursor = Cursors.Default
            ' Re-enabled last, after the sheet and status bar are back to normal.
            Me.Enabled = True
        End Try

        Return ret

    End Function


#End Region

End Class
