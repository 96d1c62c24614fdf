' Reads measurement data from a memory card into a read sheet, reacts to CF columnar buttons,
' saves the edited pile list, and edits the person-in-charge master. The memory-card path runs in
' this order: scan the card for readers, optionally correct them, ask whether to read every row or
' only the first, then read each reader, filter it, and append it as a colored, tagged sheet row.
' The pile-list and master save handlers share the same steps: commit the sheet edit, disable the
' form, show a wait cursor and stprg_進捗, call DataMediator, then restore the UI. The master sheets
' are refilled when their tab gets focus only while they are empty, and deletions are collected in
' m_担当者M until the next save.
Imports EMData
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Common
Imports NC2IO
Imports GrapeCity.Win.ElTabelleSheet

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "メモリカード"

    ''' <summary>
    ''' Clears both sheets, then fills s読込 with one row per reader that did not end in 不明なエラー. It
    ''' returns one error item for each read that ended in 問題あり, and the list is empty when nothing
    ''' went wrong or the user cancelled.
    ''' </summary>
    Private Function scanAndRep_メモリ(ByVal s読込 As Sheet, ByVal s保存 As Sheet) As List(Of NC2ErrorsList.ErrorItem)
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim res As ResMessage = ResMessage.GetObject
        Dim elist As New List(Of NC2ErrorsList.ErrorItem)

        ' The form stays disabled and both sheets stay unredrawn until the SkipLoop label, which
        ' every path through the method reaches unless an exception escapes.
        Me.Enabled = False
        Cursor = Cursors.WaitCursor
        stprg_進捗.Visible = True
        stprg_進捗.Minimum = 0
        stprg_進捗.Value = 0
        stlbl_メッセージ.Text = res.GetMessage("メモリ_スキャン中")
        s読込.Redraw = False
        s保存.Redraw = False
        ' Each scan replaces earlier results, so both sheets start with zero rows even when no
        ' data is found.
        s読込.MaxRows = 0
        s保存.MaxRows = 0

        Dim dev As New NC2DeviceExt(us.SerialPort)
        Dim nmc As New NC2MemoryCard(dev)

        nmc.Scan(AddressOf onReadingData)

        ' Correction only runs when the setting is on and the scan found at least one reader.
        If us.メモリカード読込不良補正 AndAlso nmc.DataReaders.Count > 0 Then
            nmc.Correct()
        End If

        Dim dr As List(Of NC2DataReader) = nmc.DataReaders
        If dr.Count = 0 Then
            ExtMessageBox.Show(res.GetMessage("メモリ_データなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            stprg_進捗.Minimum = 0
            stprg_進捗.Maximum = dr.Count
            stprg_進捗.Value = 0
            stlbl_メッセージ.Text = res.GetMessage("メモリ_データ読み込み中")

            ' Sums ResultNum × 0.1 over all readers and divides by 60, rounding up, to get the
            ' figure shown in the confirm message. For example, readers with 500, 200 and 0
            ' results give 50 + 20 + 0 = 70, and (70 + 59) \ 60 = 2.
            Dim m As Decimal = 0
            For Each rr As NC2DataReader In dr
                m += rr.ResultNum * 0.1
            Next
            m = (m + 59) \ 60
            Dim m2 As Boolean = False
            ' Yes reads every row with Read and No reads only the first row with ReadFirstRow.
            ' Cancel jumps to SkipLoop, so the device is never opened and the sheets stay empty.
            Select Case ExtMessageBox.Show(String.Format(res.GetMessage("メモリ_全読み確認"), m.ToString), Nothing, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Cancel
                    GoTo SkipLoop
                Case DialogResult.Yes
                    m2 = True
                Case DialogResult.No
                    m2 = False
            End Select

            Try
                ' The card checks run in a fixed order: inserted, power on, lock. If any step
                ' returns False, reading is skipped with no message, and the device is still
                ' closed afterwards.
                If Not dev.IsOpen Then
                    dev.Open()
                    If NC2Command.CheckCardInserted(dev) Then
                        If NC2Command.CardPowerOn(dev) Then
                            Try
                                If NC2Command.CardLock(dev) Then
                                    ' A low battery only shows an information message, and reading
                                    ' goes on.
                                    If Not NC2Command.CheckBattery(dev) Then
                                        ExtMessageBox.Show(res.GetMessage("メモリ_電池電圧低い"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If
                                    NC2Command.LEDGreen(dev)
                                    For Each rr As NC2DataReader In dr
                                        ' The progress Maximum is dr.Count, so the bar fills as
                                        ' the last reader is read. Switching Redraw on and then
                                        ' off repaints the rows added so far while keeping redraw
                                        ' off for the next insert, and DoEvents lets that repaint
                                        ' show.
                                        stprg_進捗.Value += 1
                                        s読込.Redraw = True
                                        s読込.Redraw = False
                                        Application.DoEvents()

                                        Dim rst As NC2DataReader.ReadResult
                                        If (m2) Then
                                            rst = rr.Read(dev)
                                        Else
                                            rst = rr.ReadFirstRow(dev)
                                        End If

                                        ' Only 問題あり adds an error item, and that row is still
                                        ' written to the sheet. 不明なエラー adds no error item and
                                        ' skips the row entirely.
                                        If rst = NC2DataReader.ReadResult.問題あり Then
                                            Dim ei As New NC2ErrorsList.ErrorItem
                                            ei.名前 = rr.Representation
                                            ei.理由 = rr.LastError
                                            elist.Add(ei)
                                        End If

                                        If rst = NC2DataReader.ReadResult.不明なエラー Then : Continue For : End If

                                        ' The pair keeps the raw reader in Original. If the filter
                                        ' returns a result, the sheet shows the filtered values
                                        ' and the row is later colored green.
                                        Dim p As New DataPair
                                        p.Original = rr

                                        'フィルタ実行
                                        Dim am As Boolean = False
                                        Dim fltr As New Filter
                                        p.Filtered = fltr.PassMemData(rr)
                                        If (Not p.Filtered Is Nothing) Then
                                            rr = p.Filtered
                                            am = True
                                        End If

                                        ' Appends at the end: MaxRows grows by one, then a row is
                                        ' inserted at the new last index.
                                        s読込.MaxRows += 1
                                        Dim row As Integer = s読込.MaxRows - 1
                                        s読込.InsertRow(row, 1)

                                        s読込(0, row).Text = rr.号棟
                                        s読込(1, row).Text = rr.杭番
                                        s読込(4, row).Text = rr.開始日
                                        s読込(5, row).Text = rr.開始時間
                                        s読込(6, row).Text = rr.深度
                                        s読込(7, row).Text = rr.フィード速度
                                        s読込(8, row).Text = rr.瞬時流量
                                        s読込(9, row).Text = rr.積算流量
                                        s読込(10, row).Text = rr.回転数
                                        s読込(11, row).Text = rr.積算回転数
                                        s読込(12, row).Text = rr.回転トルク
                                        s読込(14, row).Text = rr.圧入力
                                        ' Column 15 records the row's index at insertion, before
                                        ' the sort at the end. Column 16 holds the numeric
                                        ' ReadResult. Column 17 starts at 0 and is set to 1 only
                                        ' for problem rows.
                                        s読込(15, row).Text = row
                                        s読込(16, row).Text = CInt(rst).ToString
                                        s読込(18, row).Value = 0
                                        s読込(18, row).Tag = Nothing
                                        s読込(17, row).Value = 0

                                        ' Problem rows are shown in red and get the DataPair tag
                                        ' only when IgnoreError is set, so without that setting
                                        ' they carry no Tag. Rows without problems are always
                                        ' tagged.
                                        If rst = NC2DataReader.ReadResult.問題あり Then
                                            If us.IgnoreError Then
                                                s読込.Rows(row).Tag = p
                                            End If
                                            s読込.Rows(row).ForeColor = Color.Red
                                            s読込.Rows(row).DisabledForeColor = Color.Red
                                            s読込(17, row).Value = 1
                                        Else
                                            s読込.Rows(row).Tag = p
                                            If am Then
                                                s読込.Rows(row).ForeColor = Color.Green
                                                s読込.Rows(row).DisabledForeColor = Color.Green
                                            End If
                                        End If
                                    Next
                                    ' A short pause comes after the last read and before the LED
                                    ' is switched off.
                                    Threading.Thread.Sleep(200)
                                    NC2Command.LEDOff(dev)
                                End If
                                ' Power off and unlock are sent whenever power-on succeeded, also
                                ' when an exception ends the read.
                            Finally
                                NC2Command.CardPowerOff(dev)
                                NC2Command.CardUnlock(dev)
                            End Try
                        End If
                    End If
                End If
                ' On the normal path the device is closed here. If an exception is raised, the
                ' Catch shows its message and closes the device only if it is still open, after
                ' the inner Finally has already powered the card off and unlocked it.
                dev.Close()
            Catch ex As Exception
                ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                If dev.IsOpen Then dev.Close()
            End Try

            '柱状データは杭番解析をしないために杭番のカラムを消す
            s読込.Columns(13).Hidden = True
            s保存.Columns(13).Hidden = True
            s読込.Columns(12).Hidden = False
            s保存.Columns(12).Hidden = False

            ' Sorting happens after all rows are added, so the index in column 15 can differ from
            ' the row's final position.
            ElCommon.AutoResize(s読込, 0, 0)
            sort_読込シート(s読込)
        End If

' Both the Cancel jump and the normal path end here. This restores redraw, the status text, the
' progress bar, the cursor and the form.
SkipLoop:
        s保存.Redraw = True
        s読込.Redraw = True
        stlbl_メッセージ.Text = ""
        stprg_進捗.Visible = False
        Cursor = Cursors.Default
        Me.Enabled = True

        ElCommon.EscapeScrollbarBug(s読込)
        ElCommon.EscapeScrollbarBug(s保存)

        Return elist
    End Function
#End Region

#Region "CFカード"

#Region "CFカード 柱状"
    ''' <summary>
    ''' A Nothing result from scanAndRep_CF means the stored folder gave no usable list. In that
    ''' case FindLogFolder is tried. If it returns a different folder, that folder is saved to the
    ''' settings and the handler calls itself once more. The recursion stops when the found folder
    ''' equals the stored one or none is found, and then the user is asked to choose a folder. A
    ''' non-empty list shows an error and opens the error list.
    ''' </summary>
    Private Sub btn_CF柱状_表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_表示.Click
        Dim res As ResMessage = ResMessage.GetObject
        Dim us As UserSetting = UserSetting.GetObject(True)

        '規定のタブのCFの所にファイルがあればそこを、なければ最後に設定されたフォルダと言う形
        m_CF柱状.エラーファイル = scanAndRep_CF(sht_CF柱状_読込, sht_CF柱状_保存, us.CF読込先)
        If m_CF柱状.エラーファイル Is Nothing Then
            Dim flr As String = CFCard.FindLogFolder()
            If flr IsNot Nothing AndAlso flr <> us.CF読込先 Then
                us.CF読込先 = flr
                btn_CF柱状_表示_Click(sender, e)
                Exit Sub
            End If

            ExtMessageBox.Show(res.GetMessage("柱状_パスなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            btn_CF柱状_読込先_Click(Nothing, Nothing)
        Else
            If m_CF柱状.エラーファイル.Count > 0 Then
                ExtMessageBox.Show(res.GetMessage("柱状_エラー有り"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                btn_CF柱状_エラー一覧_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each add or delete handler re-enables DB save only while the save sheet has at least one
    ''' row.
    ''' </summary>
    Private Sub btn_CF柱状_追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_追加.Click
        add_保存シート(sht_CF柱状_読込, sht_CF柱状_保存, False)
        btn_CF柱状_DB保存.Enabled = (sht_CF柱状_保存.MaxRows > 0)
    End Sub

    Private Sub btn_CF柱状_全追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_全追加.Click
        addAll_保存シート(sht_CF柱状_読込, sht_CF柱状_保存, False)
        btn_CF柱状_DB保存.Enabled = (sht_CF柱状_保存.MaxRows > 0)
    End Sub

    Private Sub btn_CF柱状_削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_削除.Click
        del_保存シート(sht_CF柱状_読込, sht_CF柱状_保存, False)
        btn_CF柱状_DB保存.Enabled = (sht_CF柱状_保存.MaxRows > 0)
    End Sub

    Private Sub btn_CF柱状_全削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_全削除.Click
        delAll_保存シート(sht_CF柱状_読込, sht_CF柱状_保存, False)
        btn_CF柱状_DB保存.Enabled = (sht_CF柱状_保存.MaxRows > 0)
    End Sub

    Private Sub btn_CF柱状_カード情報_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_カード情報.Click
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim frm As New CFCardInfoForm(us.CF読込先)
        frm.ShowDialog()
    End Sub

    Private Sub btn_CF柱状_エラー一覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_エラー一覧.Click
        ' Shows whatever error list the last display click stored in m_CF柱状.エラーファイル.
        Dim frm As New CFErrorsListForm(m_CF柱状.エラーファイル)
        frm.btn_メモ帳で表示.Visible = True
        frm.ShowDialog()
    End Sub
#End Region
#End Region

#Region "杭一覧"

#Region "杭一覧 フォーム"

    ''' <summary>
    ''' Column visibility is applied only when a site is loaded, and the visible set depends on
    ''' whether current data exists.
    ''' </summary>
    Public Sub SetPileListsColumnsVisible()
        If (Not m_杭一覧.現場 Is Nothing) Then
            PileListsColumnsForm.Apply(sht_杭一覧, m_杭一覧.電流データ有り)
        End If
    End Sub

    ''' <summary>
    ''' Handles both settings buttons, and does nothing when no site is loaded. Only after OK are
    ''' the columns re-applied and the totals tab re-initialized.
    ''' </summary>
    Private Sub btn_杭一覧_項目設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_項目設定.Click, btn_杭一覧_項目設定2.Click
        If (m_杭一覧.現場 Is Nothing) Then : Exit Sub : End If

        Cursor = Cursors.WaitCursor
        If PileListsColumnsForm.ShowDialog(m_杭一覧.電流データ有り) = DialogResult.OK Then
            SetPileListsColumnsVisible()
            'シートの初期化処理(総量タブの行名,コンボボックスの設定)
            initializeTab_杭一覧_総量()
        End If
        Cursor = Cursors.Default
    End Sub
#End Region

#Region "現場検索"

#Region "現場検索 フォーム"
    Private Sub btn_現場検索_クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場検索_クリア.Click
        initializeTab_現場検索()
    End Sub
#End Region

#End Region

#Region "杭一欄(詳細)"

#Region "杭一欄(詳細) フォーム"

    ''' <summary>
    ''' Progress callback passed to SaveCharges. Maximum is set before Value so that a count above
    ''' the old maximum is not rejected by the progress bar.
    ''' </summary>
    Private Sub onSavingData(ByVal count As Integer, ByVal maxCount As Integer)
        stprg_進捗.Maximum = maxCount
        stprg_進捗.Value = count
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns False at the first failure and moves focus to the control or cell that caused it.
    ''' The checks run in order: site number present, then no duplicate site number, then every row
    ''' has a building (column 6) and a pile number (column 7).
    ''' </summary>
    Private Function saveCheck_杭一覧() As Boolean
        Dim res As ResMessage = ResMessage.GetObject

        If txt_杭一覧_現場No.Text.Trim.Length = 0 Then
            ExtMessageBox.Show(res.GetMessage("杭一覧_現場Noなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_杭一覧_現場No.Select()
            Return False
        End If

        ' The database is queried only when the site number has changed, so keeping the loaded
        ' number never matches the site itself.
        If m_杭一覧.現場.現場No.Trim <> txt_杭一覧_現場No.Text.Trim Then
            Dim dm As DataMediator = DataMediator.GetObject
            Dim f As List(Of Field) = dm.LoadFields_現場No(txt_杭一覧_現場No.Text.Trim)
            If f IsNot Nothing AndAlso f.Count > 0 Then
                ExtMessageBox.Show(res.GetMessage("杭一覧_同一現場No"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txt_杭一覧_現場No.Select()
                Return False
            End If
        End If

        With sht_杭一覧
            '号棟と杭番は必須
            For r As Integer = 0 To .MaxRows - 1
                Application.DoEvents()
                If .Item(6, r).Text.Trim.Length = 0 Then
                    ExtMessageBox.Show(res.GetMessage("杭一覧_号棟未入力"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    .ActivePosition = New Position(6, r)
                    Return False
                End If

                If .Item(7, r).Text.Trim.Length = 0 Then
                    ExtMessageBox.Show(res.GetMessage("杭一覧_杭番未入力"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    .ActivePosition = New Position(7, r)
                    Return False
                End If
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' For each row whose cell text differs from its Pile tag, copies that building and pile number
    ''' to the row whose Pile is p.PileLinked, stopping at the first match. For example, if row 2's
    ''' building is edited to "B", the linked pile's row also gets "B". Every row must carry a Pile
    ''' tag, and this has to run before the save loop writes the cell text into the tags, because
    ''' after that no difference would be found.
    ''' </summary>
    Private Sub sync_杭一欄_号棟杭番()
        'shtシートで未更新の号棟、杭番を更新
        With sht_杭一覧
            For row As Integer = 0 To .MaxRows - 1
                Dim p As Pile = .Rows(row).Tag
                If p.号棟.Trim <> .Item(6, row).Text.Trim OrElse p.杭番.Trim <> .Item(7, row).Text.Trim Then
                    For r_comp As Integer = 0 To .MaxRows - 1
                        If row = r_comp Then : Continue For : End If

                        Dim cp As Pile = .Rows(r_comp).Tag
                        If p.PileLinked Is cp Then
                            .Item(6, r_comp).Text = .Item(6, row).Text
                            .Item(7, r_comp).Text = .Item(7, row).Text
                            GoTo FindEnd
                        End If
                    Next
                End If
FindEnd:
            Next
        End With
    End Sub

    Private Sub btn_杭一覧_保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_保存.Click
        Dim res As ResMessage = ResMessage.GetObject
        Dim dm As DataMediator = DataMediator.GetObject

        '編集中データを確定する
        sht_杭一覧.EditState = False

        Me.Enabled = False
        Cursor = Cursors.WaitCursor

        stprg_進捗.Visible = True
        stprg_進捗.Minimum = 0
        stprg_進捗.Value = 0

        '入力チェック
        If Not saveCheck_杭一覧() Then
            ' A failed check skips the confirmation and the save, and goes straight to restoring
            ' the UI.
            GoTo throughEnd
        End If

        If ExtMessageBox.Show(res.GetMessage("杭一覧_保存確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            sync_杭一欄_号棟杭番()

            '現場データ作成
            Dim f As Field = m_杭一覧.現場.Clone
            f.現場No = txt_杭一覧_現場No.Text
            f.現場名 = txt_杭一覧_現場名.Text
            f.住所 = txt_杭一覧_住所.Text
            Dim ck As ComboBoxItem(Of Charge) = cbo_杭一覧_担当者名.SelectedItem
            If (ck Is Nothing) Then
                f.担当者ID = -1
                f.担当者名 = ""
            Else
                f.担当者ID = ck.Data.担当者ID
                f.担当者名 = ck.Data.名前
            End If
            f.施工開始日 = txt_杭一覧_施工開始日.Text
            f.施工終了日 = txt_杭一覧_施工終了日.Text
            f.セメント比重 = txt_杭一覧_セメント比重.Value
            f.配合比 = txt_杭一覧_配合比.Value
            f.羽根枚数 = nud_杭一覧_羽根枚数.Value
            f.備考 = txt_杭一覧_備考.Text
            Dim mk As ComboBoxItem(Of Model) = cbo_杭一覧_機種名.SelectedItem
            If mk Is Nothing Then
                f.機種ID = -1
                f.機種名 = ""
            Else
                f.機種ID = mk.Data.機種ID
                f.機種名 = mk.Data.機種名
            End If
            Dim ps As New List(Of Pile)
            With sht_杭一覧
                For r As Integer = 0 To .MaxRows - 1
                    'オリジナル(と連結している電流データ)への上書き(色々)
                    Dim pi As Pile = .Rows(r).Tag
                    pi.号棟 = .Item(6, r).Text
                    pi.杭番 = .Item(7, r).Text
                    '以下オリジナルへ上書き
                    pi.施工種別 = CInt(.Item(30, r).Value)
                    pi.目標深度 = CDec(.Item(20, r).Value)
                    pi.目標積算流量 = CDec(.Item(21, r).Value)
                    pi.セメント比重 = CDec(.Item(10, r).Value)
                    pi.配合比 = CDec(.Item(11, r).Value)
                    pi.羽根枚数 = CDec(.Item(12, r).Value)
                    ps.Add(pi)
                Next
            End With

            '保存
            If dm.EditFieldAndPiles(f, ps, m_杭一覧.削除した杭, Nothing) Then
                '保存成功
                ExtMessageBox.Show(res.GetMessage("杭一覧_保存成功"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                '再検索
                btn_杭一覧_検索_Click(Nothing, Nothing)
            Else
                ExtMessageBox.Show(res.GetMessage("杭一覧_保存失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
throughEnd:
        stprg_進捗.Visible = False
        Cursor = Cursors.Default
        Me.Enabled = True
    End Sub
#End Region

#End Region

#End Region

#Region "マスター"

#Region "担当者マスター"

    ''' <summary>
    ''' Rows with a blank name are neither saved nor deleted. Untagged rows become new Charge
    ''' objects, while tagged rows only get their name changed.
    ''' </summary>
    Private Sub btn_担当者M_保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_担当者M_保存.Click
        Dim res As ResMessage = ResMessage.GetObject

        If ExtMessageBox.Show(res.GetMessage("担当者M_保存確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            '編集中データを確定する
            sht_担当者M.EditState = False

            Me.Enabled = False
            Cursor = Cursors.WaitCursor

            stprg_進捗.Visible = True
            stprg_進捗.Minimum = 0
            stprg_進捗.Value = 0

            Dim dm As DataMediator = DataMediator.GetObject
            Dim cs As New List(Of Charge)
            With sht_担当者M
                For r As Integer = 0 To .MaxRows - 1
                    If .Item(0, r).Text.Trim.Length > 0 Then
                        Dim c As Charge
                        If .Rows(r).Tag Is Nothing Then
                            c = New Charge
                            c.名前 = .Item(0, r).Text
                        Else
                            c = .Rows(r).Tag
                            c.名前 = .Item(0, r).Text
                        End If
                        cs.Add(c)
                    End If
                Next
            End With
            ' On success, every person-in-charge combo is rebuilt. The pile-list combo is
            ' reselected by matching 担当者ID, and its save and undo buttons are both set back to the
            ' save button's earlier state, so rebuilding and reselecting leaves them unchanged.
            If dm.SaveCharges(cs, m_担当者M.削除した担当者, AddressOf onSavingData) Then
                'データ保存成功
                ExtMessageBox.Show(res.GetMessage("担当者M_保存成功"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                '表示再描画
                represent_担当者M()
                represent_担当者名コンボ(cbo_現場検索_担当者名)
                Dim ci As ComboBoxItem(Of Charge) = cbo_杭一覧_担当者名.SelectedItem
                Dim f As Boolean = btn_杭一覧_保存.Enabled
                represent_担当者名コンボ(cbo_杭一覧_担当者名)
                If ci IsNot Nothing Then
                    For Each item As ComboBoxItem(Of Charge) In cbo_杭一覧_担当者名.Items
                        If item.Data.担当者ID = ci.Data.担当者ID Then
                            cbo_杭一覧_担当者名.SelectedItem = item
                            Exit For
                        End If
                    Next
                End If
                btn_杭一覧_保存.Enabled = f
                btn_杭一覧_元に戻す.Enabled = f
                represent_担当者名コンボ(cbo_新タッチパネル_担当者名)
                represent_担当者名コンボ(cbo_CF柱状_担当者名)
                represent_担当者名コンボ(cbo_CF鋼管_担当者名)
                represent_担当者名コンボ(cbo_メモリ柱状_担当者名)
                represent_担当者名コンボ(cbo_メモリ鋼管_担当者名)
            Else
                'データ保存失敗
                ExtMessageBox.Show(res.GetMessage("担当者M_保存失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            stprg_進捗.Visible = False
            Cursor = Cursors.Default
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' When the selection is exactly one block of whole columns, the option dialog decides the
    ''' header argument and Cancel copies nothing. Any other selection is copied with True. Errors
    ''' are shown as a message, and the cursor is reset either way.
    ''' </summary>
    Private Sub btn_担当者M_コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_担当者M_コピー.Click, mnu_担当者M_コピー.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim rs As Range() = sht_担当者M.GetBlocks
            If rs.Length = 1 AndAlso rs(0).RangeStyle = RangeStyle.ColumnReference Then
                If CopyOptionForm.ShowDialog = DialogResult.OK Then
                    TELVOTOR.LanriVik.Common.ElTabelle.SpreadEmulate.Copy(sht_担当者M, Not CopyOptionForm.chk_withHeader.Checked, False)
                End If
            Else
                TELVOTOR.LanriVik.Common.ElTabelle.SpreadEmulate.Copy(sht_担当者M, True, False)
            End If
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btn_担当者M_貼り付け_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_担当者M_貼り付け.Click, mnu_担当者M_貼り付け.Click
        Cursor = Cursors.WaitCursor
        TELVOTOR.LanriVik.Common.ElTabelle.SpreadEmulate.Paste(sht_担当者M, False, False)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Always appends after the last row and marks the new row's header with "*", unlike the insert
    ''' handler.
    ''' </summary>
    Private Sub btn_担当者M_行追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_担当者M_行追加.Click, mnu_担当者M_行追加.Click
        With sht_担当者M
            .Redraw = False
            .MaxRows += 1
            Dim row As Integer = .MaxRows - 1
            .InsertRow(row, 1)
            .RowHeaders(row).Caption = "*"
            .ActivePosition = New Position(0, row)
            .Select()
            .Redraw = True
            btn_担当者M_保存.Enabled = True
            btn_担当者M_クリア.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Inserts at the active row. With no active row it inserts at the last row's index, so with 3
    ''' rows the new row goes at index 2, ahead of the old last row. With an empty sheet -1 becomes
    ''' 0.
    ''' </summary>
    Private Sub btn_担当者M_行挿入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_担当者M_行挿入.Click, mnu_担当者M_行挿入.Click
        Dim row As Integer = sht_担当者M.ActivePosition.Row
        If row = -1 Then
            row = sht_担当者M.MaxRows - 1
            If row = -1 Then
                row = 0
            End If
        End If
        With sht_担当者M
            .Redraw = False
            .MaxRows += 1
            .InsertRow(row, 1)
            .ActivePosition = New Position(0, row)
            .Select()
            .Redraw = True
            btn_担当者M_保存.Enabled = True
            btn_担当者M_クリア.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Blocks are visited last to first and rows bottom to top, so removing a row never shifts the
    ''' indexes of rows still to be visited. Untagged rows are simply removed. Tagged rows are first
    ''' checked for use, and an unused one is queued in 削除した担当者 for the next save.
    ''' </summary>
    Private Sub btn_担当者M_行削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_担当者M_行削除.Click, mnu_担当者M_行削除.Click
        If sht_担当者M.MaxRows = 0 Then : Exit Sub : End If

        Dim rs As Range() = sht_担当者M.GetBlocks
        If rs.Length = 0 Then : Exit Sub : End If

        Dim res As ResMessage = ResMessage.GetObject
        If ExtMessageBox.Show(res.GetMessage("施工データ_行削除確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> DialogResult.Yes Then
            Exit Sub
        Else
            For i As Integer = rs.Length - 1 To 0 Step -1
                Dim rF As Integer = rs(i).BottomRow
                For r As Integer = rF To rs(i).TopRow Step -1
                    If Not sht_担当者M.Rows(r).Tag Is Nothing Then
                        '決定済みファイルで使われている場合削除を許可しない
                        If DataMediator.GetObject.UsedCharge(sht_担当者M.Rows(r).Tag) Then
                            ExtMessageBox.Show(res.GetMessage("担当者M_既に使われている"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Stopping here leaves rows already removed in this pass removed and
                            ' still listed for deletion, and the save and clear buttons are
                            ' enabled.
                            btn_担当者M_保存.Enabled = True
                            btn_担当者M_クリア.Enabled = True
                            Exit Sub
                        Else
                            m_担当者M.削除した担当者.Add(sht_担当者M.Rows(r).Tag)
                        End If
                    End If
                    With sht_担当者M
                        .Redraw = False
                        .RemoveRow(r, 1)
                        .MaxRows -= 1
                        .Redraw = True
                    End With
                Next
            Next
            btn_担当者M_保存.Enabled = True
            btn_担当者M_クリア.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the master only while the sheet is empty, so unsaved edits survive switching tabs, but
    ''' a sheet emptied by deletes is reloaded.
    ''' </summary>
    Private Sub tab_担当者M_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtbc_担当者登録.GotFocus
        If sht_担当者M.MaxRows = 0 Then
            represent_担当者M()
        End If
    End Sub

#End Region

#Region "機種マスター"
    ''' <summary>
    ''' Same empty-sheet rule as the person-in-charge tab, applied to the model master.
    ''' </summary>
    Private Sub tab_機種M_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtbc_機種登録.GotFocus
        If sht_機種M.MaxRows = 0 Then
            represent_機種M()
        End If
    End Sub

#End Region

#End Region

End Class
