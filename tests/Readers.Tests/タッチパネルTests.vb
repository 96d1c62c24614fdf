''' <summary>GI タッチパネルの現場ファイル（.emdat/.csv）の選択と読込。</summary>
Public Class タッチパネルTests
    Inherits 読込試験

    ''' <summary>現場 1 つ・杭 1 本の現場ファイル。施工データは "日付 時刻" ごとに 1 行、区間データ付き</summary>
    Private Function 現場ファイル(ByVal name As String, ParamArray 日時() As String) As String
        ' The lines are: a header line; F, the field; P, one steel-pipe pile; R, one execution row
        ' per given date and time; and S, one section row.
        Dim lines As New List(Of String) From {"H,1.1.0.0,2013/09/06 10:00:00,1.4.0.0",
            "F," & New Field With {.現場名 = "現場T", .住所 = "東京都", .施工開始日 = "2013/09/05", .施工終了日 = "2013/09/06"}.ToCSV(),
            "P," & New Pile With {.号棟 = "1", .杭番 = "12", .Revision = 1, .施工種別 = Pile.施工.鋼管, .開始日 = "2013/09/05", .杭径 = 1.2D, .改良長 = 8.5D}.ToCSV()}
        For i As Integer = 0 To 日時.Length - 1
            ' Row i has depth 1.234×(i+1), torque 12.345+i, 積算流量 10.26+i and flag 2, so the
            ' expected values show how decimals are cut.
            lines.Add("R," & New ExecutionResult With {.日付 = 日時(i).Split(" "c)(0), .時間 = 日時(i).Split(" "c)(1), .深度 = 1.234D * (i + 1), .回転トルク = 12.345D + i,
                                                     .圧入力 = 3.5D, .積算流量 = 10.26D + i, .各種フラグ = 2}.ToCSV())
        Next
        Dim sd As New SectionData With {.日付 = "2013/09/05", .時間 = "09:00:00", .号棟 = "1", .杭番 = "12", .空掘長 = 0.5D}
        sd.区間深度(62) = 7.5D
        lines.Add("S," & sd.ToCSV())
        Return 書く(name, lines.ToArray())
    End Function

    Private Function 読む(ByVal file As String, ByVal 期待 As GiTouchPanelFile.ReadResult) As GiTouchPanelFile
        ' The file is expected to hold exactly one pile with its results, and the read result is
        ' checked against the expected one.
        Dim cf As New GiTouchPanelFile(StoreDataEntry.FromEM2007and2013File(file).PilesAndResults.Single())
        Assert.Equal(期待, cf.Read())
        Return cf
    End Function

    <Fact>
    Public Sub フォルダの現場ファイルを選び_杭と施工データを作る()
        Dim a As String = 現場ファイル("tp/A.emdat", "2013/09/05 09:00:00", "2013/09/05 09:00:10")
        Dim b As String = 現場ファイル("B.emdat", "2013/09/06 08:00:00")
        ' B is written at the work root and placed in the folder only as its compressed copy.
        TELVOTOR.LanriVik.Common.GZip.Compress(b, Path.Combine(作業, "tp/B.emdat"))
        書く("tp/memo.txt", "x")
        us.CF新タッチパネル読込先 = Path.Combine(作業, "tp")
        Dim 開始 As DateTime = DateTime.Now.AddSeconds(-1)

        Using frm As New CFSelectFieldForm
            frm.Show()
            Dim sht As GrapeCity.Win.ElTabelleSheet.Sheet = 部品(Of GrapeCity.Win.ElTabelleSheet.Sheet)(frm, "sht_現場一覧")
            Assert.Equal(2, sht.MaxRows)
            ' Each file gives one row, with the field name, the construction kind and the start
            ' date in columns 0–2.
            Assert.Equal({"現場T", "鋼管施工", "2013/09/05"}, {sht(0, 0).Text, sht(1, 0).Text, sht(2, 0).Text})
            sht.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(0, 1)
            ' Choosing row 1 returns "B.emdat", so the compressed file is listed and read like the
            ' plain one.
            Assert.Equal("B.emdat", frm.GetValue())
        End Using
        ' The copy of B decompressed for the check is not left in the temp folder.
        Assert.DoesNotContain(Directory.GetFiles(Path.GetTempPath(), "*.tmp"), Function(f) File.GetLastWriteTime(f) >= 開始 AndAlso File.ReadAllBytes(f).SequenceEqual(File.ReadAllBytes(b)))

        Dim cf As GiTouchPanelFile = 読む(a, GiTouchPanelFile.ReadResult.問題なし)
        Assert.False(cf.WithElectricCurrent)
        ' The expected values show decimals cut, not rounded. Depth 2.468 becomes 2.46, torque
        ' 13.345 becomes 13.34 and 積算流量 11.26 becomes 11.2.
        Assert.Equal({2.46D, 13.34D, 11.2D, 3.5D}, {cf.深度, cf.回転トルク, cf.積算流量, cf.圧入力})
        Dim p As Pile = cf.GenPile(New Field With {.現場ID = 3})
        Assert.Equal({"1", "12", "2013/09/05", "09:00:00", "09:00:10"}, {p.号棟, p.杭番, p.開始日, p.開始時間, p.終了時間})
        ' Pile diameter, improvement length, kind and revision come from the P line, and 現場ID from
        ' the given field.
        Assert.Equal({1.2D, 8.5D, 3D, 1D, CDec(Pile.施工.鋼管)}, {p.杭径, p.改良長, p.現場ID, p.Revision, p.施工種別})
        Dim ers As List(Of ExecutionResult) = cf.GenExecutionResults(p)
        Assert.Equal({"00:00:00", "00:00:10"}, ers.Select(Function(r) r.差分時間))
        ' The first row's 1.234 depth, 12.345 torque and 10.26 flow read as 1.23, 12.34 and 10.2.
        ' The flag 2 is kept.
        Assert.Equal({1.23D, 2.46D, 12.34D, 13.34D, 10.2D, 2D}, {ers(0).深度, ers(1).深度, ers(0).回転トルク, ers(1).回転トルク, ers(0).積算流量, ers(1).各種フラグ})
        Dim sec As New GiTouchPanelSecFile(StoreDataEntry.FromEM2007and2013File(a).PilesAndResults.Single())
        Assert.Equal(GiTouchPanelSecFile.ReadResult.問題なし, sec.Read())
        Dim sd As SectionData = sec.GenSectionData(p)
        ' The section data is read from the S line of the same file.
        Assert.Equal({0.5D, 7.5D}, {sd.空掘長, sd.区間深度(62)})
    End Sub

    <Fact>
    Public Sub 一覧の削除ボタンで現場ファイルを消す()
        Dim a As String = 現場ファイル("tp/A.emdat", "2013/09/05 09:00:00")
        us.CF新タッチパネル読込先 = Path.Combine(作業, "tp")
        Using frm As New CFSelectFieldForm
            frm.Show()
            Dim sht As GrapeCity.Win.ElTabelleSheet.Sheet = 部品(Of GrapeCity.Win.ElTabelleSheet.Sheet)(frm, "sht_現場一覧")
            ' Space on column 6 of row 0 starts the delete. The first message asks for
            ' confirmation and the second reports the deletion.
            sht.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(6, 0)
            Dim 押す As Action = Sub() sht.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sht, {New KeyEventArgs(Keys.Space)})
            Assert.Equal({"選択している現場データを削除しますか？", "現場データを削除しました"}, 答えて(押す, DialogResult.Yes))
            Assert.Equal(0, sht.MaxRows)
        End Using
        ' After deletion the list is empty and the file itself is gone.
        Assert.False(File.Exists(a))
    End Sub

    <Fact>
    Public Sub 誤りは施工データの何行目かとともに報告され_フィルタが重複時刻を除く()
        ' The second R row has an impossible date. It is reported as execution row 2, counted
        ' among R rows and not file lines, and Records is expected to hold 2 rows.
        Dim cf As GiTouchPanelFile = 読む(現場ファイル("1.emdat", "2013/09/05 09:00:00", "2013/13/45 09:00:10", "2013/09/05 09:00:20"), GiTouchPanelFile.ReadResult.問題あり)
        Assert.Equal(2, cf.LastErrorRow)
        Assert.Equal(文言("CF_日付_不正"), cf.LastError)
        Assert.Equal(2, cf.Records.Count)
        ' The second row's time is earlier than the first, so the order error is on row 2.
        cf = 読む(現場ファイル("2.emdat", "2013/09/05 09:00:10", "2013/09/05 09:00:00"), GiTouchPanelFile.ReadResult.問題あり)
        Assert.Equal(文言("CF_時刻順_不正"), cf.LastError)
        Assert.Equal(2, cf.LastErrorRow)

        ' 時間重複フィルタ: 同じ時刻の 2 行目を除いたファイルができ、そこから杭を作れる
        us.フィルタリング_時間重複_有効 = True
        ' The third row repeats 09:00:10. The read itself succeeds, and only the filter removes
        ' the repeat.
        cf = 読む(現場ファイル("3.emdat", "2013/09/05 09:00:00", "2013/09/05 09:00:10", "2013/09/05 09:00:10"), GiTouchPanelFile.ReadResult.問題なし)
        Dim filtered As GiTouchPanelFile = New Filter().PassGiTouchPanelFile(cf)
        Assert.Equal({"09:00:00", "09:00:10"}, filtered.Records.Select(Function(r) r.時刻))
        ' The filtered file still builds results and a pile, from the remaining two rows.
        Assert.Equal({1.23D, 2.46D}, filtered.GenExecutionResults().Select(Function(r) r.深度))
        Assert.Equal("12", filtered.GenPile().杭番)
    End Sub

End Class
