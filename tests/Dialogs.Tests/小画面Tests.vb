Imports GrapeCity.Win.ElTabelleSheet

Public Class 小画面Tests
    Inherits 画面試験

    <Fact>
    Public Sub 並べ替えは選んだ見出しの順と昇降で行を並べる()
        ' The sheet is filled column by column, so cell (c, r) holds part c of 行(r); for example,
        ' (1, 1) is "10".
        Dim sh As New Sheet With {.MaxColumns = 3, .MaxRows = 5}
        Dim 見出し As String() = {"号棟", "杭番", "深度"}
        Dim 行 As String() = {"B,2,3.5", "A,10,1.25", "A,2,8", "B,1,2", "A,10,0.5"}
        For c As Integer = 0 To 2
            sh.ColumnHeaders(c, 0).Caption = 見出し(c)
            For r As Integer = 0 To 4
                sh.Item(c, r).Value = 行(r).Split(","c)(c)
            Next
        Next
        ' The initial keys are 号棟 (True), 杭番 (False) and a blank third key, each followed by its
        ' flag.
        Dim sf As SortForm = 開く(New SortForm(sh, "号棟", True, "杭番", False, "", True))
        ' Each key combo lists a blank entry before the column captions, so a key can be left
        ' unset.
        Assert.Equal({"", "号棟", "杭番", "深度"}, 部品(Of ComboBox)(sf, "cbo_キー1").Items.Cast(Of String))
        Assert.Equal({"号棟", "杭番", ""}, {部品(Of ComboBox)(sf, "cbo_キー1").Text, 部品(Of ComboBox)(sf, "cbo_キー2").Text, 部品(Of ComboBox)(sf, "cbo_キー3").Text})
        部品(Of ComboBox)(sf, "cbo_キー3").SelectedItem = "深度"
        ' Sort is called on the sheet directly, not through a button.
        sf.Sort(sh)
        ' This is the expected order. True means ascending, so A rows come before B rows. 杭番 is
        ' descending and numeric, so 10 comes before 2. 深度 ascending breaks the A,10 tie as 0.5
        ' then 1.25.
        Assert.Equal({"A,10,0.5", "A,10,1.25", "A,2,8", "B,2,3.5", "B,1,2"}, Enumerable.Range(0, 5).Select(Function(r) sh.Item(0, r).Text & "," & sh.Item(1, r).Text & "," & sh.Item(2, r).Text))
    End Sub

    <Fact>
    Public Sub 住所を階層とキーワードと郵便番号で探す()
        Dim af As AddressForm = 開く(New AddressForm())
        ' FindStringExact returns -1 when the text is absent, so a misspelt name clears the
        ' selection instead of failing here.
        Dim 選ぶ = Sub(name As String, text As String)
                     Dim c As ComboBox = 部品(Of ComboBox)(af, name)
                     c.SelectedIndex = c.FindStringExact(text)
                 End Sub
        選ぶ("cbo_階層別_都道府県", "東京都")
        ' Choosing the prefecture fills the city combo with that prefecture's entries only.
        Assert.Equal({"千代田区", "新宿区"}, 部品(Of ComboBox)(af, "cbo_階層別_市区町村").Items.Cast(Of Object).Select(AddressOf Convert.ToString))
        選ぶ("cbo_階層別_市区町村", "新宿区")
        選ぶ("cbo_階層別_町域", "西新宿")
        押す(af, "btn_OK")
        ' SelectedText joins prefecture, city and town with no separator.
        Assert.Equal("東京都新宿区西新宿", af.SelectedText)

        Dim tbc As TabControl = 部品(Of TabControl)(af, "tbc_Main")
        tbc.SelectedIndex = 1
        部品(Of Control)(af, "txt_検索1_検索文字列").Text = "丸の内"
        押す(af, "btn_検索1_検索")
        ' The results are sorted here so the assert does not depend on the order in which the form
        ' lists matches.
        Assert.Equal({"東京都千代田区丸の内", "愛知県名古屋市中区丸の内"}, 部品(Of ComboBox)(af, "cbo_検索1_検索結果").Items.Cast(Of String).OrderByDescending(Function(s) s))
        押す(af, "btn_OK")
        ' OK after a keyword search returns one of the matches, so only the shared text is
        ' checked.
        Assert.Contains("丸の内", af.SelectedText)

        tbc.SelectedIndex = 2
        部品(Of Control)(af, "txt_検索2_郵便番号").Text = "160"
        ' A three-digit code is refused with a message; the seven-digit code below is accepted.
        Assert.Equal({文言("住所_郵便番号短い")}, 答えて(Sub() 押す(af, "btn_検索2_検索")))
        部品(Of Control)(af, "txt_検索2_郵便番号").Text = "1600022"
        押す(af, "btn_検索2_検索")
        押す(af, "btn_OK")
        Assert.Equal("東京都新宿区新宿", af.SelectedText)
    End Sub

    <Fact>
    Public Sub データ形式を切り替えると今の形式と設定が変わる()
        ' The template DB holds exactly one profile, whose CF and NC2 settings are copied into the
        ' new one.
        Dim p0 As Profile = dm.LoadProfiles(True).Single()
        dm.SaveProfiles(New List(Of Profile) From {New Profile With {.名前 = "別形式", .有効 = True, .CF設定 = p0.CF設定, .NC2設定 = p0.NC2設定}})
        ' 形式の一覧は最初に使われたときの DB から読まれるので、この試験の DB で読み直させる
        GetType(ProfileManager).GetField("m_instance", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        Dim pf As ProfileSwitchForm = 開く(New ProfileSwitchForm())
        Dim cbo As ComboBox = 部品(Of ComboBox)(pf, "cbo_現在のプロファイル")
        ' Both profiles are listed and the current one is still 標準 before any choice is made.
        Assert.Equal({"標準", "別形式", "標準"}, {cbo.Items(0).ToString(), cbo.Items(1).ToString(), cbo.Text})
        cbo.SelectedIndex = 1
        押す(pf, "btn_OK")
        Dim 今 As Profile = ProfileManager.GetObject().CurrentProfile
        ' OK must update both the in-memory current profile and the stored user setting, which
        ' holds the profile ID.
        Assert.Equal({"別形式", 今.ID.ToString()}, {今.名前, UserSetting.GetObject(True).CurrentProfile.ToString()})
    End Sub

    <Fact>
    Public Sub ZLファイルを杭ごとに書き出す()
        Dim f1 As Field = 現場("1", "A-1", "A-2")
        Dim zl As ZLFileForm = 開く(New ZLFileForm(f1))
        ' The test does not create this nested folder, so the export must make it.
        Dim 先 As String = Path.Combine(作業, "zl", "out")
        部品(Of TextBox)(zl, "txt_出力フォルダ名").Text = 先
        Assert.Equal("完了", 答えて(Sub() 押す(zl, "btn_実行")).First())
        ' Two piles give two CSV files numbered from 00001.
        Assert.Equal({"ZL00001.CSV", "ZL00002.CSV"}, Directory.GetFiles(先).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub 最新版をダウンロードし失敗はAbortで返す()
        Dim 中身 As Byte() = Enumerable.Range(0, 300000).Select(Function(i) CByte(i Mod 251)).ToArray()
        Using srv As New Net.HttpListener
            ' The port is fixed, so the test fails if another process is already listening on it.
            srv.Prefixes.Add("http://127.0.0.1:8791/")
            srv.Start()
            Dim t As New Threading.Thread(Sub()
                                              ' The server answers exactly two requests, one for
                                              ' each download below; a third request would never
                                              ' be answered.
                                              For i As Integer = 1 To 2
                                                  Dim ctx As Net.HttpListenerContext = srv.GetContext()
                                                  If ctx.Request.Url.AbsolutePath = "/update.exe" Then
                                                      ctx.Response.ContentLength64 = 中身.Length
                                                      ctx.Response.OutputStream.Write(中身, 0, 中身.Length)
                                                  Else
                                                      ' Any other path gets 404, which the form must turn
                                                      ' into DialogResult.Abort.
                                                      ctx.Response.StatusCode = 404
                                                  End If
                                                  ctx.Response.Close()
                                              Next
                                          End Sub) With {.IsBackground = True}
            t.Start()
            Dim fn As String = Path.Combine(作業, "update.exe")
            ' ShowDialog runs the download modally and returns OK on success.
            Assert.Equal(DialogResult.OK, New DownloaderForm("http://127.0.0.1:8791/update.exe", fn).ShowDialog())
            Assert.Equal(中身, File.ReadAllBytes(fn))
            Assert.Equal(DialogResult.Abort, New DownloaderForm("http://127.0.0.1:8791/none.exe", Path.Combine(作業, "none.exe")).ShowDialog())
        End Using
    End Sub
End Class
