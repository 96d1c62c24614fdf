' Saves every row of a loaded touch-panel sheet to the database as piles with their execution
' results, section, class, class-setting, auto-operation and multilayer data, all gathered into
' one StoreDataEntry and written by a single StoreToDatabase call. Each row is handled in two
' passes, first at Revision 1 and then at Pile.EDITED_REVISION. Each pass looks for a matching
' pile by trimmed 号棟, 杭番 and Revision, first among entries already queued from earlier rows and
' then among the site's piles loaded from the database. It then appends the new results, replaces
' the old data, asks the user, or queues a new entry. The sheet is re-sorted for saving before the
' loop and restored in the Finally block, which also puts the form back into its normal state.
Option Strict Off
Imports EMCls = ExecutionManager2013.ClsExecutionManager
Imports EMData = ExecutionManager2013.DataMediator.DB

Imports NC2IO.NCFullSettingFile
Imports ExecutionManager2013.CommonConst
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Control

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "柱状変形グラフ 保存 読込(需要無さそうなので一旦コメントアウト)"
    ''' <summary>
    ''' Each sheet row is stored twice: once as Revision 1 with the original data, then as a
    ''' Pile.EDITED_REVISION copy. The copy uses the filtered data when it exists. Answering No
    ''' in a dialog skips the whole row, and Cancel stores nothing at all. The result is True only
    ''' when StoreToDatabase succeeds.
    ''' </summary>
    Private Function save_GIタッチパネル_追記(ByVal 現場 As Field, ByVal sht保存 As Sheet) As Boolean

        ' The form stays disabled for the whole save so the sheet and other controls cannot change
        ' while rows are read and dialogs are shown; the Finally block re-enables it even if an
        ' exception escapes, since there is no Catch here.
        Me.Enabled = False
        Dim ret As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Only Minimum and Value are reset here; the progress bar is hidden again in Finally.
            stprg_進捗.Visible = True
            stprg_進捗.Minimum = 0
            stprg_進捗.Value = 0

            Dim resInfo As ResMessage = ResMessage.GetObject()
            stlbl_メッセージ.Text = resInfo.GetMessage("柱状_保存中")
            ' Repainting is suspended while the sheet is re-sorted into save order, and that order
            ' decides which earlier row a later row with the same 号棟/杭番 is merged into.
            sht保存.Redraw = False

            '' 読込シートの並び順を保存前用に上書きする
            sort_読込シート_保存前_EMDAT(sht保存)

            ' One StoreDataEntry collects every row's piles, the database piles to be replaced
            ' (OldPiles) and the site, so nothing is written until the loop has finished.
            Dim dMe As DataMediator = DataMediator.GetObject
            Dim psEntry As StoreDataEntry = New StoreDataEntry
            ' Shared by all rows: once a dialog returns Cancel, the row loop exits and the
            ' StoreToDatabase call is skipped, so earlier rows are not saved either.
            Dim isCancel As Boolean = False

            psEntry.Field = 現場
            psEntry.Field.最終保存区分 = Field_LastSaveType.新タッチパネル　'※追記する場合ミスマッチの可能性が出てくるので注意！！
            ' Loaded once before the loop, so piles queued by earlier rows are not in this list;
            ' those are found through psEntry.PilesAndResults instead. The list may be Nothing,
            ' and that is checked before each database pass.
            Dim oldPiles As List(Of Pile) = dMe.LoadPiles(現場)

            For r As Integer = 0 To sht保存.MaxRows - 1

                Dim p As Pile
                Dim ers As List(Of ExecutionResult)
                Dim sd As SectionData = Nothing
                Dim cds As List(Of ClassData)
                Dim css As List(Of ClassSetting)
                Dim oc As AutoOperationColumnar = New AutoOperationColumnar
                Dim mld As List(Of MultilayerData)

                ' The row Tag holds the DataPair (Original plus an optional Filtered copy), and
                ' the Tags of columns 17 to 21 hold the secondary touch-panel files; any of these
                ' files may be Nothing, and then the matching data is Nothing too.
                Dim dp As DataPair = sht保存.Rows(r).Tag
                Dim sdf As GiTouchPanelSecFile = sht保存.Item(17, r).Tag
                Dim classf As GiTouchPanelClassFile = sht保存.Item(18, r).Tag
                Dim cssf As GiTouchPanelClassSettingFile = sht保存.Item(21, r).Tag
                Dim ocf As GiTouchPanelAutoOCFile = sht保存.Item(20, r).Tag
                Dim mldf As GiTouchPanelMultilayerFile = sht保存.Item(19, r).Tag

                Dim us As UserSetting = UserSetting.GetObject(True)

                ' First pass: a Revision 1 pile built from the original data, with 号棟 and 杭番 taken
                ' from the sheet text rather than from GenPile.
                p = dp.Original.GenPile(現場)
                p.Revision = 1
                p.号棟 = sht保存.Item(COL_タッチパネル_読込メイン.号棟, r).Text
                p.杭番 = sht保存.Item(COL_タッチパネル_読込メイン.杭番, r).Text
                p.データ区分 = Pile.区分.通常
                p.ユーザー編集 = Pile.編集.未編集
                ers = dp.Original.GenExecutionResults(Nothing)

                If sdf IsNot Nothing Then
                    sd = sdf.GenSectionData(Nothing)
                Else
                    sd = Nothing
                End If
                If classf IsNot Nothing Then
                    cds = classf.GenClassDatas(Nothing)
                Else
                    cds = Nothing
                End If
                If cssf IsNot Nothing Then
                    css = cssf.GenClassSetting(Nothing)
                Else
                    css = Nothing
                End If
                If ocf IsNot Nothing Then
                    oc = ocf.GenAutoOC(Nothing)
                Else
                    oc = Nothing
                End If
                If mldf IsNot Nothing Then
                    mld = mldf.GenMultilayerDatas(Nothing)
                Else
                    mld = Nothing
                End If

                ' isReadFile stays True only if no existing entry took in this row, and then a new
                ' PileAndResults is queued below. isBreak marks a match among queued entries so
                ' the database piles are not checked for this revision. isSkip marks a No answer,
                ' which drops the whole row, both passes included.
                Dim isReadFile As Boolean = True
                Dim isBreak As Boolean = False
                Dim isSkip As Boolean = False

                '' StoreDataEntry へ追加 〜
                For Each pair As PileAndResults In psEntry.PilesAndResults

                    ' Keys are compared after Trim, so "A1 " and "A1" count as the same pile; the
                    ' Revision must also be equal, so first-pass entries only match other Revision
                    ' 1 entries.
                    If p.号棟.Trim = pair.Pile.号棟.Trim _
                            And p.杭番.Trim = pair.Pile.杭番.Trim _
                            And p.Revision = pair.Pile.Revision Then
                        ' Only when both piles are 柱状 does whichIsOverloadOrAdd decide between
                        ' appending and asking; it also fills msg with the question shown when it
                        ' does not return Add.
                        If p.施工種別 = Pile.施工.柱状 AndAlso pair.Pile.施工種別 = Pile.施工.柱状 Then
                            Dim msg As String = ""
                            If whichIsOverloadOrAdd(pair.Pile, p, ers, msg) = whichIsOverloadOrAddResult.Add Then
                                If pair.ExecutionResults IsNot Nothing Then
                                    Dim baseDateTime As DateTime
                                    ' The base time is the first existing result's 日付 plus 時間; if
                                    ' TryParse fails, baseDateTime stays DateTime.MinValue and the
                                    ' new dates are counted from that. Indexing (0) and Count - 1
                                    ' needs a non-empty list.
                                    DateTime.TryParse(pair.ExecutionResults(0).日付 & " " & pair.ExecutionResults(0).時間, baseDateTime)

                                    '' 上書きの場合は、前のデータの積算値を、今回（追記）の積算値に加算する
                                    Dim addTime As Integer = UnitConverter.TimeToSeconds(pair.ExecutionResults(pair.ExecutionResults.Count - 1).差分時間)
                                    Dim addDepth As Decimal = pair.ExecutionResults(pair.ExecutionResults.Count - 1).深度
                                    Dim addFlow As Decimal = pair.ExecutionResults(pair.ExecutionResults.Count - 1).積算流量
                                    Dim addRevCount As Decimal = pair.ExecutionResults(pair.ExecutionResults.Count - 1).積算回転数

                                    ' Each new result is moved to the existing pile and its 杭ID
                                    ' and added to that pile's list; 日付 and 差分時間 are rewritten but
                                    ' 時間 is left as read. The pile summary is then recomputed from
                                    ' the combined list.
                                    For Each er In ers
                                        er.杭 = pair.Pile
                                        er.杭ID = pair.Pile.杭ID
                                        Dim diffSec As Integer = UnitConverter.TimeToSeconds(er.差分時間)
                                        er.日付 = baseDateTime.AddSeconds(addTime + diffSec).ToString("yyyy/MM/dd")
                                        er.差分時間 = UnitConverter.SecondsToTime(addTime + diffSec)
                                        er.深度 += addDepth
                                        er.積算流量 += addFlow
                                        er.積算回転数 += addRevCount
                                        pair.ExecutionResults.Add(er)
                                    Next er
                                    pair.Pile.UpdateFromExecutionResults(pair.ExecutionResults)

                                    ' The row has been merged into the queued entry, so no
                                    ' separate entry is added for this pass.
                                    isReadFile = False 　' ファイル読込終了
                                Else
                                    ' The queued entry has no results to continue from, so this
                                    ' row's data replaces all of it.
                                    pair.Pile = p
                                    pair.ExecutionResults = ers
                                    pair.SectionData = sd
                                    pair.ClassDatas = cds
                                    pair.ClassSettings = css
                                    pair.AutoOperationColumnar = oc
                                    pair.MultilayerDatas = mld

                                    isReadFile = False ' ファイル読込終了

                                End If
                            Else
                                '' ダイアログボックスを開いて確認する
                                Dim dres As DialogResult = ExtMessageBox.Show(msg, Nothing, _
                                        MessageBoxButtons.YesNoCancel, _
                                        MessageBoxIcon.Question)
                                Select Case dres
                                    Case System.Windows.Forms.DialogResult.Yes
                                        '' 2013で作成された、柱状データが存在した場合、すべてのデータを置き換える
                                        pair.Pile = p
                                        pair.ExecutionResults = ers
                                        pair.SectionData = sd
                                        pair.ClassDatas = cds
                                        pair.ClassSettings = css
                                        pair.AutoOperationColumnar = oc
                                        pair.MultilayerDatas = mld
                                        isReadFile = False ' ファイル読込終了
                                    Case System.Windows.Forms.DialogResult.No
                                        isSkip = True
                                        Exit For
                                    Case System.Windows.Forms.DialogResult.Cancel
                                        isCancel = True
                                        Exit For
                                End Select

                            End If
                        Else
                            '' 打設杭・攪拌混合工・グラウト工のデータが存在した場合  ※同一杭業ID/日付は登録できないため、名称を判別する・・
                            Dim dres As DialogResult = ExtMessageBox.Show(String.Format(resInfo.GetMessage("柱状_上書き確認"), _
                                    p.号棟.Trim, _
                                    p.杭番.Trim, _
                                    pair.Pile.開始日 & " " & pair.Pile.開始時間, _
                                    p.開始日 & " " & p.開始時間 _
                            ), Nothing, _
                            MessageBoxButtons.YesNoCancel, _
                            MessageBoxIcon.Question)
                            Select Case dres
                                Case System.Windows.Forms.DialogResult.Yes
                                    '' 2013で作成された、柱状データが存在した場合、すべてのデータを置き換える
                                    pair.Pile = p
                                    pair.ExecutionResults = ers
                                    pair.SectionData = sd
                                    pair.ClassDatas = cds
                                    pair.ClassSettings = css
                                    pair.AutoOperationColumnar = oc
                                    pair.MultilayerDatas = mld
                                    isReadFile = False ' ファイル読込終了
                                Case System.Windows.Forms.DialogResult.No
                                    isSkip = True
                                    Exit For
                                Case System.Windows.Forms.DialogResult.Cancel
                                    isCancel = True
                                    Exit For
                            End Select

                        End If

                        ' Set for any key match, whatever was answered, so the database piles are
                        ' not consulted for this revision.
                        isBreak = True '' oldPilesにデータがあったとしても柱状は追加しない
                        Exit For
                    End If
                Next pair

                ' Checked right after the queued-entry pass so that Cancel or No also stop the
                ' database pass and the second revision.
                If isCancel Then Exit For
                If isSkip Then Continue For

                '' StoreDataEntry へ追加 ここまで 〜
                If oldPiles IsNot Nothing And isBreak = False Then
                    '' すでにDBに登録されているデータが上書き依頼された場合。
                    '' その杭が既にDBを使っていれば、成績表だけ上書き。
                    For Each oldPile As Pile In oldPiles

                        ' Same trimmed key and Revision match as above, now against piles already
                        ' stored for the site.
                        If p.号棟.Trim = oldPile.号棟.Trim _
                                And p.杭番.Trim = oldPile.杭番.Trim _
                                And p.Revision = oldPile.Revision Then
                            If p.施工種別 = Pile.施工.柱状 AndAlso oldPile.施工種別 = Pile.施工.柱状 Then  '' 柱状　**施工順はここで判別をしている。
                                Dim msg As String = ""
                                If whichIsOverloadOrAdd(oldPile, p, ers, msg) = whichIsOverloadOrAddResult.Add Then
                                    '' 追記の場合は、今回の新しい成績表に、保存されているデータを加え、上書きする
                                    p.杭ID = oldPile.杭ID
                                    Dim oldErs As List(Of ExecutionResult) = dMe.LoadExecutionResults(oldPile)
                                    ' If no stored results are returned, the pile keeps the
                                    ' database 杭ID and is queued below with its results unshifted.
                                    If oldErs Is Nothing Then Exit For


                                    Dim baseDateTime As DateTime
                                    DateTime.TryParse(oldErs(0).日付 & " " & oldErs(0).時間, baseDateTime)

                                    '' 追記の場合は、前のデータの積算値を、今回（追記）の積算値に加算する
                                    Dim addTime As Integer = UnitConverter.TimeToSeconds(oldErs(oldErs.Count - 1).差分時間)
                                    Dim addDepth As Decimal = oldErs(oldErs.Count - 1).深度
                                    Dim addFlow As Decimal = oldErs(oldErs.Count - 1).積算流量
                                    Dim addRevCount As Decimal = oldErs(oldErs.Count - 1).積算回転数

                                    For Each er In ers
                                        er.杭 = oldPile
                                        er.杭ID = oldPile.杭ID
                                        Dim diffSec As Integer = UnitConverter.TimeToSeconds(er.差分時間)
                                        er.日付 = baseDateTime.AddSeconds(addTime + diffSec).ToString("yyyy/MM/dd")
                                        er.差分時間 = UnitConverter.SecondsToTime(addTime + diffSec)
                                        er.深度 += addDepth
                                        er.積算流量 += addFlow
                                        er.積算回転数 += addRevCount
                                        oldErs.Add(er)
                                    Next er
                                    ' p is summarised from the combined stored-plus-new list, but
                                    ' the entry queued below gets ers, which holds only the new,
                                    ' shifted results.
                                    p.UpdateFromExecutionResults(oldErs)
                                    Exit For
                                Else
                                    '' ダイアログボックスを開いて確認する
                                    Dim dres As DialogResult = ExtMessageBox.Show(msg, Nothing, _
                                            MessageBoxButtons.YesNoCancel, _
                                            MessageBoxIcon.Question)
                                    Select Case dres
                                        Case System.Windows.Forms.DialogResult.Yes
                                            '' 2013で作成された、柱状データが存在した場合、すべてのデータを置き換える
                                            psEntry.OldPiles.Add(oldPile)
                                            Exit For
                                        Case System.Windows.Forms.DialogResult.No
                                            isSkip = True
                                            Exit For
                                        Case System.Windows.Forms.DialogResult.Cancel
                                            isCancel = True
                                            Exit For
                                    End Select

                                End If
                            Else
                                '' 打設杭・攪拌混合工・グラウト工のデータが存在した場合  ※同一杭業ID/日付は登録できないため、名称を判別する・・
                                Dim dres As DialogResult = ExtMessageBox.Show(String.Format(resInfo.GetMessage("柱状_上書き確認"), _
                                        p.号棟.Trim, _
                                        p.杭番.Trim, _
                                        oldPile.開始日 & " " & oldPile.開始時間, _
                                        p.開始日 & " " & p.開始時間 _
                                ), Nothing, _
                                MessageBoxButtons.YesNoCancel, _
                                MessageBoxIcon.Question)
                                Select Case dres
                                    Case System.Windows.Forms.DialogResult.Yes
                                        '' 2013で作成された、柱状データが存在した場合、すべてのデータを置き換える
                                        '' portal側のデータは消えてしまう + Pile DBを上書き
                                        'oldPilesにリスト確保
                                        psEntry.OldPiles.Add(oldPile)
                                        Exit For
                                    Case System.Windows.Forms.DialogResult.No
                                        isSkip = True
                                        Exit For
                                    Case System.Windows.Forms.DialogResult.Cancel
                                        isCancel = True
                                        Exit For
                                End Select

                            End If

                            ' Only the first matching database pile is considered.
                            Exit For
                        End If
                    Next oldPile
                End If

                If isCancel Then Exit For
                If isSkip Then Continue For

                ' No queued entry took this row, so it becomes a new entry; this also happens
                ' after a Yes against a database pile, or when nothing matched.
                If isReadFile Then
                    Dim perOrg As New PileAndResults
                    perOrg.Pile = p
                    perOrg.ExecutionResults = ers
                    perOrg.SectionData = sd
                    perOrg.ClassDatas = cds
                    perOrg.ClassSettings = css
                    perOrg.AutoOperationColumnar = oc
                    perOrg.MultilayerDatas = mld

                    psEntry.PilesAndResults.Add(perOrg)
                End If
                '' 　******* データベース登録　処理ここまで。　******* '''

                '' データベースに登録されているデータに、上書きを行う

                '' **''''*手順 *'''**
                '' 　古いファイル読込　今の件数　比較
                '' -・PilesAndResults内の上書き　＊古いデータ全上書き
                '' -・OldPilesの上書き 　　　　＊古いデータベースの上書きし、データ区分と差分をつける
                '' -・Storeする項目の選択　(NewPileの更新　古いデータの全上書き・フィルタリング・編集）

                If dp.Filtered IsNot Nothing Then
                    '' 処理としては編集であるが、データ区分は編集ではなく、フィルタリング
                    p = dp.Filtered.GenPile(現場)
                    ' Second pass: the filtered data is used when present and marked フィルタリング,
                    ' always at EDITED_REVISION, so it only matches second-pass entries and
                    ' database piles of that revision.
                    p.Revision = Pile.EDITED_REVISION   '修正削除(100)で対応
                    p.号棟 = sht保存.Item(COL_タッチパネル_読込メイン.号棟, r).Text
                    p.杭番 = sht保存.Item(COL_タッチパネル_読込メイン.杭番, r).Text
                    p.データ区分 = Pile.区分.フィルタリング
                    p.ユーザー編集 = Pile.編集.未編集
                    ers = dp.Filtered.GenExecutionResults(Nothing)
                Else
                    ' Without filtered data the second entry is a copy of the original data,
                    ' marked 通常, at EDITED_REVISION.
                    p = dp.Original.GenPile(現場)
                    p.Revision = Pile.EDITED_REVISION   '修正削除(100)で対応
                    p.号棟 = sht保存.Item(COL_タッチパネル_読込メイン.号棟, r).Text
                    p.杭番 = sht保存.Item(COL_タッチパネル_読込メイン.杭番, r).Text
                    p.データ区分 = Pile.区分.通常
                    p.ユーザー編集 = Pile.編集.未編集
                    ers = dp.Original.GenExecutionResults(Nothing)
                End If

                ' The secondary data is built again from the same files for the second entry
                ' instead of reusing the first entry's lists.
                If sdf IsNot Nothing Then
                    sd = sdf.GenSectionData(Nothing)
                Else
                    sd = Nothing
                End If
                If classf IsNot Nothing Then
                    cds = classf.GenClassDatas(Nothing)
                Else
                    cds = Nothing
                End If
                If cssf IsNot Nothing Then
                    css = cssf.GenClassSetting(Nothing)
                Else
                    css = Nothing
                End If
                If ocf IsNot Nothing Then
                    oc = ocf.GenAutoOC(Nothing)
                Else
                    oc = Nothing
                End If
                If mldf IsNot Nothing Then
                    mld = mldf.GenMultilayerDatas(Nothing)
                Else
                    mld = Nothing
                End If

                ' isReadFile is reset for the second pass. isBreakLoop plays the part isBreak
                ' played in the first pass; isSkip needs no reset, since a True value would
                ' already have moved to the next row.
                isReadFile = True
                Dim isBreakLoop = False

                For Each pair As PileAndResults In psEntry.PilesAndResults
                    '' 読み込み開始 ---------------------------'
                    If p.号棟.Trim = pair.Pile.号棟.Trim _
                            And p.杭番.Trim = pair.Pile.杭番.Trim _
                            And p.Revision = pair.Pile.Revision Then
                        '' 柱状用に変更
                        If p.施工種別 = Pile.施工.柱状 AndAlso pair.Pile.施工種別 = Pile.施工.柱状 Then
                            Dim msg As String = ""
                            ' This pass shows no dialogs: anything other than Add overwrites the
                            ' queued entry.
                            If whichIsOverloadOrAdd(pair.Pile, p, ers, msg) = whichIsOverloadOrAddResult.Add Then
                                '' 追記の場合、成績表があれば前のデータに続ける
                                If pair.ExecutionResults IsNot Nothing Then
                                    Dim baseDateTime As DateTime
                                    DateTime.TryParse(pair.ExecutionResults(0).日付 & " " & pair.ExecutionResults(0).時間, baseDateTime)

                                    '' 上書きの場合は、前のデータの積算値を、今回（追記）の積算値に加算する
                                    Dim addTime As Integer = UnitConverter.TimeToSeconds(pair.ExecutionResults(pair.ExecutionResults.Count - 1).差分時間)
                                    Dim addDepth As Decimal = pair.ExecutionResults(pair.ExecutionResults.Count - 1).深度
                                    Dim addFlow As Decimal = pair.ExecutionResults(pair.ExecutionResults.Count - 1).積算流量
                                    Dim addRevCount As Decimal = pair.ExecutionResults(pair.ExecutionResults.Count - 1).積算回転数

                                    For Each er In ers
                                        er.杭 = pair.Pile
                                        er.杭ID = pair.Pile.杭ID
                                        Dim diffSec As Integer = UnitConverter.TimeToSeconds(er.差分時間)
                                        er.日付 = baseDateTime.AddSeconds(addTime + diffSec).ToString("yyyy/MM/dd")
                                        er.差分時間 = UnitConverter.SecondsToTime(addTime + diffSec)
                                        er.深度 += addDepth
                                        er.積算流量 += addFlow
                                        er.積算回転数 += addRevCount
                                        pair.ExecutionResults.Add(er)
                                    Next er
                                    '' NewPileに情報を設定
                                    If (pair.Pile.ユーザー編集 = Pile.編集.未編集) Then
                                        If (pair.Pile.データ区分 = Pile.区分.通常) And (p.データ区分 = Pile.区分.通常) Then
                                            pair.Pile.データ区分 = Pile.区分.通常
                                        Else
                                            pair.Pile.データ区分 = Pile.区分.フィルタリング
                                        End If
                                    Else
                                        pair.Pile.データ区分 = Pile.区分.通常
                                    End If

                                    ' The edit flags are combined with Or, so an entry once marked
                                    ' as edited stays marked after a merge.
                                    pair.Pile.ユーザー編集 = pair.Pile.ユーザー編集 Or p.ユーザー編集
                                    pair.Pile.UpdateFromExecutionResults(pair.ExecutionResults)

                                    isReadFile = False 　' ファイル読込終了
                                Else
                                    '' 成績表が無ければPiles & Resultsに入れて上書き
                                    pair.Pile = p
                                    pair.ExecutionResults = ers
                                    pair.SectionData = sd
                                    pair.ClassDatas = cds
                                    pair.ClassSettings = css
                                    pair.AutoOperationColumnar = oc
                                    pair.MultilayerDatas = mld

                                    isReadFile = False ' ファイル読込終了

                                End If
                            Else
                                '' 上書きの場合
                                pair.Pile = p
                                pair.ExecutionResults = ers
                                pair.SectionData = sd
                                pair.ClassDatas = cds
                                pair.ClassSettings = css
                                pair.AutoOperationColumnar = oc
                                pair.MultilayerDatas = mld
                                isReadFile = False ' ファイル読込終了
                            End If
                        Else
                            '' 　新しい杭に杭IDを入れた上で書き込む。
                            '' 新しい杭に杭IDを入れた上で書き込む。
                            p.杭ID = pair.Pile.杭ID
                            pair.Pile = p
                            pair.ExecutionResults = ers
                            pair.SectionData = sd
                            pair.ClassDatas = cds
                            pair.ClassSettings = css
                            pair.AutoOperationColumnar = oc
                            pair.MultilayerDatas = mld

                            isReadFile = False ' ファイル読込終了

                        End If
                        isBreakLoop = True
                        Exit For
                    End If
                Next pair

                '' pairsに入っていない場合(すでにデータベースに登録されたデータが上書きされる場合）
                '' DBに登録済みならばOldPilesに追加
                If oldPiles IsNot Nothing And isBreakLoop = False Then
                    For Each oldPile As Pile In oldPiles
                        If p.号棟.Trim = oldPile.号棟.Trim _
                                And p.杭番.Trim = oldPile.杭番.Trim _
                                And p.Revision = oldPile.Revision Then

                            '' PileAndResults 側で読み込み方法を指定している場合、　このOldPilesへの追加は行われない。
                            '' 2013 フィルタリング実行の場合 〜 【データベースに登録されているデータを上書き】
                            psEntry.OldPiles.Add(oldPile)
                            Exit For
                        End If
                    Next oldPile
                End If
                '' 　＊手順　書き込み処理ここまで*

                '' 新しいデータの Revisionは100で行う。

                If isReadFile Then
                    Dim perNew As New PileAndResults
                    perNew.Pile = p
                    perNew.ExecutionResults = ers
                    perNew.SectionData = sd
                    perNew.ClassDatas = cds
                    perNew.ClassSettings = css
                    perNew.AutoOperationColumnar = oc
                    perNew.MultilayerDatas = mld

                    psEntry.PilesAndResults.Add(perNew)
                End If

            Next r

            ''保存実行
            If isCancel = False Then
                If dMe.StoreToDatabase(psEntry, AddressOf onSavingData) = True Then
                    ExtMessageBox.Show(resInfo.GetMessage("柱状_保存成功"), Nothing, _
                                             MessageBoxButtons.OK, _
                                             MessageBoxIcon.Information)
                    ' After a successful save, the pile list is pointed at this site and its
                    ' search handler runs to refresh the list before its tab is shown.
                    txt_杭一覧_現場No.Text = 現場.現場No
                    btn_杭一覧_検索_Click(Nothing, Nothing)

                    dtbc_Main.SelectedTab = dtab_杭一覧

                    '' 上書き成功した
                    ret = True
                Else
                    ExtMessageBox.Show(resInfo.GetMessage("柱状_保存失敗"), Nothing, _
                                           MessageBoxButtons.OK, _
                                           MessageBoxIcon.Error)
                    ret = False
                End If
            Else
                ' Reached only through Cancel; none of the rows have been written.
                ExtMessageBox.Show(resInfo.GetMessage("柱状_保存中断"), Nothing, _
                                           MessageBoxButtons.OK, _
                                           MessageBoxIcon.Error)

                ret = False
            End If
        Finally
            '' 読込シートの並び順を戻す
            sort_読込シート(sht保存)
            ' The sheet order was restored just above. Redraw, the status text, the progress bar,
            ' the cursor and the form's Enabled state are put back here on every exit path,
            ' including exceptions.
            sht保存.Redraw = True
            stlbl_メッセージ.Text = ""

            stprg_進捗.Visible = False

            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try

        ' False for a cancel or a failed store, True only after StoreToDatabase succeeds.
        Return ret

    End Function


#End Region

End Class
