''' <summary>表示深度間隔（ERRepInterval）と読込フィルタ（Filter）の規則。</summary>
Public Class 間隔とフィルタTests
    Inherits 印刷試験

    ''' <summary>
    ''' Builds one result per depth, in list order. When flags is given it is read by the same
    ''' index, so it needs at least as many entries as depths; without it every row gets flag 0.
    ''' </summary>
    Private Shared Function 施工(ByVal depths() As Decimal, Optional ByVal flags() As Integer = Nothing) As List(Of ExecutionResult)
        Return depths.Select(Function(d, i) New ExecutionResult With {.深度 = d, .各種フラグ = If(flags Is Nothing, 0, flags(i))}).ToList()
    End Function

    ''' <summary>残る（間引かれない）行の深度</summary>
    Private Shared Function 残る(ByVal ers As List(Of ExecutionResult), ByVal prm As ERRepInterval.Param) As Decimal()
        ' Pass returns one Boolean per row, where True means the row is thinned out. The Where
        ' below keeps the rows whose entry is False, so the depths that stay come back in input
        ' order.
        Dim pass As List(Of Boolean) = ERRepInterval.Pass(ers, prm, -1)
        Return ers.Where(Function(e, i) Not pass(i)).Select(Function(e) e.深度).ToArray()
    End Function

    <Fact>
    Public Sub 表示深度間隔は間隔の深度と最深部を残し頂点と開始位置と無効データの規則に従う()
        ' 0.7m まで下り 0.6m に戻ってまた 1.0m まで下り、0.9m に上る
        Dim ers = 施工({0D, 0.1D, 0.2D, 0.3D, 0.4D, 0.5D, 0.6D, 0.7D, 0.6D, 0.7D, 0.8D, 0.9D, 1D, 0.9D}, {0, 0, 0, 0, 0, 4, 0, 0, 0, 0, 0, 0, 0, 0})
        ' With a 50 cm interval counted from 0, only 0 and 1.0 stay. 0.5 is on the interval but is
        ' dropped, and 1.0 is both on the interval and the deepest row.
        Dim prm As New ERRepInterval.Param With {.柱状 = True, .間隔 = 50, .頂点表示閾値 = 1}
        ' 0.5m は無効データ（フラグ bit2）なので消える
        Assert.Equal({0D, 1D}, 残る(ers, prm))
        prm.頂点表示 = True
        ' Apex display adds the turning points: 0.7, where the descent turns back up, and 0.6,
        ' where it turns down again. The final rise to 0.9 adds nothing.
        Assert.Equal({0D, 0.7D, 0.6D, 1D}, 残る(ers, prm))
        prm.全深度表示 = True
        ' With every depth shown, 13 of the 14 rows stay, so one row is still dropped.
        Assert.Equal(13, 残る(ers, prm).Length)
        ' 開始位置基準：最初の深度 0.2m から 50cm ごと
        Dim ers2 = 施工({0.2D, 0.4D, 0.7D, 0.9D, 1.2D})
        ' Counting from the first depth 0.2, the interval depths are 0.2, 0.7 and 1.2. The rows at
        ' 0.4 and 0.9 fall between them and are dropped.
        Assert.Equal({0.2D, 0.7D, 1.2D}, 残る(ers2, New ERRepInterval.Param With {.柱状 = True, .開始位置基準 = True, .間隔 = 50}))
        ' 鋼管：10cm 未満を切り捨てた深度で見る（0.53m は 0.5m）。最深部から対象外 cm の内は間引かない
        Dim ers3 = 施工({0.1D, 0.53D, 0.8D, 1.04D, 1.1D})
        ' With 柱状 unset the depths are read truncated as 0.1, 0.5, 0.8, 1.0 and 1.1. 0.53 and 1.04
        ' land on the 50 cm grid and 1.1 is the deepest, so 0.1 and 0.8 go.
        Assert.Equal({0.53D, 1.04D, 1.1D}, 残る(ers3, New ERRepInterval.Param With {.間隔 = 50}))
        ' A 30 cm exclusion below the deepest 1.1 covers 0.8 and deeper, so 0.8 is now kept as
        ' well.
        Assert.Equal({0.53D, 0.8D, 1.04D, 1.1D}, 残る(ers3, New ERRepInterval.Param With {.間隔 = 50, .対象外 = True, .対象外_cm = 30}))
        ' 鋼管でも無効データ（フラグ bit2）は消える
        Assert.Equal({1.04D, 1.1D}, 残る(施工({0.1D, 0.53D, 0.8D, 1.04D, 1.1D}, {0, 4, 0, 0, 0}), New ERRepInterval.Param With {.間隔 = 50}))
    End Sub

    Private Shared Function メモリ(ParamArray recs() As String) As NC2DataReader
        Dim dr As New NC2DataReader(0, recs.Length)
        ' Each string is "time,depth,feed". The time stays text, and depth and feed go through
        ' CDec. The reader is built with 0 and the record count before its records are replaced.
        dr.Records = recs.Select(Function(s) s.Split(","c)).Select(Function(a) New NC2DataRecord With {.時刻 = a(0), .深度 = CDec(a(1)), .フィード速度 = CDec(a(2))}).ToList()
        Return dr
    End Function

    Private Shared Function 記録(ByVal dr As NC2DataReader) As String()
        ' Turns records back into "time,depth,feed" text so results compare as strings. Decimals
        ' use their default text, so 0.25D prints as "0.25".
        Return dr.Records.Select(Function(r) r.時刻 & "," & r.深度 & "," & r.フィード速度).ToArray()
    End Function

    <Fact>
    Public Sub フィルタは深度の飛びと速すぎる送りと同じ時刻の行を消すか置き換える()
        Dim src As NC2DataReader = メモリ("09:00:00,0.1,10", "09:00:01,0.2,10", "09:00:02,5,10", "09:00:03,0.3,150", "09:00:03,0.4,10")
        ' With the settings as the test starts and no filter switched on, PassMemData is expected
        ' to return Nothing.
        Assert.Null(New Filter().PassMemData(src))
        With 設定
            .フィルタリング_深度_有効 = True : .フィルタリング_深度_条件 = 1 : .フィルタリング_深度_処理 = Filter.AfterProcess.消す
            .フィルタリング_フィード速度_有効 = True : .フィルタリング_フィード速度_条件 = 100 : .フィルタリング_フィード速度_処理 = Filter.AfterProcess.置き換え : .フィルタリング_フィード速度_置換値 = 20
            .フィルタリング_時間重複_有効 = True
        End With
        ' Expected result: 5 differs from its neighbours by more than the 1 m depth condition and
        ' is removed. Feed 150 is over 100 and becomes 20. The second row at 09:00:03 repeats a
        ' time and is dropped, while the first is kept.
        Assert.Equal({"09:00:00,0.1,10", "09:00:01,0.2,10", "09:00:03,0.3,20"}, 記録(New Filter().PassMemData(src)))
        設定.フィルタリング_深度_処理 = Filter.AfterProcess.置き換え
        設定.フィルタリング_深度_置換値 = 0.25D
        ' With replacement chosen for depth, the jumped row is no longer removed: it stays third
        ' with depth 0.25.
        Assert.Equal("09:00:02,0.25,10", 記録(New Filter().PassMemData(src))(2))
    End Sub
End Class
