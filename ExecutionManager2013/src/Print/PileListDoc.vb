' Prints the rows of a spreadsheet sheet as a paged table, under a title and optional site
' headers. The constructor only stores the site details and totals. Each OnBeginPrint builds a
' fresh ListPrinter and fills it with the title, the headers chosen in user settings, a
' column-header row and one row per selected sheet row. On the first OnPrintPage that printer lays
' the table out and returns the page count, and every call then renders one page at the configured
' horizontal position.
Imports TELVOTOR.LanriVik.Printing
Imports ExecutionManager2013.Graph

Namespace Print
    Public NotInheritable Class PileListDoc
        Inherits SuperPrintDocument

        ''' <summary>
        ''' Source of captions, visibility and cell text. Its indexer takes the column first, as in
        ''' m_sheet(column, row).
        ''' </summary>
        Private m_sheet As GrapeCity.Win.ElTabelleSheet.Sheet
        ''' <summary>
        ''' Created in each OnBeginPrint and measured on the first OnPrintPage, so it is Nothing
        ''' until printing begins.
        ''' </summary>
        Private m_listPrinter As ListPrinter
        ''' <summary>
        ''' Marks the first page of a run, which is when the table buffer is created and the page
        ''' count is set.
        ''' </summary>
        Private m_firstPage As Boolean = True

        Private m_現場名 As String
        Private m_住所 As String
        Private m_担当者 As String
        Private m_施工開始日 As String
        Private m_施工終了日 As String
        Private m_備考 As String

        Private m_杭総延長 As Decimal
        Private m_トータル流量 As Decimal
        Private m_固化材使用量 As Decimal

        Public Sub New(ByVal s As GrapeCity.Win.ElTabelleSheet.Sheet, _
        ByVal 現場名 As String, ByVal 住所 As String, ByVal 担当者 As String, ByVal 施工開始日 As String, ByVal 施工終了日 As String, ByVal 備考 As String, _
        ByVal 杭総延長 As Decimal, ByVal トータル流量 As Decimal, ByVal 固化材使用量 As Decimal)
            ' The page count starts at 0 because it is known only after the table has been
            ' measured on the first printed page.
            MyBase.New(0)

            Dim us As UserSetting = UserSetting.GetObject(True)
            Dim resMes As ResMessage = ResMessage.GetObject()

            MyBase.DocumentName = resMes.GetMessage("印刷_杭一覧_タイトル")
            MyBase.SetPageNoStyle(us.印刷_杭一覧_フォント_ページ番号, Color.Black, HeaderAlign.Right, False, "{0}/{1}")
            MyBase.DrawPageNo = us.印刷_杭一覧_ページ番号描画

            m_sheet = s

            m_現場名 = 現場名
            m_住所 = 住所
            m_担当者 = 担当者
            m_施工開始日 = 施工開始日
            m_施工終了日 = 施工終了日
            m_備考 = 備考

            m_杭総延長 = 杭総延長
            m_トータル流量 = トータル流量
            m_固化材使用量 = 固化材使用量
        End Sub

        Private Function repDecimal(ByVal d As Decimal) As String
            ' Decimal.Round rounds halves to even, so 2.345 becomes 2.34 before "G" formats it in
            ' the current culture.
            d = Decimal.Round(d, 2)

            Return d.ToString("G")
        End Function

        Private Function repFix1Decimal(ByVal d As Decimal) As String
            ' One fixed decimal, used for the solidifier amount: 12.34 prints as "12.3".
            Return d.ToString("F1")
        End Function

        Private Function repFix2Decimal(ByVal d As Decimal) As String
            ' Two fixed decimals with no grouping, used for the total length: 1234.5 prints as
            ' "1234.50".
            Return d.ToString("F2")
        End Function

        ''' <summary>
        ''' Columns 0, 1, 20, 21, 25 to 30 and 32 are never printed, while a column such as 22 is.
        ''' Both the header loop and the row loop call this so their cells line up, and any change
        ''' here affects both.
        ''' </summary>
        Protected Function isTargetColumn(ByVal c As Integer) As Boolean
            If c = 0 OrElse c = 1 OrElse c = 32 OrElse c = 25 OrElse c = 26 OrElse c = 27 OrElse c = 28 OrElse c = 29 OrElse c = 30 OrElse _
                    c = 20 OrElse c = 21 Then
                Return False
            End If

            Return True
        End Function

        ''' <summary>
        ''' Chooses the cell whose change between printed rows triggers a separator line: column 2,
        ''' 6 or 7 of the row, depending on the setting. Any other setting value returns Nothing,
        ''' and then no line is ever drawn.
        ''' </summary>
        Private Function _keyvalue(ByVal row As Integer) As String
            Dim us As UserSetting = UserSetting.GetObject(True)
            Dim ret As String = Nothing

            Select Case us.印刷_杭一覧_色ライン項目
                Case UserSettingPileListColorLineColumn.日付
                    ret = m_sheet(2, row).Text

                Case UserSettingPileListColorLineColumn.号棟
                    ret = m_sheet(6, row).Text

                Case UserSettingPileListColorLineColumn.杭番
                    ret = m_sheet(7, row).Text
            End Select

            Return ret
        End Function

        Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(e)

            ' Reset so that the next OnPrintPage rebuilds the page buffer for this run.
            m_firstPage = True

            Dim us As UserSetting = UserSetting.GetObject(True)
            Dim resMes As ResMessage = ResMessage.GetObject()

            ' A new ListPrinter per run keeps headers and rows added in an earlier run from piling
            ' up.
            m_listPrinter = New ListPrinter("ＭＳ ゴシック")
            m_listPrinter.TitleFont = us.印刷_杭一覧_フォント_タイトル
            m_listPrinter.HeaderFont = us.印刷_杭一覧_フォント_ヘッダー
            m_listPrinter.ColumnHeaderFont = us.印刷_杭一覧_フォント_カラム
            m_listPrinter.CellFont = us.印刷_杭一覧_フォント_リスト

            m_listPrinter.Title.Text = resMes.GetMessage("印刷_杭一覧_タイトル")
            ' With notation conversion on, the configured title replaces the message text after
            ' ReplaceEscapeSymbol processes it.
            If us.印刷_杭一覧_表記_変換 Then
                m_listPrinter.Title.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_タイトル)
            End If

            ' Headers are added in a fixed order, each only when its setting is on. The label
            ' comes from the message resource and the stored value is appended.
            If us.印刷_杭一覧_ヘッダー_現場名 Then
                Dim h As New ListPrinter.Header
                h.Text = resMes.GetMessage("印刷_杭一覧_現場名") & m_現場名

                m_listPrinter.Headers.Add(h)
            End If

            If us.印刷_杭一覧_ヘッダー_住所 Then
                Dim h As New ListPrinter.Header
                h.Text = resMes.GetMessage("印刷_杭一覧_住所") & m_住所

                m_listPrinter.Headers.Add(h)
            End If

            If us.印刷_杭一覧_ヘッダー_担当者 Then
                Dim h As New ListPrinter.Header
                h.Text = resMes.GetMessage("印刷_杭一覧_担当者") & m_担当者

                m_listPrinter.Headers.Add(h)
            End If

            If us.印刷_杭一覧_ヘッダー_施工期間 Then
                Dim h As New ListPrinter.Header
                h.Text = resMes.GetMessage("印刷_杭一覧_施工期間") & m_施工開始日 & "～" & m_施工終了日

                m_listPrinter.Headers.Add(h)
            End If

            If us.印刷_杭一覧_ヘッダー_備考 Then
                Dim h As New ListPrinter.Header
                h.Text = resMes.GetMessage("印刷_杭一覧_備考") & m_備考

                m_listPrinter.Headers.Add(h)
            End If

            If us.印刷_杭一覧_ヘッダー_杭総延長 Then
                Dim h As New ListPrinter.Header
                ' Here the message is a format string, and the total fills its first placeholder.
                h.Text = String.Format(resMes.GetMessage("印刷_杭一覧_杭総延長"), repFix2Decimal(m_杭総延長))

                m_listPrinter.Headers.Add(h)
            End If

            If us.印刷_杭一覧_ヘッダー_トータル流量 Then
                Dim h As New ListPrinter.Header
                ' The list settings decide which totals appear. With both on, the combined message
                ' shows the flow comma-formatted and the solidifier amount to one decimal.
                If us.杭一覧_積算流量 And us.杭一覧_固化材使用量 Then
                    h.Text = String.Format(resMes.GetMessage("印刷_杭一覧_流量と固化材使用量"), _
                            StringProcessor.CommaRep(m_トータル流量), repFix1Decimal(m_固化材使用量))

                ElseIf us.杭一覧_積算流量 Then
                    h.Text = String.Format(resMes.GetMessage("印刷_杭一覧_トータル流量"), _
                            StringProcessor.CommaRep(m_トータル流量))

                ElseIf us.杭一覧_固化材使用量 Then
                    h.Text = String.Format(resMes.GetMessage("印刷_杭一覧_固化材使用量"), _
                            repFix1Decimal(m_固化材使用量))
                End If

                m_listPrinter.Headers.Add(h)
            End If

            ' This first cell heads the row-number column. It stays blank unless conversion is on
            ' and a non-blank label is configured.
            Dim c As New ListPrinter.Cell
            c.Text = ""
            c.Align = ListPrinter.Alignment.Center
            If us.印刷_杭一覧_表記_変換 AndAlso us.印刷_杭一覧_表記_カラム_行番号.Trim.Length > 0 Then
                c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_行番号)
            End If
            m_listPrinter.ColumnHeader.Cells.Add(c)

            ' Header cells use the same filter as the row cells: target columns that are not
            ' hidden in the sheet.
            For i As Integer = 0 To m_sheet.Columns.Count - 1
                If isTargetColumn(i) AndAlso Not m_sheet.Columns(i).Hidden Then

                    c = New ListPrinter.Cell
                    c.Text = m_sheet.ColumnHeaders(i, 0).Caption
                    ' A configured label replaces the sheet caption only when it is non-blank
                    ' after trimming. Some columns also get a unit suffix, so a label X on column
                    ' 13 prints as X(m).
                    If us.印刷_杭一覧_表記_変換 Then
                        Select Case i
                            Case 2 'd
                                If us.印刷_杭一覧_表記_カラム_日付.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_日付)
                                End If

                            Case 3 's
                                If us.印刷_杭一覧_表記_カラム_開始時間.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_開始時間)
                                End If

                            Case 4 'e
                                If us.印刷_杭一覧_表記_カラム_終了時間.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_終了時間)
                                End If

                            Case 6 'bld
                                If us.印刷_杭一覧_表記_カラム_号棟.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_号棟)
                                End If

                            Case 7 'no
                                If us.印刷_杭一覧_表記_カラム_杭番.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_杭番)
                                End If

                            Case 13 'mxd
                                If us.印刷_杭一覧_表記_カラム_最大深度.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_最大深度) & "(m)"
                                End If

                            Case 14 'to
                                If us.印刷_杭一覧_表記_カラム_積算流量.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_積算流量) & "(L)"
                                End If

                            Case 15 'ro
                                If us.印刷_杭一覧_表記_カラム_積算回転数.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_積算回転数) & "(Rev)"
                                End If

                            Case 16 'tr
                                If us.印刷_杭一覧_表記_カラム_回転トルク.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_回転トルク) & "(kN・m)"
                                End If

                            Case 17 'ld
                                If us.印刷_杭一覧_表記_カラム_電流.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_電流) & "(A)"
                                End If

                            Case 18 'ps
                                If us.印刷_杭一覧_表記_カラム_圧入力.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_圧入力) & "(kN)"
                                End If

                            Case 19 '固化材使用量
                                If us.印刷_杭一覧_表記_カラム_固化材使用量.Trim.Length > 0 Then
                                    c.Text = us.ReplaceEscapeSymbol(us.印刷_杭一覧_表記_カラム_固化材使用量) & "(Kg)"
                                End If
                        End Select
                    End If

                    c.Align = ListPrinter.Alignment.Center
                    m_listPrinter.ColumnHeader.Cells.Add(c)

                End If
            Next

            Dim rowCount As Integer = 0

            Dim beforeKeyValue As String = Nothing

            ' Only visible rows whose column 1 value equals 1 are listed.
            For i As Integer = 0 To m_sheet.Rows.Count - 1
                If Not m_sheet.Rows(i).Hidden AndAlso m_sheet(1, i).Value = 1 Then
                    ' Numbering counts printed rows only, so if sheet rows 0, 2 and 5 qualify they
                    ' print as 1, 2 and 3.
                    rowCount += 1

                    Dim listRow As New ListPrinter.Row

                    c = New ListPrinter.Cell
                    c.Text = rowCount.ToString
                    c.Align = ListPrinter.Alignment.Right
                    listRow.Cells.Add(c)

                    Dim keyvalue As String = _keyvalue(i)

                    Dim drawLine As Boolean = False
                    ' A separator goes above a row whose key differs from the previous printed
                    ' row's key. With keys A, A, B only the third row gets one. The first row
                    ' never does, because beforeKeyValue starts as Nothing.
                    If us.印刷_杭一覧_色ライン AndAlso beforeKeyValue IsNot Nothing AndAlso beforeKeyValue <> keyvalue Then
                        drawLine = True
                    End If

                    For cl As Integer = 0 To m_sheet.Columns.Count - 1
                        If isTargetColumn(cl) AndAlso Not m_sheet.Columns(cl).Hidden Then

                            c = New ListPrinter.Cell
                            c.Text = m_sheet(cl, i).Text
                            If cl = 22 Then
                                c.Align = ListPrinter.Alignment.Center
                            Else
                                c.Align = ListPrinter.Alignment.Right
                            End If

                            ' The coloured top border goes on each data cell of the row but not on
                            ' its row-number cell.
                            If drawLine Then
                                c.DrawBorderLine = True
                                c.BorderLineTop = us.印刷_杭一覧_色ライン色
                            End If

                            listRow.Cells.Add(c)

                        End If
                    Next

                    m_listPrinter.Rows.Add(listRow)

                    ' Updated only for printed rows, so skipped rows between two keys do not
                    ' affect the comparison.
                    beforeKeyValue = keyvalue
                End If
            Next
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            Dim us As UserSetting = UserSetting.GetObject(True)

            If m_firstPage Then
                ' CreateBuffer measures the table against this page's Graphics and margin bounds,
                ' applying the auto-font and even-split settings, and returns the page count. It
                ' runs before MyBase.OnPrintPage so that this count replaces the constructor's 0
                ' first.
                MyBase.MaxPage = m_listPrinter.CreateBuffer(e.Graphics, e.MarginBounds, _
                    us.印刷_杭一覧_フォント自動, us.印刷_杭一覧_均等割り)
            End If

            MyBase.OnPrintPage(e)

            If Not m_abortPrint Then
                Dim listPos As ListPrinterRenderPosition = ListPrinterRenderPosition.Left

                ' Setting values outside 0 to 2 keep the Left position.
                Select Case us.印刷_杭一覧_リスト位置
                    Case 0
                        listPos = ListPrinterRenderPosition.Left

                    Case 1
                        listPos = ListPrinterRenderPosition.Center

                    Case 2
                        listPos = ListPrinterRenderPosition.Right
                End Select

                ' CurrentPage selects which buffered page to draw.
                m_listPrinter.Render(e.Graphics, e.MarginBounds, MyBase.CurrentPage, listPos)

                m_firstPage = False
            End If
        End Sub

    End Class
End Namespace
