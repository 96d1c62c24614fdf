Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Printing
Imports G = ExecutionManager2013.Graph
Imports P = ExecutionManager2013.Print

''' <summary>帳票ごとの頁割り（杭一覧、グラフ 1頁1杭／複数、区間、階層、多層、日報、総括表）。</summary>
Public Class 帳票Tests
    Inherits 印刷試験

    ''' <summary>杭一覧の画面の表（33列、列1が印刷可否）。rows は (印刷可否, 隠す)</summary>
    Private Shared Function 杭一覧(ByVal rows As Integer, Optional ByVal 飛ばす As Integer = -1) As Sheet
        ' Columns above 19 are hidden. Column 1 is 1 except on row 飛ばす, column 2 gives two rows
        ' per day from 2024/05/10, column 7 holds r + 1 and column 14 holds 100 + r.
        Dim s As New Sheet With {.MaxColumns = 33, .MaxRows = rows}
        For c As Integer = 0 To 32
            s.ColumnHeaders(c, 0).Caption = "列" & c
            s.Columns(c).Hidden = c > 19
        Next
        For r As Integer = 0 To rows - 1
            s(1, r).Value = If(r = 飛ばす, 0, 1)
            s(2, r).Text = "2024/05/1" & (r \ 2)
            s(7, r).Text = CStr(r + 1)
            s(14, r).Text = CStr(100 + r)
        Next
        Return s
    End Function

    <Fact>
    Public Sub 杭一覧は印刷可の行に番号を振り見出しに現場の値を入れ行が多ければ頁を増やす()
        設定.印刷_杭一覧_ヘッダー_杭総延長 = True
        設定.印刷_杭一覧_ヘッダー_トータル流量 = True
        設定.杭一覧_積算流量 = True
        設定.杭一覧_固化材使用量 = True
        設定.印刷_杭一覧_表記_変換 = True
        設定.印刷_杭一覧_表記_カラム_積算流量 = "流量"
        ' Three rows with row 1 not printable: rows 0 and 2 print as numbers 1 and 2, carrying
        ' 1/100 and 3/102.
        Dim doc As New P.PileListDoc(杭一覧(3, 1), "現場X", "住所", "山田", "2024/05/10", "2024/05/11", "", 40.5D, 6353D, 1.25D)
        Assert.Single(頁(doc))
        ' Reads the document's private list printer to inspect its headers and rows.
        Dim lp As ListPrinter = 中身(Of ListPrinter)(doc, "m_listPrinter")
        Assert.Equal(3, lp.Headers.Count)
        Assert.EndsWith("現場X", lp.Headers(0).Text)
        ' The totals 40.5, 6353 and 1.25 appear as 40.50, 6,353 and 1.3.
        Assert.Contains("40.50", lp.Headers(1).Text)
        Assert.Contains("6,353", lp.Headers(2).Text)
        Assert.Contains("1.3", lp.Headers(2).Text)
        ' 列0,1 と隠した列は出さない。行番号は印刷する行だけで数える
        Assert.Equal(19, lp.ColumnHeader.Cells.Count)
        ' Column 14's caption is replaced by the configured label "流量" with "(L)" appended.
        Assert.Equal("流量(L)", lp.ColumnHeader.Cells(13).Text)
        ' The 20 visible columns minus columns 0 and 1 leave 18, and the row-number cell makes 19.
        ' Cell k holds sheet column k + 1, so cell 6 is column 7 and cell 13 is column 14.
        Assert.Equal({"1|1|100", "2|3|102"}, lp.Rows.Select(Function(r) r.Cells(0).Text & "|" & r.Cells(6).Text & "|" & r.Cells(13).Text))

        ' 200 printable rows do not fit on one page, and the last page must still have content.
        Dim many As New P.PileListDoc(杭一覧(200), "", "", "", "", "", "", 0, 0, 0)
        Dim pages As List(Of Image) = 頁(many)
        Assert.True(pages.Count > 1)
        Assert.True(黒点(pages.Last()) > 0)
    End Sub

    <Fact>
    Public Sub 集約グラフは1頁1杭か1頁4杭で割り付ける()
        ' Five piles, each built from fresh fixture data.
        Dim gds = Enumerable.Range(1, 5).Select(Function(i) G.Old2.GraphDataSet.CreateFromMemory(杭(CStr(i), "2024/05/10").Pile, 杭(CStr(i), "2024/05/10").ExecutionResults,
                                  G.HeaderPartData.RepType.現場名有り, 杭(CStr(i), "2024/05/10").SectionData, True, True, False)).ToList()
        Dim one As List(Of Image) = 頁(New P.Old.NormalGraphDoc(gds))
        ' One pile per page gives 5 pages, and four per page gives ceil(5 / 4) = 2.
        Assert.Equal(5, one.Count)
        Assert.Equal(2, 頁(New P.Old.FourGraphDoc(gds)).Count)
        ' Each page needs more than 1000 sampled non-white pixels, so a blank or nearly blank page
        ' fails.
        Assert.True(one.All(Function(i) 黒点(i) > 1000))
    End Sub

    <Fact>
    Public Sub 個別グラフは1杭の線を4本ずつ頁に割り2杭ずつ頁に並べる()
        ' Turns on six graph columns through late-bound property sets on the settings object.
        For Each c As String In {"深度", "フィード速度", "瞬時流量", "積算流量", "回転数", "積算回転数"}
            CallByName(設定, "グラフ_" & c, CallType.Let, True)
        Next
        Dim pr As PileAndResults = 杭("1", "2024/05/10")
        Dim gds = Enumerable.Range(1, 3).Select(Function(i) G.Piece.GraphDataSet.CreateFromMemory(pr.Pile, pr.ExecutionResults, pr.SectionData, G.HeaderPartData.RepType.現場名有り, True)).ToList()
        ' The same pile three times, with six lines each.
        Assert.Equal(6, gds(0).LinePartDatas.Count)
        ' Four lines per page puts each pile on 2 pages, 3 × 2 = 6. The four-graph document puts
        ' the three piles on 2 pages.
        Assert.Equal(6, 頁(New P.Piece.NormalGraphDoc(gds)).Count)
        Assert.Equal(2, 頁(New P.Piece.FourGraphDoc(gds)).Count)
    End Sub

    <Fact>
    Public Sub 個別グラフは線の数が杭で違っても線の多い杭の線まで頁に割る()
        For Each c As String In {"フィード速度", "回転トルク"}
            CallByName(設定, "グラフ_" & c, CallType.Let, True)
        Next
        ' 電流のある杭はトルクの線が無く4本、無い杭は5本
        Dim a As PileAndResults = 杭("1", "2024/05/10")
        Dim b As PileAndResults = 杭("2", "2024/05/10")
        a.Pile.電流データ有り = Pile.電流.あり
        Dim gds = {a, b}.Select(Function(x) G.Piece.GraphDataSet.CreateFromMemory(x.Pile, x.ExecutionResults, x.SectionData, G.HeaderPartData.RepType.現場名有り, True)).ToList()
        Assert.Equal({4, 5}, gds.Select(Function(x) x.LinePartDatas.Count))
        ' Pages follow the larger line count: 5 lines need 2 pages for each of the two piles, so 2
        ' × 2 = 4 rather than 1 + 2 = 3.
        Assert.Equal(4, 頁(New P.Piece.NormalGraphDoc(gds)).Count)
    End Sub

    <Fact>
    Public Sub 区間階層多層の帳票は杭ごとに1頁日報は日ごと総括表は1頁()
        Dim pars As New List(Of PileAndResults) From {杭("1", "2024/05/10"), 杭("2", "2024/05/10"), 杭("3", "2024/05/11")}
        Dim sec = pars.Select(Function(x) G.OnlySectionData.GraphDataSet.CreateFromMemory(x.Pile, x.ExecutionResults, x.SectionData, G.HeaderPartData.RepType.現場名有り, True)).ToList()
        Assert.Equal(3, 頁(New P.OnlySectionData.NormalGraphDoc(sec)).Count)
        ' Six section data sets at four to a page give 2 pages.
        Assert.Equal(2, 頁(New P.OnlySectionData.FourGraphDoc(sec.Concat(sec).ToList())).Count)
        Dim cls = pars.Select(Function(x) G.Class.ClassDataSet.CreateFromMemory(x.Pile, x.ExecutionResults, x.ClassDatas, True)).ToList()
        Assert.Equal(3, 頁(New P.Class.NormalGraphDoc(cls)).Count)
        Dim mls = pars.Select(Function(x) G.Multilayer.MultilayerDataSet.CreateFromMemory(x.Pile, x.ExecutionResults, x.MultilayerDatas, x.ClassSettings, True)).ToList()
        Assert.Equal(3, 頁(New P.Multilayer.NormalGraphDoc(mls)).Count)
        ' Piles are grouped by day, two on 5/10 and one on 5/11, with all three as the cumulative
        ' list, giving one daily page each.
        Dim days = {pars.Take(2).ToList(), pars.Skip(2).ToList()}.Select(Function(d) G.MultilayerDays.MultilayerDataSetDays.CreateFromMemory(d, pars, True)).ToList()
        Dim dayPages As List(Of Image) = 頁(New P.MultilayerDays.NormalGraphDoc(days))
        Assert.Equal(2, dayPages.Count)
        ' Two dates in one summary data set print on a single page.
        Dim all = G.MultilayerAll.MultilayerDataSetAll.CreateFromMemory(pars, New List(Of Date) From {#5/10/2024#, #5/11/2024#}, True)
        Dim allPages As List(Of Image) = 頁(New P.MultilayerAll.NormalGraphDoc(New List(Of G.MultilayerAll.MultilayerDataSetAll) From {all}))
        Assert.Single(allPages)
        Assert.True({dayPages(0), dayPages(1), allPages(0)}.All(Function(i) 黒点(i) > 1000))
    End Sub

    <Fact>
    Public Sub 総括表は日付が無ければ何も描かない()
        Dim pars As New List(Of PileAndResults) From {杭("1", "2024/05/10")}
        ' With an empty date list the summary graph draws nothing, so no sampled pixel is
        ' non-white.
        Dim all = G.MultilayerAll.MultilayerDataSetAll.CreateFromMemory(pars, New List(Of Date), True)
        Using b As New Bitmap(400, 300), g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            Call New G.MultilayerAll.MultilayerDataGraphAll().Render(g, New Rectangle(0, 0, 400, 300), all, True)
            Assert.Equal(0, 黒点(b))
        End Using
    End Sub
End Class
