Imports GrapeCity.Win.ElTabelleSheet

''' <summary>ExecutionManager2013.ProfileEditor の frm_Main でプロファイルを編集する（パスワードの後ろの画面）</summary>
Public Class プロファイルTests
    Inherits ツール試験

    Private Const 断り As String = "最低一個は有効なプロファイルが必要です。"

    ''' <summary>Profile 表の全行（名前;有効;CF設定;NC2設定 を ID 順に）</summary>
    Private Function 一覧() As String
        ' group_concat joins the rows with "/" in the ID order set by the subquery, e.g.
        ' "標準;1;...".
        Return CStr(問う("select group_concat(PROFILENAME || ';' || VALID || ';' || CFSETTING || ';' || NC2SETTING, '/') from (select * from Profile order by ID)"))
    End Function

    <Fact>
    Public Sub 新規に項目を足し消し並べ替えて保存し_削除する()
        ' A snapshot of the template's profiles, compared again after the new profile is deleted.
        Dim 標準 As String = 一覧()
        Using f As New frm_Main
            f.Show()
            Dim cbo As ComboBox = 部品(Of ComboBox)(f, "cbo_プロファイル名")
            Dim cf As Sheet = 部品(Of Sheet)(f, "sht_CF"), mem As Sheet = 部品(Of Sheet)(f, "sht_メモリ")
            ' The template's standard profile has 18 CF rows and 12 memory rows.
            Assert.Equal({"標準", "18", "12"}, {cbo.Text, cf.MaxRows.ToString(), mem.MaxRows.ToString()})

            押す(f, "btn_新規")
            cbo.Text = "試験"
            部品(Of ToolStripMenuItem)(f, "mnu_CF_現場名2").PerformClick()
            cf.ActivePosition = New Position(0, 0) : 押す(f, "btn_CF_Del")
            cf.ActivePosition = New Position(0, 17) : 押す(f, "btn_CF_上")
            cf.ActivePosition = New Position(0, 0) : 押す(f, "btn_CF_下")
            部品(Of TabControl)(f, "tbc_Main").SelectedIndex = 1
            部品(Of ToolStripMenuItem)(f, "mnu_メモリ_日付").PerformClick()
            mem.ActivePosition = New Position(0, 1) : 押す(f, "btn_メモリ_Del")
            mem.ActivePosition = New Position(0, 11) : 押す(f, "btn_メモリ_上")
            Assert.Equal({"保存成功。"}, 答えて(Sub() 押す(f, "btn_保存")))
            ' The new profile is appended after the standard one, marked valid (1). Its CF and
            ' memory settings hold the row order left by the edits above.
            Assert.Equal(標準 & "/試験;1;2,1,3,4,5,6,7,8,9,10,11,12,13,14,15,16,18,17;0,9|2,6|3,6|4,7|5,5|6,5|7,9|8,9|9,9|10,4|2,6|11,4", 一覧())

            ' Index 1 is the profile added above.
            cbo.SelectedIndex = 1
            Assert.Equal({"削除してもいいですか?", "削除成功。"}, 答えて(Sub() 押す(f, "btn_削除"), DialogResult.Yes))
            Assert.Equal(標準, 一覧())
            Assert.Equal(1, cbo.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub 下から選んだ二つの範囲を消すと選んだ行だけが消える()
        Using f As New frm_Main
            f.Show()
            For Each name As String In {"sht_CF", "sht_メモリ"}
                部品(Of TabControl)(f, "tbc_Main").SelectedIndex = If(name = "sht_CF", 0, 1)
                Dim s As Sheet = 部品(Of Sheet)(f, name)
                Dim 残る As List(Of Object) = Enumerable.Range(0, s.MaxRows).Select(Function(r) s.Rows(r).Tag).ToList()
                残る.RemoveAt(5) : 残る.RemoveAt(1)
                ' The private block list is filled directly to fake a two-range selection, added
                ' bottom first, to check that Del removes exactly rows 5 and 1.
                Dim 範囲 = CType(GetType(Sheet).GetField("m_blocks", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(s), List(Of Range))
                範囲.Add(New Range(0, 5, 0, 5)) : 範囲.Add(New Range(0, 1, 0, 1))
                押す(f, name.Replace("sht_", "btn_") & "_Del")
                Assert.Equal(残る, Enumerable.Range(0, s.MaxRows).Select(Function(r) s.Rows(r).Tag))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub 有効なプロファイルが無くなる削除と保存は断り_違うパスワードは通さない()
        Dim 標準 As String = 一覧()
        Using f As New frm_Main
            f.Show()
            ' Deleting the only profile is refused with 断り.
            Assert.Equal({断り}, 答えて(Sub() 押す(f, "btn_削除")))
            部品(Of CheckBox)(f, "chk_プロファイル使用").Checked = False
            Assert.Equal({断り}, 答えて(Sub() 押す(f, "btn_保存")))
        End Using
        ' Neither refused action reached the DB.
        Assert.Equal(標準, 一覧())

        Using p As New frm_Password
            p.Show()
            部品(Of Control)(p, "txt_パスワード").Text = "違う"
            Assert.Equal({"パスワードが違います。"}, 答えて(Sub() 押す(p, "btn_OK")))
            ' A wrong password leaves the dialog result at Cancel.
            Assert.Equal(DialogResult.Cancel, p.DialogResult)
        End Using
    End Sub
End Class
