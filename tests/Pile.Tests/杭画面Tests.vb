Imports GrapeCity.Win.ElTabelleSheet

''' <summary>１本の杭の画面（PileForm）：表示、編集と保存、前後の杭、グラフ出力、旧編集データ、確かめる分岐</summary>
Public Class 杭画面Tests
    Inherits 杭試験

    <Fact>
    Public Sub AttachDataは各タブの表と最大値をデータから作り最大値の行へ移れる()
        ' 開く shows the form, which runs Load, and registers it for disposal when the test ends.
        Dim f As PileForm = 開く(New PileForm)
        渡す(f, dm.LoadPiles(現場("1001", 杭("1", Pile.EDITED_REVISION))).Single())
        Dim s As Sheet = 部品(Of Sheet)(f, "sht_施工")
        ' 杭 builds five result rows by default, so the sheet has five rows.
        Assert.Equal(5, s.MaxRows)
        ' Times step 10 s from 09:00:00 and depths step 1.5 m, so row 2 holds 09:00:20 and 3.0.
        Assert.Equal("09:00:20", s(列("時間"), 2).Value)
        Assert.Equal(3D, CDec(s(列("深度"), 2).Value))
        ' 羽根切回転数＝回転数÷フィード速度(m/min)、羽根切回数＝それ×羽根枚数、換算積算流量＝積算流量÷深度
        Assert.Equal(20D, CDec(s(列("羽根切回転数"), 1).Value))
        ' Row 1 works out as: 回転数 30 ÷ 1.5 (the 150 feed value read as 1.5 m/min) = 20, and 20 × 6
        ' blades = 120.
        Assert.Equal(120D, CDec(s(列("羽根切回数"), 1).Value))
        ' Row 1 has 積算流量 20 × 2 = 40 at depth 1.5, and 40 ÷ 1.5 = 26.67, shown as 26.7.
        Assert.Equal(26.7D, CDec(s(列("換算積算流量"), 1).Value))
        ' The maximum depth is in the last row: 4 × 1.5 = 6.
        Assert.Equal(6D, 部品(Of TELVOTOR.LanriVik.Control.NumberTextBox)(f, "txt_施工_データ_最大値_深度").Value)
        Dim sec As Sheet = 部品(Of Sheet)(f, "sht_区間")
        ' These are row 1 of the section sheet, taken from the second entries set in 杭: flow 40 +
        ' 1 and blade cut 300 + 1.
        Assert.Equal({"1", "41", "301"}, Enumerable.Range(0, 3).Select(Function(c) CStr(sec(c, 1).Value)))
        Dim cls As Sheet = 部品(Of Sheet)(f, "sht_階層")
        ' The one ClassData has two depth boundaries, which gives two rows. 250 is its 添加量.
        Assert.Equal(2, cls.MaxRows)
        Assert.Equal("250", cls(1, 0).Value)
        Assert.Equal(3, 部品(Of Sheet)(f, "sht_多層").MaxRows)
        Assert.Equal("1", s(列("杭番"), 0).Value)

        押す(f, "btn_施工_データ_最大値_深度")
        ' The maximum depth of 6 is in row 4, so the button moves the active cell to that row in
        ' the depth column.
        Assert.Equal({列("深度"), 4}, {s.ActivePosition.Column, s.ActivePosition.Row})
    End Sub

    <Fact>
    Public Sub 編集して保存するとDBが変わり未編集保存で未編集に戻る()
        ' The pile is stored and read back, so the form works on data that came from the database.
        Dim fi As Field = 現場("1001", 杭("1", Pile.EDITED_REVISION))
        Dim f As PileForm = 開く(New PileForm)
        Dim saved As Integer = 0
        ' Counts save callbacks. Both saves below must fire one, for a total of 2.
        f.OnSaveDone = Sub() saved += 1
        渡す(f, dm.LoadPiles(fi).Single())
        Dim s As Sheet = 部品(Of Sheet)(f, "sht_施工")
        押す(f, "btn_施工_データ編集開始")
        s(列("深度"), 2).Value = "3.25"
        ' Editing a cell marks that row's header with "*".
        Assert.Equal("*", s.RowHeaders(2).Caption)
        Assert.Equal({文言("施工データ_保存確認"), 文言("施工データ_保存成功")},
                     答えて(Sub() 押す(f, "btn_施工_施工データを保存"), DialogResult.Yes))
        Dim p As Pile = dm.LoadPiles(fi).Single()
        Assert.Equal(Pile.編集.編集, p.ユーザー編集)
        ' Only row 2 changed. The other rows keep their depths of i × 1.5.
        Assert.Equal({0D, 1.5D, 3.25D, 4.5D, 6D}, dm.LoadExecutionResults(p).Select(Function(x) x.深度))
        Assert.Single(dm.LoadSectionData(p))
        Assert.Equal(3.25D, CDec(s(列("深度"), 2).Value))

        押す(f, "btn_施工_データ編集開始")
        ' Saving as unedited asks about replacing the data with the original data, and it sets
        ' ユーザー編集 back to 未編集.
        Assert.Equal({文言("施工データ_元データ置き換え保存確認"), 文言("施工データ_保存成功")},
                     答えて(Sub() 押す(f, "btn_施工_データ_未編集保存"), DialogResult.Yes))
        Assert.Equal(Pile.編集.未編集, dm.LoadPiles(fi).Single().ユーザー編集)
        Assert.Equal(2, saved)
    End Sub

    <Fact>
    Public Sub 前後の杭のボタンは呼出し側のデリゲートを呼び閉じると知らせる()
        Dim f As PileForm = 開く(New PileForm)
        Dim calls As New List(Of String)
        ' Each handler records whether the form passed itself, which gives "True".
        f.OnUpButtonDown = Sub(x) calls.Add("up" & (x Is f).ToString())
        f.OnDownButtonDown = Sub(x) calls.Add("down" & (x Is f).ToString())
        f.OnCloseWindow = Sub(x) calls.Add("close")
        Dim pr As PileAndResults = 杭("1", Pile.EDITED_REVISION)
        ' AttachData with only the pile and its results is enough for the navigation buttons.
        f.AttachData(pr.Pile, pr.ExecutionResults, Nothing, Nothing, Nothing, Nothing, Nothing)
        押す(f, "btn_Up")
        押す(f, "btn_Down")
        押す(f, "btn_閉じる")
        Assert.Equal({"upTrue", "downTrue", "close"}, calls)
    End Sub

    <Fact>
    Public Sub 未保存の編集は移る前と閉じる前に尋ね取消しで留まりいいえで捨てる()
        Dim fi As Field = 現場("1001", 杭("1", Pile.EDITED_REVISION))
        Dim f As PileForm = 開く(New PileForm)
        Dim calls As New List(Of String)
        f.OnDownButtonDown = Sub(x) calls.Add("down")
        f.OnCloseWindow = Sub(x) calls.Add("close")
        渡す(f, dm.LoadPiles(fi).Single())
        押す(f, "btn_施工_データ編集開始")
        部品(Of Sheet)(f, "sht_施工")(列("深度"), 1).Value = "9"
        Dim 未保存 As String = 文言("施工データ_未保存")
        ' Cancel keeps the form: the down delegate is not called, and a cancelled close leaves the
        ' form visible.
        Assert.Equal({未保存}, 答えて(Sub() 押す(f, "btn_Down"), DialogResult.Cancel))
        Assert.Equal({未保存}, 答えて(Sub() 押す(f, "btn_閉じる"), DialogResult.Cancel))
        Assert.True(f.Visible)
        ' No discards the edit. The form closes and is disposed, only "close" is recorded, and the
        ' database keeps 1.5 in row 1.
        Assert.Equal({未保存}, 答えて(Sub() 押す(f, "btn_閉じる"), DialogResult.No))
        Assert.True(f.IsDisposed)
        Assert.Equal({"close"}, calls)
        Assert.Equal(1.5D, dm.LoadExecutionResults(dm.LoadPiles(fi).Single())(1).深度)
    End Sub

    <Fact>
    Public Sub グラフは画像ファイルに書けデータの無いグラフは知らせるだけ()
        Dim pr As PileAndResults = 杭("1", Pile.EDITED_REVISION)
        Dim f As PileForm = 開く(New PileForm)
        f.AttachData(pr.Pile, pr.ExecutionResults, Nothing, pr.ClassDatas, pr.ClassSettings, Nothing, pr.MultilayerDatas)
        Dim png As String = Path.Combine(作業, "g.png")
        ' The image size comes from the settings, and the .png name gives a PNG file.
        Assert.True(CBool(呼ぶ(f, "saveGraphImage", 部品(Of PictureBox)(f, "pic_施工"), png)))
        Using img As Image = Image.FromFile(png)
            Dim us As UserSetting = UserSetting.GetObject(True)
            Assert.Equal(New Size(us.画像保存_グラフ_横, us.画像保存_グラフ_縦), img.Size)
            Assert.Equal(Imaging.ImageFormat.Png, img.RawFormat)
        End Using
        Dim bmp As String = Path.Combine(作業, "g.bmp")
        Assert.True(CBool(呼ぶ(f, "saveGraphImage", 部品(Of PictureBox)(f, "pic_階層"), bmp)))
        ' BMP files start with the ASCII bytes "BM".
        Assert.Equal("BM", File.ReadAllText(bmp).Substring(0, 2))
        ' 区間データが無いので区間グラフは無い
        Dim none As String = Path.Combine(作業, "none.png")
        ' ok starts as True, so the assertion below proves that the call returned False.
        Dim ok As Boolean = True
        Assert.Equal({文言("グラフ_データ無し")}, 答えて(Sub() ok = CBool(呼ぶ(f, "saveGraphImage", 部品(Of PictureBox)(f, "pic_区間"), none))))
        Assert.False(ok)
        Assert.False(File.Exists(none))
    End Sub

    <Fact>
    Public Sub 旧編集データに書いて読み込むと同じ行になり保存が要る()
        Dim pr As PileAndResults = 杭("1", Pile.EDITED_REVISION)
        Dim f As PileForm = 開く(New PileForm)
        f.AttachData(pr.Pile, pr.ExecutionResults, Nothing, Nothing, Nothing, Nothing, Nothing)
        Dim s As Sheet = 部品(Of Sheet)(f, "sht_施工")
        ' Joins five columns of each row with "|", so the whole sheet can be compared as one
        ' array.
        Dim rows As Func(Of String()) = Function() Enumerable.Range(0, s.MaxRows).Select(Function(r) String.Join("|", {"日付", "時間", "深度", "積算流量", "回転トルク"}.Select(Function(c) CStr(s(列(c), r).Value)))).ToArray()
        Dim before As String() = rows()
        Dim csv As String = Path.Combine(作業, "old.csv")
        Assert.True(CBool(呼ぶ(f, "writeOldWorkFile", csv)))
        押す(f, "btn_施工_データ編集開始")
        ' The sheet is cut to one row before reading, which proves that readOldWorkFile rebuilds
        ' every row.
        s.MaxRows = 1
        Assert.True(CBool(呼ぶ(f, "readOldWorkFile", csv)))
        Assert.Equal(before, rows())
        ' Reading the file counts as an unsaved edit, so the save button becomes enabled.
        Assert.True(部品(Of ToolStripItem)(f, "btn_施工_施工データを保存").Enabled)
    End Sub

    <Fact>
    Public Sub 施工データの無い杭はそう示し印刷も保存もしない()
        ' n = 0 gives a pile with no result rows.
        Dim pr As PileAndResults = 杭("1", Pile.EDITED_REVISION, 0)
        Dim f As PileForm = 開く(New PileForm)
        f.AttachData(pr.Pile, pr.ExecutionResults, Nothing, Nothing, Nothing, Nothing, Nothing)
        Assert.Equal(文言("グラフ_データ無し"), 部品(Of ToolStripStatusLabel)(f, "stlbl_メッセージ").Text)
        Assert.Equal({文言("印刷_データなし")}, 答えて(Sub() 押す(f, "btn_印刷")))
        押す(f, "btn_施工_データ編集開始")
        ' With no data, saving as unedited shows the no-data message instead of a confirmation.
        Assert.Equal({文言("グラフ_データ無し")}, 答えて(Sub() 押す(f, "btn_施工_データ_未編集保存")))
    End Sub
End Class
