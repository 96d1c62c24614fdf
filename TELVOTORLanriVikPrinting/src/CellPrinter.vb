' Prints a grid of cells, which may span several rows or columns, across pages, with left, center
' and right stacks of header and footer text, fixed top rows repeated on each page, and an
' optional index of marked rows. On the first PrintPage call of a job, it measures the cells to
' size the columns and rows, measures the header and footer stacks, and splits the non-fixed rows
' into pages by the height left for cells. It can also work out which page each marked row falls
' on. Later PrintPage calls reuse these buffers, and the page counters decide what each call
' draws. Index pages are emitted before any cell page, and OnBeginPrint resets the counters so
' that each job lays out again.
Imports System.Drawing
Imports System.Drawing.Printing

''' <summary>セルを配置して印刷するPrintDocument。</summary>
Public Class CellPrinter
    Inherits PrintDocument

#Region "変数定義"

    '印刷中のカウント
    Protected m_firstPage As Boolean = True                      '印刷処理の最初であればTrue
    ''' <summary>
    ''' Zero-based index into m_cellAreaBuffer.RowsCounts for the next cell page to draw; it does
    ''' not advance while index pages are printed.
    ''' </summary>
    Protected m_currentPageIndex As Integer = 0                  '現在のページ。
    ''' <summary>
    ''' Last page index to print; divideGridToPage sets it from the page split, and a SomePages
    ''' print range overrides it.
    ''' </summary>
    Protected m_maxPageIndex As Integer = 0                      '最大ページ数
    ''' <summary>
    ''' One-based count of cell pages drawn in this job; getCellArea treats values above 1 as later
    ''' pages, where the header may be left out.
    ''' </summary>
    Protected m_amountPageCount As Integer = 0                   '現在描画しているページ
    ''' <summary>
    ''' Number of pages the job will print: the whole split, or ToPage - FromPage + 1 for a page
    ''' range.
    ''' </summary>
    Protected m_totalPageCount As Integer = 0                    '総印刷ページ数

    '印刷時のバッファー
    Protected m_autoCalcHeaderHeight As Boolean = True           'ヘッダー領域の高さを自動計算する
    ''' <summary>
    ''' The header and footer heights are recalculated only while these flags are True; otherwise
    ''' the heights already stored in the buffers are kept.
    ''' </summary>
    Protected m_autoCalcFooterHeight As Boolean = True           'フッター領域の高さを自動計算する
    Protected m_headerAreaBuffer As New headerAreaBuffer         'ヘッダー領域のバッファー
    Protected m_cellAreaBuffer As New cellAreaBuffer             'セル領域のバッファー
    Protected m_footerAreaBuffer As New footerAreaBuffer         'フッター領域のバッファー
    ''' <summary>
    ''' Nothing means no index pages are pending; createIndexBuffer fills it, and OnPrintPage sets
    ''' it back to Nothing after the last index page.
    ''' </summary>
    Protected m_indexAreaBuffer As indexAreaBuffer = Nothing 'インデックス領域のバッファー

    '実際に記録します。
    Protected m_cells As New List(Of CellPrinterCell)             'セルの羅列
    ''' <summary>
    ''' Headers and footers are placed by HorzAlign; items with the same alignment stack downward in
    ''' list order.
    ''' </summary>
    Protected m_headers As New List(Of CellPrinterHeader)         '印刷時のヘッダー
    Protected m_footers As New List(Of CellPrinterFooter)         '印刷時のフッター

    ''' <summary>
    ''' When True, column widths and row heights are rebuilt from the cells' measured sizes on the
    ''' first page; otherwise the existing contents of the buffer are used.
    ''' </summary>
    Protected m_autoGridSize As Boolean = True                                'セルのジャストフィットサイズ
    Protected m_drawHeaderAllPage As Boolean = True                           '全ページのヘッダーを書くか？
    ''' <summary>
    ''' Rows 0 through this index are drawn at the top of every cell page; -1 means no fixed rows.
    ''' </summary>
    Protected m_fixedRowIndex As Integer = -1                                 '固定する行(Index)
    Protected m_background As CellPrinterBackground = Nothing                 '背景情報
    ''' <summary>
    ''' When True, rows whose offsets appear in m_newPageRowIndices start a new page even if they
    ''' would still fit.
    ''' </summary>
    Protected m_newPageRowEnabled As Boolean = False                          '少数ページ優遇の改行モード
    ''' <summary>
    ''' Offsets are counted from the first non-fixed row, not from row 0.
    ''' </summary>
    Protected m_newPageRowIndices As New List(Of Integer)

    Protected m_drawIndexPage As Boolean = False                              'インデックスページを描くか？
    Protected m_markRows As New List(Of CellPrinterMarkRow)                   '目次に表示する行
    Protected m_indexTitle As String = "目次"                                 '目次のタイトル
    ''' <summary>
    ''' Passed to CellPrinterIndexStyler.CreateStyle to get the fonts, mark and separator for index
    ''' entries.
    ''' </summary>
    Protected m_indexPageStyle As CellPrinterIndexStyle = CellPrinterIndexStyle.Simple '目次のスタイル

    ''' <summary>
    ''' When True, a rectangle is drawn around the fixed rows and the rows of each cell page, using
    ''' m_frameLineWidth as the pen width.
    ''' </summary>
    Protected m_drawGridFrame As Boolean = False
    Private m_frameLineWidth As Single = 1.0F

#End Region

#Region "公開プロパティ"

    ''' <summary>
    ''' Replacing the list takes effect at the next print job, because layout is computed only on
    ''' that job's first page.
    ''' </summary>
    Public Property Cells() As List(Of CellPrinterCell)
        Get
            Return m_cells
        End Get
        Set(ByVal value As List(Of CellPrinterCell))
            m_cells = value
        End Set
    End Property

    Public Property Headers() As List(Of CellPrinterHeader)
        Get
            Return m_headers
        End Get
        Set(ByVal value As List(Of CellPrinterHeader))
            m_headers = value
        End Set
    End Property

    Public Property Footers() As List(Of CellPrinterFooter)
        Get
            Return m_footers
        End Get
        Set(ByVal value As List(Of CellPrinterFooter))
            m_footers = value
        End Set
    End Property

    Public Property AutoGridSize() As Boolean
        Get
            Return m_autoGridSize
        End Get
        Set(ByVal value As Boolean)
            m_autoGridSize = value
        End Set
    End Property

    Public Property DrawHeaderAllPage() As Boolean
        Get
            Return m_drawHeaderAllPage
        End Get
        Set(ByVal value As Boolean)
            m_drawHeaderAllPage = value
        End Set
    End Property

    ''' <summary>
    ''' Must not be greater than the last row index, because divideGridToPage reads RowHeights up to
    ''' this index.
    ''' </summary>
    Public Property FixedRowIndex() As Integer
        Get
            Return m_fixedRowIndex
        End Get
        Set(ByVal value As Integer)
            m_fixedRowIndex = value
        End Set
    End Property

    Public Property Background As CellPrinterBackground
        Get
            Return m_background
        End Get
        Set(ByVal value As CellPrinterBackground)
            m_background = value
        End Set
    End Property

    Public Property NewPageRowEnabled As Boolean
        Get
            Return m_newPageRowEnabled
        End Get
        Set(value As Boolean)
            m_newPageRowEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Each value is a row offset from the first non-fixed row; it is checked only while
    ''' NewPageRowEnabled is True.
    ''' </summary>
    Public Property NewPageRowIndices As List(Of Integer)
        Get
            Return m_newPageRowIndices
        End Get
        Set(value As List(Of Integer))
            m_newPageRowIndices = value
        End Set
    End Property

    Public Property DrawIndexPage() As Boolean
        Get
            Return m_drawIndexPage
        End Get
        Set(ByVal value As Boolean)
            m_drawIndexPage = value
        End Set
    End Property

    ''' <summary>
    ''' Each mark row's Referer is the grid row looked up in the page split; its Label appears in
    ''' the index.
    ''' </summary>
    Public Property MarkRows() As List(Of CellPrinterMarkRow)
        Get
            Return m_markRows
        End Get
        Set(ByVal value As List(Of CellPrinterMarkRow))
            m_markRows = value
        End Set
    End Property

    Public Property IndexTitle() As String
        Get
            Return m_indexTitle
        End Get
        Set(ByVal value As String)
            m_indexTitle = value
        End Set
    End Property

    Public Property IndexPageStyle() As CellPrinterIndexStyle
        Get
            Return m_indexPageStyle
        End Get
        Set(ByVal value As CellPrinterIndexStyle)
            m_indexPageStyle = value
        End Set
    End Property

    Public Property DrawGridFrame() As Boolean
        Get
            Return m_drawGridFrame
        End Get
        Set(ByVal value As Boolean)
            m_drawGridFrame = value
        End Set
    End Property

    ''' <summary>
    ''' Used as the width of the Black pen that draws the grid frame.
    ''' </summary>
    Public Property FrameLineWidth() As Single
        Get
            Return m_frameLineWidth
        End Get
        Set(ByVal value As Single)
            m_frameLineWidth = value
        End Set
    End Property

#End Region

#Region "内部変数定義"

    '内部バッファー
    Protected Class headerAreaBuffer
        ''' <summary>
        ''' Height of the tallest of the left, center and right header stacks.
        ''' </summary>
        Public Height As Integer = 0                   'ヘッダー領域の高さ
    End Class

    Protected Class cellAreaBuffer
        ''' <summary>
        ''' Indexed by column; each entry is the largest measured width of any cell that covers the
        ''' column.
        ''' </summary>
        Public ColumnWidths As New List(Of Integer)    'カラム幅
        Public RowHeights As New List(Of Integer)      '行の高さ
        ''' <summary>
        ''' Holds, for each page in order, the index of that page's last row. For example, [4, 9]
        ''' means page 1 ends at row 4 and page 2 ends at row 9.
        ''' </summary>
        Public RowsCounts As New List(Of Integer)      'ページのサイズ一覧
        ''' <summary>
        ''' Indexed as (column, row); createCellMap fills it.
        ''' </summary>
        Public CellMap(,) As CellPrinterCell           '各セルのマップ
        ''' <summary>
        ''' Total height reserved above the page rows for the fixed rows, including rows that cells
        ''' starting in the fixed area extend into.
        ''' </summary>
        Public FixedRowHeight As Integer = 0           'ヘッダーとしてのサイズ
    End Class

    Protected Class footerAreaBuffer
        Public Height As Integer = 0                   'フッター領域の高さ
    End Class

    Protected Class indexAreaBuffer
        ''' <summary>
        ''' For each mark row, in the same order as m_markRows, the one-based page number it falls
        ''' on, or 0 when its row lies past the last page.
        ''' </summary>
        Public indexies As New List(Of Integer)  '目次の一覧
        ''' <summary>
        ''' The next index entry to draw, so a long index can continue on the following page.
        ''' </summary>
        Public currentIndex As Integer = 0                                              '描画中の目次インデックス
    End Class

#End Region

#Region "プロテクトメソッド"

    ''' <summary>自動的に基底となるグリッドを作成する</summary>
    Protected Overridable Sub autoCreateBaseGrid(ByVal g As Graphics)
        '一端クリアーする
        Me.m_cellAreaBuffer.ColumnWidths.Clear()
        ' Both lists are rebuilt from zero, so a narrower set of cells than in the last job also
        ' shrinks the grid.
        Me.m_cellAreaBuffer.RowHeights.Clear()

        '既存のすべてのセルを処理する
        For Each cell As CellPrinterCell In Me.m_cells

            '今回処理するセルがカートの領域に入っていないなら領域を広げる
            If cell.Range._End.Column >= Me.m_cellAreaBuffer.ColumnWidths.Count Then
                ' The loop adds entries up to End.Column + 1, so the list ends with End.Column + 2
                ' entries. For example, with an empty list and End.Column = 2, i runs from 0 to 3
                ' and adds four zeros.
                For i As Integer = Me.m_cellAreaBuffer.ColumnWidths.Count To cell.Range._End.Column + 1
                    Me.m_cellAreaBuffer.ColumnWidths.Add(0)
                Next
            End If
            If cell.Range._End.Row >= Me.m_cellAreaBuffer.RowHeights.Count Then
                For i As Integer = Me.m_cellAreaBuffer.RowHeights.Count To cell.Range._End.Row + 1
                    Me.m_cellAreaBuffer.RowHeights.Add(0)
                Next
            End If

            '幅を保存する
            Dim size As SizeF = cell.GetRenderSize(g)
            For column As Integer = cell.Range.Start.Column To cell.Range._End.Column
                ' A spanning cell's full width is compared against each column it covers, not
                ' split among them. For example, a cell 120 wide covering columns 0 and 1 makes
                ' each of those columns at least 120.
                Me.m_cellAreaBuffer.ColumnWidths(column) = CInt(System.Math.Max(CType(Me.m_cellAreaBuffer.ColumnWidths(column), Single), size.Width))
            Next

            '高さを保存する
            For row As Integer = cell.Range.Start.Row To cell.Range._End.Row
                ' Row heights follow the same rule, so a cell covering rows 2 to 3 and 30 high
                ' makes both rows at least 30.
                Me.m_cellAreaBuffer.RowHeights(row) = CInt(System.Math.Max(CType(Me.m_cellAreaBuffer.RowHeights(row), Single), size.Height))
            Next

        Next

    End Sub

    Protected Sub createCellMap()
        Dim row As Integer
        Dim column As Integer
        ' The array bounds are Count - 1, so it has exactly one slot for each column width and
        ' each row height.
        Me.m_cellAreaBuffer.CellMap = New CellPrinterCell(Me.m_cellAreaBuffer.ColumnWidths.Count - 1, Me.m_cellAreaBuffer.RowHeights.Count - 1) {}
        For Each cell As CellPrinterCell In Me.m_cells
            For row = cell.Range.Start.Row To cell.Range._End.Row
                For column = cell.Range.Start.Column To cell.Range._End.Column
                    Me.m_cellAreaBuffer.CellMap(column, row) = cell
                    ' Exit For leaves the column loop after its first pass, so each row of a range
                    ' records the cell only in the range's start column.
                    Exit For
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Splits the non-fixed rows into pages by height, recording each page's last row in RowsCounts
    ''' and setting FixedRowHeight and m_maxPageIndex. cellArea must come from getCellArea so that
    ''' the header and footer heights are already taken off.
    ''' </summary>
    Protected Sub divideGridToPage(ByVal cellArea As Rectangle)
        Me.m_cellAreaBuffer.RowsCounts.Clear()
        Me.m_cellAreaBuffer.FixedRowHeight = 0
        Dim defaultFixedHeight As Integer = 0
        Dim fixedHeight As Integer
        Dim newHeight As Integer
        Dim fixedRow2 As Integer
        Dim renderRowHeightSum2 As Integer
        ' The fixed height starts as the sum of rows 0 through m_fixedRowIndex. It then grows by
        ' the tallest run of rows below the fixed area that is covered by a cell which starts in
        ' the fixed area.
        If Me.m_fixedRowIndex >= 0 Then
            For fixedRow As Integer = 0 To Me.m_fixedRowIndex
                '別に処理しないと合わずらいのでカウントしておく
                defaultFixedHeight += Me.m_cellAreaBuffer.RowHeights(fixedRow)
            Next
            fixedHeight = 0
            For fixedRow1 As Integer = 0 To Me.m_fixedRowIndex
                newHeight = Me.m_cellAreaBuffer.RowHeights(fixedRow1)
                For cellIndex As Integer = 0 To Me.m_cells.Count - 1
                    For column As Integer = 0 To Me.m_cellAreaBuffer.ColumnWidths.Count - 1
                        ' This matches cells that cover a fixed row but end below the last fixed
                        ' row; renderRowHeightSum2 sums only the part of the cell below the fixed
                        ' rows.
                        If Me.m_cells(cellIndex).Range.Contains(column, fixedRow1) AndAlso Me.m_cells(cellIndex).Range._End.Row > m_fixedRowIndex Then
                            renderRowHeightSum2 = 0
                            For fixedRow2 = m_fixedRowIndex + 1 To Me.m_cells(cellIndex).Range._End.Row
                                renderRowHeightSum2 += Me.m_cellAreaBuffer.RowHeights(fixedRow2)
                            Next
                            fixedHeight = System.Math.Max(fixedHeight, renderRowHeightSum2)
                        End If
                    Next
                Next
            Next
            '追加する
            defaultFixedHeight += fixedHeight
        End If
        ' defaultFixedHeight already includes the extension, so each page gets its height minus
        ' the whole fixed block.
        Me.m_cellAreaBuffer.FixedRowHeight = defaultFixedHeight

        '基本サイズ
        Dim renderRowHeightSum As Integer = 0
        Dim newHeight2 As Integer
        Dim renderRow As Integer
        Dim cellIndex2 As Integer
        Dim renderRowHeight As Integer
        Dim needNewPage As Boolean

        ' Walks the rows after the fixed ones, building up the height of the current page.
        For row As Integer = Me.m_fixedRowIndex + 1 To Me.m_cellAreaBuffer.RowHeights.Count - 1
            newHeight2 = Me.m_cellAreaBuffer.RowHeights(row)
            For cellIndex2 = 0 To Me.m_cells.Count - 1
                For column As Integer = 0 To Me.m_cellAreaBuffer.ColumnWidths.Count - 1
                    If Me.m_cells(cellIndex2).Range.Contains(column, row) Then
                        '結合の高さ計算
                        renderRowHeight = 0
                        ' For a cell covering this row, the height from this row to the end of the
                        ' cell is used, so the check below can also account for a merged cell that
                        ' starts here.
                        For renderRow = row To Me.m_cells(cellIndex2).Range._End.Row
                            renderRowHeight += Me.m_cellAreaBuffer.RowHeights(renderRow)
                        Next
                        newHeight2 = System.Math.Max(newHeight2, renderRowHeight)
                    End If
                Next
            Next

            needNewPage = False
            If m_newPageRowEnabled Then
                For Each i As Integer In m_newPageRowIndices
                    ' The entry is compared with the row's offset after the fixed rows. For
                    ' example, with m_fixedRowIndex = 1, the entry 3 matches row 5.
                    If i = row - m_fixedRowIndex - 1 Then
                        needNewPage = True
                        Exit For
                    End If
                Next
            End If

            ' The page breaks before a row when a forced break is requested or when the row's
            ' height, including spans, would overflow. For example, with 100 available and rows of
            ' 40, 40 and 40, the sums go 40 and 80, then 120 > 100, so row 1 ends page 1 and row 2
            ' starts page 2.
            If needNewPage OrElse renderRowHeightSum + newHeight2 > cellArea.Height - defaultFixedHeight Then
                '新しい行に移る
                Me.m_cellAreaBuffer.RowsCounts.Add(row - 1)
                ' The new page starts with only this row's own height; newHeight2 is used only for
                ' the overflow test.
                renderRowHeightSum = Me.m_cellAreaBuffer.RowHeights(row)
            Else
                renderRowHeightSum += CInt(Me.m_cellAreaBuffer.RowHeights(row))
            End If
        Next

        '終端を追加
        Me.m_cellAreaBuffer.RowsCounts.Add(Me.m_cellAreaBuffer.RowHeights.Count - 1)

        ' This count does not include index pages; OnPrintPage may still replace it with a
        ' SomePages range.
        Me.m_maxPageIndex = Me.m_cellAreaBuffer.RowsCounts.Count - 1

    End Sub

    ''' <summary>
    ''' For each mark row, finds the first page whose last row is at or beyond the row's Referer.
    ''' For example, with RowsCounts = [4, 9] and Referer 6, r = 1 matches and page 2 is stored. The
    ''' numbering counts cell pages only.
    ''' </summary>
    Protected Sub createIndexBuffer(ByVal g As Graphics)
        Me.m_indexAreaBuffer = New indexAreaBuffer()
        For i As Integer = 0 To Me.m_markRows.Count - 1
            Dim markRow As CellPrinterMarkRow = Me.m_markRows(i)
            Dim created As Boolean = False
            For r As Integer = 0 To Me.m_cellAreaBuffer.RowsCounts.Count - 1
                If markRow.Referer <= Me.m_cellAreaBuffer.RowsCounts(r) Then
                    Me.m_indexAreaBuffer.indexies.Add(r + 1)
                    created = True
                    Exit For
                End If
            Next
            If Not created Then
                ' A 0 is added so that indexies stays aligned one-to-one with m_markRows, which
                ' renderIndexPage reads by the same index.
                Me.m_indexAreaBuffer.indexies.Add(0)
            End If
        Next
    End Sub

    Protected Sub createHeaderBuffer(ByVal g As Graphics)
        If Me.m_autoCalcHeaderHeight Then
            Me.m_headerAreaBuffer.Height = 0
            Dim leftH As Integer = 0
            Dim centerH As Integer = 0
            Dim rightH As Integer = 0
            ' Headers with the same alignment add up, and the area must fit the tallest column.
            ' For example, two left headers 12 high and one center header 18 high give max(24, 18,
            ' 0) = 24. An alignment other than these three adds nothing.
            For Each header As CellPrinterHeader In Me.m_headers
                Dim s As SizeF = header.GetRenderSize(g)
                Select Case header.HorzAlign
                    Case CellPrinterHorzAlign.Left
                        leftH = CInt(leftH + s.Height)
                        Exit Select
                    Case CellPrinterHorzAlign.Center
                        centerH = CInt(centerH + s.Height)
                        Exit Select
                    Case CellPrinterHorzAlign.Right
                        rightH = CInt(rightH + s.Height)
                        Exit Select
                End Select
            Next
            Me.m_headerAreaBuffer.Height = System.Math.Max(System.Math.Max(leftH, centerH), rightH)
        End If
    End Sub

    ''' <summary>
    ''' Works like createHeaderBuffer, but for footers.
    ''' </summary>
    Protected Sub createFooterBuffer(ByVal g As Graphics)
        If Me.m_autoCalcFooterHeight Then
            Me.m_footerAreaBuffer.Height = 0
            Dim leftH As Integer = 0
            Dim centerH As Integer = 0
            Dim rightH As Integer = 0
            For Each footer As CellPrinterFooter In Me.m_footers
                Dim s As SizeF = footer.GetRenderSize(g)
                Select Case footer.HorzAlign
                    Case CellPrinterHorzAlign.Left
                        leftH = CInt(leftH + s.Height)
                        Exit Select
                    Case CellPrinterHorzAlign.Center
                        centerH = CInt(centerH + s.Height)
                        Exit Select
                    Case CellPrinterHorzAlign.Right
                        rightH = CInt(rightH + s.Height)
                        Exit Select
                End Select
            Next
            Me.m_footerAreaBuffer.Height = System.Math.Max(System.Math.Max(leftH, centerH), rightH)
        End If
    End Sub

    Protected Function getCellArea(ByVal amountPageCount As Integer, ByVal marginBounds As Rectangle) As Rectangle
        Dim retvalue As Rectangle
        '1ぺーじ目じゃない
        If amountPageCount > 1 AndAlso Not Me.m_drawHeaderAllPage Then
            retvalue = New Rectangle(marginBounds.Left, marginBounds.Top, marginBounds.Width, marginBounds.Height - Me.m_footerAreaBuffer.Height)
        Else
            ' OnPrintPage's layout call passes amountPageCount 0, so it takes this branch, and the
            ' page split always reserves header space.
            retvalue = New Rectangle(marginBounds.Left, marginBounds.Top + Me.m_headerAreaBuffer.Height, marginBounds.Width, marginBounds.Height - Me.m_headerAreaBuffer.Height - Me.m_footerAreaBuffer.Height)
        End If
        Return retvalue
    End Function

    ''' <summary>
    ''' The two-character sequences "\p" and "\t" are text in VB, not escape characters. "\p"
    ''' becomes the one-based current cell page and "\t" becomes the number of cell pages, so "\p /
    ''' \t" on the third of five pages becomes "3 / 5".
    ''' </summary>
    Protected Function parseHeaderText(ByVal s As String) As String
        Dim retstr As String = CType(s.Clone(), String)
        If retstr.IndexOf("\p") >= 0 Then
            retstr = retstr.Replace("\p", (Me.m_currentPageIndex + 1).ToString())
        End If
        If retstr.IndexOf("\t") >= 0 Then
            ' RowsCounts.Count is the full split, even when only a page range is printed.
            retstr = retstr.Replace("\t", Me.m_cellAreaBuffer.RowsCounts.Count.ToString())
        End If
        Return retstr
    End Function

    ''' <summary>
    ''' Replaces the literal two-character "\n" in the style's index mark with the entry's one-based
    ''' number.
    ''' </summary>
    Private Function parseIndexMarkString(ByVal s As String, ByVal curRow As Integer) As String
        Dim retstr As String = s

        retstr = retstr.Replace("\n", curRow.ToString())

        Return retstr
    End Function

    ''' <summary>
    ''' Draws as many index entries as fit, starting at currentIndex, and saves where it stopped. It
    ''' returns True while entries are still left for another page.
    ''' </summary>
    Protected Function renderIndexPage(ByVal g As Graphics, ByVal marginBounds As Rectangle) As Boolean
        Dim titleText As String
        Dim render1 As SizeF
        Dim renderIndexText As String
        Dim i As Integer
        Dim indexStyler As CellPrinterIndexStyler = CellPrinterIndexStyler.CreateStyle(Me.m_indexPageStyle)
        Dim currentY As Integer = marginBounds.Top
        Dim currentX As Integer = marginBounds.Left
        titleText = Me.m_indexTitle
        ' The title is drawn only on the first index page; later pages start their entries near
        ' the top margin.
        If Me.m_indexAreaBuffer.currentIndex = 0 Then
            render1 = g.MeasureString(titleText, indexStyler.TitleFont)

            g.DrawString(titleText, indexStyler.TitleFont, Brushes.Black, CType(currentX, Single), CType(currentY, Single))

            currentY = CInt(currentY + render1.Height)
        End If

        ' The 20-unit gap comes before the entries on every index page, whether or not a title is
        ' drawn.
        currentY += 20

        i = 0
        For i = Me.m_indexAreaBuffer.currentIndex To Me.m_indexAreaBuffer.indexies.Count - 1
            ' Each entry is the numbered mark, then the mark row's label, then the separator, then
            ' the one-based page number from createIndexBuffer.
            renderIndexText = Me.parseIndexMarkString(indexStyler.IndexMark, i + 1) & Me.m_markRows(i).Label & indexStyler.IndexSeparator & Me.m_indexAreaBuffer.indexies(i).ToString()
            render1 = g.MeasureString(renderIndexText, indexStyler.IndexFont)


            g.DrawString(renderIndexText, indexStyler.IndexFont, Brushes.Black, CType(currentX, Single), CType(currentY, Single))

            currentY = CInt(currentY + render1.Height)
            If currentY >= marginBounds.Bottom Then
                ' Exit For skips the loop's own increment, so this moves past the entry just
                ' drawn. The next page then begins with the following entry; after a normal end of
                ' the loop, i already equals Count.
                i += 1
                Exit For
            End If
        Next i

        Me.m_indexAreaBuffer.currentIndex = i
        Return Me.m_indexAreaBuffer.currentIndex < Me.m_indexAreaBuffer.indexies.Count
    End Function


    ''' <summary>
    ''' Draws one cell page in this order: background, header stacks (on page 1 or on all pages),
    ''' footer stacks, fixed rows, then the rows in this page's range from RowsCounts.
    ''' </summary>
    Protected Sub renderOnePage(ByVal g As Graphics, ByVal marginBounds As Rectangle, ByVal pageIndex As Integer)
        '描画可能領域を取得する
        Dim cellArea As Rectangle = Me.getCellArea(Me.m_amountPageCount, marginBounds)

        '背景を書く予定がある場合は、自動取得した描画領域とマージンを渡す
        If Me.m_background IsNot Nothing Then
            ' The background fills the cell area only, not the header or footer strips.
            Me.m_background.Render(g, cellArea)
        End If

        Dim renderRowStart As Integer = Me.m_fixedRowIndex + 1
        Dim currentHeight As Integer = cellArea.Top


        '1ぺーじ目、または全ページにヘッダーを書く場合
        If Me.m_amountPageCount = 1 OrElse Me.m_drawHeaderAllPage Then
            ' Each alignment has its own running Y, so the left, center and right stacks start
            ' together at the top margin and do not push each other down.
            If Me.m_headerAreaBuffer.Height > 0 Then
                Dim currentYLeft As Integer = marginBounds.Top
                Dim currentYCenter As Integer = marginBounds.Top
                Dim currentYRight As Integer = marginBounds.Top
                For Each header As CellPrinterHeader In Me.m_headers
                    Dim outputString As String = Me.parseHeaderText(header.Text)
                    Dim renderSize As SizeF = header.GetRenderSize(g)
                    Dim currentX As Integer = 0
                    Using brush As New SolidBrush(header.ForeColor)
                        Select Case header.HorzAlign
                            Case CellPrinterHorzAlign.Left
                                currentX = marginBounds.Left
                                g.DrawString(outputString, header.Font, brush, CType(currentX, Single), CType(currentYLeft, Single))
                                currentYLeft = CInt(currentYLeft + renderSize.Height)
                                Exit Select
                            Case CellPrinterHorzAlign.Center
                                ' Centering uses the measured width of the header, so text
                                ' replaced by parseHeaderText is placed by its unreplaced size.
                                currentX = CInt(marginBounds.Left + (marginBounds.Width - renderSize.Width) / 2)
                                g.DrawString(outputString, header.Font, brush, CType(currentX, Single), CType(currentYCenter, Single))
                                currentYCenter = CInt(currentYCenter + renderSize.Height)
                                Exit Select
                            Case CellPrinterHorzAlign.Right
                                currentX = CType(marginBounds.Right - renderSize.Width, Integer)
                                g.DrawString(outputString, header.Font, brush, CType(currentX, Single), CType(currentYRight, Single))
                                currentYRight = CInt(currentYRight + renderSize.Height)
                                Exit Select
                        End Select
                    End Using
                Next
            End If
        End If

        If Me.m_footerAreaBuffer.Height > 0 Then
            ' Footers start at the cell area's bottom, which is where getCellArea left room for
            ' the footer height.
            Dim footerYLeft As Integer = cellArea.Bottom
            Dim footerYCenter As Integer = cellArea.Bottom
            Dim footerYRight As Integer = cellArea.Bottom
            For Each footer As CellPrinterFooter In Me.m_footers
                Dim outputString As String = Me.parseHeaderText(footer.Text)
                Dim renderSize As SizeF = footer.GetRenderSize(g)
                Dim footerX As Integer = 0
                Using brush As New SolidBrush(footer.ForeColor)
                    Select Case footer.HorzAlign
                        Case CellPrinterHorzAlign.Left
                            footerX = marginBounds.Left

                            g.DrawString(outputString, footer.Font, brush, CType(footerX, Single), CType(footerYLeft, Single))

                            footerYLeft = CInt(footerYLeft + renderSize.Height)
                            Exit Select
                        Case CellPrinterHorzAlign.Center
                            footerX = CInt(marginBounds.Left + (marginBounds.Width - renderSize.Width) / 2)

                            g.DrawString(outputString, footer.Font, brush, CType(footerX, Single), CType(footerYCenter, Single))

                            footerYCenter = CInt(footerYCenter + renderSize.Height)
                            Exit Select
                        Case CellPrinterHorzAlign.Right
                            footerX = CType(marginBounds.Right - renderSize.Width, Integer)

                            g.DrawString(outputString, footer.Font, brush, CType(footerX, Single), CType(footerYRight, Single))

                            footerYRight = CInt(footerYRight + renderSize.Height)
                            Exit Select
                    End Select
                End Using
            Next
        End If


        If pageIndex > 0 Then
            ' Page N starts on the row after the previous page's last row. For example, with
            ' RowsCounts = [4, 9], page index 1 starts at row 5.
            renderRowStart = Me.m_cellAreaBuffer.RowsCounts(pageIndex - 1) + 1
        End If

        'ヘッダーの出力(セルの表示と同じ)
        If Me.m_fixedRowIndex >= 0 Then
            ' Fixed rows are laid out from the top of the cell area using every row height from
            ' row 0. A cell is drawn once for each fixed row it covers, with the same rectangle
            ' each time.
            For renderRowIndex As Integer = 0 To Me.m_fixedRowIndex
                For cellIndex As Integer = 0 To Me.m_cells.Count - 1
                    Dim cell As CellPrinterCell = Me.m_cells(cellIndex)
                    If renderRowIndex >= cell.Range.Start.Row _
                        AndAlso renderRowIndex <= cell.Range._End.Row Then
                        Dim renderRect As Rectangle
                        Dim renderX As Integer = cellArea.Left
                        Dim renderWidth As Integer = 0
                        ' X is the cell area's left edge plus the widths of the columns before the
                        ' cell's start column. The width is the sum of the columns the cell spans.
                        For columnIndex As Integer = 0 To cell.Range._End.Column
                            If columnIndex < cell.Range.Start.Column Then
                                renderX += CType(Me.m_cellAreaBuffer.ColumnWidths(columnIndex), Integer)
                            Else
                                renderWidth += CType(Me.m_cellAreaBuffer.ColumnWidths(columnIndex), Integer)
                            End If
                        Next columnIndex

                        Dim renderY As Integer = currentHeight
                        Dim renderHeight As Integer = 0
                        For rowIndex As Integer = 0 To cell.Range._End.Row
                            If rowIndex < cell.Range.Start.Row Then
                                renderY += CType(Me.m_cellAreaBuffer.RowHeights(rowIndex), Integer)
                            Else
                                renderHeight += CType(Me.m_cellAreaBuffer.RowHeights(rowIndex), Integer)
                            End If
                        Next rowIndex
                        renderRect = New Rectangle(renderX, renderY, renderWidth, renderHeight)
                        cell.Render(g, renderRect)
                    End If
                Next cellIndex
            Next renderRowIndex
        End If

        '以下はセル用
        currentHeight += Me.m_cellAreaBuffer.FixedRowHeight
        ' A cell is drawn when this row falls within its range, so a cell covering several rows on
        ' the page is drawn once per row with the same rectangle.
        For renderRow As Integer = renderRowStart To Me.m_cellAreaBuffer.RowsCounts(pageIndex)
            For cellIndex As Integer = 0 To Me.m_cells.Count - 1
                Dim cell As CellPrinterCell = Me.m_cells(cellIndex)
                If renderRow >= cell.Range.Start.Row _
                    AndAlso renderRow <= cell.Range._End.Row Then
                    Dim renderRect As Rectangle
                    Dim renderX As Integer = cellArea.Left
                    Dim renderWidth As Integer = 0
                    For columnIndex As Integer = 0 To cell.Range._End.Column
                        If columnIndex < cell.Range.Start.Column Then
                            renderX += CType(Me.m_cellAreaBuffer.ColumnWidths(columnIndex), Integer)
                        Else
                            renderWidth += CType(Me.m_cellAreaBuffer.ColumnWidths(columnIndex), Integer)
                        End If
                    Next columnIndex
                    Dim renderY As Integer = currentHeight
                    Dim renderHeight As Integer = 0
                    ' Y offsets are summed from the page's first row, not from row 0. A cell that
                    ' began on an earlier page starts at the top of the rows, and its height
                    ' counts rows from renderRowStart through its end.
                    For rowIndex As Integer = renderRowStart To cell.Range._End.Row
                        If rowIndex < cell.Range.Start.Row Then
                            renderY += CType(Me.m_cellAreaBuffer.RowHeights(rowIndex), Integer)
                        Else
                            renderHeight += CType(Me.m_cellAreaBuffer.RowHeights(rowIndex), Integer)
                        End If
                    Next rowIndex
                    renderRect = New Rectangle(renderX, renderY, renderWidth, renderHeight)
                    cell.Render(g, renderRect)
                End If
            Next cellIndex
        Next renderRow
    End Sub


#End Region

#Region "パブリックメソッド"
    ''' <summary>
    ''' Runs once for each print job, before any page. Setting m_firstPage back makes the next
    ''' PrintPage call rebuild the layout.
    ''' </summary>
    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        '印刷開始処理
        Me.m_firstPage = True
        '印刷ページのカウントをリセットします。
        Me.m_currentPageIndex = 0
        Me.m_amountPageCount = 0

        '目次バッファーをリセットする
        Me.m_indexAreaBuffer = Nothing
    End Sub

    ''' <summary>
    ''' Each call prints one page: an index page while index entries remain, otherwise the next cell
    ''' page. It then sets HasMorePages from the counters.
    ''' </summary>
    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)

        '1ぺーじ目であれば
        If Me.m_firstPage Then
            Me.m_firstPage = False
            '自動的に基本グリッドを生成する
            If Me.m_autoGridSize Then
                Me.autoCreateBaseGrid(e.Graphics)
            End If

            Me.createHeaderBuffer(e.Graphics)
            Me.createFooterBuffer(e.Graphics)
            Me.createCellMap()

            '描画可能領域を取得する
            Dim cellArea As Rectangle = Me.getCellArea(Me.m_amountPageCount, e.MarginBounds)
            ' The split is based on the area of the first page, which always has header space
            ' taken off, so later pages without headers keep the same row breaks.
            Me.divideGridToPage(cellArea)

            If Me.m_drawIndexPage Then
                Me.createIndexBuffer(e.Graphics)
            End If

            '印刷設定が「範囲指定」なら
            If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages Then
                '印刷すべきページをセット
                Me.m_currentPageIndex = e.PageSettings.PrinterSettings.FromPage - 1
                Me.m_maxPageIndex = e.PageSettings.PrinterSettings.ToPage - 1
                Me.m_amountPageCount = 1
                Me.m_totalPageCount = e.PageSettings.PrinterSettings.ToPage - e.PageSettings.PrinterSettings.FromPage + 1
            Else
                Me.m_amountPageCount = 1
                ' The first cell page must still come, so m_amountPageCount starts at 1 and
                ' getCellArea treats it as page 1.
                Me.m_totalPageCount = Me.m_maxPageIndex + 1
            End If
        End If

        ' The index buffer is not Nothing only while index pages are pending. During those pages,
        ' neither page counter advances.
        If Me.m_indexAreaBuffer IsNot Nothing Then
            Dim hasMoreIndexPage As Boolean = Me.renderIndexPage(e.Graphics, e.MarginBounds)
            If Not hasMoreIndexPage Then
                Me.m_indexAreaBuffer = Nothing
            End If
        Else
            ' This guards against a FromPage or ToPage beyond the split: pages past it are emitted
            ' blank.
            If Me.m_currentPageIndex < Me.m_cellAreaBuffer.RowsCounts.Count Then
                Me.renderOnePage(e.Graphics, e.MarginBounds, Me.m_currentPageIndex)
            End If

            ' The frame encloses the fixed block and this page's rows, and its width is the sum of
            ' all column widths.
            If Me.m_drawGridFrame AndAlso Me.m_currentPageIndex < Me.m_cellAreaBuffer.RowsCounts.Count Then
                Dim cellArea As Rectangle = Me.getCellArea(Me.m_amountPageCount, e.MarginBounds)

                Dim row As Integer
                Dim renderHeight As Integer
                Dim renderRowStart As Integer
                Dim renderWidth As Integer
                Dim renderRect As Rectangle
                Dim pen As System.Drawing.Pen
                row = Me.m_currentPageIndex
                renderRowStart = Me.m_fixedRowIndex + 1
                renderHeight = cellArea.Top
                pen = New System.Drawing.Pen(System.Drawing.Color.Black, Me.m_frameLineWidth)

                If row > 0 Then
                    ' The same start row as renderOnePage, so the frame matches the rows drawn on
                    ' this page.
                    renderRowStart = Me.m_cellAreaBuffer.RowsCounts(row - 1) + 1
                End If

                '固定行のサイズ分足し込む
                renderHeight += Me.m_cellAreaBuffer.FixedRowHeight

                For j As Integer = renderRowStart To Me.m_cellAreaBuffer.RowsCounts(row)
                    renderHeight += CType(Me.m_cellAreaBuffer.RowHeights(j), Integer)
                Next

                renderWidth = 0
                For i As Integer = 0 To Me.m_cellAreaBuffer.ColumnWidths.Count - 1
                    renderWidth += CType(Me.m_cellAreaBuffer.ColumnWidths(i), Integer)
                Next

                ' renderHeight began at cellArea.Top, so subtracting it leaves just the fixed
                ' height plus the heights of the page rows.
                renderRect = New Rectangle(cellArea.Left, cellArea.Top, renderWidth, renderHeight - cellArea.Top)
                e.Graphics.DrawRectangle(pen, renderRect)
                pen.Dispose()
            End If

            Me.m_currentPageIndex += 1
            Me.m_amountPageCount += 1
        End If

        ' Printing stops once the next cell page index passes the last one. An index page keeps
        ' HasMorePages True because it does not advance the index.
        If Me.m_currentPageIndex > Me.m_maxPageIndex Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If
    End Sub

    Protected Overrides Sub OnEndPrint(ByVal e As PrintEventArgs)
        MyBase.OnEndPrint(e)
        '終了処理
    End Sub

    Protected Overrides Sub OnQueryPageSettings(ByVal e As QueryPageSettingsEventArgs)
        MyBase.OnQueryPageSettings(e)

    End Sub
#End Region
End Class
