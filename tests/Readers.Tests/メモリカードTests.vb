Imports NC2IO

''' <summary>RS232 の NC2 機器にあるメモリカードの読込（機器は stubs/NC2Device の代役）。</summary>
Public Class メモリカードTests
    Inherits 読込試験

    ''' <summary>
    ''' 64 KB のカード。先頭が目次（最終アドレス 16 進 6 桁、データ本数 10 進 3 桁、杭ごとの開始アドレス
    ''' 16 進 6 桁と行数 10 進 4 桁。"-" は 0 バイト＝読めない）、&amp;H1000 から各杭の行が続く。
    ''' </summary>
    Private Shared Function カード(ByVal 目次 As String, ParamArray 行() As String) As Byte()
        ' A 65536-byte image, which is the 64 KB that Info.Capacity reports in the first test.
        ' Bytes that nothing writes stay zero, so the tail of the card always reads as empty.
        Dim card(65535) As Byte
        ' Each "-" becomes a 0 byte, so that index field cannot be parsed. The index is written
        ' from address 0; an empty index leaves even the last address as zero bytes.
        Encoding.ASCII.GetBytes(目次.Replace("-"c, ChrW(0))).CopyTo(card, 0)
        ' Rows are joined with no separator, so each 82-byte row follows the previous one. Pile n
        ' therefore starts at &H1000 + 82 × (rows before it): &H1000, &H10A4, &H10F6, and so on.
        Encoding.ASCII.GetBytes(String.Concat(行)).CopyTo(card, &H1000)
        Return card
    End Function

    ''' <summary>標準プロファイルの 1 行（82 文字: 号棟9 杭番9 日付6 時刻6 深度7 ﾌｨｰﾄﾞ5 流量5 積算流量9 回転9 積算回転9 ﾄﾙｸ4 圧入4）</summary>
    Private Shared Function 行(ByVal 杭番 As Integer, ByVal 時刻 As String, ByVal 深度 As Integer, ByVal トルク As Integer, Optional ByVal 日付 As String = "130905") As String
        ' Only the pile number, time, depth, torque and date vary. The asserts below show the
        ' scaling: depth 1234 is read as 12.34, torque 1550 as 15.5, pressure "0350" as 3.5, and
        ' cumulative flow as 100.
        Return "000000001" & 杭番.ToString("D9") & 日付 & 時刻 & 深度.ToString("D7") & "00050" & "00080" & "000000100" & "000000020" & "000000007" & トルク.ToString("D4") & "0350"
    End Function

    ''' <summary>杭 1 (2 行, &amp;H1000)、杭 2 (1 行, &amp;H10A4)、最終アドレス &amp;H10F6</summary>
    Private Shared ReadOnly 二本 As Byte() = カード("0010F6" & "002" & "0010000002" & "0010A40001",
                                                   行(12, "090730", 1000, 1550), 行(12, "090740", 1234, 1234), 行(13, "100000", 500, 100))

    ''' <summary>
    ''' Scan leaves the port closed, so a test must open the port and power on and lock the card
    ''' before it calls Read.
    ''' </summary>
    Private Shared Sub 電源とロック(ByVal dev As NC2DeviceExt)
        dev.Open()
        Assert.True(NC2Command.CardPowerOn(dev) AndAlso NC2Command.CardLock(dev))
    End Sub

    ''' <summary>カードを走査して補正する（出たメッセージは 文言たち に）</summary>
    Private Function 走査(ByVal card() As Byte, Optional ByRef 文言たち As List(Of String) = Nothing) As NC2MemoryCard
        ' The device talks to the given card image only through line.Port. Both are disposed after
        ' the reader is returned, so callers only inspect the reader's index.
        Using line As New NC2Line(card), dev As New NC2DeviceExt(line.Port)
            Dim mc As New NC2MemoryCard(dev)
            文言たち = 答えて(Sub() mc.Scan())
            ' Correct has to follow Scan because it fills in or removes index entries using the
            ' current us settings (メモリカード全て補正, メモリカード補正不可データ削除).
            mc.Correct()
            Return mc
        End Using
    End Function

    Private Shared Function 目次(ByVal mc As NC2MemoryCard) As String
        ' Prints each reader as hex start:row count, e.g. "1000:2 10A4:1". An address of -1 prints
        ' as FFFFFFFF.
        Return String.Join(" ", mc.DataReaders.Select(Function(d) d.ResultAddress.ToString("X") & ":" & d.ResultNum))
    End Function

    <Fact>
    Public Sub カードを走査して杭ごとに読み_杭と施工データを作る()
        Using line As New NC2Line(二本), dev As New NC2DeviceExt(line.Port)
            Dim mc As New NC2MemoryCard(dev)
            mc.Scan()
            ' 3 rows × 82 bytes after &H1000 is 4096 + 246 = 4342 = &H10F6.
            Assert.Equal(&H10F6, mc.LastAddress)
            Assert.Equal("1000:2 10A4:1", 目次(mc))
            Assert.Equal(64, mc.Info.Capacity)
            Assert.False(dev.IsOpen)

            電源とロック(dev)
            Dim rr As NC2DataReader = mc.DataReaders(0)
            ' Read goes through every indexed row of pile 1.
            Assert.Equal(NC2DataReader.ReadResult.問題なし, rr.Read(dev))
            Assert.Equal({"1", "12", "2013/09/05", "09:07:30", "09:07:40"}, {rr.号棟, rr.杭番, rr.開始日, rr.開始時間, rr.終了時間})
            Assert.Equal({12.34D, 15.5D, 3.5D, 100D}, {rr.深度, rr.回転トルク, rr.圧入力, rr.積算流量})
            Assert.Equal(文言("メモリ_杭表現", "1", "12"), rr.Representation)
            Dim p As Pile = rr.GenPile(New Field With {.現場ID = 5})
            Assert.Equal({"1", "12", "2013/09/05", "09:07:30", "09:07:40"}, {p.号棟, p.杭番, p.開始日, p.開始時間, p.終了時間})
            Assert.Equal({5, 1}, {p.現場ID, p.Revision})
            Dim ers As List(Of ExecutionResult) = rr.GenExecutionResults(p)
            ' The offset is measured from the first row: 09:07:40 − 09:07:30 gives 00:00:10.
            Assert.Equal({"00:00:00", "00:00:10"}, ers.Select(Function(r) r.差分時間))
            ' Each record keeps its own row's values: the first row's depth 1000 becomes 10 and
            ' its torque 1550 becomes 15.5.
            Assert.Equal({10D, 12.34D, 15.5D, 12.34D}, {ers(0).深度, ers(1).深度, ers(0).回転トルク, ers(1).回転トルク})
            Assert.Same(p, ers(0).杭)

            ' 先頭行だけ読む（全読みしないとき）
            Dim r2 As NC2DataReader = mc.DataReaders(1)
            ' ReadFirstRow fills the header from one row only. Records stays empty, so
            ' GenExecutionResults returns nothing.
            Assert.Equal(NC2DataReader.ReadResult.問題なし, r2.ReadFirstRow(dev))
            Assert.Equal({"13", "10:00:00"}, {r2.杭番, r2.開始時間})
            Assert.Equal(5D, r2.深度)
            Assert.Empty(r2.GenExecutionResults())
        End Using
    End Sub

    <Fact>
    Public Sub 空のカード_カードなし_読めない目次と行()
        ' Last address 0 yields no pile entries and no message.
        Dim mc As NC2MemoryCard = 走査(カード("000000"))
        Assert.Equal(0, mc.LastAddress)
        Assert.Empty(mc.DataReaders)
        Dim 文言たち As List(Of String) = Nothing
        ' With the first six bytes zero, the last address cannot be read, and exactly one
        ' read-error message is shown.
        mc = 走査(カード(""), 文言たち)
        Assert.Equal({文言("メモリ_リードエラー_最終アドレス")}, 文言たち)
        Assert.Empty(mc.DataReaders)
        ' With no card image, LastAddress stays -1.
        mc = 走査(Nothing)
        Assert.Equal(-1, mc.LastAddress)
        Assert.Empty(mc.DataReaders)

        ' 形式の違う行（日付が読めない）は除かれて報告され、0 バイトの行はエラー無視のときだけ飛ばされる
        Dim card() As Byte = カード("0010F6" & "001" & "0010000003", 行(12, "090730", 1000, 1), 行(12, "090740", 1100, 1, "13xx05"), 行(12, "090750", 1200, 1))
        ' &H1000 + 164 is the third row (2 × 82 bytes in), turned into zero bytes.
        Array.Clear(card, &H1000 + 164, 82)
        Using line As New NC2Line(card), dev As New NC2DeviceExt(line.Port)
            Dim mc2 As New NC2MemoryCard(dev)
            mc2.Scan()
            電源とロック(dev)
            Dim rr As NC2DataReader = mc2.DataReaders.Single()
            ' Without IgnoreError, the zero row makes Read throw with the read-error text.
            Assert.Equal(文言("メモリ_リードエラー"), Assert.ThrowsAny(Of Exception)(Sub() rr.Read(dev)).Message)
            us.IgnoreError = True
            ' With IgnoreError, Read reports a problem instead of throwing. Only the first row is
            ' kept: the bad-date row is dropped and the zero row is skipped.
            Assert.Equal(NC2DataReader.ReadResult.問題あり, rr.Read(dev))
            Assert.Equal(文言("メモリ_リードエラー"), rr.LastError)
            Assert.Equal({"09:07:30"}, rr.Records.Select(Function(r) r.時刻))
            ' A reader aimed straight at the bad-date row reports the date error as its last
            ' error.
            Dim r2 As New NC2DataReader(&H1000 + 82, 1)
            Assert.Equal(NC2DataReader.ReadResult.問題あり, r2.Read(dev))
            Assert.Equal(文言("メモリ_日付_不正"), r2.LastError)
        End Using
    End Sub

    <Fact>
    Public Sub 読めない開始アドレスと行数の補正()
        Dim 三本() As String = {行(12, "090730", 1000, 1), 行(12, "090740", 1100, 1), 行(13, "100000", 500, 1), 行(14, "110000", 600, 1)}
        ' 既定: 読めない値だけを前後の杭と最終アドレスから補う
        Assert.Equal("1000:2 10A4:1 10F6:1", 目次(走査(カード("001148" & "003" & "0010000002" & "------0001" & "0010F6----", 三本))))
        ' 全て補正: 開始は 1 本目がカード容量から・以降は前の杭から、行数は次の杭の開始（最後は最終アドレス）から
        us.メモリカード全て補正 = True
        ' The indexed counts 9/5/9 and the first start are ignored. Counts come from the gaps
        ' between starts, e.g. (&H10A4 − &H1000) / 82 = 2.
        Assert.Equal("1000:2 10A4:1 10F6:1", 目次(走査(カード("001148" & "003" & "0002000009" & "0010A40005" & "0010F60009", 三本))))
        us.メモリカード全て補正 = False
        ' 補えない杭は除く（補正不可データ削除）、除かなければ -1 のまま残る
        Dim 補えない() As Byte = カード("001148" & "003" & "0010000002" & "0010A4----" & "------0001", 三本)
        Assert.Equal("1000:2", 目次(走査(補えない)))
        us.メモリカード補正不可データ削除 = False
        ' Unresolved values stay -1 and print as FFFFFFFF.
        Assert.Equal("1000:2 10A4:-1 -1:1", 目次(走査(補えない)).Replace("FFFFFFFF", "-1"))
    End Sub

    <Fact>
    Public Sub カード情報_ダンプ_初期化の画面()
        Using line As New NC2Line(二本)
            ' The dump and format forms below are built without a port, so the line's port is set
            ' in the settings first.
            us.SerialPort = line.Port
            Using frm As New RS232MemCardInfoForm(line.Port)
                frm.Show()
                Application.DoEvents()
                Assert.Equal({"SRAM", "64[KB]", "正常"}, {"txt_種類", "txt_容量", "txt_電池電圧"}.Select(Function(n) 部品(Of Control)(frm, n).Text))
                ' 残り = (&HFFFF - 1 - &H10F6) バイト、1 m は 82 × 21 バイト
                Assert.EndsWith("(35[m]分)", 部品(Of Control)(frm, "txt_残容量").Text)
            End Using

            Using frm As New NC2DumpForm
                frm.Show()
                部品(Of Button)(frm, "btn_実行").PerformClick()
                Assert.Equal({"000010F6H", "2", "エラーなし"}, {"txt_最終アドレス", "txt_杭本数", "lbl_診断結果"}.Select(Function(n) 部品(Of Control)(frm, n).Text))
                Dim lv As ListView = 部品(Of ListView)(frm, "lvi_杭")
                Assert.Equal({"1 00001000H 2", "2 000010A4H 1"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
            End Using

            Using frm As New NC2FormatForm
                frm.Show()
                ' Answering No leaves the card file byte-for-byte unchanged.
                Assert.Equal({文言("メモリ_初期化確認")}, 答えて(Sub() 部品(Of Button)(frm, "btn_フォーマット").PerformClick(), DialogResult.No))
                Assert.Equal(二本, File.ReadAllBytes(line.Card))
            End Using
            Using frm As New NC2FormatForm
                frm.Show()
                Assert.Equal({文言("メモリ_初期化確認"), 文言("メモリ_初期化完了")}, 答えて(Sub() 部品(Of Button)(frm, "btn_フォーマット").PerformClick(), DialogResult.Yes))
                Dim image() As Byte = File.ReadAllBytes(line.Card)
                ' After formatting, the index holds last address "000000" and every other byte is
                ' zero.
                Assert.Equal("000000", Encoding.ASCII.GetString(image, 0, 6))
                Assert.True(image.Skip(6).All(Function(b) b = 0))
            End Using
        End Using
    End Sub

End Class
