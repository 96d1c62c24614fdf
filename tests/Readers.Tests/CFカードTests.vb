''' <summary>CF カード（LOG の施工データ、SAMP02 の区間データ、SAMP06 の階層データ）の読込。</summary>
Public Class CFカードTests
    Inherits 読込試験

    ''' <summary>
    ''' The header has 18 columns. In files that record current, column 15 ("回転トルク") is renamed 電流.
    ''' </summary>
    Private Const 見出し As String = "日付,時刻,号棟,杭番,年,月日,時,分秒,深度,フィード速度,瞬時流量,積算流量,回転数,積算回転,回転トルク,圧入力,種別,現場名"

    ''' <summary>施工データ 1 行（深度・回転トルク/電流・圧入力は 0.01 単位の素の値）</summary>
    Private Shared Function 行(ByVal t As String, ByVal 深度 As String, ByVal トルク As String, Optional ByVal 圧入力 As String = "350", Optional ByVal 杭番 As String = "12") As String
        ' Splits the time so hour and minute-second go in their own columns: "09:07:30" gives 時
        ' "09" and 分秒 "0730". Every other column except depth, torque, press-in and pile number is
        ' fixed.
        Dim hms() As String = t.Split(":"c)
        Return String.Join(",", "2013/09/05", t, "1", 杭番, "13", "0905", hms(0), hms(1) & hms(2), 深度, "50", "80", "100", "20", "7", トルク, 圧入力, "1", "現場A")
    End Function

    ''' <summary>号棟・杭番・日時がすべて 0 の行</summary>
    Private Const ゼロ行 As String = "2013/09/05,00:00:00,0,0,0,0,0,0,1500,50,80,100,20,7,1600,350,1,現場A"

    <Fact>
    Public Sub カードの施工_区間_階層ファイルを読み_杭と施工データを作る()
        書く("card/LOG/ZL0001.csv", 見出し, 行("09:07:30", "1000", "1234.5"), 行("09:07:40", "1234", "1550", "200"))
        書く("card/LOG/ZL0002.csv", 見出し.Replace("回転トルク", "電流"), 行("10:00:00", "500", "120"))
        書く("card/LOG/memo.txt", "x")
        書く("card/SAMP02/SA0001.csv", "日付,時刻,号棟,杭番", "2013/09/05,09:07:30,1,12," & String.Join(",", Enumerable.Range(1, 63)) & ",5")
        書く("card/SAMP06/SA0001.csv", "日付,時刻,号棟,杭番", "2013/09/05,09:07:30,1,12,250,1.2,0.5,125,9," & String.Join(",", Enumerable.Range(1, 216)))
        ' With this set to 1, the raw class flow 125 in the SAMP06 line is expected to read as
        ' 12.5.
        us.階層データ_実施流量_小数点位置調整 = 1

        Dim card As New CFCard(Path.Combine(作業, "card/LOG"))
        card.Scan()
        ' Only the two .csv files are listed, in name order, and memo.txt is ignored.
        Assert.Equal({"ZL0001.csv", "ZL0002.csv"}, card.FileList.Select(Function(f) Path.GetFileName(f)))

        Dim cf As New CFCardFile(card.FileList(0))
        Assert.Equal(CFCardFile.ReadResult.問題なし, cf.Read())
        Assert.False(cf.WithElectricCurrent)
        Assert.Equal({"1", "12", "2013/09/05", "09:07:30", "09:07:40", "現場A"}, {cf.号棟, cf.杭番, cf.開始日, cf.開始時間, cf.終了時間, cf.現場名})
        ' The expected file-level values are the larger of the two rows. Depth is 12.34 (from
        ' 1234) and torque is 15.5 (from 1550). Press-in is 3.5, from the first row's 350 rather
        ' than the later 200.
        Assert.Equal({12.34D, 15.5D, 3.5D, 1D}, {cf.深度, cf.回転トルク, cf.圧入力, CDec(cf.種別)})
        Dim p As Pile = cf.GenPile(New Field With {.現場ID = 7})
        Assert.Equal({"1", "12", "2013/09/05", "09:07:30", "2013/09/05", "09:07:40"}, {p.号棟, p.杭番, p.開始日, p.開始時間, p.終了日, p.終了時間})
        ' The pile takes 現場ID from the field that is passed in and starts at revision 1.
        Assert.Equal({7, 1}, {p.現場ID, p.Revision})
        Assert.Equal(Pile.電流.なし, p.電流データ有り)
        Dim ers As List(Of ExecutionResult) = cf.GenExecutionResults(p)
        ' 差分時間 is the time elapsed since the first row, while 時間 keeps the clock time.
        Assert.Equal({"00:00:00", "00:00:10"}, ers.Select(Function(r) r.差分時間))
        Assert.Equal({"09:07:30", "09:07:40"}, ers.Select(Function(r) r.時間))
        ' The first row's raw torque 1234.5 appears as 12.34 and its raw depth 1000 as 10.
        Assert.Equal({10D, 12.34D, 12.34D, 15.5D, 3.5D, 2D}, {ers(0).深度, ers(1).深度, ers(0).回転トルク, ers(1).回転トルク, ers(0).圧入力, ers(1).圧入力})
        ' Each result refers back to the same pile object that was passed in.
        Assert.Same(p, ers(1).杭)

        ' 見出しの 15 列目が「電流」のファイルは電流を係数なしで持つ
        Dim cf2 As New CFCardFile(card.FileList(1))
        Assert.Equal(CFCardFile.ReadResult.問題なし, cf2.Read())
        Assert.True(cf2.WithElectricCurrent)
        ' Current keeps the raw 120 without the 0.01 scaling used for torque, and torque is 0 in
        ' this file.
        Assert.Equal(120D, cf2.電流)
        Assert.Equal(Pile.電流.あり, cf2.GenPile().電流データ有り)
        Assert.Equal({120D, 0D}, {cf2.GenExecutionResults()(0).電流, cf2.GenExecutionResults()(0).回転トルク})

        ' 区間・階層ファイルは施工ファイル名から
        Assert.Equal("SA0001.csv", CFSECFile.GuessFromZLFileName("ZL0001.csv"))
        Dim sec As New CFSECFile(Path.Combine(作業, "card/SAMP02", CFSECFile.GuessFromZLFileName("ZL0001.csv")))
        Assert.Equal(CFSECFile.ReadResult.問題なし, sec.Read())
        Dim sd As SectionData = sec.GenSectionData(p)
        ' The line holds the values 1–63 and a trailing 5 after the four key columns. From it the
        ' test expects 区間深度(0)=1, 区間流量(0)=2, 区間羽根切(20)=63 and 空掘長=5.
        Assert.Equal({1D, 2D, 63D, 5D}, {sd.区間深度(0), sd.区間流量(0), sd.区間羽根切(20), sd.空掘長})
        Assert.Equal({"2013/09/05", "12"}, {sd.日付, sd.杭番})
        Dim cls As New CFClassFile(Path.Combine(作業, "card/SAMP06", CFClassFile.GuessFromZLFileName("ZL0001.csv")))
        Assert.Equal(CFClassFile.ReadResult.問題なし, cls.Read())
        Dim cd As ClassData = cls.GenClassDatas(p).Single()
        ' The six values after the four key columns and the 216 numbers that follow yield these
        ' values. 羽根切判定(26) is expected to be the last number, 216.
        Assert.Equal({250D, 1.2D, 0.5D, 12.5D, 1D, 0.2D, 0.3D, 216D}, {cd.添加量, cd.杭径, cd.空掘深度, cd.階層流量, cd.区間深度(0), cd.区間流量(0), cd.流量(0), CDec(cd.羽根切判定(26))})
    End Sub

    ''' <summary>ファイルを書いて読み、最初の誤りが key で row 行目と報告されるか確かめる</summary>
    Private Function 誤り(ByVal key As String, ByVal row As Integer, ParamArray lines() As String) As CFCardFile
        ' Each call writes a file with a fresh GUID name, so the checks never share a file. The
        ' row count includes the header as row 1.
        Dim cf As New CFCardFile(書く("LOG/ZL" & Guid.NewGuid().ToString("N") & ".csv", lines))
        Assert.Equal(CFCardFile.ReadResult.問題あり, cf.Read())
        Assert.Equal(文言(key), cf.LastError)
        Assert.Equal(row, cf.LastErrorRow)
        Return cf
    End Function

    <Fact>
    Public Sub 誤りは最初の誤りの行番号とともに報告される()
        ' The first bad depth "x" is on row 3 and is reported. The later "y" is not reported, and
        ' only the row before the error stays in Records.
        Dim bad As CFCardFile = 誤り("CF_深度_不正", 3, 見出し, 行("09:07:30", "1000", "1"), 行("09:07:40", "x", "1"), 行("09:07:50", "y", "1"))
        Assert.Equal({"09:07:30"}, bad.Records.Select(Function(r) r.時刻))
        誤り("CF_データ形式違い", 2, 見出し, "1,2,3")
        誤り("CF_項目不足", 3, 見出し, 行("09:07:30", "1", "1"), "1,2")
        誤り("CF_データなし", 1, 見出し)
        誤り("CF_先頭行ゼロデータ", 2, 見出し, ゼロ行, 行("09:07:30", "1", "1"))
        誤り("CF_時刻順_不正", 3, 見出し, 行("09:07:40", "1", "1"), 行("09:07:30", "2", "1"))
        ' 機械不具合対応なしのゼロデータ行は 2000/01/01 00:00:00 のまま（時刻が戻る）
        us.CF機械不具合対応 = False
        誤り("CF_時刻順_不正", 3, 見出し, 行("09:07:30", "1", "1"), ゼロ行)

        ' The SAMP02 line is too short for section data. The message is expected to begin with the
        ' CF_異常データ text minus its closing brackets.
        Dim sec As New CFSECFile(書く("SAMP02/SA0001.csv", "日付,時刻", "2013/09/05,09:07:30,1,12,1"))
        Assert.Equal(CFSECFile.ReadResult.問題あり, sec.Read())
        Assert.Equal(2, sec.LastErrorRow)
        Assert.StartsWith(文言("CF_異常データ", "").TrimEnd("（）".ToCharArray()), sec.LastError)
        ' After a failed read, no section data is produced.
        Assert.Null(sec.GenSectionData())
    End Sub

    <Fact>
    Public Sub エラー一覧から誤りのファイルをその行で開いて直す()
        Dim f As String = 書く("LOG/ZL0001.csv", 見出し, 行("09:07:30", "1000", "1"), 行("09:07:40", "x", "1"))
        Dim cf As New CFCardFile(f)
        cf.Read()
        Using frm As New CFErrorsListForm(New List(Of CFErrorsListForm.ErrorItem) From {
                New CFErrorsListForm.ErrorItem With {.ファイル名 = cf.FileName, .行数 = cf.LastErrorRow, .理由 = cf.LastError}})
            frm.Show()
            Dim item As ListViewItem = 部品(Of ListView)(frm, "lvw_エラー").Items.Cast(Of ListViewItem).Single()
            ' The list shows the full path, row 3 and the message for the bad depth.
            Assert.Equal({f, "3", 文言("CF_深度_不正")}, item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            Dim 開いた As String = Nothing
            見る = Sub(ed As Form)
                     Dim txt As ScintillaNet.Scintilla = 部品(Of ScintillaNet.Scintilla)(ed, "txt_a")
                     開いた = ed.Text & "|" & txt.Caret.LineNumber
                     ' Replacing "x" with 1100 and saving makes the file valid, so the reread
                     ' gives depth 11.
                     txt.Text = txt.Text.Replace(",x,", ",1100,")
                     部品(Of ToolStripButton)(ed, "btn_save").PerformClick()
                 End Sub
            答えて(Sub() 部品(Of Button)(frm, "btn_編集").PerformClick())
            Assert.Equal(f & "|2", 開いた)
        End Using
        Assert.Equal(CFCardFile.ReadResult.問題なし, cf.Read())
        Assert.Equal(11D, cf.深度)
    End Sub

    <Fact>
    Public Sub ゼロデータの補いとエラー無視の取捨()
        ' 機械不具合対応: ゼロデータ行は直前の行の日時になる
        Dim cf As New CFCardFile(書く("LOG/ZL0001.csv", 見出し, 行("09:07:30", "1000", "1"), ゼロ行))
        Assert.Equal(CFCardFile.ReadResult.問題なし, cf.Read())
        ' The zero row takes the date and time of the row before it.
        Assert.Equal({"2013/09/05 09:07:30", "2013/09/05 09:07:30"}, cf.GenExecutionResults().Select(Function(r) r.日付 & " " & r.時間))
        ' 深度 15 comes from the zero row's raw 1500.
        Assert.Equal(15D, cf.深度)

        ' エラーを無視する: 先頭の杭で、残した行より前の時刻の行は除く（誤りは報告する）
        us.IgnoreError = True
        ' The 10:03:00 row goes back behind the kept 10:05:00 row and is skipped. The row for pile
        ' 13 starts another pile and is not part of this one.
        cf = New CFCardFile(書く("LOG/ZL0002.csv", 見出し, 行("10:00:00", "100", "1"), 行("10:05:00", "200", "1"), 行("10:03:00", "900", "1"),
                                行("10:06:00", "300", "1"), 行("10:07:00", "950", "1", 杭番:="13")))
        Assert.Equal(CFCardFile.ReadResult.問題あり, cf.Read())
        ' The time error is still reported on file row 4, which is the 10:03:00 line.
        Assert.Equal(4, cf.LastErrorRow)
        Assert.Equal({"10:00:00", "10:05:00", "10:06:00"}, cf.Records.Select(Function(r) r.時刻))
        ' Depth 3 is the largest of the kept raw depths 100, 200 and 300, so the skipped 900 does
        ' not count.
        Assert.Equal(3D, cf.深度)
    End Sub

End Class
