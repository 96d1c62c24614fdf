Imports G = ExecutionManager2013.Graph

''' <summary>グラフのデータ：施工結果から目盛・線・表の値を作る。</summary>
Public Class グラフTests
    Inherits 印刷試験

    ''' <summary>
    ''' Builds the Old2 graph data set from in-memory pile data with the site-name header and
    ''' returns only its line part.
    ''' </summary>
    Private Shared Function 集約(ByVal pr As PileAndResults) As G.Old2.LinePartData
        Return G.Old2.GraphDataSet.CreateFromMemory(pr.Pile, pr.ExecutionResults, G.HeaderPartData.RepType.現場名有り, pr.SectionData, True, True, False).LinePartData
    End Function

    <Fact>
    Public Sub 集約グラフは選んだ列の線と目盛を作り区間の深度目盛を深度の線に合わせる()
        ' Uses the base fixture: 13 rows 12 s apart, going down to 4 m and back, with four section
        ' boundaries 100 to 400.
        Dim pr As PileAndResults = 杭("1", "2024/05/10")
        設定.グラフ_最大値_深度 = "5m区切自動"
        ' With these settings the lines are depth, integrated flow and integrated rotations, in
        ' that order.
        Dim lp As G.Old2.LinePartData = 集約(pr)
        Assert.Equal({G.Old2.LinePartDataPart.ColumnT.深度, G.Old2.LinePartDataPart.ColumnT.積算流量, G.Old2.LinePartDataPart.ColumnT.積算回転数}, lp.Lines.Select(Function(l) l.Column).ToArray())
        ' 時間軸は 144 秒 = 2.4 分、流量は最大 130、回転数は最大 24、深度は区間があれば 1m 刻み
        Assert.Equal({2.4D, 5D, 130D, 24D}, {lp.Lines(0).MaxValueSet.X, lp.Lines(0).MaxValueSet.Y, lp.Lines(1).MaxValueSet.Y, lp.Lines(2).MaxValueSet.Y})
        ' The maxima checked above come from the last row: 130 = 10 × (12 + 1) integrated flow and
        ' 24 = 2 × 12 integrated rotations. Depth 5 comes from the 5 m auto setting, and the scale
        ' steps are 100 for flow and 10 for rotations.
        Assert.Equal({1, 1, 100, 10}, {lp.Lines(0).XCoordInterval, lp.Lines(0).YCoordInterval, lp.Lines(1).YCoordInterval, lp.Lines(2).YCoordInterval})
        Dim sec As G.SectionPartData = lp.Section
        ' Section flows are 100 + n with k = 0, formatted without decimals.
        Assert.Equal({"100", "101", "102", "103"}, sec.Sections.Select(Function(s) s.区間流量))
        ' The totals are 100 + 101 + 102 + 103 = 406 and 300 + 305 + 310 + 315 = 1230, and the
        ' last depth is the fourth boundary, 4 m.
        Assert.Equal({"406", "1230", "4"}, {sec.Data_TOTAL_流量, sec.Data_TOTAL_羽根, sec.最終深度m.ToString("0")})
        ' 深度の線が 5m まであれば区間の目盛を 5 個に、区間の方が深ければ深度の線を 4m まで伸ばす
        Assert.Equal(5, sec.目盛個数)
        設定.グラフ_最大値_深度 = "3"
        ' A fixed maximum of 3 m is below the 4 m sections, so both the depth line and the section
        ' scale end at 4.
        lp = 集約(pr)
        Assert.Equal({4D, 4D}, {lp.Lines(0).MaxValueSet.Y, lp.Section.目盛最大m})
        設定.SectionDataEnabled = False
        ' Turning section data off in the settings leaves the line part without a section.
        Assert.Null(集約(pr).Section)
    End Sub

    <Fact>
    Public Sub 階層の表は空掘と階層の区間に分け目標との判定と区間の最大トルクを出す()
        Dim pr As PileAndResults = 杭("1", "2024/05/10")
        ' The class data has a 空掘 depth of 50 and boundaries 50, 150 and 250. This gives a 空掘 part
        ' 0–0.5 m and one layer part 0.5–2.5 m, split into two 1 m records.
        Dim ds As G.Class.ClassDataSet = G.Class.ClassDataSet.CreateFromMemory(pr.Pile, pr.ExecutionResults, pr.ClassDatas, True)
        Assert.Equal({True, False}, ds.Parts.Select(Function(p) p.空掘))
        Assert.Equal({"0.00-0.50", "0.50-2.50"}, ds.Parts.Select(Function(p) p.Data_階層深度範囲_開始 & "-" & p.Data_階層深度範囲_終了))
        Dim recs = ds.Parts(1).Records
        Assert.Equal({"0.50-1.50:1.00", "1.50-2.50:1.00"}, recs.Select(Function(r) r.Data_深度範囲_開始 & "-" & r.Data_深度範囲_終了 & ":" & r.Data_距離))
        ' 目標流量 100・羽根切 350 に対し 120/360 は達し、90/340 は届かない
        Assert.Equal({True, False, True, False}, {recs(0).Flag_実施流量, recs(1).Flag_実施流量, recs(0).Flag_実施羽根切, recs(1).Flag_実施羽根切})
        ' 最初に降りるときの施工データだけで区間の最大トルク（0.5-1.5m は 11,12,13）
        Assert.Equal({"11.00", "13.00", "14.00"}, {ds.Parts(0).Records(0).Data_回転トルク, recs(0).Data_回転トルク, recs(1).Data_回転トルク})
        ' These torque values are checked above. The 空掘 rows at 0 and 0.5 m have torque 10 and 11,
        ' giving 11. The rows at 0.5, 1 and 1.5 m give 11, 12 and 13, giving 13. The rows at 1.5,
        ' 2 and 2.5 m give 13, 14 and 10, giving 14.
        Assert.Equal(G.Old2.LinePartDataPart.ColumnT.回転トルク, ds.LineGraph.Column)
    End Sub

    <Fact>
    Public Sub 多層の結果表は貫入と引抜に分け空掘に印を付け流量を階層設定で判定する()
        Dim pr As PileAndResults = 杭("1", "2024/05/10")
        ' The fixture has one multilayer data set, so there is a single part.
        Dim part As G.Multilayer.MultilayerDataSetPart = G.Multilayer.MultilayerDataSet.CreateFromMemory(pr.Pile, pr.ExecutionResults, pr.MultilayerDatas, pr.ClassSettings, True).Parts.Single()
        ' Rows with 工程 0 go to 貫入 and rows with 工程 3 go to the doubling withdrawal. The first 貫入
        ' depth carries the asterisk because the data sets the 空掘 flag.
        Assert.Equal({"*   0.50", "1.00", "2.00"}, part.Records_貫入.Select(Function(r) r.Data_深度))
        ' Withdrawal rows keep their data order, 3 m then 1 m. Of the times checked next, 09:00:48
        ' is row 4 (4 × 12 s), the first row at 2 m. 09:02:24 is the last row, at 144 s.
        Assert.Equal({"3.00", "1.00"}, part.Records_ダブリング_引抜.Select(Function(r) r.Data_深度))
        ' 貫入の終わり（2m）の時刻は施工データで最初に 2m になった時刻
        Assert.Equal({"09:00:00", "09:00:48", "09:02:24"}, {part.Data_貫入開始時間, part.Data_貫入終了時間, part.Data_造成終了時間})
        ' The 貫入 flows of 65 are above the setting's 60, and the withdrawal flows of 45 are above
        ' its 40.
        Assert.Equal({"OK", "OK"}, {part.Data_判定_スラリー吐出量, part.Data_判定_羽根切回転})
        ' flow2 = 30 puts the 2 m 貫入 row below 60, which turns the flow judgement to NG.
        pr = 杭("1", "2024/05/10", flow2:=30)
        part = G.Multilayer.MultilayerDataSet.CreateFromMemory(pr.Pile, pr.ExecutionResults, pr.MultilayerDatas, pr.ClassSettings, True).Parts.Single()
        Assert.Equal("NG", part.Data_判定_スラリー吐出量)
    End Sub

    <Fact>
    Public Sub 多層の引抜は深度を含む階層の設定で判定し判定は多層データごとに出す()
        ' 引抜の 3m は第2層（2-4m）にあり、その引抜流量 50 に 45 は届かない
        Dim pr As PileAndResults = 杭("1", "2024/05/10")
        ' Index 1 is the second layer, whose cumulative length of 4 covers the 3 m withdrawal row.
        pr.ClassSettings(0).引抜流量(1) = 50
        Assert.Equal("NG", G.Multilayer.MultilayerDataSet.CreateFromMemory(pr.Pile, pr.ExecutionResults, pr.MultilayerDatas, pr.ClassSettings, True).Parts.Single().Data_判定_スラリー吐出量)
        ' 2つ目の多層データは1つ目の NG を引き継がない
        pr = 杭("1", "2024/05/10", flow2:=30)
        ' A fresh fixture's multilayer data, with all 貫入 flows at 65, is appended as the second
        ' data set.
        pr.MultilayerDatas.Add(杭("1", "2024/05/10").MultilayerDatas(0))
        Dim parts = G.Multilayer.MultilayerDataSet.CreateFromMemory(pr.Pile, pr.ExecutionResults, pr.MultilayerDatas, pr.ClassSettings, True).Parts
        Assert.Equal({"NG", "OK"}, parts.Select(Function(p) p.Data_判定_スラリー吐出量))
    End Sub

    <Fact>
    Public Sub 多層の結果表は多層データが4つあっても描ける()
        Dim pr As PileAndResults = 杭("1", "2024/05/10")
        ' Adds three copies, making four multilayer data sets for one pile.
        For n As Integer = 1 To 3
            pr.MultilayerDatas.Add(杭("1", "2024/05/10").MultilayerDatas(0))
        Next
        Dim ds = G.Multilayer.MultilayerDataSet.CreateFromMemory(pr.Pile, pr.ExecutionResults, pr.MultilayerDatas, pr.ClassSettings, True)
        ' Renders onto a 594 × 420 bitmap. Any non-white pixel shows that the four-set layout drew
        ' without throwing.
        Using b As New Bitmap(594, 420), g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            Call New G.Multilayer.MultilayerDataGraph().Render(g, New Rectangle(0, 0, 594, 420), ds, True)
            Assert.True(黒点(b) > 0)
        End Using
    End Sub

    <Fact>
    Public Sub 日報のセメントの日計と累計は杭ごとのセメントの和()
        Dim pars As New List(Of PileAndResults) From {杭("1", "2024/05/10"), 杭("2", "2024/05/10")}
        ' Changing pile 2's 配合比 gives the two piles different inputs. The footer totals are
        ' checked against the sum of the per-pile cement values.
        pars(1).Pile.配合比 = 1.4D
        ' The first list is the day's piles and the second is the list used for cumulative
        ' figures. With the same list for both, the day total and the cumulative total are equal.
        Dim ds = G.MultilayerDays.MultilayerDataSetDays.CreateFromMemory(pars, pars, True)
        Dim 和 As Decimal = ds.Parts.Sum(Function(p) CDec(p.Data_セメント))
        Assert.Equal({和, 和}, {CDec(ds.Footer.Data_セメント_合計), CDec(ds.Footer.Data_セメント_累計)})
    End Sub

    <Fact>
    Public Sub 総括表のセメントの使用は杭ごとのセメントの和()
        Dim pars As New List(Of PileAndResults) From {杭("1", "2024/05/10"), 杭("2", "2024/05/10")}
        pars(1).Pile.配合比 = 1.4D
        Dim 和 As Decimal = G.MultilayerDays.MultilayerDataSetDays.CreateFromMemory(pars, pars, True).Parts.Sum(Function(p) CDec(p.Data_セメント))
        ' With one date holding both piles, usage and cumulative usage must both be that sum.
        Dim row = G.MultilayerAll.MultilayerDataSetAll.CreateFromMemory(pars, New List(Of Date) From {#5/10/2024#}, True).Parts.Single()
        Assert.Equal({和, 和}, {CDec(row.Data_セメント_使用), CDec(row.Data_セメント_使用累計)})
    End Sub

    <Fact>
    Public Sub 日報は杭ごとの行と日計と累計を出す()
        Dim pars As New List(Of PileAndResults) From {杭("1", "2024/05/10"), 杭("2", "2024/05/10"), 杭("3", "2024/05/11")}
        ' Only the two 5/10 piles are the day's rows, while all three piles feed the cumulative
        ' figures.
        Dim ds = G.MultilayerDays.MultilayerDataSetDays.CreateFromMemory(pars.Take(2).ToList(), pars, True)
        ' 285 equals the sum of the fixture's multilayer flows, 65 + 65 + 65 + 45 + 45.
        Assert.Equal({"1:4.50:285", "2:4.50:285"}, ds.Parts.Select(Function(p) p.Data_杭番 & ":" & p.Data_貫入長 & ":" & p.Data_スラリー吐出量))
        ' The day covers 2 piles and 2 × 4.50 = 9.00 m. The cumulative figures cover 3 piles and
        ' 13.50 m.
        Assert.Equal({"2", "9.00", "3", "13.50"}, {ds.Footer.Data_本数_日計, ds.Footer.Data_貫入長_合計, ds.Footer.Data_本数_累計, ds.Footer.Data_貫入長_累計})
    End Sub

    <Fact>
    Public Sub 総括表は日ごとの日計とそこまでの累計を出す()
        Dim pars As New List(Of PileAndResults) From {杭("1", "2024/05/10"), 杭("2", "2024/05/10"), 杭("3", "2024/05/11")}
        ' 5/12 has no piles, so its day figures are zero while its cumulative figures carry over
        ' from 5/11.
        Dim rows = G.MultilayerAll.MultilayerDataSetAll.CreateFromMemory(pars, New List(Of Date) From {#5/10/2024#, #5/11/2024#, #5/12/2024#}, True).Parts
        Assert.Equal({"05/10:2:2:9.00:9.00", "05/11:1:3:4.50:13.50", "05/12:0:3:0.00:13.50"},
                     rows.Select(Function(r) String.Join(":", r.Data_月日, r.Data_本数_日計, r.Data_本数_累計, r.Data_日計_打設長, r.Data_累計_打設長)))
        ' セメントの使用はその日の杭の分、使用累計はそこまでの杭の分
        Dim 使用 = rows.Select(Function(r) CDec(r.Data_セメント_使用)).ToList()
        Dim 累計 = rows.Select(Function(r) CDec(r.Data_セメント_使用累計)).ToList()
        Assert.Equal(使用(0), 累計(0))
        ' 5/10 has two piles and 5/11 has one, so the first day's usage is about twice the
        ' second's; ±0.2 allows for rounding.
        Assert.InRange(使用(1) * 2 - 使用(0), -0.2D, 0.2D)
        Assert.InRange(累計(1) - 使用(0) - 使用(1), -0.2D, 0.2D)
        Assert.Equal({0D, 累計(1)}, {使用(2), 累計(2)})
    End Sub
End Class
