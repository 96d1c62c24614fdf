' Two print documents lay out the older graph format. FourGraphDoc packs up to four data sets into
' a 2×2 grid on each page. It keeps a running index into the list across pages, and it draws the
' detail table of each page's first set in the bottom-right corner. NormalGraphDoc prints one set
' per page and lets GraphLayout.Create divide the margin bounds among header, line, detail and
' footer parts. Both documents take their page-number font from the first set's header.
Imports TELVOTOR.LanriVik.Printing
Imports ExecutionManager2013.Graph
Imports System.Math

Namespace Print.Old
    Public NotInheritable Class FourGraphDoc
        Inherits SuperPrintDocument

        Private m_graphDataSets As List(Of Graph.Old2.GraphDataSet)
        ''' <summary>
        ''' Index of the next set to draw. It carries over between pages and advances once for each
        ''' filled quadrant.
        ''' </summary>
        Private m_currentPosition As Integer
        ''' <summary>
        ''' True until the first page of a print run is drawn, so that a page-range jump happens
        ''' only once.
        ''' </summary>
        Private m_firstPage As Boolean = True
        ''' <summary>
        ''' Gap kept between the quadrant grid and the detail table, in MarginBounds units.
        ''' </summary>
        Private Const MARGIN As Integer = 10

        Public Sub New(ByVal gdss As List(Of Graph.Old2.GraphDataSet))
            ' Four sets per page, rounded up: 9 sets give Ceiling(2.25) = 3 pages.
            MyBase.New(CInt(Ceiling(gdss.Count / 4)))

            MyBase.DocumentName = "施工グラフ"

            Dim us As UserSetting = UserSetting.GetObject(True)
            ' The first set's header font is used here, so the list must hold at least one set and
            ' that set must have a header.
            MyBase.SetPageNoStyle(gdss(0).HeaderPartData.Font, Color.Black, HeaderAlign.Right, False, "{0}/{1}")
            MyBase.DrawPageNo = us.印刷_グラフ_ページ番号描画

            m_graphDataSets = gdss
        End Sub

        Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(e)

            ' Resetting here makes every print run, including a repeat run, start again from the
            ' first set.
            m_currentPosition = 0
            m_firstPage = True
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)

            If Not m_abortPrint Then
                If m_firstPage Then
                    If e.PageSettings.PrinterSettings.PrintRange = System.Drawing.Printing.PrintRange.SomePages Then
                        ' When a page range is printed, the first page may not be page 0, so the
                        ' index jumps to that page's first set: CurrentPage 2 gives set 8.
                        m_currentPosition = MyBase.CurrentPage * 4
                    End If
                End If

                'ヘッダ部
                Dim headerData As HeaderPartData = m_graphDataSets(m_currentPosition).HeaderPartData
                Dim headerHeight As Integer = 0

                '詳細部
                Dim detailData As Graph.Old2.DetailPartData = m_graphDataSets(m_currentPosition).DetailPartData
                Dim detailWidth As Integer = 0

                If detailData.Details.Count > 0 Then
                    ' The detail table is drawn once per page from the top-left quadrant's set, at
                    ' its measured size, and is anchored to the margin's bottom-right corner.
                    Dim detailRenderer As Graph.Old2.DetailPartRenderer = Graph.Old2.DetailPartRenderer.GetObject

                    Dim dwHeight() As Integer = detailRenderer.QueryWidth(e.Graphics, detailData)
                    detailWidth = dwHeight(0) + dwHeight(1)
                    Dim detailHeight As Integer = detailRenderer.QueryHeight(e.Graphics, detailData)

                    Dim detailRect As New Rectangle(e.MarginBounds.Right - detailWidth, e.MarginBounds.Bottom - detailHeight, detailWidth, detailHeight)

                    Dim dParam As New Graph.Old2.DetailPartRenderer.RenderParam(e.Graphics, detailRect, detailData)
                    detailRenderer.Render(dParam)
                End If

                ' The grid takes the width left of the table, minus MARGIN. With no details,
                ' detailWidth stays 0 and only MARGIN is removed.
                Dim rect As New Rectangle(e.MarginBounds.Left, e.MarginBounds.Top + headerHeight, _
                    e.MarginBounds.Width - detailWidth - MARGIN, e.MarginBounds.Height - headerHeight)

                ' The quadrants are in reading order. VB's / gives a Double that is rounded to an
                ' Integer, so a width of 701 gives halves of 350, because 350.5 rounds to even.
                For Each r As Rectangle In {New Rectangle(rect.Left, rect.Top, rect.Width / 2, rect.Height / 2), _
                        New Rectangle(rect.Left + rect.Width / 2, rect.Top, rect.Width / 2, rect.Height / 2), _
                        New Rectangle(rect.Left, rect.Top + rect.Height / 2, rect.Width / 2, rect.Height / 2), _
                        New Rectangle(rect.Left + rect.Width / 2, rect.Top + rect.Height / 2, rect.Width / 2, rect.Height / 2)}

                    ' Quadrants past the end of the list stay blank, so with 9 sets the third page
                    ' shows only the top-left graph.
                    If m_currentPosition < m_graphDataSets.Count Then
                        headerData = m_graphDataSets(m_currentPosition).HeaderPartData

                        Dim linePartData As Graph.Old2.LinePartData = m_graphDataSets(m_currentPosition).LinePartData
                        Dim footerData As FooterPartData = m_graphDataSets(m_currentPosition).FooterPartData

                        ' Passing Nothing as the detail part keeps a detail region out of each
                        ' quadrant, because the table is drawn once for the whole page.
                        Dim result As Graph.Old2.GraphLayout.Result = Graph.Old2.GraphLayout.Create(e.Graphics, r, headerData, linePartData, Nothing, footerData)

                        'ヘッダ描画
                        If headerData IsNot Nothing Then
                            Dim hParam As New HeaderPartRenderer.RenderParam(e.Graphics, result.HeaderPartRegion, headerData)
                            HeaderPartRenderer.GetObject.Render(hParam)
                        End If

                        'フッタを描画
                        If footerData IsNot Nothing Then
                            Dim fParam As New FooterPartRenderer.RenderParam(e.Graphics, result.FooterPartRegion, footerData)
                            FooterPartRenderer.GetObject.Render(fParam)
                        End If

                        'グラフ描画
                        If (linePartData IsNot Nothing) AndAlso (linePartData.Lines.Count > 0) Then
                            Dim linePartRenderer As Graph.Old2.LinePartRenderer = Graph.Old2.LinePartRenderer.GetObject
                            Dim lParam As New Graph.Old2.LinePartRenderer.RenderParam(e.Graphics, result.LinePartRegion, linePartData, -1)

                            linePartRenderer.Render(lParam)
                        End If

                        m_currentPosition += 1
                    End If
                Next

                ' Cleared so that later pages continue from the running index without jumping
                ' again.
                m_firstPage = False
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Single-graph variant: one set per page at the full margin bounds, with the detail table part
    ''' of the layout.
    ''' </summary>
    Public NotInheritable Class NormalGraphDoc
        Inherits SuperPrintDocument

        Private m_graphDataSets As List(Of Graph.Old2.GraphDataSet)

        Public Sub New(ByVal gdss As List(Of Graph.Old2.GraphDataSet))
            MyBase.New(gdss.Count)

            MyBase.DocumentName = "施工グラフ"

            Dim us As UserSetting = UserSetting.GetObject(True)
            MyBase.SetPageNoStyle(gdss(0).HeaderPartData.Font, Color.Black, HeaderAlign.Right, False, "{0}/{1}")
            MyBase.DrawPageNo = us.印刷_グラフ_ページ番号描画

            m_graphDataSets = gdss
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)

            If Not m_abortPrint Then
                Dim gd As Graph.Old2.GraphDataSet = m_graphDataSets(MyBase.CurrentPage)

                ' The layout gets all four parts. Each part below is drawn only if it is present,
                ' and the detail and line parts are drawn only if they have entries.
                Dim result As Graph.Old2.GraphLayout.Result = _
                    Graph.Old2.GraphLayout.Create(e.Graphics, e.MarginBounds, gd.HeaderPartData, gd.LinePartData, gd.DetailPartData, gd.FooterPartData)

                'ヘッダ描画
                If gd.HeaderPartData IsNot Nothing Then
                    Dim hParam As New HeaderPartRenderer.RenderParam(e.Graphics, result.HeaderPartRegion, gd.HeaderPartData)
                    HeaderPartRenderer.GetObject.Render(hParam)
                End If

                'フッタを描画
                If gd.FooterPartData IsNot Nothing Then
                    Dim fParam As New FooterPartRenderer.RenderParam(e.Graphics, result.FooterPartRegion, gd.FooterPartData)
                    FooterPartRenderer.GetObject.Render(fParam)
                End If

                If gd.DetailPartData IsNot Nothing AndAlso gd.DetailPartData.Details.Count > 0 Then
                    Dim dPa As New Graph.Old2.DetailPartRenderer.RenderParam(e.Graphics, result.DetailPartRegion, gd.DetailPartData)
                    Graph.Old2.DetailPartRenderer.GetObject.Render(dPa)
                End If

                If (gd.LinePartData IsNot Nothing) AndAlso (gd.LinePartData.Lines.Count > 0) Then
                    Dim linePartRenderer As Graph.Old2.LinePartRenderer = Graph.Old2.LinePartRenderer.GetObject
                    Dim lParam As New Graph.Old2.LinePartRenderer.RenderParam(e.Graphics, result.LinePartRegion, gd.LinePartData, -1)

                    linePartRenderer.Render(lParam)
                End If
            End If
        End Sub

    End Class
End Namespace
