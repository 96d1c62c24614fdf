' Holds two print documents for graphs whose body is a list of line parts. FourGraphDoc stacks two
' graphs per page, and each graph's layout is created with MAX_NUM 8. NormalGraphDoc gives each
' graph a run of pages and puts up to four of its line parts on each page. Both work out what a
' page shows from CurrentPage alone, so neither keeps a cursor between pages. Page numbering in
' both uses the first set's header font and the 印刷_グラフ_ページ番号描画 setting.
Imports System.Drawing
Imports System.Drawing.Printing

Imports TELVOTOR.LanriVik.Printing

Imports ExecutionManager2013.Graph
Imports ExecutionManager2013.Graph.Piece

Namespace Print.Piece

    ''' <summary>
    ''' 区間グラフの２ページに４グラフ収まる印刷クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class FourGraphDoc
        Inherits SuperPrintDocument

        '１ページあたりのグラフ数
        Private Const MAX_NUM As Integer = 8
        ''' <summary>
        ''' Graphs in print order; item 0 must exist because the constructor reads its header font.
        ''' </summary>
        Private m_graphDataSets As List(Of GraphDataSet)


        Public Sub New(ByVal gdss As List(Of GraphDataSet))
            ' Two graphs per page, rounded up: 3 sets give 2 pages.
            MyBase.New(CInt(Math.Ceiling(gdss.Count / 2.0)))

            Me.DocumentName = "施工グラフ"

            '設定情報
            Dim setting As UserSetting = UserSetting.GetObject(True)

            'ページ番号の設定
            MyBase.SetPageNoStyle(gdss.Item(0).HeaderPartData.Font, Color.Black, HeaderAlign.Right, _
                                       False, "{0}/{1}")
            'ページ描画するか
            MyBase.DrawPageNo = setting.印刷_グラフ_ページ番号描画

            Me.m_graphDataSets = gdss
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)

            '中断するか
            If (MyBase.m_abortPrint) Then
                Return
            End If

            '開始位置
            Dim idx As Integer = MyBase.CurrentPage * 2

            'デフォルト設定
            Dim hpdt As HeaderPartData = Me.m_graphDataSets.Item(idx).HeaderPartData

            'ヘッダ部の高さを計算（設定ファイルから）
            Dim headerHeight As Integer = 0
            ' headerHeight is 0, so rect equals the margin bounds.
            Dim rect As Rectangle = New Rectangle(e.MarginBounds.Left, _
                                                  e.MarginBounds.Top + headerHeight, _
                                                  e.MarginBounds.Width, _
                                                  e.MarginBounds.Height - headerHeight)

            ' Upper and lower halves of the margins: with a height of 1000, each region is 500
            ' high.
            Dim regions() As Rectangle = New Rectangle() { _
                            New Rectangle(rect.Left, rect.Top, rect.Width, CInt(rect.Height / 2.0)), _
                            New Rectangle(rect.Left, CInt(rect.Top + rect.Height / 2.0), rect.Width, CInt(rect.Height / 2.0))}

            'ここから描画
            For Each region As Rectangle In regions
                '描画するデータがあるか
                If (idx < Me.m_graphDataSets.Count) Then

                    '描画対象の取得
                    hpdt = Me.m_graphDataSets(idx).HeaderPartData
                    ' Each line part of the graph is drawn into the layout region at the same
                    ' index.
                    Dim lpds As List(Of LinePartData) = Me.m_graphDataSets(idx).LinePartDatas
                    Dim fpd As FooterPartData = Me.m_graphDataSets(idx).FooterPartData

                    'レイアウトの計算
                    Dim layoutResult As GraphLayout.Result = GraphLayout.Create(e.Graphics, region, hpdt, lpds, fpd, MAX_NUM)

                    'ヘッダー部
                    If (hpdt IsNot Nothing) Then
                        Dim rp As HeaderPartRenderer.RenderParam = New HeaderPartRenderer.RenderParam(e.Graphics, layoutResult.HeaderPartRegion, hpdt)

                        HeaderPartRenderer.GetObject.Render(rp)
                    End If

                    'フッタ部
                    If (fpd IsNot Nothing) Then

                        Dim rp As FooterPartRenderer.RenderParam = New FooterPartRenderer.RenderParam(e.Graphics, layoutResult.FooterPartRegion, fpd)

                        FooterPartRenderer.GetObject.Render(rp)
                    End If

                    '本体部
                    If (lpds IsNot Nothing) Then
                        ' LinePartRegions is indexed for every entry of lpds, so the layout must
                        ' return at least that many regions.
                        Dim lpr As LinePartRenderer = LinePartRenderer.GetObject()
                        For i As Integer = 0 To lpds.Count - 1

                            Dim rp As LinePartRenderer.RenderParam = New LinePartRenderer.RenderParam(e.Graphics, _
                                                                                      layoutResult.LinePartRegions(i).XCoordPartRegion, _
                                                                                      layoutResult.LinePartRegions(i).YCoordPartRegion, _
                                                                                      layoutResult.LinePartRegions(i).GraphPartRegion, _
                                                                                      lpds(i), False, -1)
                            ' Only the parts at index 0 and 4 draw y-coordinate labels; all other
                            ' parts are drawn without them.
                            If (i = 0 Or _
                                i = 4) Then
                                'y座標ラベルの描画も
                                rp.RenderYCoordLabel = True
                            End If
                            lpr.Render(rp)
                        Next
                    End If

                    '次の位置
                    idx += 1
                End If
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Prints each graph across a run of pages, showing up to MAX_NUM of its line parts per page.
    ''' </summary>
    Public NotInheritable Class NormalGraphDoc
        Inherits SuperPrintDocument

        ''' <summary>
        ''' Line parts per page, also passed to the layout.
        ''' </summary>
        Private Const MAX_NUM As Integer = 4
        Private m_graphDataSets As List(Of GraphDataSet)
        ''' <summary>
        ''' Pages given to each graph, set in the constructor; 0 when no graph has line parts.
        ''' </summary>
        Private m_divNum As Integer

        Public Sub New(ByVal gdss As List(Of GraphDataSet))
            ' Built with 0 pages; the real count is set through MaxPage once m_divNum is known.
            MyBase.New(0)

            Me.DocumentName = "施工グラフ"

            '設定情報
            Dim setting As UserSetting = UserSetting.GetObject(True)

            'ページ番号の設定
            Me.m_divNum = 0
            For Each g As GraphDataSet In gdss
                ' (n + 3) \ 4 is the integer ceiling of n / 4; a graph with 0 line parts
                ' contributes 0.
                Me.m_divNum = Math.Max(Me.m_divNum, (g.LinePartDatas.Count + MAX_NUM - 1) \ MAX_NUM)
            Next
            ' Pages per graph, rounded up: 10 line parts give 3 pages. The count comes from the
            ' graph with the most line parts and is applied to every graph.
            MyBase.MaxPage = Me.m_divNum * gdss.Count

            ' The page number font comes from the first set's header, so that header must not be
            ' Nothing.
            MyBase.SetPageNoStyle(gdss.Item(0).HeaderPartData.Font, Color.Black, HeaderAlign.Right, _
                                       False, "{0}/{1}")

            'ページ描画するか
            MyBase.DrawPageNo = setting.印刷_グラフ_ページ番号描画

            Me.m_graphDataSets = gdss
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)

            '中断するか
            If (MyBase.m_abortPrint) Then
                Return
            End If

            ' When no graph has line parts, the count is zero. The page is cancelled
            ' here, which also avoids dividing by zero below.
            If (Me.m_divNum = 0) Then
                e.Cancel = True
                Return
            End If

            ' Each graph owns m_divNum consecutive pages: with m_divNum 3, CurrentPage 7 gives
            ' graph 2 and division 1.
            Dim graphDataSetIndex As Integer = MyBase.CurrentPage \ Me.m_divNum
            Dim divIndex As Integer
            ' Mod by 1 also yields 0, so both branches give the same division for a single-page
            ' graph.
            If (Me.m_divNum = 1) Then
                divIndex = 0
            Else
                divIndex = MyBase.CurrentPage Mod Me.m_divNum
            End If

            Dim gds As GraphDataSet = Me.m_graphDataSets.Item(graphDataSetIndex)
            Dim lines As List(Of LinePartData) = New List(Of LinePartData)
            ' Division d covers line parts 4d to 4d + 3: division 1 takes parts 4 to 7.
            For i As Integer = divIndex * MAX_NUM To (divIndex + 1) * MAX_NUM - 1
                ' The last division of a graph may hold fewer than four line parts. A graph with
                ' fewer parts than the largest graph gets shorter or empty pages.
                If (i >= gds.LinePartDatas.Count) Then
                    Exit For
                End If
                lines.Add(gds.LinePartDatas(i))
            Next

            ' The layout is created from the whole margin area with MAX_NUM.
            Dim result As GraphLayout.Result = _
                GraphLayout.Create(e.Graphics, e.MarginBounds, gds.HeaderPartData, lines, gds.FooterPartData, MAX_NUM)

            If (gds.HeaderPartData IsNot Nothing) Then

                Dim rp As HeaderPartRenderer.RenderParam = _
                        New HeaderPartRenderer.RenderParam(e.Graphics, result.HeaderPartRegion, gds.HeaderPartData)

                HeaderPartRenderer.GetObject.Render(rp)
            End If

            '------------------------------------------------------------
            ' フッター部があれば書く
            '------------------------------------------------------------
            If (gds.FooterPartData IsNot Nothing) Then

                Dim rp As FooterPartRenderer.RenderParam = _
                        New FooterPartRenderer.RenderParam(e.Graphics, result.FooterPartRegion, gds.FooterPartData)

                FooterPartRenderer.GetObject.Render(rp)
            End If

            Dim lpr As LinePartRenderer = LinePartRenderer.GetObject()

            For i As Integer = 0 To lines.Count - 1
                ' Stops drawing if the layout returned fewer regions than there are lines.
                If (i >= result.LinePartRegions.Count) Then
                    Exit For
                End If
                Dim rp As LinePartRenderer.RenderParam = New LinePartRenderer.RenderParam(e.Graphics, _
                                                                          result.LinePartRegions(i).XCoordPartRegion, _
                                                                          result.LinePartRegions(i).YCoordPartRegion, _
                                                                          result.LinePartRegions(i).GraphPartRegion, _
                                                                          lines(i), False, -1)
                ' Only the first line part on each page draws y-coordinate labels.
                If (i = 0) Then
                    rp.RenderYCoordLabel = True
                End If
                lpr.Render(rp)
            Next
        End Sub
    End Class


End Namespace
