''' <summary>
''' Writes EM2000, EM2007 and EM2013 files, imports them into a fresh database from 新しいDB and
''' compares the result with the stored originals. The EM2007 round trip loses the model name and
''' checks only what that format holds. EM2000 work files are built as code page 932 text with three
''' header lines and an item row. Diagnosis is on by default and registers nothing, while a real
''' import makes revision 1 and 100 piles, whose end time is start plus the last row, so 08:30:00
''' plus 00:01:05 gives 08:31:05. Broken input shows one message and registers nothing. Duplicate
''' site numbers are handled as each ImportEM2013DupProc case specifies.
''' </summary>
Public Class 取込出力Tests
    Inherits データ試験

    Private Shared Function EM2000作業ファイル(ByVal path As String, ByVal ParamArray rows() As String) As String
        Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        File.WriteAllLines(path, {"""Compact Flash""", """M1_40000011"",""旧現場""", """M1_40000012"",""田中""",
            String.Join(",", Enumerable.Range(1, 12).Select(Function(i) """ITEM_" & i.ToString("000000") & """"))}.Concat(rows), Text.Encoding.GetEncoding(932))
        Return path
    End Function

    <Fact>
    Public Sub EM2000の作業ファイルを取り込むと診断では登録せず登録では版1と版100の杭を作る()
        Dim root As String = Path.Combine(作業, "em2000")
        EM2000作業ファイル(Path.Combine(root, "00000001", "00000001", "00000012.csv"),
            """B"",""12"",""2010/05/06"",""08:30:00"",""0.50"",""40"",""60"",""10"",""21"",""0"",""11.5"",""2.25""",
            """B"",""12"",""2010/05/06"",""00:01:05"",""1.75"",""41"",""62"",""75"",""22"",""12.5"",""30"",""2.5""")
        Dim p As New ImportEM2000.Param With {.読込先 = root, .備考 = "取込"}

        Assert.True(ImportEM2000.DoIt(p))
        Assert.Equal(0, dm.GetFieldCount())

        p.診断 = False
        Assert.True(ImportEM2000.DoIt(p))
        Dim f As Field = dm.LoadFields().Single()
        Assert.Equal({"旧現場", "田中", "取込", "1"}, {f.現場名, f.担当者名, f.備考, f.現場No})
        Dim piles As List(Of Pile) = dm.LoadPiles(f)
        Assert.Equal({1, 100}, piles.Select(Function(x) x.Revision))
        For Each pl As Pile In piles
            Assert.Equal({"B", "12", "2010/05/06", "08:30:00", "08:31:05"}, {pl.号棟, pl.杭番, pl.開始日, pl.開始時間, pl.終了時間})
            Dim ers As List(Of ExecutionResult) = dm.LoadExecutionResults(pl)
            Assert.Equal({"08:30:00", "08:31:05"}, ers.Select(Function(e) e.時間))
            Assert.Equal({1.75D, 41, 62, 75, 22, 30, 12.5D, 2.5D}, {ers(1).深度, ers(1).フィード速度, ers(1).瞬時流量, ers(1).積算流量, ers(1).回転数, ers(1).積算回転数, ers(1).回転トルク, ers(1).圧入力})
        Next
    End Sub

    <Fact>
    Public Sub EM2000の一行だけの作業ファイルは終了時間が開始時間になる()
        Dim root As String = Path.Combine(作業, "em2000one")
        EM2000作業ファイル(Path.Combine(root, "00000001", "00000001", "00000012.csv"),
            """B"",""12"",""2010/05/06"",""08:30:00"",""0.50"",""40"",""60"",""10"",""21"",""0"",""11.5"",""2.25""")

        Assert.True(ImportEM2000.DoIt(New ImportEM2000.Param With {.読込先 = root, .診断 = False}))
        Assert.All(dm.LoadPiles(dm.LoadFields().Single()), Sub(pl) Assert.Equal({"08:30:00", "08:30:00"}, {pl.開始時間, pl.終了時間}))
    End Sub

    <Fact>
    Public Sub EM2007形式の手書きファイルを取り込む()
        Dim dir As String = Path.Combine(作業, "em2007")
        Directory.CreateDirectory(dir)
        Dim lines As String() = {"H,1.1.5.0,2012/01/01 00:00:00,1.0.0.0",
            "F,55,手書き現場,大阪府大阪市北区梅田,2012/01/10,2012/01/11,高橋,備考,3.15,0.7,1,4,10,",
            "P,1,2012/01/10,2012/01/10,10:00:00,10:05:00,C,3",
            "R,2012/01/10,10:00:00,00:00:00,0.5,30,70,5,20,1,8.5,1.5",
            "R,2012/01/10,10:00:30,00:00:30,1.5,31,71,40,21,9,9.5,1.75"}
        File.WriteAllLines(Path.Combine(dir, "Field_9"), lines.Select(Function(l) l(0) & ",""" & l.Substring(2).Replace(",", """,""") & """"), ConstantValue.DefaultOutputEncoding)

        Assert.True(ImportEM2007.DoIt(New ImportEM2007Param With {.読込先 = dir}))

        Dim f As Field = 現場を読む("55")
        Assert.Equal({"手書き現場", "高橋", "2012/01/10"}, {f.現場名, f.担当者名, f.施工開始日})
        Dim p As Pile = dm.LoadPiles(f).Single()
        Assert.Equal({"C", "3", "10:05:00"}, {p.号棟, p.杭番, p.終了時間})
        Assert.Equal({0.5D, 1.5D}, dm.LoadExecutionResults(p).Select(Function(e) e.深度))
        Assert.Equal(9.5D, dm.LoadExecutionResults(p)(1).回転トルク)
    End Sub

    <Fact>
    Public Sub EM2013とEM2007で出力して別のDBへ取り込むと同じデータになる()
        Dim sde As StoreDataEntry = 現場("", "1", "2")
        sde.Field.担当者名 = "" : dm.SaveModels(New List(Of Model) From {New Model With {.機種名 = "X"}}, New List(Of Model))
        sde.Field.機種ID = dm.LoadModels()(0).機種ID : sde.Field.機種名 = "X"
        dm.StoreToDatabase(sde)
        Assert.True(ExportEM2013.DoIt(New ExportEM2013.Param With {.保存先 = 作業, .フォルダ名 = "em2013"}))
        Assert.True(ExportEM2007.DoIt(New ExportEM2007.Param With {.保存先 = 作業, .フォルダ名 = "em2007"}))
        Assert.True(File.Exists(Path.Combine(作業, "em2013", "Version.xml")))

        For Each kind As String In {"em2013", "em2007"}
            新しいDB(kind & ".db")
            Dim ok As Boolean = If(kind = "em2013", ImportEM2013.DoIt(New ImportEM2013Param With {.読込先 = Path.Combine(作業, kind)}),
                                                     ImportEM2007.DoIt(New ImportEM2007Param With {.読込先 = Path.Combine(作業, kind)}))
            Assert.True(ok)
            Dim f As Field = 現場を読む("1")
            Assert.Equal(If(kind = "em2013", "X", ""), f.機種名)
            Dim piles As List(Of Pile) = dm.LoadPiles(f)
            Assert.Equal(2, piles.Count)
            同じ杭(sde.PilesAndResults(0), piles(0), kind = "em2013")
            同じ杭(sde.PilesAndResults(1), piles(1), kind = "em2013")
        Next
    End Sub

    <Fact>
    Public Sub EM2000で出力して取り込むと施工データが戻る()
        Dim sde As StoreDataEntry = 現場("", "1", "2")
        sde.Field.担当者名 = "" : dm.StoreToDatabase(sde)
        Dim root As String = Path.Combine(作業, "em2000")
        Assert.True(ExportEM2000.DoIt(New ExportEM2000.Param With {.保存先 = root}))

        新しいDB("em2000.db")
        Assert.True(ImportEM2000.DoIt(New ImportEM2000.Param With {.読込先 = root, .診断 = False}))
        Dim f As Field = dm.LoadFields().Single()
        Assert.Equal("現場", f.現場名.Substring(0, 2))
        Dim piles As List(Of Pile) = dm.LoadPiles(f).OrderBy(Function(x) x.杭番).ToList()
        Assert.Equal({"1", "1", "2", "2"}, piles.Select(Function(x) x.杭番))
        For Each pl As Pile In piles
            Dim 元 As PileAndResults = sde.PilesAndResults(CInt(pl.杭番) - 1)
            Assert.Equal(元.ExecutionResults.Select(Function(e) String.Join(",", e.時間, e.深度, e.積算流量, e.回転トルク, e.圧入力)),
                         dm.LoadExecutionResults(pl).Select(Function(e) String.Join(",", e.時間, e.深度, e.積算流量, e.回転トルク, e.圧入力)))
        Next
    End Sub

    <Fact>
    Public Sub 壊れた取込ファイルは知らせて登録しない()
        Dim dir As String = Path.Combine(作業, "bad")
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "Field_1"), "これは現場ファイルではない" & vbCrLf)
        Dim ok As Boolean
        Assert.Equal({文言("ImportEM2007_ファイル異常", Path.Combine(dir, "Field_1"))}, 表示(Sub() ok = ImportEM2013.DoIt(New ImportEM2013Param With {.読込先 = dir})))
        Assert.True(ok)
        Assert.Equal(0, dm.GetFieldCount())

        Dim bad As String = EM2000作業ファイル(Path.Combine(作業, "bad2000", "s", "1", "1.csv"), """B"",""12"",""2010/05/06""")
        Assert.Equal({文言("ImportEM2000_ファイルエラー2", bad)}, 表示(Sub() ok = ImportEM2000.DoIt(New ImportEM2000.Param With {.読込先 = Path.Combine(作業, "bad2000"), .診断 = False})))
        Assert.False(ok)
        Assert.Equal({文言("ExportEM2007_データなし")}, 表示(Sub() ok = ExportEM2013.DoIt(New ExportEM2013.Param With {.保存先 = 作業, .フォルダ名 = "empty"})))
        Assert.False(ok)
    End Sub

    <Theory>
    <InlineData("2013", ImportEM2013DupProc.同一現場不可, "1:A1,A2")>
    <InlineData("2013", ImportEM2013DupProc.同一現場上書き, "1:A2,A3")>
    <InlineData("2013", ImportEM2013DupProc.同一現場追記, "1:A1,A2|2:A2,A3")>
    <InlineData("2013", ImportEM2013DupProc.同一現場杭追記, "1:A1,A2,A3")>
    <InlineData("2007", ImportEM2013DupProc.同一現場不可, "1:A1,A2")>
    <InlineData("2007", ImportEM2013DupProc.同一現場上書き, "1:A2,A3")>
    <InlineData("2007", ImportEM2013DupProc.同一現場追記, "1:A1,A2|2:A2,A3")>
    <InlineData("2007", ImportEM2013DupProc.同一現場杭追記, "1:A1,A2,A3")>
    Public Sub 同じ現場Noの取込は重複時の区分どおりになる(ByVal kind As String, ByVal dup As ImportEM2013DupProc, ByVal 期待 As String)
        dm.StoreToDatabase(現場("1", "2", "3"))
        ExportEM2013.DoIt(New ExportEM2013.Param With {.保存先 = 作業, .フォルダ名 = "in"})
        新しいDB("dup.db")
        dm.StoreToDatabase(現場("1", "1", "2"))

        Dim src As String = Path.Combine(作業, "in")
        Assert.True(If(kind = "2013", ImportEM2013.DoIt(New ImportEM2013Param With {.読込先 = src, .同一現場処理区分 = dup}),
                                      ImportEM2007.DoIt(New ImportEM2007Param With {.読込先 = src, .同一現場処理区分 = CType(dup, ImportEM2007DupProc)})))

        Assert.Equal(期待, String.Join("|", dm.LoadFields().Select(Function(f) f.現場No & ":" & String.Join(",", dm.LoadPiles(f).Select(Function(p) p.号棟 & p.杭番)))))
    End Sub
End Class
