' Loads pile-construction records into two spreadsheet views on the main form, either from one
' exported touch-panel data file or from a directory of CF card files, and returns the read
' problems it finds for the caller to show. Both loaders follow the same sequence: lock the form
' and suspend sheet redraw, clear both sheets, read each record with its optional section, class
' and other companion data, and append one row per accepted record to the read sheet. After the
' loop they hide one of the torque/current columns, sort, and restore the form. Each accepted row
' keeps a DataPair (original and filtered data) in its row Tag and the companion readers in cell
' Tags, so later code can reach them through the sheet. A shared progress bar moves one step per
' record, and Application.DoEvents keeps the UI painting while the form stays disabled.
Imports System.IO
Imports TELVOTOR.LanriVik.Common
Imports EMData
Imports NC2IO

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Reads one touch-panel export file at path, fills the site fields from its header, and
    ''' appends one row per pile to s読込. fname is used only as the label in error items and in
    ''' column 22. Returns the list of read problems, which is empty rather than Nothing when the
    ''' file cannot be parsed.
    ''' </summary>
    Private Function scanAndRep_CF新タッチパネルデータ(ByVal s読込 As GrapeCity.Win.ElTabelleSheet.Sheet, ByVal s保存 As GrapeCity.Win.ElTabelleSheet.Sheet, ByVal path As String, ByVal fname As String) As List(Of CFErrorsListForm.ErrorItem)
        ' Disabling the form blocks user input while the DoEvents calls below let paint messages
        ' through; both return paths re-enable it.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim dm As DataMediator = DataMediator.GetObject()
        Dim setting As UserSetting = UserSetting.GetObject(True)
        Dim ResMessage As ResMessage = ResMessage.GetObject()

        Dim errlist As New List(Of CFErrorsListForm.ErrorItem)
        Dim WithElectricCurrent As Boolean = False

        '全部の表示 
        stprg_進捗.Visible = True
        stprg_進捗.Minimum = 0
        stprg_進捗.Value = 0


        ' Redraw is suspended for the bulk fill and restored on both return paths. Both sheets are
        ' emptied so that repeated loads do not pile up rows, although only s読込 is filled here.
        s読込.Redraw = False
        s保存.Redraw = False
        s読込.MaxRows = 0
        s保存.MaxRows = 0

        '2016/03/11 今までのWinFormAppバージョンはGZip.Compressしてるので
        '徐々に切り替えますよう
        Dim IsZipped As Boolean = False
        ' A file that begins with the two characters "H," is treated as plain text, and anything
        ' else is assumed to be GZip-compressed. If the file cannot be opened here, the exception
        ' is swallowed and IsZipped stays False, so the raw path goes straight to the parser.
        Try
            Using fr As New StreamReader(path)
                Dim rstr(2) As Char
                fr.Read(rstr, 0, 2)
                If (rstr(0) = "H"c AndAlso rstr(1) = ","c) Then
                    IsZipped = False
                Else
                    IsZipped = True
                End If
            End Using
        Catch ex As Exception

        End Try

        Dim real_path As String = path
        Dim d As StoreDataEntry = Nothing
        ' Compressed input is expanded into a temporary file. The Finally block deletes it whether
        ' parsing succeeds or throws, and comparing real_path with path is how it knows a temp
        ' file was made.
        Try
            If (IsZipped) Then
                real_path = System.IO.Path.GetTempFileName()
                GZip.Decompress(path, real_path)
            End If

            d = StoreDataEntry.FromEM2007and2013File(real_path)
        Finally
            If (real_path <> path) Then
                File.Delete(real_path)
            End If
        End Try
        ' A file the parser cannot read produces no error entry; the UI is restored and an empty
        ' list is returned.
        If (d Is Nothing) Then
            s保存.Redraw = True
            s読込.Redraw = True
            stprg_進捗.Visible = False
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Return errlist

        End If
        ' Progress counts piles, one step per PileAndResults entry, including entries that later
        ' get no row.
        stprg_進捗.Maximum = d.PilesAndResults.Count

        '現場情報
        txt_新タッチパネル_現場名.Text = d.Field.現場名
        txt_新タッチパネル_備考.Text = d.Field.備考
        txt_新タッチパネル_施工開始日.Text = d.Field.施工開始日
        txt_新タッチパネル_施工終了日.Text = d.Field.施工終了日
        txt_新タッチパネル_住所.Text = d.Field.住所
        ' Numeric header values are copied only when positive, so a zero or negative value leaves
        ' whatever the control already showed.
        If d.Field.配合比 > 0 Then
            txt_新タッチパネル_配合比.Value = d.Field.配合比
        End If

        If d.Field.セメント比重 > 0 Then
            txt_新タッチパネル_セメント比重.Value = d.Field.セメント比重
        End If

        If d.Field.羽根枚数 > 0 Then
            nud_新タッチパネル_羽根枚数.Value = d.Field.羽根枚数
        End If

        ' For each pile the main reader always runs. Each companion reader (section, class,
        ' auto-operation columnar, class settings, multilayer) runs only when the pile carries
        ' that data and, for some, when the matching user setting is on. A companion that is not
        ' read stays Nothing with result 問題なし, so it never blocks the row.
        For Each pr As PileAndResults In d.PilesAndResults
            Dim cf As GiTouchPanelFile
            cf = New GiTouchPanelFile(pr)
            Dim result As GiTouchPanelFile.ReadResult = cf.Read()

            ' Overwritten for every pile, so the column visibility chosen after the loop follows
            ' the last pile read.
            WithElectricCurrent = cf.WithElectricCurrent

            ' Only 問題あり is logged. 不明なエラー adds no error entry, but for the main, section and class
            ' readers it drops the pile from the sheet further down.
            If (result = GiTouchPanelFile.ReadResult.問題あり) Then
                'エラーリストに追加
                Dim eitem As New CFErrorsListForm.ErrorItem
                eitem.ファイル名 = fname
                eitem.理由 = cf.LastError
                eitem.行数 = cf.LastErrorRow
                errlist.Add(eitem)
            End If

            'Section
            Dim sec As GiTouchPanelSecFile
            Dim sec_result As GiTouchPanelSecFile.ReadResult

            sec = Nothing
            sec_result = GiTouchPanelSecFile.ReadResult.問題なし
            If setting.SectionDataEnabled AndAlso pr.SectionData IsNot Nothing Then
                sec = New GiTouchPanelSecFile(pr)
                sec_result = sec.Read()
                If (sec_result = GiTouchPanelSecFile.ReadResult.問題あり) Then
                    'エラーリストに追加
                    Dim eitem As New CFErrorsListForm.ErrorItem
                    eitem.ファイル名 = fname
                    eitem.理由 = sec.LastError
                    eitem.行数 = sec.LastErrorRow
                    errlist.Add(eitem)
                End If
            End If

            'クラス
            Dim cls As GiTouchPanelClassFile
            Dim cls_result As GiTouchPanelClassFile.ReadResult


            cls = Nothing
            cls_result = GiTouchPanelClassFile.ReadResult.問題なし
            If setting.ClassDataEnabled AndAlso pr.ClassDatas IsNot Nothing Then
                cls = New GiTouchPanelClassFile(pr)
                cls_result = cls.Read()
                If (cls_result = GiTouchPanelClassFile.ReadResult.問題あり) Then
                    'エラーリストに追加
                    Dim eitem As New CFErrorsListForm.ErrorItem
                    eitem.ファイル名 = fname
                    eitem.理由 = cls.LastError
                    eitem.行数 = cls.LastErrorRow
                    errlist.Add(eitem)
                End If
            End If

            '自動運転柱状
            Dim ocf As GiTouchPanelAutoOCFile
            Dim ocf_result As GiTouchPanelAutoOCFile.ReadResult

            ocf = Nothing
            ocf_result = GiTouchPanelAutoOCFile.ReadResult.問題なし
            ' The auto-operation columnar reader is gated by the section setting, not by a setting
            ' of its own.
            If setting.SectionDataEnabled AndAlso pr.AutoOperationColumnar IsNot Nothing Then
                ocf = New GiTouchPanelAutoOCFile(pr)
                ocf_result = ocf.Read()
                If (ocf_result = GiTouchPanelAutoOCFile.ReadResult.問題あり) Then
                    'エラーリストに追加
                    Dim eitem As New CFErrorsListForm.ErrorItem
                    eitem.ファイル名 = fname
                    eitem.理由 = ocf.LastError
                    eitem.行数 = ocf.LastErrorRow
                    errlist.Add(eitem)
                End If
            End If

            Dim ccsf As GiTouchPanelClassSettingFile
            Dim ccsf_result As GiTouchPanelClassSettingFile.ReadResult
            ccsf = Nothing
            ccsf_result = GiTouchPanelClassSettingFile.ReadResult.問題なし
            If pr.ClassSettings IsNot Nothing Then
                ccsf = New GiTouchPanelClassSettingFile(pr)
                ccsf_result = ccsf.Read()
                If (ccsf_result = GiTouchPanelClassSettingFile.ReadResult.問題あり) Then
                    'エラーリストに追加
                    Dim eitem As New CFErrorsListForm.ErrorItem
                    eitem.ファイル名 = fname
                    eitem.理由 = ccsf.LastError
                    eitem.行数 = ccsf.LastErrorRow
                    errlist.Add(eitem)
                End If
            End If

            Dim cmf As GiTouchPanelMultilayerFile
            Dim cmf_result As GiTouchPanelMultilayerFile.ReadResult
            cmf = Nothing
            cmf_result = GiTouchPanelMultilayerFile.ReadResult.問題なし
            If pr.MultilayerDatas IsNot Nothing Then
                cmf = New GiTouchPanelMultilayerFile(pr)
                cmf_result = cmf.Read()
                If (cmf_result = GiTouchPanelMultilayerFile.ReadResult.問題あり) Then
                    'エラーリストに追加
                    Dim eitem As New CFErrorsListForm.ErrorItem
                    eitem.ファイル名 = fname
                    eitem.理由 = cmf.LastError
                    eitem.行数 = cmf.LastErrorRow
                    errlist.Add(eitem)
                End If
            End If


            'データ行追加
            If result = GiTouchPanelFile.ReadResult.不明なエラー OrElse _
                sec_result = GiTouchPanelSecFile.ReadResult.不明なエラー OrElse _
                cls_result = GiTouchPanelClassFile.ReadResult.不明なエラー Then
                '何もしない
            Else
                ' Reached only when none of the main, section or class readers returned 不明なエラー;
                ' the results of the other three readers are not checked for this.
                Dim pair As New DataPair
                ' A pile with any other revision gets no row, although its read problems were
                ' already added to errlist above.
                If (pr.Pile.Revision = 1) Then '最新リビジョン（=1)だけを使う)
                    pair.Original = cf

                    Dim fr1 As Boolean = False
                    Dim dataFilter As New Filter
                    ' The filter returns either a filtered copy or Nothing. When a copy exists,
                    ' the displayed values come from it, the pair keeps both versions, and fr1
                    ' later colours the row green.
                    pair.Filtered = dataFilter.PassGiTouchPanelFile(cf)
                    If (pair.Filtered IsNot Nothing) Then
                        cf = pair.Filtered
                        fr1 = True
                    End If

                    Dim rowid As Integer
                    'データ行追加
                    With s読込
                        'データ行追加
                        .MaxRows += 1
                        rowid = .MaxRows - 1
                        .InsertRow(rowid, 1)

                        '加工ファイル
                        .Item(0, rowid).Text = cf.号棟
                        .Item(1, rowid).Text = cf.杭番
                        .Item(2, rowid).Text = cf.開始日
                        .Item(3, rowid).Text = cf.開始時間
                        .Item(4, rowid).Text = Pile.fun施工種別(cf.施工種別)
                        .Item(5, rowid).Text = cf.深度
                        .Item(6, rowid).Text = cf.フィード速度
                        .Item(7, rowid).Text = cf.瞬時流量
                        .Item(8, rowid).Text = cf.積算流量
                        .Item(9, rowid).Text = cf.回転数
                        .Item(10, rowid).Text = cf.積算回転数
                        .Item(11, rowid).Text = cf.回転トルク
                        .Item(12, rowid).Text = cf.電流
                        .Item(13, rowid).Text = cf.圧入力
                        ' Column 14 stores the load order and column 15 the numeric ReadResult.
                        ' Column 22 shows the source label and keeps the full file path in its
                        ' Tag.
                        .Item(14, rowid).Text = rowid
                        .Item(15, rowid).Text = result
                        .Item(22, rowid).Text = fname
                        .Item(22, rowid).Tag = path
                        ' A companion cell holds 1, with the reader in its Tag, when the reader
                        ' exists, and 0 otherwise. When that reader reported 問題あり, the cell is
                        ' filled only under IgnoreError; otherwise it stays empty and no companion
                        ' data is attached to the row. Columns: 17 section, 18 class, 19
                        ' multilayer, 20 auto-operation columnar, 21 class settings.
                        If (sec_result = GiTouchPanelSecFile.ReadResult.問題あり) Then
                            If setting.IgnoreError Then
                                .Item(17, rowid).Value = IIf(sec Is Nothing, 0, 1)
                                .Item(17, rowid).Tag = sec
                            End If
                        Else
                            .Item(17, rowid).Value = IIf(sec Is Nothing, 0, 1)
                            .Item(17, rowid).Tag = sec
                        End If

                        If (cls_result = GiTouchPanelClassFile.ReadResult.問題あり) Then
                            If setting.IgnoreError Then
                                .Item(18, rowid).Value = IIf(cls Is Nothing, 0, 1)
                                .Item(18, rowid).Tag = cls
                            End If
                        Else
                            .Item(18, rowid).Value = IIf(cls Is Nothing, 0, 1)
                            .Item(18, rowid).Tag = cls
                        End If

                        If (ocf_result = GiTouchPanelAutoOCFile.ReadResult.問題あり) Then
                            If setting.IgnoreError Then
                                .Item(20, rowid).Value = IIf(ocf Is Nothing, 0, 1)
                                .Item(20, rowid).Tag = ocf
                            End If
                        Else
                            .Item(20, rowid).Value = IIf(ocf Is Nothing, 0, 1)
                            .Item(20, rowid).Tag = ocf
                        End If

                        If (ccsf_result = GiTouchPanelClassSettingFile.ReadResult.問題あり) Then
                            If setting.IgnoreError Then
                                .Item(21, rowid).Value = IIf(ccsf Is Nothing, 0, 1)
                                .Item(21, rowid).Tag = ccsf
                            End If
                        Else
                            .Item(21, rowid).Value = IIf(ccsf Is Nothing, 0, 1)
                            .Item(21, rowid).Tag = ccsf
                        End If

                        If (cmf_result = GiTouchPanelMultilayerFile.ReadResult.問題あり) Then
                            If setting.IgnoreError Then
                                .Item(19, rowid).Value = IIf(cmf Is Nothing, 0, 1)
                                .Item(19, rowid).Tag = cmf
                            End If
                        Else
                            .Item(19, rowid).Value = IIf(cmf Is Nothing, 0, 1)
                            .Item(19, rowid).Tag = cmf
                        End If


                        ' Column 16 flags a problem row with 1. Only main, section and class
                        ' problems count here; problems from the other three readers are listed in
                        ' errlist but do not turn the row red.
                        .Item(16, rowid).Value = 0
                        If (result = GiTouchPanelFile.ReadResult.問題あり OrElse _
                             sec_result = GiTouchPanelSecFile.ReadResult.問題あり OrElse _
                             cls_result = GiTouchPanelClassFile.ReadResult.問題あり) Then
                            ' Without IgnoreError, a problem row is shown in red but gets no
                            ' DataPair in its Tag, so code that reads row Tags finds nothing for
                            ' it.
                            If setting.IgnoreError Then
                                .Rows(rowid).Tag = pair
                            End If

                            .Rows(rowid).ForeColor = Color.Red
                            .Rows(rowid).DisabledForeColor = Color.Red
                            .Item(16, rowid).Value = 1
                        Else
                            .Rows(rowid).Tag = pair
                            If (fr1) Then
                                .Rows(rowid).ForeColor = Color.Green
                                .Rows(rowid).DisabledForeColor = Color.Green
                            End If
                        End If
                    End With
                End If
            End If
            ' Advanced for every pile, whether or not it got a row, so the bar ends at its
            ' Maximum.
            stprg_進捗.Value += 1
            Application.DoEvents()
        Next

        ' In this layout, columns 11 and 12 hold torque and current. Only one of them is shown,
        ' current when the data has it, and both sheets get the same setting so they stay aligned.
        s読込.Columns(12).Hidden = (Not WithElectricCurrent)
        s読込.Columns(11).Hidden = WithElectricCurrent

        s保存.Columns(12).Hidden = (Not WithElectricCurrent)
        s保存.Columns(11).Hidden = WithElectricCurrent

        'シート設定
        ElCommon.AutoResize(s読込, 0, 0)

        ' Both sheets are sorted by the touch-panel sort settings, unlike the CF loader, which
        ' sorts only the read sheet.
        m_新タッチパネル柱状.並替画面.Sort(s読込)
        m_新タッチパネル柱状.並替画面.Sort(s保存)

        s保存.Redraw = True
        s読込.Redraw = True

        '進捗バー非表示
        stprg_進捗.Visible = False
        Me.Cursor = Cursors.Default
        Me.Enabled = True

        ElCommon.EscapeScrollbarBug(s読込)
        ElCommon.EscapeScrollbarBug(s保存)

        Return errlist
    End Function

    ''' <summary>
    ''' Reads every file that CFCard lists for the directory path and appends one row per file to
    ''' s読込. Each file is paired with section and class files from the sibling folders SAMP02 and
    ''' SAMP06. Returns Nothing, not an empty list, when the directory does not exist; in that case
    ''' the progress bar and sheets are left untouched.
    ''' </summary>
    Private Function scanAndRep_CF(ByVal s読込 As GrapeCity.Win.ElTabelleSheet.Sheet, ByVal s保存 As GrapeCity.Win.ElTabelleSheet.Sheet, ByVal path As String) As List(Of CFErrorsListForm.ErrorItem)
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim setting As UserSetting = UserSetting.GetObject(True)
        Dim errlist As New List(Of CFErrorsListForm.ErrorItem)

        Dim WithElectricCurrent As Boolean = False

        '全部の表示 
        If Not Directory.Exists(path) Then
            '存在しないので返す
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Return Nothing
        End If

        stprg_進捗.Visible = True
        stprg_進捗.Minimum = 0
        stprg_進捗.Value = 0


        s読込.Redraw = False
        s保存.Redraw = False
        s読込.MaxRows = 0
        s保存.MaxRows = 0


        '未処理ファイルを集める
        Dim cfc As New CFCard(path)
        ' Scan fills cfc.FileList; the choice of which files to list is made inside CFCard.
        cfc.Scan()

        Dim fls As List(Of String) = cfc.FileList
        Dim sec_path As String = ""
        ' GetDirectoryName gives the parent of path, so the section folder is a sibling: for
        ' C:\data\cards the section files are looked up in C:\data\SAMP02. If that step throws,
        ' the path itself is used.
        Try
            sec_path = IO.Path.GetDirectoryName(path)
            sec_path = IO.Path.Combine(sec_path, "SAMP02")
        Catch ex As Exception
            sec_path = path
        End Try

        ' The class folder is derived the same way, as the sibling SAMP06.
        Dim cls_path As String = ""
        Try
            cls_path = IO.Path.GetDirectoryName(path)
            cls_path = IO.Path.Combine(cls_path, "SAMP06")
        Catch ex As Exception
            cls_path = path
        End Try

        ' Progress counts files, one step each.
        stprg_進捗.Maximum = fls.Count

        For Each fname As String In fls
            Dim cf As New CFCardFile(fname)
            Dim result As CFCardFile.ReadResult = cf.Read()

            ' As in the touch-panel loader, the last file read decides which of the torque/current
            ' columns is shown.
            WithElectricCurrent = cf.WithElectricCurrent

            If (result = CFCardFile.ReadResult.問題あり) Then
                'エラーリストに追加
                Dim eitem As New CFErrorsListForm.ErrorItem
                eitem.ファイル名 = cf.FileName
                eitem.理由 = cf.LastError
                eitem.行数 = cf.LastErrorRow
                errlist.Add(eitem)
            End If

            'Section
            Dim sec As CFSECFile
            Dim sec_result As CFSECFile.ReadResult

            sec = Nothing
            sec_result = CFSECFile.ReadResult.問題なし
            ' Section data is read only when both the section feature and its CF-specific setting
            ' are on. The companion file name is derived from the main file's name, and a missing
            ' file is not an error: it just leaves sec as Nothing.
            If setting.SectionDataEnabled AndAlso setting.CFSEC読込する Then
                Dim f As String = CFSECFile.GuessFromZLFileName(IO.Path.GetFileName(fname))

                f = IO.Path.Combine(sec_path, f)
                If (File.Exists(f)) Then
                    sec = New CFSECFile(f)
                    sec_result = sec.Read()
                    If (sec_result = CFSECFile.ReadResult.問題あり) Then
                        'エラーリストに追加
                        Dim eitem As New CFErrorsListForm.ErrorItem
                        eitem.ファイル名 = sec.FileName
                        eitem.理由 = sec.LastError
                        eitem.行数 = sec.LastErrorRow
                        errlist.Add(eitem)
                    End If
                End If
            End If

            'クラス
            Dim cls As CFClassFile
            Dim cls_result As CFClassFile.ReadResult


            cls = Nothing
            cls_result = CFClassFile.ReadResult.問題なし
            ' Class data follows the same rule, with the file looked up under cls_path.
            If setting.ClassDataEnabled AndAlso setting.CFClass読込する Then
                Dim f As String = CFClassFile.GuessFromZLFileName(IO.Path.GetFileName(fname))


                f = IO.Path.Combine(cls_path, f)
                If (File.Exists(f)) Then
                    cls = New CFClassFile(f)
                    cls_result = cls.Read()
                    If (cls_result = CFClassFile.ReadResult.問題あり) Then
                        'エラーリストに追加
                        Dim eitem As New CFErrorsListForm.ErrorItem
                        eitem.ファイル名 = cls.FileName
                        eitem.理由 = cls.LastError
                        eitem.行数 = cls.LastErrorRow
                        errlist.Add(eitem)
                    End If
                End If
            End If

            'データ行追加
            If result = CFCardFile.ReadResult.不明なエラー OrElse _
                sec_result = CFSECFile.ReadResult.不明なエラー OrElse _
                cls_result = CFClassFile.ReadResult.不明なエラー Then
                '何もしない
            Else
                ' Unlike the touch-panel loader, there is no revision check here. Every file whose
                ' main, section and class results are not 不明なエラー gets a row, showing the filtered
                ' copy when the filter returns one.
                Dim pair As New DataPair
                pair.Original = cf
                Dim fr1 As Boolean = False
                Dim dataFilter As New Filter
                pair.Filtered = dataFilter.PassCardFile(cf)
                If (pair.Filtered IsNot Nothing) Then
                    cf = pair.Filtered
                    fr1 = True
                End If
                Dim rowid As Integer
                'データ行追加
                With s読込
                    'データ行追加
                    .MaxRows += 1
                    rowid = .MaxRows - 1
                    .InsertRow(rowid, 1)

                    '加工ファイル
                    .Item(0, rowid).Text = cf.号棟
                    .Item(1, rowid).Text = cf.杭番
                    ' Column 2 shows the part type as text: 底部, 壁部, or なし for any other value.
                    ' From 深度 onward, the columns therefore sit one index higher than in the
                    ' touch-panel layout.
                    If (cf.種別 = ExecutionResult.施工部分種別.底部) Then
                        .Item(2, rowid).Text = "底部"
                    ElseIf (cf.種別 = ExecutionResult.施工部分種別.壁部) Then
                        .Item(2, rowid).Text = "壁部"
                    Else
                        .Item(2, rowid).Text = "なし"

                    End If
                    .Item(3, rowid).Text = cf.現場名
                    .Item(4, rowid).Text = cf.開始日
                    .Item(5, rowid).Text = cf.開始時間
                    .Item(6, rowid).Text = cf.深度
                    .Item(7, rowid).Text = cf.フィード速度
                    .Item(8, rowid).Text = cf.瞬時流量
                    .Item(9, rowid).Text = cf.積算流量
                    .Item(10, rowid).Text = cf.回転数
                    .Item(11, rowid).Text = cf.積算回転数
                    .Item(12, rowid).Text = cf.回転トルク
                    .Item(13, rowid).Text = cf.電流
                    .Item(14, rowid).Text = cf.圧入力
                    ' Column 15 stores the load order, 16 the numeric ReadResult, and 20 the bare
                    ' file name with the full path kept in its Tag.
                    .Item(15, rowid).Text = rowid
                    .Item(16, rowid).Text = result
                    .Item(20, rowid).Text = IO.Path.GetFileName(cf.FileName)
                    .Item(20, rowid).Tag = cf.FileName
                    ' Same companion-cell rule as the touch-panel loader, with column 18 for
                    ' section and 19 for class.
                    If (sec_result = CFSECFile.ReadResult.問題あり) Then
                        If setting.IgnoreError Then
                            .Item(18, rowid).Value = IIf(sec Is Nothing, 0, 1)
                            .Item(18, rowid).Tag = sec
                        End If
                    Else
                        .Item(18, rowid).Value = IIf(sec Is Nothing, 0, 1)
                        .Item(18, rowid).Tag = sec
                    End If

                    If (cls_result = CFClassFile.ReadResult.問題あり) Then
                        If setting.IgnoreError Then
                            .Item(19, rowid).Value = IIf(cls Is Nothing, 0, 1)
                            .Item(19, rowid).Tag = cls
                        End If
                    Else
                        .Item(19, rowid).Value = IIf(cls Is Nothing, 0, 1)
                        .Item(19, rowid).Tag = cls
                    End If

                    ' Column 17 is the problem flag in this layout. The red/green colouring and
                    ' row-Tag rules match the touch-panel loader.
                    .Item(17, rowid).Value = 0
                    If (result = CFCardFile.ReadResult.問題あり OrElse _
                         sec_result = CFSECFile.ReadResult.問題あり OrElse _
                         cls_result = CFClassFile.ReadResult.問題あり) Then

                        If setting.IgnoreError Then
                            .Rows(rowid).Tag = pair
                        End If
                        .Rows(rowid).ForeColor = Color.Red
                        .Rows(rowid).DisabledForeColor = Color.Red
                        .Item(17, rowid).Value = 1
                    Else
                        .Rows(rowid).Tag = pair
                        If (fr1) Then
                            .Rows(rowid).ForeColor = Color.Green
                            .Rows(rowid).DisabledForeColor = Color.Green
                        End If
                    End If
                End With
            End If
            stprg_進捗.Value += 1
            Application.DoEvents()
        Next
        ' Torque and current sit in columns 12 and 13 in this layout.
        s読込.Columns(13).Hidden = (Not WithElectricCurrent)
        s読込.Columns(12).Hidden = WithElectricCurrent

        s保存.Columns(13).Hidden = (Not WithElectricCurrent)
        s保存.Columns(12).Hidden = WithElectricCurrent

        'シート設定
        ElCommon.AutoResize(s読込, 0, 0)

        ' Only the read sheet is sorted here.
        sort_読込シート(s読込)

        s保存.Redraw = True
        s読込.Redraw = True

        '進捗バー非表示
        stprg_進捗.Visible = False
        Me.Cursor = Cursors.Default
        Me.Enabled = True

        ElCommon.EscapeScrollbarBug(s読込)
        ElCommon.EscapeScrollbarBug(s保存)

        Return errlist
    End Function


    ''' <summary>
    ''' Progress callback taking the current count and the total. Maximum is set before Value so
    ''' that a count above the previous Maximum is not assigned out of range, and DoEvents lets the
    ''' bar repaint during a long read.
    ''' </summary>
    Private Sub onReadingData(count As Integer, maxCount As Integer)
        Me.stprg_進捗.Maximum = maxCount
        Me.stprg_進捗.Value = count
        Application.DoEvents()
    End Sub

End Class
