' Prints graph data sets two per page, stacked one above the other. The constructor sizes the
' document at half the set count, rounded up, and sets page numbering from the first set's header
' font and the 印刷_グラフ_ページ番号描画 setting. OnBeginPrint resets the shared cursor m_currentPosition,
' and OnPrintPage moves it forward once per graph drawn, so each page depends on the pages before
' it having been printed in order. Each page draws the detail table of its first graph in the
' bottom-right corner of the margins, then splits the remaining width into two regions holding
' header, footer and line parts.
Imports System.Drawing.Printing

Imports TELVOTOR.LanriVik.Printing

Imports ExecutionManager2013.Graph
Imports ExecutionManager2013.Graph.Old2

Namespace Print.Old
    ''' <summary>
    ''' 各グラフ（Old2）を整形して印刷するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class TwoGraphDoc
        Inherits SuperPrintDocument

        ''' <summary>
        ''' Graphs in print order; the constructor reads item 0, so the list must hold at least one
        ''' set.
        ''' </summary>
        Private m_graphDataSets As List(Of GraphDataSet)
        ''' <summary>
        ''' Index of the next graph to draw, kept across OnPrintPage calls and moved forward once
        ''' for each graph drawn.
        ''' </summary>
        Private m_currentPosition As Integer
        ''' <summary>
        ''' True until the first page of a print job has been drawn, so the page-range jump in
        ''' OnPrintPage happens only once per job.
        ''' </summary>
        Private m_firstPage As Boolean = True
        ''' <summary>
        ''' Gap, in page units, between the graph column and the detail table to its right.
        ''' </summary>
        Private Const MARGIN As Integer = 10

        '================================================================================
        ' コンストラクタ
        '================================================================================
        Public Sub New(ByVal gdss As List(Of GraphDataSet))

            ' Two graphs per page, rounded up: 5 sets give Ceiling(2.5) = 3 pages.
            MyBase.New(CInt(Math.Ceiling(gdss.Count / 2.0)))

            Me.DocumentName = "施工グラフ"

            'ページ番号の設定
            Dim setting As UserSetting = UserSetting.GetObject(True)

            ' The page number font comes from the first set's header, so that header must not be
            ' Nothing.
            MyBase.SetPageNoStyle(gdss.Item(0).HeaderPartData.Font, Color.Black, HeaderAlign.Right, _
                                       False, "{0}/{1}")
            'ページ描画するか
            MyBase.DrawPageNo = setting.印刷_グラフ_ページ番号描画

            Me.m_graphDataSets = gdss
        End Sub

        '================================================================================
        ' 印刷開始時イベントハンドラ
        '================================================================================
        Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(e)

            ' Reset on every job so that a second print or preview of the same document starts
            ' again at the first graph.
            Me.m_currentPosition = 0
            Me.m_firstPage = True
        End Sub

        '================================================================================
        ' 改ページごとのイベントハンドラ
        '================================================================================
        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)

            '中断するか
            If (MyBase.m_abortPrint) Then
                ' Nothing is drawn once the base class has flagged the job as aborted.
                Return
            End If

            If (Me.m_firstPage AndAlso _
                e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages) Then

                ' For a page range, the cursor jumps to the first graph of the first requested
                ' page, taking CurrentPage as a page index: CurrentPage 2 starts at graph 4. Later
                ' pages just continue from the cursor.
                Me.m_currentPosition = MyBase.CurrentPage * 2
            End If

            '------------------------------------------------------------
            ' デフォルト設定
            '------------------------------------------------------------
            Dim hpdt As HeaderPartData = Me.m_graphDataSets(Me.m_currentPosition).HeaderPartData

            '------------------------------------------------------------
            ' ヘッダ部の高さを計算
            '------------------------------------------------------------
            Dim headerHeight As Integer = 0

            '------------------------------------------------------------
            ' 工程欄の幅、高さを計算
            '------------------------------------------------------------
            Dim detailPartData As DetailPartData = Me.m_graphDataSets(Me.m_currentPosition).DetailPartData
            Dim detailWidth As Integer = 0
            Dim detailHeight As Integer = 0

            ' The table is drawn only when the page's first graph has detail rows; otherwise
            ' detailWidth stays 0 and the graphs get the full margin width.
            If (detailPartData.Details.Count > 0) Then

                Dim ren As DetailPartRenderer = DetailPartRenderer.GetObject()
                Dim widths() As Integer = ren.QueryWidth(e.Graphics, detailPartData)
                ' Table width is the sum of the two widths returned by QueryWidth.
                detailWidth = widths(0) + widths(1)
                detailHeight = ren.QueryHeight(e.Graphics, detailPartData)

                ' Anchored to the bottom-right of the margin bounds, so the table sits beside the
                ' lower graph.
                Dim detailRegion As Rectangle = New Rectangle(e.MarginBounds.Right - detailWidth, _
                                                              e.MarginBounds.Bottom - detailHeight, _
                                                              detailWidth, detailHeight)

                '描画
                Dim rp As DetailPartRenderer.RenderParam = New DetailPartRenderer.RenderParam( _
                                        e.Graphics, _
                                        detailRegion, _
                                        detailPartData)

                ren.Render(rp)
            End If

            '------------------------------------------------------------
            ' レイアウトを計算
            '------------------------------------------------------------
            Dim rect As Rectangle = New Rectangle(e.MarginBounds.Left, _
                                                  e.MarginBounds.Top + headerHeight, _
                                                  e.MarginBounds.Width - detailWidth - MARGIN, _
                                                  e.MarginBounds.Height - headerHeight)

            ' Two equal halves of the area left of the table: with a height of 1000, each region
            ' is 500 high and the lower one starts 500 below the top.
            Dim regions() As Rectangle = New Rectangle() { _
                            New Rectangle(rect.Left, rect.Top, rect.Width, CInt(rect.Height / 2.0)), _
                            New Rectangle(rect.Left, CInt(rect.Top + rect.Height / 2.0), rect.Width, CInt(rect.Height / 2.0))}


            '------------------------------------------------------------
            ' 描画する
            '------------------------------------------------------------
            For Each region As Rectangle In regions
                ' With an odd number of graphs, the lower region of the last page stays blank.
                If (Me.m_currentPosition < Me.m_graphDataSets.Count) Then

                    '------------------------------------------------------------
                    ' ヘッダー部があれば書く
                    '------------------------------------------------------------
                    hpdt = Me.m_graphDataSets(Me.m_currentPosition).HeaderPartData
                    Dim lpd As LinePartData = Me.m_graphDataSets(Me.m_currentPosition).LinePartData
                    Dim fpd As FooterPartData = Me.m_graphDataSets(Me.m_currentPosition).FooterPartData

                    '------------------------------------------------------------
                    ' レイアウトを計算
                    '------------------------------------------------------------

                    Dim layoutResult As GraphLayout.Result = GraphLayout.Create(e.Graphics, region, hpdt, lpd, Nothing, fpd)

                    'ヘッダー部
                    If (hpdt IsNot Nothing) Then
                        Dim rp As HeaderPartRenderer.RenderParam = New HeaderPartRenderer.RenderParam( _
                                   e.Graphics, _
                                   layoutResult.HeaderPartRegion, _
                                   hpdt)

                        HeaderPartRenderer.GetObject.Render(rp)
                    End If

                    'フッタ部
                    If (fpd IsNot Nothing) Then

                        Dim rp As FooterPartRenderer.RenderParam = New FooterPartRenderer.RenderParam( _
                                    e.Graphics, _
                                    layoutResult.FooterPartRegion, _
                                    fpd)

                        FooterPartRenderer.GetObject.Render(rp)
                    End If

                    'LINE部
                    If (lpd IsNot Nothing AndAlso lpd.Lines.Count > 0) Then
                        ' Line parts are drawn only when the graph has at least one line.
                        Dim lpr As LinePartRenderer = LinePartRenderer.GetObject()
                        Dim rp As LinePartRenderer.RenderParam = New LinePartRenderer.RenderParam( _
                                    e.Graphics, _
                                    layoutResult.LinePartRegion, lpd, -1)
                        lpr.Render(rp)
                    End If

                    '次の位置
                    Me.m_currentPosition += 1
                End If
            Next

            ' Cleared after the first page so the page-range jump does not move the cursor back on
            ' later pages.
            Me.m_firstPage = False

        End Sub

    End Class
End Namespace
