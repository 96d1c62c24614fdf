' Prints one section graph per page, each laid out across the whole margin area. The page count
' equals the number of sets, and OnPrintPage picks the set straight from CurrentPage, so the class
' keeps no cursor and each page is drawn from that index alone. The header, footer and section
' body come from GraphLayout.Create, and each part is drawn only if present. The body style is
' chosen by SectionGraph_ExecutionTab.
Imports System.Drawing
Imports System.Drawing.Printing

Imports TELVOTOR.LanriVik.Printing

Imports ExecutionManager2013.Graph
Imports ExecutionManager2013.Graph.OnlySectionData

Namespace Print.OnlySectionData
    ''' <summary>
    ''' １ページ１区間用の改造
    ''' </summary>
    ''' <remarks></remarks>
    Public Class NormalGraphDoc
        Inherits SuperPrintDocument

        ''' <summary>
        ''' One set per page; item 0 must exist because the constructor reads its header font.
        ''' </summary>
        Private m_graphDataSets As List(Of GraphDataSet)

        '================================================================================
        ' コンストラクタ
        '================================================================================
        Public Sub New(ByVal gdss As List(Of GraphDataSet))
            ' One page per set.
            MyBase.New(gdss.Count)

            MyBase.DocumentName = "施工区間グラフ"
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
        ' 改ページごとのイベントハンドラ
        '================================================================================
        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)

            '中断するか
            If (MyBase.m_abortPrint) Then
                ' An aborted job draws nothing more.
                Return
            End If

            Dim layoutResult As GraphLayout.Result

            ' CurrentPage indexes the list directly, with no per-job state, so this page does not
            ' depend on earlier pages having been printed.
            Dim gds As GraphDataSet = Me.m_graphDataSets.Item(MyBase.CurrentPage)

            ' The whole margin area is given to one graph's layout.
            layoutResult = GraphLayout.Create(e.Graphics, _
                                                  e.MarginBounds, _
                                                  gds.HeaderPartData, _
                                                  gds.SectionPartData, _
                                                  gds.FooterPartData)
            '------------------------------------------------------------
            ' ヘッダー部があれば書く
            '------------------------------------------------------------
            If (gds.HeaderPartData IsNot Nothing) Then
                Dim rp As HeaderPartRenderer.RenderParam = New HeaderPartRenderer.RenderParam( _
                        e.Graphics, _
                        layoutResult.HeaderPartRegion, _
                        gds.HeaderPartData)

                HeaderPartRenderer.GetObject.Render(rp)
            End If

            '------------------------------------------------------------
            ' フッター部があれば書く
            '------------------------------------------------------------
            If (gds.FooterPartData IsNot Nothing) Then

                Dim rp As FooterPartRenderer.RenderParam = New FooterPartRenderer.RenderParam( _
                        e.Graphics, _
                        layoutResult.FooterPartRegion, _
                        gds.FooterPartData)

                FooterPartRenderer.GetObject.Render(rp)
            End If

            '------------------------------------------------------------
            ' 本体部があれば書く
            '------------------------------------------------------------
            'のちのちのUserSettingはいるので早めに選んでおく
            Dim setting As UserSetting = UserSetting.GetObject(True)
            ' Without section data, only the header and footer appear on the page.
            If (gds.SectionPartData IsNot Nothing) Then

                Dim rp As SectionPartRendererParam = New SectionPartRendererParam( _
                        e.Graphics, _
                        layoutResult.SectionPartRegion, _
                        gds.SectionPartData)

                ' True selects Render_施工タブ形式, otherwise the standard Render.
                If (setting.SectionGraph_ExecutionTab = True) Then
                    SectionPartRenderer.GetObject.Render_施工タブ形式(rp)
                Else
                    SectionPartRenderer.GetObject.Render(rp)
                End If
            End If

        End Sub

    End Class
End Namespace
