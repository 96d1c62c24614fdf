''' <summary>現場検索、杭一覧の編集と保存、担当者・機種マスター（メイン画面のボタンから）。</summary>
Public Class メイン画面Tests
    Inherits メイン試験

    ''' <summary>
    ''' By default hidden rows are skipped, so filtered piles drop out. Passing False returns every
    ''' row, which gives raw indexes for cell access.
    ''' </summary>
    Private Shared Function 列(ByVal s As Sheet, ByVal c As Integer, Optional ByVal 表示中だけ As Boolean = True) As String()
        Return Enumerable.Range(0, s.MaxRows).Where(Function(r) Not 表示中だけ OrElse Not s.Rows(r).Hidden).Select(Function(r) s(c, r).Text).ToArray()
    End Function

    <Fact>
    Public Sub 現場を期間と詳細条件で探し_現場Noで開く()
        現場を作る("101", "東京現場", "東京都千代田区", Date.Today.AddDays(-10), "高橋")
        現場を作る("102", "大阪現場", "大阪府大阪市", Date.Today.AddDays(-60), "田中")
        現場を作る("103", "名古屋現場", "愛知県名古屋市", New Date(2020, 4, 1), "高橋")
        Dim f As MainForm = 開く()
        Dim 一覧 As Sheet = 部品(Of Sheet)(f, "sht_現場一覧")
        ' 値 is an array of a control name and a text. After each search that text is cleared, so
        ' the next call starts clean.
        Dim 探す = Function(条件 As String, 値 As Object) As String()
                     部品(Of RadioButton)(f, "rdo_現場検索_全て").Checked = True
                     部品(Of RadioButton)(f, 条件).Checked = True
                     If 値 IsNot Nothing Then CallByName(部品(Of Control)(f, CStr(値(0))), "Text", CallType.Let, 値(1))
                     押す(f, "btn_現場検索_検索")
                     ' Column 1 holds the field number.
                     Dim r As String() = 列(一覧, 1)
                     Array.Sort(r)
                     If 値 IsNot Nothing Then CallByName(部品(Of Control)(f, CStr(値(0))), "Text", CallType.Let, "")
                     Return r
                 End Function
        Assert.Equal({"101", "102", "103"}, 探す("rdo_現場検索_全て", Nothing))
        ' The dates are relative to today: 10 days ago falls within one month, 60 days within
        ' three months, and the fixed 2020 date within neither.
        Assert.Equal({"101"}, 探す("rdo_現場検索_１か月以内", Nothing))
        Assert.Equal({"101", "102"}, 探す("rdo_現場検索_３か月以内", Nothing))
        部品(Of Control)(f, "txt_現場検索_施工開始日").Text = ""
        Assert.Equal({"102"}, 探す("rdo_現場検索_詳細条件", {"txt_現場検索_現場名", "大阪"}))
        Assert.Equal({"103"}, 探す("rdo_現場検索_詳細条件", {"txt_現場検索_住所", "愛知"}))
        Assert.Equal({"101", "103"}, 探す("rdo_現場検索_詳細条件", {"cbo_現場検索_担当者名", "高橋"}))
        部品(Of Control)(f, "txt_現場検索_施工終了日").Text = "2020/12/31"
        ' With the range 2020/01/01 to 2020/12/31, only field 103, started 2020/04/01, matches.
        Assert.Equal({"103"}, 探す("rdo_現場検索_詳細条件", {"txt_現場検索_施工開始日", "2020/01/01"}))

        ' 開いた現場の杭一覧で現場Noを入れて探す：空なら何もせず、無い番号は知らせ、ある番号はその現場を出す
        一覧.ActivePosition = New Position(1, 0)
        押す(f, "mnu_現場検索_現場データを開く")
        Dim No As Control = 部品(Of Control)(f, "txt_杭一覧_現場No")
        No.Text = ""
        ' An empty number gives no message at all.
        Assert.Empty(答えて(Sub() 押す(f, "btn_現場_検索")))
        ' （番号を書き換えると現場の変更になるので、探す前に破棄を確かめる）
        No.Text = "999"
        ' Discarding is confirmed with Yes, then the unknown number is reported.
        Assert.Equal({文言("杭一覧_初期化確認"), 文言("杭一覧_未登録")}, 答えて(Sub() 押す(f, "btn_現場_検索"), DialogResult.Yes))
        No.Text = "102"
        答えて(Sub() 押す(f, "btn_現場_検索"), DialogResult.Yes)
        Assert.Equal("大阪現場", 部品(Of Control)(f, "txt_杭一覧_現場名").Text)
    End Sub

    <Fact>
    Public Sub 現場と杭を直して保存すると読み直しても残り_未保存のまま開き直すときは確かめる()
        現場を作る("101", "東京現場", "東京都千代田区", New Date(2020, 4, 1), "高橋", "1", "2")
        現場を作る("102", "大阪現場", "大阪府大阪市", New Date(2020, 5, 1), "田中", "1")
        Dim f As MainForm = 開く()
        押す(f, "btn_現場検索_検索")
        Dim 一覧 As Sheet = 部品(Of Sheet)(f, "sht_現場一覧")
        Dim 開く現場 = Sub(No As String)
                       一覧.ActivePosition = New Position(1, Array.IndexOf(列(一覧, 1), No))
                       押す(f, "mnu_現場検索_現場データを開く")
                   End Sub
        開く現場("101")
        Dim 杭 As Sheet = 部品(Of Sheet)(f, "sht_杭一覧")
        Assert.Equal({"1", "2"}, 列(杭, 7))
        ' There are four rows for two piles but only two are visible, so 列 returns one number per
        ' pile.
        Assert.Equal(4, 杭.MaxRows)

        ' 日付の範囲指定（開始を 2 日目に）で 1 日目の杭を隠す
        部品(Of RadioButton)(f, "rdo_杭一覧_日付_範囲指定").Checked = True
        部品(Of ComboBox)(f, "cbo_杭一覧_日付開始").SelectedIndex = 1
        Assert.Equal({"2"}, 列(杭, 7))
        部品(Of RadioButton)(f, "rdo_杭一覧_日付_全て").Checked = True
        Assert.Equal({"1", "2"}, 列(杭, 7))

        ' 印刷可否の反転、セメント比重の下セル連続コピー（表示中の行へ）、現場と杭番の書き換え
        Dim 一本目 As Integer = Array.IndexOf(列(杭, 7, False), "1")
        杭.ActivePosition = New Position(1, 一本目)
        押す(f, "btn_杭一覧_印刷可否反転")
        ' Only the selected pile's print flag flips to 0.
        Assert.Equal({"0", "1"}, 列(杭, 1))
        杭(10, 一本目).Value = 2.5D
        杭.ActivePosition = New Position(10, 一本目)
        押す(f, "mnu_杭一覧_下セル連続コピー")
        Assert.Equal({"2.5", "2.5"}, 列(杭, 10))
        部品(Of Control)(f, "txt_杭一覧_備考").Text = "直した"
        杭(7, Array.IndexOf(列(杭, 7, False), "2")).Text = "9"
        Assert.True(部品(Of ToolStripItem)(f, "btn_杭一覧_保存").Enabled)
        ' Answering No to discarding keeps field 101 open.
        Assert.Equal({文言("杭一覧_初期化確認")}, 答えて(Sub() 開く現場("102"), DialogResult.No))
        Assert.Equal("東京現場", 部品(Of Control)(f, "txt_杭一覧_現場名").Text)

        答えて(Sub() 押す(f, "btn_杭一覧_保存"), DialogResult.Yes)
        Dim fld As Field = dm.LoadFields_現場No("101").Single()
        Assert.Equal("直した", fld.備考)
        ' Only ORIGIN_REVISION rows are compared; both show the copied 2.5 and the renamed pile 9.
        Assert.Equal({"1:2.5", "9:2.5"}, dm.LoadPiles(fld).Where(Function(p) p.Revision = Pile.ORIGIN_REVISION).Select(Function(p) p.杭番 & ":" & p.セメント比重))
        ' Saving disables the save button until the next edit.
        Assert.False(部品(Of ToolStripItem)(f, "btn_杭一覧_保存").Enabled)
        Assert.Equal({"1", "9"}, 列(杭, 7).OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub 設定で号棟杭番の別名を変えると開いている杭一覧に出る()
        現場を作る("101", "東京現場", "東京都千代田区", New Date(2020, 4, 1), "高橋", "1")
        Dim f As MainForm = 開く()
        押す(f, "btn_現場検索_検索")
        部品(Of Sheet)(f, "sht_現場一覧").ActivePosition = New Position(1, 0)
        押す(f, "mnu_現場検索_現場データを開く")
        ' The timer watches for the SettingsForm that rbtn_設定 opens modally, and stops on the
        ' first find so the form is handled once.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim sf As SettingsForm = Application.OpenForms.OfType(Of SettingsForm)().FirstOrDefault(Function(x) x.Visible)
                                   If sf Is Nothing Then Return
                                   t.Stop()
                                   部品(Of CheckBox)(sf, "chk_表示_号棟杭番別名表示").Checked = True
                                   部品(Of Control)(sf, "txt_表示_別名号棟").Text = "棟"
                                   部品(Of Control)(sf, "txt_表示_別名杭番").Text = "No"
                                   押す(sf, "btn_OK")
                               End Sub
            t.Start()
            押す(f, "rbtn_設定")
        End Using
        Dim 杭 As Sheet = 部品(Of Sheet)(f, "sht_杭一覧")
        ' Columns 6 and 7 take the new captions while field 101 stays open with its two rows.
        Assert.Equal({"棟", "No", "101", "2"}, {杭.ColumnHeaders(6, 0).Caption, 杭.ColumnHeaders(7, 0).Caption, 部品(Of Control)(f, "txt_杭一覧_現場No").Text, 杭.MaxRows.ToString()})
    End Sub

    <Fact>
    Public Sub 担当者と機種を足して保存し_使われている担当者は消せない()
        現場を作る("101", "東京現場", "東京都千代田区", New Date(2020, 4, 1), "高橋")
        Dim f As MainForm = 開く()
        ' The same steps run for both master sheets through the name prefix.
        For Each m As String In {"担当者M", "機種M"}
            押す(f, "btn_" & m & "_クリア")
            押す(f, "btn_" & m & "_行追加")
            Dim s As Sheet = 部品(Of Sheet)(f, "sht_" & m)
            ' The added row is the last one, and its first column takes the name.
            s(0, s.MaxRows - 1).Text = "新" & m
            答えて(Sub() 押す(f, "btn_" & m & "_保存"), DialogResult.Yes)
        Next
        ' The charge used by field 101 still appears after clearing, while the model list holds
        ' only the new entry.
        Assert.Equal({"高橋", "新担当者M"}, dm.LoadCharges().Select(Function(c) c.名前))
        Assert.Equal({"新機種M"}, dm.LoadModels().Select(Function(m) m.機種名))

        部品(Of Sheet)(f, "sht_担当者M").ActivePosition = New Position(0, 0)
        ' Deleting the first row asks for confirmation, then refuses because the charge is in use.
        Assert.Equal({文言("施工データ_行削除確認"), 文言("担当者M_既に使われている")}, 答えて(Sub() 押す(f, "btn_担当者M_行削除"), DialogResult.Yes))
        Assert.Equal(2, dm.LoadCharges().Count)
    End Sub
End Class
