' Prints section graphs four per page in a two-by-two grid, with crossing lines between the cells.
' The constructor sets the page count to a quarter of the set count, rounded up, and takes page
' numbering from the first set's header font and the 印刷_区間_ページ番号描画 setting. OnBeginPrint resets
' the cursor m_currentPosition, and OnPrintPage moves it forward once per graph drawn, so pages
' rely on being printed in order. Each cell is laid out by GraphLayout.Create into header, footer
' and section body, and the body is drawn in one of two styles chosen by
' SectionGraph_ExecutionTab.
Imports System.Drawing.Printing

Imports TELVOTOR.LanriVik.Printing

Imports ExecutionManager2013.Graph
Imports ExecutionManager2013.Graph.OnlySectionData

Namespace Print.OnlySectionData
    ''' <summary>
    ''' 施工タブ印刷用の改造版印刷クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FourGraphDoc
        Inherits SuperPrintDocument

        ''' <summary>
        ''' Graphs in print order; item 0 must exist because the constructor reads its header font.
        ''' </summary>
        Private m_graphDataSets As List(Of GraphDataSet)
        ''' <summary>
        ''' Index of the next graph to draw, shared across OnPrintPage calls.
        ''' </summary>
        Private m_currentPosition As Integer
        ''' <summary>
        ''' True until the first page of a job is drawn, limiting the page-range jump to that page.
        ''' </summary>
        Private m_firstPage As Boolean = True

        '================================================================================
        ' コンストラクタ
        '================================================================================
        Public Sub New(ByVal gdss As List(Of GraphDataSet))
            ' Four graphs per page, rounded up: 9 sets give Ceiling(2.25) = 3 pages.
            MyBase.New(CInt(Math.Ceiling(gdss.Count / 4.0)))

            Me.DocumentName = "施工区間グラフ"

            '設定情報
            Dim setting As UserSetting = UserSetting.GetObject(True)

            'ページ番号の設定
            MyBase.SetPageNoStyle(gdss.Item(0).HeaderPartData.Font, Color.Black, HeaderAlign.Right, _
                                       False, "{0}/{1}")
            'ページ描画するか
            MyBase.DrawPageNo = setting.印刷_区間_ページ番号描画

            Me.m_graphDataSets = gdss
        End Sub

        '================================================================================
        ' 印刷開始時イベントハンドラ
        '================================================================================
        Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(e)

            ' Reset for each job so repeated printing or previewing starts from the first graph.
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
                ' An aborted job draws nothing more.
                Return
            End If

            If (Me.m_firstPage AndAlso _
                e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages) Then

                ' For a page range, the first requested page starts at its own first graph:
                ' CurrentPage 1 starts at graph 4. Later pages continue from the cursor.
                Me.m_currentPosition = MyBase.CurrentPage * 4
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
            ' レイアウトを計算
            '------------------------------------------------------------
            Dim rect As Rectangle = New Rectangle(e.MarginBounds.Left, _
                                                  e.MarginBounds.Top + headerHeight, _
                                                  e.MarginBounds.Width, _
                                                  e.MarginBounds.Height - headerHeight)

            ' Cells are filled row by row: top-left, top-right, bottom-left, bottom-right. With a
            ' width of 800 and a height of 1000, each cell is 400 by 500.
            Dim regions() As Rectangle = New Rectangle() { _
                            New Rectangle(rect.Left, rect.Top, CInt(rect.Width / 2.0), CInt(rect.Height / 2.0)), _
                            New Rectangle(CInt(rect.Left + rect.Width / 2.0), rect.Top, CInt(rect.Width / 2.0), CInt(rect.Height / 2.0)), _
                            New Rectangle(rect.Left, CInt(rect.Top + rect.Height / 2.0), CInt(rect.Width / 2.0), CInt(rect.Height / 2.0)), _
                            New Rectangle(CInt(rect.Left + rect.Width / 2.0), CInt(rect.Top + rect.Height / 2.0), CInt(rect.Width / 2.0), CInt(rect.Height / 2.0))}

            '区切り線を描画したか
            Dim lineDrawn As Boolean = False

            '------------------------------------------------------------
            ' 描画する
            '------------------------------------------------------------
            For Each region As Rectangle In regions
                ' Cells past the last graph stay blank: with 9 graphs, the third page fills only
                ' the top-left cell.
                If (Me.m_currentPosition < Me.m_graphDataSets.Count) Then

                    '区切り線
                    If (Not lineDrawn) Then
                        ' The dividing lines are drawn once per page, and only when at least one
                        ' graph is drawn; they cross at the centre of rect, along the cell edges.
                        e.Graphics.DrawLine(Pens.Black, rect.Left, CInt(rect.Top + rect.Height / 2.0), rect.Right, CInt(rect.Top + rect.Height / 2.0))
                        e.Graphics.DrawLine(Pens.Black, CInt(rect.Left + rect.Width / 2.0), rect.Top, CInt(rect.Left + rect.Width / 2.0), rect.Bottom)
                        lineDrawn = True
                    End If

                    hpdt = Me.m_graphDataSets(Me.m_currentPosition).HeaderPartData
                    Dim spd As SectionPartData = Me.m_graphDataSets(Me.m_currentPosition).SectionPartData
                    Dim fpd As FooterPartData = Me.m_graphDataSets(Me.m_currentPosition).FooterPartData

                    '------------------------------------------------------------
                    ' レイアウトを計算
                    '------------------------------------------------------------
                    Dim layoutResult As GraphLayout.Result = GraphLayout.Create(e.Graphics, region, hpdt, spd, fpd)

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

                    '本体部
                    Dim setting As UserSetting = UserSetting.GetObject(True)
                    ' A graph without section data still gets its header and footer.
                    If (spd IsNot Nothing) Then

                        Dim rp As SectionPartRendererParam = New SectionPartRendererParam( _
                                    e.Graphics, _
                                    layoutResult.SectionPartRegion, _
                                    spd)

                        ' True selects Render_施工タブ形式, otherwise the standard Render; the setting
                        ' is read again for every cell.
                        If (setting.SectionGraph_ExecutionTab = True) Then
                            SectionPartRenderer.GetObject.Render_施工タブ形式(rp)
                        Else
                            SectionPartRenderer.GetObject.Render(rp)
                        End If
                    End If

                    '次の位置
                    Me.m_currentPosition += 1
                End If
            Next

            ' Cleared so later pages keep the cursor as it stands.
            Me.m_firstPage = False
        End Sub
    End Class
End Namespace
