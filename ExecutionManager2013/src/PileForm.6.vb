Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Common.ElTabelle
Imports TELVOTOR.LanriVik.Control

Partial Public Class PileForm

    ' 貼り付けや行操作でまとめて値が変わる間は、行ごとの再計算をしない
    Private m_一括編集 As Boolean

#Region "メインツールバー"

    Private Sub btn_閉じる_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_閉じる.Click
        Me.Close()
    End Sub

    Private Sub btn_Up_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Up.Click
        If Not confirmUnsaved() Then Exit Sub
        If m_upButtonDownDelegate IsNot Nothing Then m_upButtonDownDelegate(Me)
    End Sub

    Private Sub btn_Down_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Down.Click
        If Not confirmUnsaved() Then Exit Sub
        If m_downButtonDownDelegate IsNot Nothing Then m_downButtonDownDelegate(Me)
    End Sub

    Private Sub btn_グラフとデータ表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_グラフとデータ表示.Click
        setDisplayMode(0)
    End Sub

    Private Sub btn_データ表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_データ表示.Click
        setDisplayMode(1)
    End Sub

    Private Sub btn_グラフ表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_グラフ表示.Click
        setDisplayMode(2)
    End Sub

    ''' <summary>各タブの上下（データとグラフ）の表示を切り替える（0:両方 1:データ 2:グラフ）</summary>
    Private Sub setDisplayMode(ByVal mode As Integer)
        m_表示形式 = mode
        For Each spl As SplitContainer In New SplitContainer() {spl_施工, spl_区間, spl_階層, spl_多層}
            spl.Panel1Collapsed = False
            spl.Panel2Collapsed = False
            If mode = 1 Then spl.Panel2Collapsed = True
            If mode = 2 Then spl.Panel1Collapsed = True
        Next
        btn_グラフとデータ表示.Checked = (mode = 0)
        btn_データ表示.Checked = (mode = 1)
        btn_グラフ表示.Checked = (mode = 2)
    End Sub

    ''' <summary>帳票項目設定。OK なら施工データの表示とグラフを設定に合わせ直す</summary>
    Private Sub btn_項目_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_項目.Click
        Dim mode As PileRepSettingsForm.OpenMode = PileRepSettingsForm.OpenMode.施工データ
        If tbc_main.SelectedTab Is tab_区間 Then
            mode = PileRepSettingsForm.OpenMode.区間グラフ
        ElseIf tbc_main.SelectedTab Is tab_階層 Then
            mode = PileRepSettingsForm.OpenMode.階層グラフ
        End If
        Dim withCurrent As Boolean = (m_pile IsNot Nothing AndAlso m_pile.電流データ有り = Pile.電流.あり)
        Using f As New PileRepSettingsForm
            If f.ShowDialog(mode, withCurrent) <> DialogResult.OK Then Exit Sub
        End Using
        Dim us As UserSetting = UserSetting.GetObject(True)
        grp_施工_データ_区間指定.Visible = us.データ_区間指定積算流量 Or us.データ_区間指定積算回転数
        If m_pile Is Nothing Then Exit Sub
        _disableSheetValueChanged = True
        PileRepSettingsForm.Apply_Tab_施工データ(sht_施工, m_pile)
        _disableSheetValueChanged = False
        create_施工グラフ()
        create_区間グラフ()
        represent_階層()
    End Sub

    Private Sub tbc_main_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbc_main.SelectedIndexChanged
        ' グラフは表示するときに描く
        For Each pic As PictureBox In New PictureBox() {pic_施工, pic_区間, pic_階層, pic_多層}
            pic.Invalidate()
        Next
    End Sub

#End Region

#Region "施工データ 編集"

    Private Sub btn_施工_データ編集開始_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ編集開始.Click
        startEdit()
    End Sub

    Private Sub btn_施工_データ_コピー_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ_コピー.Click, mnu_データ_コピー.Click, mnu_データ_読取_コピー.Click
        SpreadEmulate.Copy(sht_施工)
    End Sub

    Private Sub btn_施工_データ_貼り付け_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ_貼り付け.Click, mnu_データ_貼り付け.Click
        If Not m_editing Then Exit Sub
        ' While this flag is True, sht_施工_ValueChanged still marks each changed row but skips the
        ' per-cell afterEdit, so a paste over many cells triggers only the single afterEdit call
        ' below.
        m_一括編集 = True
        SpreadEmulate.Paste(sht_施工, True)
        m_一括編集 = False
        afterEdit()
    End Sub

    Private Sub btn_施工_行追加_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_行追加.Click, mnu_行追加.Click
        If Not m_editing Then Exit Sub
        m_一括編集 = True
        ' The new row is appended at the end and filled from the row before it. When the sheet
        ' held no rows before, MaxRows - 2 is -1, so initNewRow falls back to setting only 号棟 and
        ' 杭番 from the pile.
        RowOperation.addRow(sht_施工)
        initNewRow(sht_施工.MaxRows - 1, sht_施工.MaxRows - 2)
        m_一括編集 = False
        afterEdit()
    End Sub

    Private Sub btn_施工_行挿入_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_行挿入.Click, mnu_行挿入.Click
        If Not m_editing Then Exit Sub
        ' ActivePosition.Row can be negative when no cell is active, so it is clamped to 0. The
        ' new row at that index is then filled from row + 1. For example, active row 5 copies row
        ' 6 into row 5.
        Dim row As Integer = Math.Max(sht_施工.ActivePosition.Row, 0)
        m_一括編集 = True
        RowOperation.insertRow(sht_施工)
        initNewRow(row, row + 1)
        m_一括編集 = False
        afterEdit()
    End Sub

    Private Sub btn_施工_行削除_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_行削除.Click, mnu_行削除.Click
        If Not m_editing Then Exit Sub
        ' The row count is compared before and after deleting, so a delete that removes nothing
        ' leaves the data unchanged. Removed rows can no longer be marked through markChanged, so
        ' the update flag is set directly.
        Dim before As Integer = sht_施工.MaxRows
        m_一括編集 = True
        RowOperation.deleteRow(sht_施工)
        m_一括編集 = False
        If sht_施工.MaxRows <> before Then
            m_update_stateER.NeedUpdate = True
            afterEdit()
        End If
    End Sub

    ''' <summary>新しい行に隣の行（from）の値を写し、変更の印を付ける</summary>
    Private Sub initNewRow(ByVal row As Integer, ByVal from As Integer)
        ' Indexes outside the sheet are ignored, so callers may pass positions computed from
        ' MaxRows without checking them.
        If row < 0 OrElse row >= sht_施工.MaxRows Then Exit Sub
        ' The values are copied below but the row Tag is not, so the new row never carries the Tag
        ' of the row it was copied from.
        sht_施工.Rows(row).Tag = Nothing
        ' The source must be a different row that exists. In any other case only the pile
        ' identifiers are written and the other columns keep whatever the insert left there.
        If from >= 0 AndAlso from < sht_施工.MaxRows AndAlso from <> row Then
            For c As Integer = 0 To sht_施工.MaxColumns - 1
                sht_施工.Item(c, row).Value = sht_施工.Item(c, from).Value
            Next
        Else
            sht_施工.Item(COL_施工.号棟, row).Value = m_pile.号棟
            sht_施工.Item(COL_施工.杭番, row).Value = m_pile.杭番
        End If
        markChanged(row)
    End Sub

    Private Sub sht_施工_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles sht_施工.ValueChanged
        ' Three cases are ignored: changes the code makes itself (the flag is set around
        ' Apply_Tab_施工データ), changes made before the form has finished loading, and changes made
        ' outside edit mode.
        If _disableSheetValueChanged OrElse Not m_loaded OrElse Not m_editing Then Exit Sub
        markChanged(e.Position.Row)
        If Not m_一括編集 Then afterEdit()
    End Sub

    ''' <summary>ダブルクリックした行をグラフの選択点にする</summary>
    Private Sub sht_施工_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles sht_施工.CellNotify
        If e.Name = CellNotifyEvents.DoubleClick Then
            selectRow(e.Position.Row)
        End If
    End Sub

    ''' <summary>クリックした行をグラフの選択点にする。右クリックはその行へ移る（複数セルの選択中は除く）</summary>
    Private Sub sht_施工_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sht_施工.MouseDown
        Dim hit As Range = Nothing
        ' HitTest fills hit with the cell under the pointer. Clicks on headers or other areas
        ' return early, so they never move the graph selection point.
        If sht_施工.HitTest(New Point(e.X, e.Y), hit) <> SheetArea.Cells Then Exit Sub
        If e.Button = MouseButtons.Right Then
            ' A right-click moves the active cell only when every selection block is a single
            ' cell. This keeps a multi-cell selection intact for the context-menu copy and paste.
            Dim oneCell As Boolean = True
            For Each rng As Range In sht_施工.GetBlocks(BlocksType.Selection)
                If rng.ColumnCount > 1 OrElse rng.RowCount > 1 Then oneCell = False
            Next
            If oneCell Then sht_施工.ActivePosition = New Position(hit.LeftColumn, hit.TopRow)
        End If
        selectRow(hit.TopRow)
    End Sub

    ''' <summary>グラフの選択点の行を変える</summary>
    Private Sub selectRow(ByVal row As Integer)
        ' Clicking the same row again does nothing, so the graph is not rebuilt needlessly.
        ' m_lastSelectedRowInSheet is read by createGraphImage when it draws the selection point.
        If row = m_lastSelectedRowInSheet Then Exit Sub
        m_lastSelectedRowInSheet = row
        ' The backbuffer is discarded only while the selection point is shown. Otherwise the graph
        ' does not depend on the selected row.
        If chk_施工_グラフ選択点.Checked Then
            resetBackbuffer(m_graphBackbufferER, pic_施工)
        End If
    End Sub

    ''' <summary>
    ''' 時間一括：選択した範囲の最初と最後の行の日時の間を、途中の行に等間隔で割り振る。
    ''' </summary>
    Private Sub btn_施工_時間一括_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_時間一括.Click
        If Not m_editing Then Exit Sub
        Dim blocks() As Range = sht_施工.GetBlocks()
        If blocks.Length = 0 Then Exit Sub
        ' Only the first selection block is used. A negative TopRow is clamped to 0, and a
        ' BottomRow outside the sheet becomes the last row.
        Dim top As Integer = Math.Max(blocks(0).TopRow, 0)
        Dim bottom As Integer = blocks(0).BottomRow
        If bottom < 0 OrElse bottom >= sht_施工.MaxRows Then bottom = sht_施工.MaxRows - 1
        ' At least one row must lie between top and bottom. For example, top 3 and bottom 5
        ' rewrites only row 4, while top 3 and bottom 4 rewrites nothing.
        If bottom - top < 2 Then Exit Sub
        Dim rm As ResMessage = ResMessage.GetObject()
        Dim t0, t1 As DateTime
        ' The 日付 and 時間 cells are joined with a space and parsed with the current culture. If
        ' either end fails to parse, that cell is flagged and nothing is changed.
        If Not DateTime.TryParse(CStr(sht_施工.Item(COL_施工.日付, top).Value) & " " & CStr(sht_施工.Item(COL_施工.時間, top).Value), t0) Then
            invalidCell(COL_施工.時間, top, "施工データ_誤り_時間")
            Exit Sub
        End If
        If Not DateTime.TryParse(CStr(sht_施工.Item(COL_施工.日付, bottom).Value) & " " & CStr(sht_施工.Item(COL_施工.時間, bottom).Value), t1) Then
            invalidCell(COL_施工.時間, bottom, "施工データ_誤り_時間")
            Exit Sub
        End If
        If ExtMessageBox.Show(rm.GetMessage("施工データ_編集_連続値確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Exit Sub
        End If
        m_一括編集 = True
        ' Each inner row gets t0 plus span × (r − top) / (bottom − top), rounded to whole seconds.
        ' For example, 10:00:00 to 10:00:10 with top 0 and bottom 3 gives row 1 10:00:03 (3.33 s)
        ' and row 2 10:00:07 (6.67 s). If the bottom time is earlier than the top time, the times
        ' decrease down the rows.
        Dim span As Double = (t1 - t0).TotalSeconds
        For r As Integer = top + 1 To bottom - 1
            Dim t As DateTime = t0.AddSeconds(Math.Round(span * (r - top) / (bottom - top)))
            ' The invariant culture keeps "/" and ":" as separators whatever the user's locale is.
            sht_施工.Item(COL_施工.日付, r).Value = t.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
            sht_施工.Item(COL_施工.時間, r).Value = t.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            markChanged(r)
        Next
        m_一括編集 = False
        afterEdit()
    End Sub

    ''' <summary>表示深度間隔で表示する行に背景色を付ける（編集中は行を隠さないため）</summary>
    Private Sub btn_施工_指定間隔_背景色_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_指定間隔_背景色.Click
        If m_pile Is Nothing Then Exit Sub
        Dim prm As ERRepInterval.Param = getERRepParam()
        ' 全深度表示 is forced off so that the interval filter applies even when the settings ask to
        ' show every depth.
        prm.全深度表示 = False
        ' getPass gives one flag per sheet row, indexed by r below. A True flag means the row is
        ' filtered out, so it keeps the default colour, and rows that stay visible get LightCyan.
        Dim pass As List(Of Boolean) = getPass(sheetToExecutionResults(False), prm)
        ' Drawing is switched off while every cell's colour changes and switched back on once at
        ' the end.
        sht_施工.Redraw = False
        For r As Integer = 0 To sht_施工.MaxRows - 1
            setRowBackColor(r, If(pass(r), Color.Empty, Color.LightCyan))
        Next
        sht_施工.Redraw = True
    End Sub

    Private Sub btn_施工_指定間隔_クリア_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_指定間隔_クリア.Click
        sht_施工.Redraw = False
        For r As Integer = 0 To sht_施工.MaxRows - 1
            setRowBackColor(r, Color.Empty)
        Next
        sht_施工.Redraw = True
    End Sub

    Private Sub setRowBackColor(ByVal row As Integer, ByVal c As Color)
        For col As Integer = 0 To sht_施工.MaxColumns - 1
            sht_施工.Item(col, row).BackColor = c
        Next
    End Sub

    Private Sub btn_施工_施工データを保存_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_施工データを保存.Click
        ' The two save buttons differ only in the first argument passed to save_施工データ.
        save_施工データ(True, True)
    End Sub

    Private Sub btn_施工_データ_未編集保存_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ_未編集保存.Click
        save_施工データ(False, True)
    End Sub

#End Region

#Region "施工データ 最大値"

    Private Sub btn_施工_データ_最大値_深度_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ_最大値_深度.Click
        jumpToMax(COL_施工.深度, txt_施工_データ_最大値_深度.Value)
    End Sub

    Private Sub btn_施工_データ_最大値_積算流量_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ_最大値_積算流量.Click
        jumpToMax(COL_施工.積算流量, txt_施工_データ_最大値_積算流量.Value)
    End Sub

    Private Sub btn_施工_データ_最大値_積算回転数_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ_最大値_積算回転数.Click
        jumpToMax(COL_施工.積算回転数, txt_施工_データ_最大値_積算回転数.Value)
    End Sub

    Private Sub btn_施工_データ_最大値_回転トルク_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ_最大値_回転トルク.Click
        jumpToMax(COL_施工.回転トルク, txt_施工_データ_最大値_回転トルク.Value)
    End Sub

    Private Sub btn_施工_データ_最大値_圧入力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ_最大値_圧入力.Click
        jumpToMax(COL_施工.圧入力, txt_施工_データ_最大値_圧入力.Value)
    End Sub

    ''' <summary>
    ''' 最大値の行へ移る。杭の最大値と同じ値の最初の行、無ければその列で一番大きい最初の行。
    ''' </summary>
    Friend Function jumpToMax(ByVal col As COL_施工, ByVal value As Decimal) As Integer
        ' The loop stops at the first numeric cell equal to value. Until then it tracks the first
        ' row holding the strictly largest value. For example, values 3, 7, 7 with value 5 give
        ' row 1. Empty or non-numeric cells are skipped, and if none are numeric it returns -1 and
        ' nothing moves.
        Dim found As Integer = -1
        Dim maxRow As Integer = -1
        Dim maxValue As Decimal = Decimal.MinValue
        For r As Integer = 0 To sht_施工.MaxRows - 1
            Dim d As Decimal? = cellDecimal(sht_施工.Item(col, r))
            If Not d.HasValue Then Continue For
            If d.Value = value Then
                found = r
                Exit For
            End If
            If d.Value > maxValue Then
                maxValue = d.Value
                maxRow = r
            End If
        Next
        If found < 0 Then found = maxRow
        If found >= 0 Then
            ' The tab switches to 施工 first so the jump is visible even when it is called from
            ' another tab.
            tbc_main.SelectedTab = tab_施工
            sht_施工.ActivePosition = New Position(col, found)
            selectRow(found)
        End If
        Return found
    End Function

#End Region

#Region "施工データ 表示深度間隔"

    ''' <summary>表示深度間隔の条件の入力を、表示深度間隔が有効な間だけ使えるようにする</summary>
    Private Sub change_表示深度間隔有効()
        Dim enabled As Boolean = chk_施工_データ_表示深度間隔.Checked
        For Each ctl As System.Windows.Forms.Control In New System.Windows.Forms.Control() {rdo_施工_データ_開始位置基準, rdo_施工_データ_0m基準, _
                num_施工_データ_表示深度間隔, chk_施工_データ_深度頂点, btn_施工_データ_頂点表示設定, _
                chk_施工_データ_深度間隔_対象外, num_施工_データ_深度間隔_対象外_cm, chk_施工_任意データ, chk_施工_開始終了データ}
            ctl.Enabled = enabled
        Next
    End Sub

    ''' <summary>表示深度間隔の条件が変わったら設定に残し、行の表示を合わせ直す</summary>
    Private Sub 表示深度間隔_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles chk_施工_データ_表示深度間隔.CheckedChanged, _
            rdo_施工_データ_開始位置基準.CheckedChanged, num_施工_データ_表示深度間隔.ValueChanged, chk_施工_データ_深度頂点.CheckedChanged, _
            chk_施工_データ_深度間隔_対象外.CheckedChanged, num_施工_データ_深度間隔_対象外_cm.ValueChanged, _
            chk_施工_任意データ.CheckedChanged, chk_施工_開始終了データ.CheckedChanged, rdo_施工_柱状.CheckedChanged
        ' The enabled state is updated even before loading finishes, so the initial control states
        ' follow the checkbox. Settings are written only after m_loaded, so filling the controls
        ' during load does not write back to the settings.
        change_表示深度間隔有効()
        If Not m_loaded Then Exit Sub
        With UserSetting.GetObject(True)
            .深度間隔_有効 = chk_施工_データ_表示深度間隔.Checked
            .深度間隔 = CInt(num_施工_データ_表示深度間隔.Value)
            ' 深度間隔_開始位置 stores True when the 0 m base is chosen and False for the start-position
            ' base.
            .深度間隔_開始位置 = rdo_施工_データ_0m基準.Checked
            .深度間隔_頂点表示 = chk_施工_データ_深度頂点.Checked
            .深度間隔_対象外 = chk_施工_データ_深度間隔_対象外.Checked
            .深度間隔_対象外_cm = CInt(num_施工_データ_深度間隔_対象外_cm.Value)
            .深度間隔_任意データ = chk_施工_任意データ.Checked
            .深度間隔_開始終了データ = chk_施工_開始終了データ.Checked
        End With
        ' The calculated columns are recomputed before the interval is applied, so the display
        ' uses current values.
        calc_計算列()
        apply_表示深度間隔()
    End Sub

    Private Sub num_施工_データ_区間指定間隔_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles num_施工_データ_区間指定間隔.ValueChanged
        If Not m_loaded Then Exit Sub
        UserSetting.GetObject(True).区間指定間隔 = CInt(num_施工_データ_区間指定間隔.Value)
        calc_計算列()
    End Sub

    ''' <summary>頂点表示の閾値（深度差分）を設定する</summary>
    Private Sub btn_施工_データ_頂点表示設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ_頂点表示設定.Click
        ' The button's Location is converted to screen coordinates through the group box, so the
        ' dialog opens over the button.
        Dim pos As Point = grp_施工_データ_表示深度間隔.PointToScreen(btn_施工_データ_頂点表示設定.Location)
        Using f As New PileDepthRepForm
            f.StartPosition = FormStartPosition.Manual
            f.Location = pos
            If f.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The threshold is saved only when the dialog returns OK. It is saved even without a
            ' pile, in which case only the recalculation is skipped.
            UserSetting.GetObject(True).深度間隔_頂点表示閾値 = CInt(f.txt_深度差分.Value)
        End Using
        If m_pile Is Nothing Then Exit Sub
        calc_計算列()
        apply_表示深度間隔()
    End Sub

    Private Sub chk_施工_グラフ選択点_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_施工_グラフ選択点.CheckedChanged
        If Not m_loaded Then Exit Sub
        UserSetting.GetObject(True).グラフ_選択点表示 = chk_施工_グラフ選択点.Checked
        resetBackbuffer(m_graphBackbufferER, pic_施工)
    End Sub

#End Region

#Region "施工データ ファイル"

    ''' <summary>元のCSV（ZL形式）ファイルを作る</summary>
    Private Sub btn_施工_データ_元CSVデータ生成_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_データ_元CSVデータ生成.Click
        If m_pile Is Nothing Then Exit Sub
        ' The dialog proposes the fixed name ZL00001.CSV, and the user may change it.
        Using sfd As New SaveFileDialog With {.Filter = "CSV (*.csv)|*.csv", .FileName = "ZL00001.CSV"}
            If sfd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Try
                Dim zl As New ZLFile
                ' The data comes from the current sheet, not from stored results, so unsaved edits
                ' are included. Any exception is shown to the user instead of being raised.
                zl.Generate(sfd.FileName, m_pile, sheetToExecutionResults(False))
                stlbl_メッセージ.Text = sfd.FileName
            Catch ex As Exception
                ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    Private Sub btn_施工_旧データ入出力_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_旧データ入出力.ButtonClick
        ' Clicking the main part of the split button opens the same drop-down as its arrow.
        btn_施工_旧データ入出力.ShowDropDown()
    End Sub

    ''' <summary>旧施工管理システムの編集データ形式で書き出す</summary>
    Private Sub mnu_施工_旧施工管理システム編集データ形式で出力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_施工_旧施工管理システム編集データ形式で出力.Click
        If m_pile Is Nothing Then Exit Sub
        ' The proposed file name is the trimmed 号棟 and 杭番 joined by "_".
        Using sfd As New SaveFileDialog With {.Filter = "CSV (*.csv)|*.csv|All (*.*)|*.*", .FileName = m_pile.号棟.Trim() & "_" & m_pile.杭番.Trim() & ".csv"}
            If sfd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            If writeOldWorkFile(sfd.FileName) Then
                ExtMessageBox.Show(ResMessage.GetObject().GetMessage("施工データ_旧データ出力完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
    End Sub

    Friend Function writeOldWorkFile(ByVal fileName As String) As Boolean
        Dim owf As New OldWorkFile
        owf.LoadFromMemory(m_pile, sheetToExecutionResults(False))
        Return owf.SaveToFileEdited(fileName, True)
    End Function

    ''' <summary>旧施工管理システムの編集データ形式を読み込み、施工データを置き換える（編集中）</summary>
    Private Sub mnu_施工_旧施工管理システム編集データ形式で入力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_施工_旧施工管理システム編集データ形式で入力.Click
        ' Importing replaces the sheet contents, so it is allowed only in edit mode and only after
        ' the user confirms.
        If Not m_editing Then Exit Sub
        Dim rm As ResMessage = ResMessage.GetObject()
        Using ofd As New OpenFileDialog With {.Filter = "CSV (*.csv)|*.csv|All (*.*)|*.*"}
            If ofd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            If ExtMessageBox.Show(rm.GetMessage("施工データ_旧データ取り込み確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Exit Sub
            End If
            readOldWorkFile(ofd.FileName)
        End Using
    End Sub

    Friend Function readOldWorkFile(ByVal fileName As String) As Boolean
        Dim owf As New OldWorkFile
        ' If loading fails, the function returns False without any message here.
        If Not owf.LoadFromFileEdited(fileName, True) Then Return False
        ' When the file's 号棟 or 杭番 differs from the open pile's (compared after trimming), a
        ' second confirmation is needed before the import goes ahead.
        If owf.Summary.号棟.Trim() <> m_pile.号棟.Trim() OrElse owf.Summary.杭番.Trim() <> m_pile.杭番.Trim() Then
            If ExtMessageBox.Show(ResMessage.GetObject().GetMessage("施工データ_旧データ取り込み確認2"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Return False
            End If
        End If
        ' The sheet is replaced, then every row is marked changed so that a later save writes the
        ' whole imported data.
        represent_施工データ(owf.GenExecutionResults(m_pile))
        For r As Integer = 0 To sht_施工.MaxRows - 1
            markChanged(r)
        Next
        create_施工グラフ()
        Return True
    End Function

#End Region

#Region "区間・階層・多層 データ"

    Private Sub btn_区間_データ_コピー_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_区間_データ_コピー.Click, mnu_区間_コピー.Click
        SpreadEmulate.Copy(sht_区間)
    End Sub

    Private Sub mnu_区間_貼付_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_区間_貼付.Click
        If Not m_editing Then Exit Sub
        m_一括編集 = True
        SpreadEmulate.Paste(sht_区間, True)
        m_一括編集 = False
        ' After a section paste the graph is rebuilt once. The NeedUpdate flag was already set by
        ' each ValueChanged call during the paste.
        create_区間グラフ()
    End Sub

    Private Sub sht_区間_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles sht_区間.ValueChanged
        If _disableSheetValueChanged OrElse Not m_loaded OrElse Not m_editing Then Exit Sub
        ' The update flag is set on every change, including bulk ones. Only the graph rebuild
        ' waits until the paste is finished.
        m_update_stateSection.NeedUpdate = True
        If Not m_一括編集 Then create_区間グラフ()
    End Sub

    Private Sub txt_区間_空掘長_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txt_区間_空掘長.Click
        txt_区間_空掘長.SelectAll()
    End Sub

    Private Sub btn_階層_データ_コピー_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_階層_データ_コピー.Click
        SpreadEmulate.Copy(sht_階層)
    End Sub

    Private Sub mnu_階層_コピー_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_階層_コピー.Click
        ' The context menu copies the edit-sheet version of the 階層 data, while the toolbar button
        ' copies the display sheet.
        SpreadEmulate.Copy(sht_階層_編集用)
    End Sub

    Private Sub mnu_階層_貼付_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_階層_貼付.Click
        If Not m_editing Then Exit Sub
        m_一括編集 = True
        SpreadEmulate.Paste(sht_階層_編集用, True)
        m_一括編集 = False
        ' After a paste, the edit sheet is converted to the class setting before the multilayer
        ' table that depends on it is rebuilt.
        sheetToClassSetting()
        represent_多層()
    End Sub

    ''' <summary>階層設定を書き換えたら保存が必要になり、それを使う多層の表を作り直す</summary>
    Private Sub sht_階層_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles sht_階層.ValueChanged, sht_階層_編集用.ValueChanged
        If _disableSheetValueChanged OrElse Not m_loaded OrElse Not m_editing Then Exit Sub
        m_update_stateClass.NeedUpdate = True
        If Not m_一括編集 Then
            sheetToClassSetting()
            represent_多層()
        End If
    End Sub

    Private Sub btn_多層_データ_コピー_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_多層_データ_コピー.Click
        SpreadEmulate.Copy(sht_多層)
    End Sub

#End Region

End Class
