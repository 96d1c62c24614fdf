Imports NPOI.SS.UserModel

''' <summary>杭の結合（CombinePileForm）と Excel AGM 帳票（ExcelAGMForm、Print/ExcelAGM）</summary>
Public Class 結合とAGMTests
    Inherits 杭試験

    ''' <summary>杭は元データ（Revision 1）と編集用（100）の二つずつ、読込と同じく</summary>
    Private Function 二版の現場() As Field
        ' Builds piles "1" and "2", each saved as an origin and an edited revision; pile 1 gets 5
        ' rows and pile 2 gets 3, and the merge test traces these counts (the origin of pile 1
        ' still has 5 rows afterwards).
        Dim all As New List(Of PileAndResults)
        For Each no As String In {"1", "2"}
            For Each rev As Integer In {Pile.ORIGIN_REVISION, Pile.EDITED_REVISION}
                all.Add(杭(no, rev, If(no = "1", 5, 3)))
            Next
        Next
        Return 現場("2001", all.ToArray())
    End Function

    ''' <summary>
    ''' Enters A/1 as the first pile and A/杭番2 as the second, then presses the merge button. Returns
    ''' the texts of the message boxes that 答えて closes, passing the given answers on to it.
    ''' </summary>
    Private Function 結合(ByVal fi As Field, ByVal 杭番2 As String, ParamArray 答え() As DialogResult) As List(Of String)
        Dim f As CombinePileForm = 開く(New CombinePileForm(fi, dm.LoadPiles(fi)))
        部品(Of TextBox)(f, "txt_号棟1").Text = "A"
        部品(Of TextBox)(f, "txt_杭番1").Text = "1"
        部品(Of TextBox)(f, "txt_号棟2").Text = "A"
        部品(Of TextBox)(f, "txt_杭番2").Text = 杭番2
        Return 答えて(Sub() 押す(f, "btn_結合"), 答え)
    End Function

    <Fact>
    Public Sub 二本の杭を結合すると一本目に二本目の行が続き二本目は消える()
        Dim fi As Field = 二版の現場()
        Assert.Equal({文言("柱状_保存成功")}, 結合(fi, "2"))
        Dim ps As List(Of Pile) = dm.LoadPiles(fi)
        ' Only pile 1's two revisions remain, because merging deletes both revisions of the second
        ' pile.
        Assert.Equal({"1:1", "1:100"}, ps.Select(Function(p) p.杭番 & ":" & p.Revision).OrderBy(Function(x) x))
        Dim kept As Pile = ps.Single(Function(p) p.Revision = Pile.EDITED_REVISION)
        Dim ers As List(Of ExecutionResult) = dm.LoadExecutionResults(kept)
        ' 二本目の行は一本目の最後の時刻から続き、積算値は一本目の最後の値に足される
        Assert.Equal({"09:00:00", "09:00:10", "09:00:20", "09:00:30", "09:00:40", "09:00:40", "09:00:50", "09:01:00"}, ers.Select(Function(x) x.時間))
        ' Pile 1's five rows end at 100, so pile 2's rows 20, 40 and 60 become 120, 140 and 160.
        ' In the same way, pile 2's times 09:00:00, 09:00:10 and 09:00:20 are shifted to start at
        ' pile 1's last time, 09:00:40.
        Assert.Equal({20D, 40D, 60D, 80D, 100D, 120D, 140D, 160D}, ers.Select(Function(x) x.積算流量))
        Assert.Equal(Pile.編集.編集, kept.ユーザー編集)
        ' The kept pile's end time follows the last merged row.
        Assert.Equal("09:01:00", kept.終了時間)
        ' The origin revision of pile 1 is left untouched by the merge.
        Assert.Equal(5, dm.LoadExecutionResults(ps.Single(Function(p) p.Revision = Pile.ORIGIN_REVISION)).Count)
    End Sub

    <Fact>
    Public Sub 無い杭や同じ杭は結合しない()
        Dim fi As Field = 二版の現場()
        ' A missing second pile and a second pile equal to the first are refused with different
        ' messages, and no pile is removed.
        Assert.Equal({文言("杭一覧_号棟杭番存在しない")}, 結合(fi, "9"))
        Assert.Equal({文言("杭一覧_行追加_重複")}, 結合(fi, "1"))
        Assert.Equal(4, dm.LoadPiles(fi).Count)
    End Sub

    <Fact>
    Public Sub 編集用の版が無い杭や施工データの無い杭は結合せずに知らせる()
        ' Pile 2 has no edited revision, so it counts as missing. Pile 3 has both revisions but no
        ' rows, so the save fails.
        Dim fi As Field = 現場("2002", 杭("1", Pile.ORIGIN_REVISION), 杭("1", Pile.EDITED_REVISION), 杭("2", Pile.ORIGIN_REVISION),
                                杭("3", Pile.ORIGIN_REVISION, 0), 杭("3", Pile.EDITED_REVISION, 0))
        Assert.Equal({文言("杭一覧_号棟杭番存在しない")}, 結合(fi, "2"))
        Assert.Equal({文言("柱状_保存失敗")}, 結合(fi, "3"))
        Assert.Equal(5, dm.LoadPiles(fi).Count)
    End Sub

    <Fact>
    Public Sub 杭一覧の既定の表示から出すAGM帳票のxlsも編集用の杭の値を持つ()
        Dim fi As Field = 二版の現場()
        ' メイン画面で現場を探して開き、杭一覧（既定の未編集優先の表示）の高度な操作のアライブExcelで出す
        Dim m As MainForm = メイン画面()
        押す(m, "btn_現場検索_検索")
        押す(m, "mnu_現場検索_現場データを開く")
        Dim xls As String = Path.Combine(作業, "agm.xls")
        Dim msgs As List(Of String) = Nothing
        ' The menu click does not return until the AGM form is closed. A timer therefore polls
        ' every 50 ms for that form, sets the output path, presses the output button, collects the
        ' messages and closes the form.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim f As ExcelAGMForm = Application.OpenForms.OfType(Of ExcelAGMForm)().FirstOrDefault()
                                   If f Is Nothing Then Return
                                   ' Stopping the timer first keeps the handler from running again
                                   ' while 答えて pumps messages.
                                   t.Stop()
                                   部品(Of TextBox)(f, "txt_出力ファイル名").Text = xls
                                   msgs = 答えて(Sub() 押す(f, "btn_出力"))
                                   f.Close()
                               End Sub
            t.Start()
            押す(m, "mnu_杭一覧_アライブExcel")
        End Using
        Assert.Equal({"完了しました。"}, msgs)
        Using fs As New FileStream(xls, FileMode.Open, FileAccess.Read)
            Dim wb As IWorkbook = WorkbookFactory.Create(fs)
            Dim list As ISheet = wb.GetSheet("杭一覧表")
            ' 杭一覧表は 8 行目から編集用の杭を１行ずつ（最大深度・積算流量）
            For Each r As Integer In {7, 8}
                Dim p As Pile = dm.LoadPiles(fi).Single(Function(x) x.Revision = Pile.EDITED_REVISION AndAlso x.杭番 = (r - 6).ToString())
                Assert.Equal(CDbl(p.MaxFields.最大深度), list.GetRow(r).GetCell(5).NumericCellValue)
                Assert.Equal(CDbl(p.MaxFields.積算流量), list.GetRow(r).GetCell(8).NumericCellValue)
            Next
            ' Row 9 is empty because only the two edited piles are listed, not the origin
            ' revisions.
            Assert.Equal("", list.GetRow(9).GetCell(3).ToString())
            Dim detail As ISheet = wb.GetSheet("杭0002_2")
            ' Pile 2's detail sheet lists its three rows from row 7, and row 10 is empty.
            Assert.Equal({"09:00:00", "09:00:10", "09:00:20", ""}, Enumerable.Range(7, 4).Select(Function(r) detail.GetRow(r).GetCell(0).ToString()))
        End Using
    End Sub
End Class
