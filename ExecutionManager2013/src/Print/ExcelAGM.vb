' Builds a multi-sheet Excel report of pile execution data into a caller-supplied C1XLBook. Create
' first collects the Revision 100 piles into two parallel buffers and loads execution results and
' section data for both. It then thins one buffer's results by the user's depth-interval settings.
' Next it adds, in order, a pile list sheet, a summary sheet, one detail sheet per pile and graph
' sheets of up to four piles each, reporting progress from 0 to 100 through the optional
' OnSavingData callback. The summary, detail and graph sheets read pile and building numbers from
' the list sheet by Excel formulas, so that sheet's name and row layout must stay as written.
Imports ExecutionManager2013.Graph.Old2
Imports C1.C1Excel
Imports C1.Win.C1Command
Imports TELVOTOR.LanriVik.Control

Namespace Print

    ''' <summary>
    ''' Create clears both pile buffers on entry, so each call rebuilds them from the pile list
    ''' given to the constructor; options are read from CreateOption while the sheets are built.
    ''' </summary>
    Public NotInheritable Class ExcelAGM
        ''' <summary>
        ''' Chooses the image kind for graphs: when it is Imaging.Metafile, graphs are drawn as
        ''' metafiles against _refdc, and any other type gives bitmaps.
        ''' </summary>
        Private _graphImageType As Type
        ''' <summary>
        ''' Reference device context, passed only to metafile creation in create_グラフ_apile.
        ''' </summary>
        Private _refdc As IntPtr
        ''' <summary>
        ''' _field supplies the site name printed on every sheet and 羽根枚数 for the summary's rotation
        ''' column; _piles is the unfiltered input that Create filters by revision.
        ''' </summary>
        Private _field As Field
        Private _piles As List(Of Pile)
        Private _excelBook As C1XLBook

        ''' <summary>
        ''' Buffer whose execution results are thinned by the depth-interval settings in Create;
        ''' only the per-pile detail sheets read it.
        ''' </summary>
        Private _pilesBuffer_表示深度間隔適用 As New List(Of PileAndResults)
        ''' <summary>
        ''' Unthinned buffer of the same piles in the same order; the list, summary and graph sheets
        ''' read it, and its indexes match the list sheet's data rows, which the label formulas on
        ''' other sheets rely on.
        ''' </summary>
        Private _pilesBuffer As New List(Of PileAndResults)
        ''' <summary>
        ''' Earliest parsed start time among Revision 100 piles, printed as the drawing date on the
        ''' sheets; it stays DateTime.MaxValue when no start time parses.
        ''' </summary>
        Private _excutionDateTime As DateTime

        ''' <summary>
        ''' Pixel size of each graph image; the picture shape in create_グラフ_apile repeats 950 and
        ''' 475 as literals, so change both together.
        ''' </summary>
        Private Const GraphImageWidth As Integer = 950
        Private Const GraphImageHeight As Integer = 475

        ''' <summary>
        ''' Its 号棟Enabled and AGMGraphEnabled flags are read while Create runs, so callers set them
        ''' before calling Create.
        ''' </summary>
        Private _createOption As New ExcelAGMCreateOption
        Public ReadOnly Property CreateOption As ExcelAGMCreateOption
            Get
                Return _createOption
            End Get
        End Property

        ''' <summary>
        ''' Stores the arguments only; no data is loaded and no sheet is added until Create.
        ''' </summary>
        Public Sub New(ByVal graphImageType As Type, _
                       ByVal refdc As IntPtr, _
                       ByVal field As Field, _
                       ByVal piles As List(Of Pile), _
                       ByVal excelBook As C1XLBook)
            _graphImageType = graphImageType
            _refdc = refdc
            _field = field
            _piles = piles
            _excelBook = excelBook
        End Sub

#Region "フォーマット、スタイル"
        ''' <summary>
        ''' Pads 号棟 and 杭番 values for list cells and detail sheet names; formulas on the other
        ''' sheets re-read those list cells through TEXT with a four-digit pattern.
        ''' </summary>
        Private Function format_杭番(ByVal s As String)
            Return StringProcessor.FillChar(s, 4, "0"c, True)
        End Function

        ''' <summary>
        ''' Fixed two decimals, e.g. 1.5 becomes "1.50".
        ''' </summary>
        Private Function format_少数固定2桁(ByVal d As Decimal) As String
            Return d.ToString("F2")
        End Function

        ''' <summary>
        ''' Fonts and border weights shared by every style built in this class; outer lines are Thin
        ''' and inner lines Hair.
        ''' </summary>
        Private _fontTitle As New Font("ＭＳ 明朝", 14)
        Private _fontHeader As New Font("ＭＳ 明朝", 10)
        Private _fontColumnHeader As New Font("ＭＳ 明朝", 10)
        Private _fontColumnHeaderSub As New Font("ＭＳ 明朝", 9)
        Private _fontCell As New Font("ＭＳ 明朝", 10)
        Private _borderLineOuter As XLLineStyleEnum = XLLineStyleEnum.Thin
        Private _borderLineInner As XLLineStyleEnum = XLLineStyleEnum.Hair


        ''' <summary>
        ''' Returns a centred cell style with all four borders drawn: each True side gets the outer
        ''' Thin line and each False side the inner Hair line, so grid cells always keep their inner
        ''' lines. Callers pass the row-position flag as the top argument, e.g.
        ''' generateStyleCell(True, nCurRow = 0, False, nCurRow = 49) gives column 0 a thin left
        ''' edge, a thin top on a page's first row and a thin bottom on its 50th.
        ''' </summary>
        Private Function generateStyleCell(ByVal left As Boolean, _
                                           ByVal top As Boolean, _
                                           ByVal right As Boolean, _
                                           ByVal bottom As Boolean) As XLStyle
            Return New XLStyle(_excelBook) With {.Font = _fontCell, _
                                                 .AlignHorz = XLAlignHorzEnum.Center, _
                                                 .BorderLeft = IIf(left, _borderLineOuter, _borderLineInner), _
                                                 .BorderTop = IIf(top, _borderLineOuter, _borderLineInner), _
                                                 .BorderRight = IIf(right, _borderLineOuter, _borderLineInner), _
                                                 .BorderBottom = IIf(bottom, _borderLineOuter, _borderLineInner)}
        End Function

        ''' <summary>
        ''' Same as generateStyleCell except that False sides get no border at all; the summary
        ''' sheet uses it to draw only the outer page frame on cells that have no style yet.
        ''' </summary>
        Private Function generateStyleBorder(ByVal left As Boolean, _
                                             ByVal top As Boolean, _
                                             ByVal right As Boolean, _
                                             ByVal bottom As Boolean) As XLStyle
            Return New XLStyle(_excelBook) With {.Font = _fontCell, _
                                                 .AlignHorz = XLAlignHorzEnum.Center, _
                                                 .BorderLeft = IIf(left, _borderLineOuter, XLLineStyleEnum.None), _
                                                 .BorderTop = IIf(top, _borderLineOuter, XLLineStyleEnum.None), _
                                                 .BorderRight = IIf(right, _borderLineOuter, XLLineStyleEnum.None), _
                                                 .BorderBottom = IIf(bottom, _borderLineOuter, XLLineStyleEnum.None)}
        End Function


        ''' <summary>
        ''' Bottom border only: Hair between section rows and Thin under the last one, so the
        ''' section table closes with an outer line.
        ''' </summary>
        Private Function generateStyleUnderline(ByVal last As Boolean) As XLStyle

            Return New XLStyle(_excelBook) With {.Font = _fontCell, _
                                                 .AlignHorz = XLAlignHorzEnum.Center, _
                                                 .BorderBottom = IIf(last, _borderLineOuter, _borderLineInner)}

        End Function

#End Region


        ''' <summary>
        ''' Excel header and footer codes: the header puts date and time in the right section
        ''' (&amp;R, &amp;D, &amp;T), and the footer centres page number over page count (&amp;C,
        ''' &amp;P/&amp;N), e.g. 2/5.
        ''' </summary>
        Private _headerString As String = "&R&D &T"
        Private _footerString As String = "&C&P/&N"

#Region "元データ取得"

        ''' <summary>
        ''' Loads data, builds every sheet and reports progress as (percent, 100). The pile loop
        ''' covers 0 to 20 in steps of 20 divided by the input pile count, e.g. four piles give 5,
        ''' 10, 15, 20. Fixed marks of 20, 40, 60 and 80 precede each sheet group, the detail and
        ''' graph builders add their own steps from 60 and 80, and 100 is sent last. Errors go
        ''' through the Catch below, and the database server is closed in the Finally block.
        ''' </summary>
        Public Sub Create(Optional ByVal onSavingData As OnSavingData = Nothing)

            ' Both buffers are cleared first so a repeated Create does not add piles to those of
            ' an earlier run.
            _pilesBuffer_表示深度間隔適用.Clear()
            _pilesBuffer.Clear()

            Dim u = UserSetting.GetObject(True)
            ' Depth-interval parameters for thinning detail rows: 全深度表示 and 開始位置基準 are the
            ' negations of the user flags, and 柱状 is filled in per pile in the thinning loop.
            Dim erip As New ERRepInterval.Param With { _
                .全深度表示 = Not u.深度間隔_有効, _
                .開始位置基準 = Not u.深度間隔_開始位置, _
                .間隔 = u.深度間隔, _
                .頂点表示 = u.深度間隔_頂点表示, _
                .頂点表示閾値 = u.深度間隔_頂点表示閾値 _
            }

            Dim dataMed As DataMediator = DataMediator.GetObject
            Dim vDBServer As VirtualDatabaseServer = VirtualDatabaseServer.GetObject

            Try
                vDBServer.Open(False)

                '基本データの取得 ^^^^^^^^^^^^^^^^^^^^^^^^

                '「杭データ」その他必要なデータを抽出
                Dim countCur As Single = 0
                Dim maxCountCur As Integer = 100

                ' MaxValue is the starting point so that the first start time that parses always
                ' replaces it.
                _excutionDateTime = DateTime.MaxValue 'rev.100演算の 最も早い実行日時

                Dim addP_表示深度間隔適用, addP As PileAndResults
                ' Share of the 0-to-20 progress band per input pile; piles skipped by the revision
                ' check still advance it.
                Dim stepPercentCur As Single = CSng(20 / _piles.Count)

                For Each p In _piles

                    countCur = countCur + stepPercentCur
                    If onSavingData IsNot Nothing Then onSavingData(CInt(countCur), maxCountCur)

                    ' Only Revision 100 piles enter the buffers, so every index used by the sheet
                    ' builders counts only these piles.
                    If p.Revision = 100 Then
                        Dim dtt As DateTime = Nothing
                        ' Start date and time are joined with a space and parsed; a pile whose
                        ' text does not parse is still buffered but does not affect the earliest
                        ' time.
                        If DateTime.TryParse(p.開始日 & " " & p.開始時間, dtt) Then
                            If dtt < _excutionDateTime Then
                                _excutionDateTime = dtt
                            End If
                        End If

                        ' Each buffer gets its own wrapper around the same Pile, and each buffer
                        ' is passed to the loaders separately below.
                        addP_表示深度間隔適用 = New PileAndResults
                        addP_表示深度間隔適用.Pile = p
                        _pilesBuffer_表示深度間隔適用.Add(addP_表示深度間隔適用)

                        addP = New PileAndResults
                        addP.Pile = p
                        _pilesBuffer.Add(addP)
                    End If

                Next

                ' Results are loaded once per buffer; the thinning loop that follows removes
                ' entries only through the first buffer.
                dataMed.LoadExecutionResultsNoConnection2(vDBServer, _pilesBuffer_表示深度間隔適用)
                dataMed.LoadExecutionResultsNoConnection2(vDBServer, _pilesBuffer)

                '実行結果に てグラフ用間引き処理
                For Each pr In _pilesBuffer_表示深度間隔適用
                    ' 柱状 is True only when 施工種別 is 0, and it is reset for every pile because erip
                    ' is shared across the loop.
                    erip.柱状 = pr.Pile.施工種別 = 0
                    ' pass holds one flag per result by position; a True flag marks a result that
                    ' is removed from the detail buffer.
                    Dim pass = ERRepInterval.Pass(pr.ExecutionResults, erip, pr.Pile.杭ID)
                    ' Walks from the end so RemoveAt does not shift the positions of results still
                    ' to be checked; e.g. removing index 2 of five leaves indexes 0 and 1 where
                    ' they were for the later steps.
                    For i = pr.ExecutionResults.Count - 1 To 0 Step -1
                        If pass(i) Then
                            pr.ExecutionResults.RemoveAt(i)
                        End If
                    Next
                Next

                vDBServer.Open(False)
                ' Section data is loaded for both buffers; the summary sheet and the graphs read
                ' it from the unthinned buffer.
                dataMed.LoadSectionDataNoConnection2(vDBServer, _pilesBuffer_表示深度間隔適用)
                dataMed.LoadSectionDataNoConnection2(vDBServer, _pilesBuffer)

                '必要な構造データの取得 ^^^^^^^^^^^^^^^^^^^^^^^^
                _excelBook.DefaultFont = New Font("ＭＳ Ｐゴシック", 11)

                countCur = 20
                If onSavingData IsNot Nothing Then onSavingData(CInt(countCur), maxCountCur)
                ' The list sheet comes first; its name 杭一覧表 and its row layout are what the
                ' formulas on the later sheets point at.
                create_杭一覧表(onSavingData)

                countCur = 40
                If onSavingData IsNot Nothing Then onSavingData(CInt(countCur), maxCountCur)
                create_杭集計表(onSavingData)


                countCur = 60
                If onSavingData IsNot Nothing Then onSavingData(CInt(countCur), maxCountCur)
                ' create_杭 adds one sheet per pile and moves progress from 60 up to 80 itself.
                create_杭(onSavingData)

                countCur = 80
                If onSavingData IsNot Nothing Then onSavingData(CInt(countCur), maxCountCur)
                ' create_グラフ moves progress from 80 up to 100 itself.
                create_グラフ(onSavingData)


                'Excel１ページ目を削除
                _excelBook.Sheets.RemoveAt(0)

                countCur = 100
                If onSavingData IsNot Nothing Then onSavingData(CInt(countCur), maxCountCur)


            Catch ex As Exception
                ' The error is shown and then passed on to the caller. The book keeps whatever
                ' sheets were added before the failure.
                Call ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Throw
            Finally
                ' Runs on success and on failure, so the server opened in the Try block is closed
                ' either way.
                vDBServer.Close()
            End Try

        End Sub
#End Region


#Region "シート作成"


#Region "杭一覧表"

        ''' <summary>
        ''' Writes the list sheet: a title merged over columns 0 to 8, site name and drawing date, a
        ''' two-row column header, then data rows from rowStart + 7 in pages of 50. Pile pileStart
        ''' goes on row rowStart + 7 and each next pile on the next row with no gaps, which the
        ''' other sheets' formulas assume when they address row pileIndex + 8 in Excel's one-based
        ''' numbering (pile 0 at D8 and E8 when rowStart is 0).
        ''' </summary>
        Private Sub create_杭一覧表_apage(ByVal sheet As XLSheet, _
                                          ByVal rowStart As Integer, _
                                          ByVal pileStart As Integer, _
                                          ByVal pileEnd As Integer)
            '' (rowStart,0)に、見出しを入力
            sheet(rowStart, 0).Value = "杭一覧表"
            '見出しの範囲を結合
            '行高さ
            sheet.Rows(rowStart).Height = C1XLBook.PixelsToTwips(23)
            '行を結合
            Dim cellRange As New XLCellRange(rowStart, rowStart, 0, 8)
            sheet.MergedCells.Add(cellRange)
            '見出しの範囲のスタイルを設定
            Dim style As XLStyle = New XLStyle(_excelBook)
            style.Font = _fontTitle
            style.AlignHorz = XLAlignHorzEnum.Center
            sheet(rowStart, 0).Style = style


            '現場名
            style = New XLStyle(_excelBook)
            style.Font = _fontHeader
            style.AlignHorz = XLAlignHorzEnum.Left
            '現場名
            sheet(rowStart + 1, 0).Value = String.Format("現場名：{0}", _field.現場名.Trim)
            sheet(rowStart + 1, 0).Style = style
            '作図日時
            sheet(rowStart + 1, 8).Value = _excutionDateTime.ToString("yyyy年M月d日 HH:mm", System.Globalization.CultureInfo.CurrentCulture)
            style = New XLStyle(_excelBook)
            style.Font = _fontHeader
            style.AlignHorz = XLAlignHorzEnum.Right
            sheet(rowStart + 1, 8).Style = style



            '' (rowStart + 3,0) - (rowStart+4,3)に、年月日を入力  
            cellRange = New XLCellRange(rowStart + 3, rowStart + 4, 0, 3)
            ' Rows rowStart + 3 and + 4, columns 0 to 3, form one merged blank block; its top-left
            ' cell (A4 when rowStart is 0) is what the summary and detail sheets copy with their
            ' IF formula.
            sheet.MergedCells.Add(cellRange)

            '年月日
            '(空白)
            sheet(rowStart + 3, 0).Value = ""

            ' Header row styles: column 0 gets an outer left and top, middle columns inner sides
            ' with an outer top, and column 9 an outer right, so the header is framed.
            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeader
            style.AlignHorz = XLAlignHorzEnum.Center
            style.BorderLeft = _borderLineOuter
            style.BorderTop = _borderLineOuter
            style.BorderRight = _borderLineInner
            sheet(rowStart + 5, 0).Value = "年月日"
            sheet(rowStart + 5, 0).Style = style

            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeader
            style.AlignHorz = XLAlignHorzEnum.Center
            style.BorderLeft = _borderLineInner
            style.BorderTop = _borderLineOuter
            style.BorderRight = _borderLineInner
            '開始時刻
            sheet(rowStart + 5, 1).Value = "開始時刻"
            sheet(rowStart + 5, 1).Style = style
            '終了時刻
            sheet(rowStart + 5, 2).Value = "終了時刻"
            sheet(rowStart + 5, 2).Style = style
            '号棟
            sheet(rowStart + 5, 3).Value = "号棟"
            sheet(rowStart + 5, 3).Style = style
            '杭番
            sheet(rowStart + 5, 4).Value = "杭番"
            sheet(rowStart + 5, 4).Style = style
            '最大深度
            sheet(rowStart + 5, 5).Value = "最大深度"
            sheet(rowStart + 5, 5).Style = style
            '圧入力
            sheet(rowStart + 5, 6).Value = "圧入力"
            sheet(rowStart + 5, 6).Style = style
            '積算回転数
            sheet(rowStart + 5, 7).Value = "積算回転数"
            sheet(rowStart + 5, 7).Style = style
            '積算流量
            sheet(rowStart + 5, 8).Value = "積算流量"
            sheet(rowStart + 5, 8).Style = style

            '以下、上の見出しの子見出し
            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeader
            style.AlignHorz = XLAlignHorzEnum.Center
            style.BorderLeft = _borderLineInner
            style.BorderTop = _borderLineOuter
            style.BorderRight = _borderLineOuter
            'トルク
            sheet(rowStart + 5, 9).Value = "トルク"
            sheet(rowStart + 5, 9).Style = style

            ' When 号棟 is disabled only the column is hidden; its cells are still written, and the
            ' other sheets then build labels from column E alone.
            If _createOption.号棟Enabled = False Then
                sheet.Columns(3).Visible = False
            End If

            ''年月日
            '単位(空白)
            sheet.Rows(rowStart + 6).Height = C1XLBook.PixelsToTwips(15)
            ' The unit row under the header closes the header frame with outer bottom borders;
            ' columns 0 to 4 carry no unit text.
            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeaderSub
            style.AlignHorz = XLAlignHorzEnum.Right
            style.BorderLeft = _borderLineOuter
            style.BorderBottom = _borderLineOuter
            style.BorderRight = _borderLineInner
            sheet(rowStart + 6, 0).Style = style


            '開始時刻
            '単位(空白)
            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeaderSub
            style.AlignHorz = XLAlignHorzEnum.Right
            style.BorderLeft = _borderLineInner
            style.BorderBottom = _borderLineOuter
            style.BorderRight = _borderLineInner
            sheet(rowStart + 6, 1).Style = style
            sheet(rowStart + 6, 2).Style = style
            sheet(rowStart + 6, 3).Style = style
            sheet(rowStart + 6, 4).Style = style

            '最大深度
            sheet(rowStart + 6, 5).Value = "(m)"
            sheet(rowStart + 6, 5).Style = style
            '圧入力
            sheet(rowStart + 6, 6).Value = "(kN)"
            sheet(rowStart + 6, 6).Style = style
            '積算回転数
            sheet(rowStart + 6, 7).Value = "(rev)"
            sheet(rowStart + 6, 7).Style = style
            '積算流量
            sheet(rowStart + 6, 8).Value = "(l)"
            sheet(rowStart + 6, 8).Style = style

            '以下、上の見出しの子見出し
            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeaderSub
            style.AlignHorz = XLAlignHorzEnum.Right
            style.BorderLeft = _borderLineInner
            style.BorderBottom = _borderLineOuter
            style.BorderRight = _borderLineOuter
            'トルク
            sheet(rowStart + 6, 9).Value = "(kN･m)"
            sheet(rowStart + 6, 9).Style = style


            '' (rowStart + 7,0) 以降に、データ部作成。既存は空欄
            ''セルスタイル
            Dim curRow As Integer = rowStart + 7
            ' Number of 50-row pages, rounded up; e.g. 51 piles give 2 pages and 100 data rows,
            ' the last 49 of them styled but empty. With no piles it is 0 and no data rows are
            ' written.
            Dim page数 As Integer = CInt(Math.Ceiling((pileEnd - pileStart + 1) / 50))

            Dim pileIndex As Integer = pileStart
            For page = 0 To page数 - 1

                For nCurRow = 0 To 49
                    ' Lets the UI process events during long builds, so handlers can run in the
                    ' middle of sheet creation.
                    Application.DoEvents()

                    Dim pr As PileAndResults = Nothing
                    ' Rows past pileEnd keep pr as Nothing, so they get the grid styles but no
                    ' values.
                    If pileIndex <= pileEnd Then
                        pr = _pilesBuffer(pileIndex)
                    End If

                    ' styleLeft flags a page's first row and is passed as the top-border argument;
                    ' styleBottom flags its 50th row.
                    Dim styleLeft As Boolean = (nCurRow = 0)
                    Dim styleBottom As Boolean = (nCurRow = 49)
                    Dim ymd As DateTime = Nothing

                    'File Col= 0: 年月日
                    style = generateStyleCell(True, styleLeft, False, styleBottom)
                    If pr IsNot Nothing Then

                        ' On a failed parse ymd becomes DateTime.MinValue and that value is what
                        ' gets formatted; the same ymd also supplies the start time in column 1.
                        DateTime.TryParse(pr.Pile.開始日 & " " & pr.Pile.開始時間, ymd)

                        sheet(curRow, 0).Value = ymd.ToString("yy/MM/dd")
                    End If
                    sheet(curRow, 0).Style = style

                    'File Col= 1: 開始時刻
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    If pr IsNot Nothing Then
                        sheet(curRow, 1).Value = ymd.ToString("HH:mm:ss")
                    End If
                    sheet(curRow, 1).Style = style


                    'File Col= 2: 終了時刻
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    If pr IsNot Nothing Then

                        ' ymd is reused for the end time; only its time part is shown.
                        DateTime.TryParse(pr.Pile.終了日 & " " & pr.Pile.終了時間, ymd)

                        sheet(curRow, 2).Value = ymd.ToString("HH:mm:ss")
                    End If
                    sheet(curRow, 2).Style = style

                    'File Col= 3: 号棟
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    If pr IsNot Nothing Then
                        sheet(curRow, 3).Value = format_杭番(pr.Pile.号棟)
                    End If
                    sheet(curRow, 3).Style = style


                    'File Col= 4: 杭番
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    If pr IsNot Nothing Then
                        sheet(curRow, 4).Value = format_杭番(pr.Pile.杭番)
                    End If
                    sheet(curRow, 4).Style = style

                    'File Col= 5: 最大深度
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    ' Number formats have positive, negative and text sections; the ? placeholders
                    ' pad with spaces so decimal points line up, and text values pass through via
                    ' @.
                    style.Format = "?0.00;-0.00;@"
                    If pr IsNot Nothing Then
                        sheet(curRow, 5).Value = pr.Pile.MaxFields.最大深度
                    End If
                    sheet(curRow, 5).Style = style

                    'File Col= 6: 圧入力
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    style.Format = "?0.00;-0.00;@"
                    If pr IsNot Nothing Then

                        sheet(curRow, 6).Value = pr.Pile.MaxFields.圧入力
                    End If
                    sheet(curRow, 6).Style = style

                    'File Col= 7: 積算回転数
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    ' Thousands separator and no decimals for the integrated rotation and flow
                    ' counts.
                    style.Format = "??,??0;@"
                    If pr IsNot Nothing Then
                        sheet(curRow, 7).Value = Calculate.CutDecimalPoint(pr.Pile.MaxFields.積算回転数, 0)
                    End If
                    sheet(curRow, 7).Style = style

                    'File Col= 8: 積算流量
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    style.Format = "??,??0;@"
                    If pr IsNot Nothing Then

                        sheet(curRow, 8).Value = Calculate.CutDecimalPoint(pr.Pile.MaxFields.積算流量, 0)
                    End If
                    sheet(curRow, 8).Style = style

                    'File Col= 9: トルク
                    style = generateStyleCell(False, styleLeft, True, styleBottom)
                    style.Format = "???0.00;-??0.00;@"
                    If pr IsNot Nothing Then
                        sheet(curRow, 9).Value = pr.Pile.MaxFields.回転トルク
                    End If
                    sheet(curRow, 9).Style = style

                    curRow = curRow + 1
                    pileIndex = pileIndex + 1
                Next

                ' Page break after the 50th row of each page; curRow has already moved one past
                ' it.
                sheet.Rows(curRow - 1).PageBreak = True

            Next



        End Sub

        ''' <summary>
        ''' Adds the list sheet with the page setup shared by the other table sheets (default sizes,
        ''' horizontal centring, header, footer, A4), then fills it with every buffered pile.
        ''' </summary>
        Private Sub create_杭一覧表(Optional ByVal onSavingData As OnSavingData = Nothing)
            Dim sheet As XLSheet = _excelBook.Sheets.Add()
            sheet.Name = "杭一覧表"

            'デフォルト列幅
            sheet.DefaultColumnWidth = C1XLBook.PixelsToTwips(77)

            'デフォルト行高さ
            sheet.DefaultRowHeight = C1XLBook.PixelsToTwips(18)

            '印刷時中央寄せ
            sheet.PrintSettings.CenterHorizontal = True
            'ヘッダ
            sheet.PrintSettings.Header = _headerString
            'フッタ
            sheet.PrintSettings.Footer = _footerString
            '用紙
            sheet.PrintSettings.PaperKind = Printing.PaperKind.A4

            ' The whole buffer goes to one call, so all piles land on this sheet in buffer order.
            create_杭一覧表_apage(sheet, 0, 0, _pilesBuffer.Count - 1)


        End Sub

#End Region

#Region "杭集計表"

        ''' <summary>
        ''' Writes one pile's block from rowStart and returns the row after it: a label row, a blank
        ''' row, a column header row, one row per section, a total row and a trailing blank row.
        ''' Without section data the section and total rows are absent. The row count must match
        ''' measureRowsNum_杭集計表_apile, which the pager uses to decide page breaks.
        ''' </summary>
        Private Function create_杭集計表_apile(ByVal sheet As XLSheet, _
                                               ByVal rowStart As Integer, _
                                               ByVal pileIndex As Integer) As Integer


            Dim curRow As Integer = rowStart

            Dim style As XLStyle = Nothing

            Dim cd As DateTime = Nothing
            Dim ed As DateTime = Nothing

            Dim pr As PileAndResults = _pilesBuffer(pileIndex)

            '' (curRow,0) - (curRow+1,2)に、年月日を入力 ,まとめデータを入力
            '杭番と時刻
            style = New XLStyle(_excelBook)
            style.Font = _fontHeader
            style.AlignHorz = XLAlignHorzEnum.Left
            '杭番
            sheet(curRow, 0).Value = " "
            '============================
            '計算式
            '============================
            If _createOption.号棟Enabled Then
                '★号棟列は「D」
                sheet(curRow, 0).Formula = String.Format("""号棟：""&TEXT(杭一覧表!D{0},""0000"") & "", 杭番：""&TEXT(杭一覧表!E{0},""0000"")", pileIndex + 8)
            Else
                ' The label is a formula reading the list sheet, where row pileIndex + 8 is this
                ' pile's one-based row; e.g. pileIndex 3 reads E11 (and D11 for 号棟), each shown
                ' with four digits by TEXT.
                sheet(curRow, 0).Formula = String.Format("""杭番：""&TEXT(杭一覧表!E{0},""0000"")", pileIndex + 8)
            End If

            sheet(curRow, 0).Style = style

            style = New XLStyle(_excelBook)
            style.Font = _fontHeader
            style.AlignHorz = XLAlignHorzEnum.Left

            ' A failed parse leaves MinValue in cd or ed, and that value is printed in the range
            ' text.
            DateTime.TryParse(pr.Pile.開始日 & " " & pr.Pile.開始時間, cd)
            DateTime.TryParse(pr.Pile.終了日 & " " & pr.Pile.終了時間, ed)

            ' Column of the date range: 2, or 4 when the label also carries the 号棟 part.
            Dim Col88 As Integer = 2
            If _createOption.号棟Enabled Then
                Col88 = 4
            End If

            sheet(curRow, Col88).Value = cd.ToString("yyyy年M月d日 HH:mm:ss", System.Globalization.CultureInfo.CurrentCulture) & " ～ " & _
                                         ed.ToString("yyyy年M月d日 HH:mm:ss", System.Globalization.CultureInfo.CurrentCulture)
            sheet(curRow, Col88).Style = style


            ' Leaves one blank row between the label and the column header.
            curRow = curRow + 2

            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeader
            style.AlignHorz = XLAlignHorzEnum.Center
            sheet(curRow, 1).Value = "深度(m)"
            sheet(curRow, 1).Style = style

            sheet(curRow, 3).Value = "圧入力(kN)"
            sheet(curRow, 3).Style = style

            sheet(curRow, 5).Value = "回転数(r/m)"
            sheet(curRow, 5).Style = style

            sheet(curRow, 7).Value = "流量(l/m)"
            sheet(curRow, 7).Style = style

            sheet(curRow, 9).Value = "トルク(kN･m)"
            sheet(curRow, 9).Style = style

            sheet(curRow, 11).Value = "備　考"
            sheet(curRow, 11).Style = style

            curRow = curRow + 1

            '' curRow - curRow+XLBridgeNum にに、区間データ入力
            If pr.SectionData IsNot Nothing Then
                ' First section row; the total row's SUM range starts here.
                Dim rowStartForSectionData As Integer = curRow
                Dim localBs = pr.SectionData.GenBridge
                For lb = 0 To localBs.Count - 1

                    ' isLast selects the Thin underline for the final section row.
                    Dim isLast As Boolean = lb = localBs.Count - 1

                    sheet(curRow, 1).Value = localBs(lb).終了深度m
                    sheet(curRow, 1).Style = generateStyleUnderline(isLast)


                    sheet(curRow, 3).Value = "---"
                    sheet(curRow, 3).Style = generateStyleUnderline(isLast)

                    ' Rotation column: 区間羽根 divided by 羽根枚数 when that count is positive, e.g. 120
                    ' and 2 give 60 before CutDecimalPoint; with a count of 0 or less it shows ---
                    ' and the division is not done.
                    sheet(curRow, 5).Value = If(_field.羽根枚数 > 0, CObj(Calculate.CutDecimalPoint(localBs(lb).区間羽根 / _field.羽根枚数, 0)), CObj("---"))
                    sheet(curRow, 5).Style = generateStyleUnderline(isLast)

                    sheet(curRow, 7).Value = Calculate.CutDecimalPoint(localBs(lb).区間流量, 0)
                    sheet(curRow, 7).Style = generateStyleUnderline(isLast)

                    sheet(curRow, 9).Value = "---"
                    sheet(curRow, 9).Style = generateStyleUnderline(isLast)

                    sheet(curRow, 11).Style = generateStyleUnderline(isLast)

                    curRow = curRow + 1

                Next

                '' (curRow,0) - (curRow,8)に、区間データ集計入力
                '全体 集計
                style.Font = _fontCell
                style.AlignHorz = XLAlignHorzEnum.Center

                sheet(curRow, 1).Value = " "
                ' Excel rows are one-based, so B{curRow} names the row just above this total row,
                ' the last section's end depth; e.g. sections on zero-based rows 8 to 10 put the
                ' total on row 11 with formula B11.
                sheet(curRow, 1).Formula = String.Format("B{0}", curRow)
                sheet(curRow, 1).Style = style

                sheet(curRow, 3).Value = "---"
                sheet(curRow, 3).Style = style

                sheet(curRow, 5).Value = "---"
                sheet(curRow, 5).Style = style

                sheet(curRow, 7).Value = " "
                ' Sums column H over every section row: rowStartForSectionData + 1 is the first
                ' section row in one-based terms and curRow the last, e.g. H9:H11 for the rows in
                ' the example above.
                sheet(curRow, 7).Formula = String.Format("SUM(H{0}:H{1})", rowStartForSectionData + 1, curRow)
                sheet(curRow, 7).Style = style

                sheet(curRow, 9).Value = "---"
                sheet(curRow, 9).Style = style

                curRow = curRow + 1

            End If


            ' Trailing blank row separates this block from the next pile.
            curRow = curRow + 1

            Return curRow

        End Function

        ''' <summary>
        ''' Must agree with create_杭集計表_apile. With section data the block is the label, a blank,
        ''' the header, one row per section, the total and a closing blank, 5 + count rows (3
        ''' sections give 8); without it, the label, blank, header and closing blank make 4 rows.
        ''' </summary>
        Private Function measureRowsNum_杭集計表_apile(ByVal pileIndex As Integer) As Integer
            Dim result As Integer
            If _pilesBuffer(pileIndex).SectionData IsNot Nothing Then
                'SectionData有りの場合

                Dim sdb = _pilesBuffer(pileIndex).SectionData.GenBridge
                result = 5 + sdb.Count


            Else
                'SectionData無の場合

                result = 4

            End If


            Return result
        End Function

        ''' <summary>
        ''' Builds the summary sheet: fixed widths alternating wide value columns with narrow gaps,
        ''' a title over columns 0 to 12, then pile blocks placed into 51-row pages from rowStart +
        ''' 5, after which each page gets an outer frame.
        ''' </summary>
        Private Sub create_杭集計表_apage(ByVal sheet As XLSheet, ByVal rowStart As Integer, ByVal pileStart As Integer, ByVal pileEnd As Integer)
            '列幅
            sheet.Columns(0).Width = C1XLBook.PixelsToTwips(21)
            sheet.Columns(1).Width = C1XLBook.PixelsToTwips(85)
            sheet.Columns(2).Width = C1XLBook.PixelsToTwips(7)
            sheet.Columns(3).Width = C1XLBook.PixelsToTwips(85)
            sheet.Columns(4).Width = C1XLBook.PixelsToTwips(7)
            sheet.Columns(5).Width = C1XLBook.PixelsToTwips(85)
            sheet.Columns(6).Width = C1XLBook.PixelsToTwips(7)
            sheet.Columns(7).Width = C1XLBook.PixelsToTwips(85)
            sheet.Columns(8).Width = C1XLBook.PixelsToTwips(7)
            sheet.Columns(9).Width = C1XLBook.PixelsToTwips(85)
            sheet.Columns(10).Width = C1XLBook.PixelsToTwips(7)
            sheet.Columns(11).Width = C1XLBook.PixelsToTwips(150)
            sheet.Columns(12).Width = C1XLBook.PixelsToTwips(21)

            '見出し「杭集計表」
            sheet(rowStart, 0).Value = "杭集計表"
            '行高さ
            sheet.Rows(rowStart).Height = C1XLBook.PixelsToTwips(23)
            '行を結合
            Dim cellRange As New XLCellRange(rowStart, rowStart, 0, 12)
            sheet.MergedCells.Add(cellRange)
            '見出しの範囲のスタイルを設定
            Dim style As XLStyle = New XLStyle(_excelBook)
            style.Font = _fontTitle
            style.AlignHorz = XLAlignHorzEnum.Center
            sheet(rowStart, 0).Style = style

            '現場名
            style = New XLStyle(_excelBook)
            style.Font = _fontHeader
            style.AlignHorz = XLAlignHorzEnum.Left
            '現場名
            sheet(rowStart + 1, 0).Value = String.Format("現場名：{0}", _field.現場名.Trim)
            sheet(rowStart + 1, 0).Style = style
            '作図日時
            style = New XLStyle(_excelBook)
            style.Font = _fontHeader
            style.AlignHorz = XLAlignHorzEnum.Right
            sheet(rowStart + 1, 12).Value = _excutionDateTime.ToString("yyyy年M月d日 HH:mm", System.Globalization.CultureInfo.CurrentCulture)
            sheet(rowStart + 1, 12).Style = style

            ''Col0 = 年月日
            ' (rowStart+3,0) - (rowStart+4,3)に、年月日を入力
            cellRange = New XLCellRange(rowStart + 3, rowStart + 4, 0, 3)
            sheet.MergedCells.Add(cellRange)

            sheet(rowStart + 3, 0).Value = " "
            ' Copies the merged blank cell A4 of the list sheet, showing an empty string when that
            ' cell is empty.
            sheet(rowStart + 3, 0).Formula = "IF(杭一覧表!A4=""""," & """""" & ",杭一覧表!A4)"

            Dim curRow As Integer = rowStart + 5

            Dim curRowStartP As Integer = curRow
            Dim page As Integer = 1

            '「開始アドレス」から「終了アドレス」まで1ずつ足していく
            For i As Integer = pileStart To pileEnd
                Application.DoEvents()
                Dim rowsNum = measureRowsNum_杭集計表_apile(i)
                ' A block larger than a whole 51-row page cannot be placed, so creation stops with
                ' an exception that Create reports and rethrows.
                If rowsNum > 51 Then
                    Throw New Exception("区間データ数オーバーフロー")
                End If

                ' Breaks the page when the block plus the rows already used on this page plus one
                ' spare row exceed 51. E.g. page start 5, curRow 45 (40 used) and a 12-row block:
                ' 12 + 40 + 1 = 53, so curRow jumps by 51 - 40 = 11 to 56, the start of the next
                ' page.
                If rowsNum + curRow - curRowStartP + 1 > 51 Then
                    '改ページ
                    curRow = curRow + (51 - (curRow - curRowStartP))
                    curRowStartP = curRow
                    page = page + 1
                    ' The break goes on the last row of the finished page, keeping pages at steps
                    ' of 51 rows from rowStart + 5, which the frame loop below relies on.
                    sheet.Rows(curRow - 1).PageBreak = True
                End If


                curRow = create_杭集計表_apile(sheet, curRow, i)

            Next

            ' Second pass frames each 51-row by 13-column page: rows at offsets 0 and 50 get outer
            ' top and bottom lines, columns 0 and 12 outer left and right.
            curRowStartP = rowStart + 5
            For p = 0 To page - 1
                For nCurRow = 0 To 50
                    Dim styleTop As Boolean = (nCurRow = 0)
                    Dim styleBottom As Boolean = (nCurRow = 50)
                    For nCurCol = 0 To 12
                        Application.DoEvents()
                        Dim styleLeft As Boolean = (nCurCol = 0)
                        Dim styleRight As Boolean = (nCurCol = 12)

                        ' Cells already styled by the block writer keep their style with outer
                        ' sides added; cells without a style get a frame-only style, so empty
                        ' inner cells show no lines.
                        style = sheet(curRowStartP + p * 51 + nCurRow, nCurCol).Style
                        If style Is Nothing Then
                            style = generateStyleBorder(styleLeft, styleTop, styleRight, styleBottom)
                            sheet(curRowStartP + p * 51 + nCurRow, nCurCol).Style = style
                        Else
                            overwriteStyleBorder(style, styleLeft, styleTop, styleRight, styleBottom)
                        End If

                    Next

                Next
            Next

        End Sub

        ''' <summary>
        ''' Sets the outer line on the given sides only and never clears a side, so inner borders
        ''' already on the style stay.
        ''' </summary>
        Private Sub overwriteStyleBorder(ByVal style As XLStyle, _
                                         ByVal left As Boolean, _
                                         ByVal top As Boolean, _
                                         ByVal right As Boolean, _
                                         ByVal bottom As Boolean)
            With style

                If left Then
                    .BorderLeft = _borderLineOuter
                End If
                If top Then
                    .BorderTop = _borderLineOuter
                End If
                If right Then
                    .BorderRight = _borderLineOuter
                End If
                If bottom Then
                    .BorderBottom = _borderLineOuter
                End If

            End With
        End Sub


        ''' <summary>
        ''' Adds the summary sheet with the same page setup as the list sheet and places all
        ''' buffered piles on it.
        ''' </summary>
        Private Sub create_杭集計表(Optional ByVal onSavingData As OnSavingData = Nothing)
            Dim sheet As XLSheet = _excelBook.Sheets.Add()
            sheet.Name = "杭集計表"
            'デフォルト列幅
            sheet.DefaultColumnWidth = C1XLBook.PixelsToTwips(77)

            'デフォルト行高さ
            sheet.DefaultRowHeight = C1XLBook.PixelsToTwips(18)

            '印刷時中央寄せ
            sheet.PrintSettings.CenterHorizontal = True
            'ヘッダ
            sheet.PrintSettings.Header = _headerString
            'フッタ
            sheet.PrintSettings.Footer = _footerString
            '用紙
            sheet.PrintSettings.PaperKind = Printing.PaperKind.A4


            create_杭集計表_apage(sheet, 0, 0, _pilesBuffer.Count - 1)

        End Sub

#End Region

#Region "杭"

        ''' <summary>
        ''' Builds one pile's detail sheet from the thinned buffer: title, site name, a pile label
        ''' read from the list sheet, a two-row header and result rows erStart to erEnd in pages of
        ''' 50. Columns 0 to 6 are framed like the list sheet; column 7 holds a formula with minutes
        ''' elapsed since the first data row.
        ''' </summary>
        Private Sub create_杭_apage(ByVal sheet As XLSheet, _
                                    ByVal rowStart As Integer, _
                                    ByVal pileIndex As Integer, _
                                    ByVal erStart As Integer, _
                                    ByVal erEnd As Integer)


            ' Results come from the thinned buffer while the label formula uses pileIndex against
            ' list sheet rows; both buffers hold the same piles in the same order, so the index
            ' matches.
            Dim ers = _pilesBuffer_表示深度間隔適用(pileIndex).ExecutionResults

            ''杭詳細 見出し
            sheet(rowStart, 0).Value = "杭詳細"
            '行高さ
            sheet.Rows(rowStart).Height = C1XLBook.PixelsToTwips(23)
            '行を結合
            Dim cellRange As New XLCellRange(rowStart, rowStart, 0, 6)
            sheet.MergedCells.Add(cellRange)
            '見出しの範囲のスタイルを設定
            Dim style As XLStyle = New XLStyle(_excelBook)
            style.Font = _fontTitle
            style.AlignHorz = XLAlignHorzEnum.Center
            sheet(rowStart, 0).Style = style

            '' (rowStart+1,0)に、現場名を入力
            '現場名
            style = New XLStyle(_excelBook)
            style.Font = _fontHeader
            style.AlignHorz = XLAlignHorzEnum.Left
            sheet(rowStart + 1, 0).Value = String.Format("現場名：{0}", _field.現場名.Trim)
            sheet(rowStart + 1, 0).Style = style

            '(rowStart + 2,3)に、杭一覧表参照式を入力
            '杭番と時刻
            sheet(rowStart + 2, 3).Value = " "
            '============================
            '計算式
            '============================
            If _createOption.号棟Enabled Then
                '★号棟列は「D」に 
                sheet(rowStart + 2, 3).Formula = String.Format("""  号棟：""&TEXT(杭一覧表!D{0},""0000"")& "", 杭番：""&TEXT(杭一覧表!E{0},""0000"")", pileIndex + 8)
            Else
                ' Row pileIndex + 8 of the list sheet is this pile's row, e.g. pileIndex 0 reads
                ' E8.
                sheet(rowStart + 2, 3).Formula = String.Format("""  杭番：""&TEXT(杭一覧表!E{0},""0000"")", pileIndex + 8)
            End If

            sheet(rowStart + 2, 3).Style = style
            '============================


            '作図日時
            style = New XLStyle(_excelBook)
            style.Font = _fontHeader
            style.AlignHorz = XLAlignHorzEnum.Right
            sheet(rowStart + 1, 6).Value = _excutionDateTime.ToString("yyyy年M月d日 HH:mm", System.Globalization.CultureInfo.CurrentCulture)
            sheet(rowStart + 1, 6).Style = style

            ''Col0 = 年月日
            ' (rowStart+3,0) - (rowStart+4,3)に、年月日を入力
            cellRange = New XLCellRange(rowStart + 3, rowStart + 4, 0, 3)
            sheet.MergedCells.Add(cellRange)
            '(空白)
            sheet(rowStart + 3, 0).Value = " "
            ' Same copy of the list sheet's A4 as on the summary sheet.
            sheet(rowStart + 3, 0).Formula = "IF(杭一覧表!A4=""""," & """""" & ",杭一覧表!A4)"

            '**** 集計データ開始行 (子項目)
            '      Col0 = 時分秒 (子項目)
            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeader
            style.AlignHorz = XLAlignHorzEnum.Center
            style.BorderLeft = _borderLineOuter
            style.BorderTop = _borderLineOuter
            style.BorderRight = _borderLineInner
            sheet(rowStart + 5, 0).Value = "時分秒"
            sheet(rowStart + 5, 0).Style = style

            '      Col1 = 深度 (子項目)
            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeader
            style.AlignHorz = XLAlignHorzEnum.Center
            style.BorderLeft = _borderLineInner
            style.BorderTop = _borderLineOuter
            style.BorderRight = _borderLineInner
            sheet(rowStart + 5, 1).Value = "深度"
            sheet(rowStart + 5, 1).Style = style

            '      Col2 = 圧入力 (子項目)
            sheet(rowStart + 5, 2).Value = "圧入力"
            sheet(rowStart + 5, 2).Style = style
            '      Col3 = 積算回転数 (子項目)
            sheet(rowStart + 5, 3).Value = "積算回転数"
            sheet(rowStart + 5, 3).Style = style
            '      Col4 = 回転数 (子項目)
            sheet(rowStart + 5, 4).Value = "回転数"
            sheet(rowStart + 5, 4).Style = style
            '      Col5 = 積算流量 (子項目)
            sheet(rowStart + 5, 5).Value = "積算流量"
            sheet(rowStart + 5, 5).Style = style

            '      Col6 = トルク (子項目)
            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeader
            style.AlignHorz = XLAlignHorzEnum.Center
            style.BorderLeft = _borderLineInner
            style.BorderTop = _borderLineOuter
            style.BorderRight = _borderLineOuter
            sheet(rowStart + 5, 6).Value = "トルク"
            sheet(rowStart + 5, 6).Style = style

            '      Col7 = 時間 (子項目)
            style = New XLStyle(_excelBook)
            ' The 時間 column has no frame borders, unlike columns 0 to 6.
            style.Font = _fontColumnHeader
            style.AlignHorz = XLAlignHorzEnum.Center
            sheet(rowStart + 5, 7).Value = "時間"
            sheet(rowStart + 5, 7).Style = style


            '単位
            sheet.Rows(rowStart + 6).Height = C1XLBook.PixelsToTwips(15)
            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeaderSub
            style.AlignHorz = XLAlignHorzEnum.Right
            style.BorderLeft = _borderLineOuter
            style.BorderBottom = _borderLineOuter
            style.BorderRight = _borderLineInner

            sheet(rowStart + 6, 0).Style = style


            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeaderSub
            style.AlignHorz = XLAlignHorzEnum.Right
            style.BorderLeft = _borderLineInner
            style.BorderBottom = _borderLineOuter
            style.BorderRight = _borderLineInner

            sheet(rowStart + 6, 1).Value = "(m)"
            sheet(rowStart + 6, 1).Style = style
            sheet(rowStart + 6, 2).Value = "(kN)"
            sheet(rowStart + 6, 2).Style = style
            sheet(rowStart + 6, 3).Value = "(rev)"
            sheet(rowStart + 6, 3).Style = style
            sheet(rowStart + 6, 4).Value = "(rev)"
            sheet(rowStart + 6, 4).Style = style
            sheet(rowStart + 6, 5).Value = "(l)"
            sheet(rowStart + 6, 5).Style = style

            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeaderSub
            style.AlignHorz = XLAlignHorzEnum.Right
            style.BorderLeft = _borderLineInner
            style.BorderBottom = _borderLineOuter
            style.BorderRight = _borderLineOuter
            sheet(rowStart + 6, 6).Value = "(kN･m)"
            sheet(rowStart + 6, 6).Style = style


            style = New XLStyle(_excelBook)
            style.Font = _fontColumnHeaderSub
            style.AlignHorz = XLAlignHorzEnum.Right
            sheet(rowStart + 6, 7).Value = "(分)"
            sheet(rowStart + 6, 7).Style = style


            '' curRow 以降に、実行結果をテーブル表示
            Dim curRow As Integer = rowStart + 7
            ' Pages of 50 rows, rounded up; a pile with no results gets erEnd -1, hence 0 pages
            ' and only the header.
            Dim page数 As Integer = CInt(Math.Ceiling((erEnd - erStart + 1) / 50))

            Dim idxEr As Integer = erStart
            For page = 0 To page数 - 1
                For nCurRow = 0 To 49
                    Application.DoEvents()

                    Dim er As ExecutionResult = Nothing
                    If idxEr <= erEnd Then
                        er = ers(idxEr)
                    End If

                    Dim styleLeft As Boolean = (nCurRow = 0)
                    Dim styleBottom As Boolean = (nCurRow = 49)


                    'Detail Col= 0: 時分秒
                    style = generateStyleCell(True, styleLeft, False, styleBottom)
                    If er IsNot Nothing Then
                        sheet(curRow, 0).Value = er.時間
                    End If
                    sheet(curRow, 0).Style = style


                    'Detail Col= 1: 深度
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    style.Format = "?0.00;-0.00;@"
                    If er IsNot Nothing Then
                        sheet(curRow, 1).Value = er.深度
                    End If
                    sheet(curRow, 1).Style = style


                    'Detail Col= 2: 圧入力
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    style.Format = "???0.00;-??0.00;@"
                    If er IsNot Nothing Then
                        sheet(curRow, 2).Value = er.圧入力
                    End If
                    sheet(curRow, 2).Style = style

                    'Detail Col= 3: 積算回転数
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    style.Format = "??,??0;@"
                    If er IsNot Nothing Then
                        sheet(curRow, 3).Value = er.積算回転数
                    End If
                    sheet(curRow, 3).Style = style


                    'Detail Col= 4: 回転数
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    style.Format = "??,??0;@"
                    If er IsNot Nothing Then
                        sheet(curRow, 4).Value = er.回転数
                    End If
                    sheet(curRow, 4).Style = style


                    'Detail Col= 5: 積算流量
                    style = generateStyleCell(False, styleLeft, False, styleBottom)
                    style.Format = "??,??0;@"
                    If er IsNot Nothing Then
                        sheet(curRow, 5).Value = er.積算流量
                    End If
                    sheet(curRow, 5).Style = style


                    'Detail Col= 6: トルク
                    style = generateStyleCell(False, styleLeft, True, styleBottom)
                    style.Format = "???0.00;-??0.00;@"
                    If er IsNot Nothing Then
                        sheet(curRow, 6).Value = er.回転トルク
                    End If
                    sheet(curRow, 6).Style = style

                    'Detail Col= 7: 時間
                    style = New XLStyle(_excelBook)
                    style.Font = _fontCell
                    style.AlignHorz = XLAlignHorzEnum.Right
                    If er IsNot Nothing Then
                        '============================
                        '計算式 (Hour(A1) * 60 + Minute(A1)) - ((Hour(A<掘削データの0行目> ) * 60 + Minute(A<掘削データの0行目> ))
                        '============================
                        sheet(curRow, 7).Value = 0
                        ' Elapsed minutes from the first data row (one-based row rowStart + 8) to
                        ' this row (curRow + 1), counting seconds as fractions. E.g. 10:00:00 on
                        ' the first row and 10:03:30 here give 603.5 - 600 = 3.5; a blank A cell
                        ' yields an empty string. Rows past erEnd get no formula.
                        sheet(curRow, 7).Formula = String.Format("IF(A{0}=""""," & """""" & ",((HOUR(A{0})*60)+MINUTE(A{0})+(SECOND(A{0})/60))-((HOUR(A{1})*60)+MINUTE(A{1})+(SECOND(A{1})/60)))", curRow + 1, rowStart + 8)
                        '============================
                    End If
                    sheet(curRow, 7).Style = style

                    curRow = curRow + 1
                    idxEr = idxEr + 1
                Next

                ' As on the list sheet, each 50-row page ends with a break on its last row.
                sheet.Rows(curRow - 1).PageBreak = True

            Next


        End Sub

        ''' <summary>
        ''' Adds one detail sheet per pile of the thinned buffer, advancing progress from 60 by 20
        ''' divided by the pile count for each sheet.
        ''' </summary>
        Private Sub create_杭(Optional ByVal onSavingData As OnSavingData = Nothing)

            Dim countCur As Single = 60
            Dim maxCountCur As Integer = 100

            Dim p As Single = CSng(20 / _pilesBuffer_表示深度間隔適用.Count)
            '杭別
            For ip = 0 To _pilesBuffer_表示深度間隔適用.Count - 1
                countCur = countCur + p
                If onSavingData IsNot Nothing Then onSavingData(CInt(countCur), maxCountCur)

                Dim sheet As XLSheet = _excelBook.Sheets.Add()

                ' The name carries the padded pile number and the one-based position, e.g.
                ' 杭0012_3; the position keeps names apart when two piles share a number.
                sheet.Name = String.Format("杭{0}_{1}", format_杭番(_pilesBuffer_表示深度間隔適用(ip).Pile.杭番), ip + 1)
                'デフォルト列幅
                sheet.DefaultColumnWidth = C1XLBook.PixelsToTwips(77)

                'デフォルト行高さ
                sheet.DefaultRowHeight = C1XLBook.PixelsToTwips(18)

                '印刷時中央寄せ
                sheet.PrintSettings.CenterHorizontal = True
                'ヘッダ
                sheet.PrintSettings.Header = _headerString
                'フッタ
                sheet.PrintSettings.Footer = _footerString
                '用紙
                sheet.PrintSettings.PaperKind = Printing.PaperKind.A4

                ' All of the pile's remaining results go onto its one sheet.
                create_杭_apage(sheet, 0, ip, 0, _pilesBuffer_表示深度間隔適用(ip).ExecutionResults.Count - 1)

            Next

        End Sub


#End Region

#Region "グラフ"

        ''' <summary>
        ''' Places one pile's graph block with its top-left at (leftTopRow, leftTopCol): site name,
        ''' the start-to-end range three columns right, the label formula two rows down at column +
        ''' 6, and the graph image from row + 6.
        ''' </summary>
        Private Sub create_グラフ_apile(ByVal sheet As XLSheet, _
                                        ByVal pileIndex As Integer, _
                                        ByVal leftTopRow As Integer, _
                                        ByVal leftTopCol As Integer)

            Dim pr As PileAndResults = _pilesBuffer(pileIndex)

            '現場名
            Dim style As XLStyle = New XLStyle(_excelBook)
            style.Font = _fontHeader
            style.AlignHorz = XLAlignHorzEnum.Left
            '現場名
            sheet(leftTopRow, leftTopCol).Value = String.Format("現場名：{0}", _field.現場名.Trim)
            sheet(leftTopRow, leftTopCol).Style = style

            '杭番と時刻
            Dim cd As DateTime = Nothing
            Dim ed As DateTime = Nothing

            DateTime.TryParse(pr.Pile.開始日 & " " & pr.Pile.開始時間, cd)
            DateTime.TryParse(pr.Pile.終了日 & " " & pr.Pile.終了時間, ed)

            sheet(leftTopRow, leftTopCol + 3).Value = cd.ToString("yyyy年M月d日 HH:mm:ss", System.Globalization.CultureInfo.CurrentCulture) & " ～ " & _
                                                      ed.ToString("yyyy年M月d日 HH:mm:ss", System.Globalization.CultureInfo.CurrentCulture)
            sheet(leftTopRow, leftTopCol + 3).Style = style


            sheet(leftTopRow + 2, leftTopCol + 6).Value = " "
            If _createOption.号棟Enabled Then
                sheet(leftTopRow + 2, leftTopCol + 6).Formula = String.Format("""  号棟：""&TEXT(杭一覧表!D{0},""0000"")&"", 杭番：""&TEXT(杭一覧表!E{0},""0000"")", pileIndex + 8)
            Else
                ' Same list-sheet lookup as on the other sheets: row pileIndex + 8, column E, and
                ' column D when 号棟 is enabled.
                sheet(leftTopRow + 2, leftTopCol + 6).Formula = String.Format("""  杭番：""&TEXT(杭一覧表!E{0},""0000"")", pileIndex + 8)
            End If

            sheet(leftTopRow + 2, leftTopCol + 6).Style = style
            '============================


            Dim gds = ExecutionManager2013.Graph.Old2.GraphDataSet.CreateFromMemory(pr.Pile, _
                                                                                    pr.ExecutionResults, _
                                                                                ExecutionManager2013.Graph.HeaderPartData.RepType.現場名無し, pr.SectionData, True, False, _createOption.AGMGraphEnabled)

            Dim img As Image = Nothing
            ' The graph data set above is built from the unthinned results and section data;
            ' metafile output needs the reference device context, bitmap output does not.
            If _graphImageType Is GetType(Imaging.Metafile) Then
                img = ExecutionManager2013.Graph.Old2.GraphImage.CreateMetafile(_refdc, GraphImageWidth, GraphImageHeight, gds, -1)
            Else
                img = ExecutionManager2013.Graph.Old2.GraphImage.CreateBitmap(GraphImageWidth, GraphImageHeight, gds, -1)
            End If

            ' Picture size in twips comes from the same 950 by 475 pixels as the image, and the
            ' picture is placed by assigning it to the cell six rows below the block's top.
            Dim picture As New XLPictureShape(img, 0, 0, C1XLBook.PixelsToTwips(950), C1XLBook.PixelsToTwips(475))
            'Excel Sheet に、杭「グラフ」画像を追加
            sheet(leftTopRow + 6, leftTopCol).Value = picture

        End Sub

        ''' <summary>
        ''' Lays pile graphs on a sheet in a 2 by 2 grid. lcols gives each pile's column and lrows
        ''' the row advance after it: pile 0 at (0,0), pile 1 at (0,15) then +40, pile 2 at (40,0),
        ''' pile 3 at (40,15). The tables have eight entries, so a range of more than eight piles
        ''' would index past them.
        ''' </summary>
        Private Sub create_グラフ_apage(ByVal sheet As XLSheet, ByVal rowStart As Integer, ByVal pileStart As Integer, ByVal pileEnd As Integer)
            Dim lcols() As Integer = New Integer() {0, 15, 0, 15, 0, 15, 0, 15}
            Dim lrows() As Integer = New Integer() {0, 40, 0, 40, 0, 40, 0, 40}

            Dim curRow As Integer = rowStart
            For i As Integer = pileStart To pileEnd
                Application.DoEvents()
                ' i - pileStart is the position on this sheet, while i stays the buffer index used
                ' for the data and the label formula.
                create_グラフ_apile(sheet, i, curRow, lcols(i - pileStart))
                curRow = curRow + lrows(i - pileStart)
            Next

            ' Writes a blank at row 75, column 28, which extends the sheet's used range past the
            ' four graph blocks.
            sheet(75, 28).Value = " "

        End Sub
        ''' <summary>
        ''' Adds one landscape graph sheet per four piles. The settings in effect are saved first;
        ''' with AGMGraphEnabled a settings object from CreateObjectForExcelAGM is swapped in while
        ''' graphs are built, and the saved one is put back in Finally, on failure too.
        ''' </summary>
        Private Sub create_グラフ(Optional ByVal onSavingData As OnSavingData = Nothing)

            Dim previous = UserSetting.GetObject(True)
            Dim localu = UserSetting.CreateObjectForExcelAGM

            If _createOption.AGMGraphEnabled Then
                UserSetting.ReplaceInstance(localu)
            End If

            Dim countCur As Single = 80
            Dim maxCountCur As Integer = 100

            Try

                ' Progress step per sheet is 20 divided by the sheet count, e.g. 10 piles give 3
                ' sheets and about 6.67 per sheet.
                Dim p As Single = CSng(20 / System.Math.Ceiling(_pilesBuffer.Count / 4))
                Dim lpile As Integer = 0
                For i = 0 To _pilesBuffer.Count - 1 Step 4
                    lpile = lpile + 1

                    countCur = countCur + p
                    If onSavingData IsNot Nothing Then onSavingData(CInt(countCur), maxCountCur)

                    Dim sheet As XLSheet = _excelBook.Sheets.Add()

                    sheet.Name = String.Format("グラフ{0}", lpile)

                    '印刷時ページ中央
                    sheet.PrintSettings.Landscape = True '用紙方向 : 横
                    sheet.PrintSettings.CenterHorizontal = True '水平中央
                    sheet.PrintSettings.CenterVertical = True '垂直中央	

                    ' One page across and one down, so the whole grid prints on a single landscape
                    ' A4 page.
                    sheet.PrintSettings.FitPagesAcross = 1
                    sheet.PrintSettings.FitPagesDown = 1

                    '用紙　A4
                    sheet.PrintSettings.PaperKind = Printing.PaperKind.A4
                    'ヘッダ
                    sheet.PrintSettings.Header = _headerString
                    'フッタ
                    sheet.PrintSettings.Footer = _footerString

                    ' The last sheet takes whatever remains, e.g. 10 piles give ranges 0-3, 4-7
                    ' and 8-9.
                    If i + 3 >= _pilesBuffer.Count Then
                        create_グラフ_apage(sheet, 0, i, _pilesBuffer.Count - 1)
                    Else
                        create_グラフ_apage(sheet, 0, i, (i + 3))
                    End If
                Next

            Finally

                UserSetting.ReplaceInstance(previous)
            End Try

        End Sub

#End Region
        ''' <summary>
        ''' Progress callback: count is the current value and maxCount the upper bound, 100 in every
        ''' call made here.
        ''' </summary>
        Public Delegate Sub OnSavingData(ByVal count As Integer, ByVal maxCount As Integer)

#End Region

    End Class

End Namespace
