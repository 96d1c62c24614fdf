''' <summary>
''' Drives the export and import dialogs end to end through the shared base. Each test seeds fields,
''' fills the export form's controls by name and clicks its buttons while 答えて answers every modal
''' box that opens. It then swaps in a fresh database copy, imports what was written and checks the
''' result with 一覧. The export and import form types are looked up by name in the assembly holding
''' FieldSearchForm, so one theory covers each 形式. The asserts compare exact message texts from 文言,
''' so any change in a dialog's prompts or their order breaks them.
''' </summary>
Public Class 取込出力Tests
    Inherits 画面試験

    ''' <summary>現場検索で選んだ現場だけを出力し、別の DB へ取り込むと、その現場と杭が戻る</summary>
    <Theory>
    <InlineData("2013")>
    <InlineData("2007")>
    <InlineData("2000")>
    Public Sub 選んだ現場を出力して取り込むと戻る(ByVal 形式 As String)
        現場("1", "A-1") : 現場("2", "B-1", "B-2") : 現場("3", "C-1")
        Dim 出力先 As String = Path.Combine(作業, "out")
        Directory.CreateDirectory(出力先)
        ' The type name is built from 形式, e.g. "2007" gives ExecutionManager2013.ExportEM2007Form.
        ' Activator.CreateInstance needs a public parameterless constructor.
        Dim ex As Form = 開く(CType(Activator.CreateInstance(GetType(FieldSearchForm).Assembly.GetType("ExecutionManager2013.ExportEM" & 形式 & "Form")), Form))
        部品(Of CheckBox)(ex, "chk_指定の現場Noのみ").Checked = True
        部品(Of Control)(ex, "txt_出力先名").Text = 出力先
        ' This matches 読込先 below, which uses 出力先 itself for 2000 and its "em" subfolder for the
        ' other formats.
        If 形式 <> "2000" Then 部品(Of Control)(ex, "txt_フォルダ名").Text = "em"
        ' The answer "2" picks field 2 in the FieldSearchForm opened by the start button, so only
        ' that field and its piles B-1 and B-2 are exported.
        Assert.Equal({"選択:2"}, 答えて(Sub() 押す(ex, "btn_現場No_開始"), "2"))
        ' Every format expects the ExportEM2007_完了 text, the 2013 and 2000 forms included.
        Assert.Equal({文言("ExportEM2007_完了")}, 答えて(Sub() 押す(ex, "btn_実行")))

        新しいDB("import.db")
        Dim 読込先 As String = If(形式 = "2000", 出力先, Path.Combine(出力先, "em"))
        Dim im As Form = 開く(CType(Activator.CreateInstance(GetType(FieldSearchForm).Assembly.GetType("ExecutionManager2013.ImportEM" & 形式 & "Form")), Form))
        If 形式 = "2000" Then
            部品(Of Control)(im, "txt_編集前_データフォルダ名").Text = 読込先
            Assert.Equal({文言("ImportEM2000_診断完了")}, 答えて(Sub() 押す(im, "btn_編集前_診断")))
            ' An empty 一覧 shows that the diagnose step stores nothing; only the import run writes
            ' fields.
            Assert.Equal("", 一覧())
            Assert.Equal({文言("ImportEM2000_完了")}, 答えて(Sub() 押す(im, "btn_編集前_インポート実行")))
            Assert.Equal("現場2", dm.LoadFields().Single().現場名)
        Else
            部品(Of Control)(im, "txt_ファイル名").Text = 読込先
            Assert.Equal({文言("ImportEM2007_完了")}, 答えて(Sub() 押す(im, "btn_実行")))
            ' 同じ現場は取り込まない（既定は追記なので選び直す）
            im = 開く(CType(Activator.CreateInstance(im.GetType()), Form))
            部品(Of Control)(im, "txt_ファイル名").Text = 読込先
            部品(Of RadioButton)(im, "rdo_同一現場不可").Checked = True
            ' The same output is imported again with duplicate fields refused, so the single-field
            ' 一覧 check below fails if a second copy is added.
            Assert.Equal({文言("ImportEM2007_完了")}, 答えて(Sub() 押す(im, "btn_実行")))
        End If
        ' The imported field number differs by path: the 2000 import is expected as "1:B-1,B-2"
        ' and the others as "2:B-1,B-2".
        Assert.Equal(If(形式 = "2000", "1", "2") & ":B-1,B-2", 一覧())
        Assert.False(im.Visible)
    End Sub

    <Fact>
    Public Sub 単一現場のEM2000フォルダを取り込む()
        現場("5", "D-1")
        Dim 出力先 As String = Path.Combine(作業, "out")
        Directory.CreateDirectory(出力先)
        ' The export runs without a form. The Single call below requires it to leave exactly one
        ' folder under 出力先.
        Assert.True(ExportEM2000.DoIt(New ExportEM2000.Param With {.保存先 = 出力先}))
        新しいDB("unit.db")
        Dim f As Form = 開く(New ImportEM2000UnitForm())
        部品(Of Control)(f, "txt_フォルダ").Text = Directory.GetDirectories(出力先).Single()
        Assert.Equal({"終了しました。"}, 答えて(Sub() 押す(f, "btn_実行")))
        ' The exported field 5 is expected back as field 1 with its one pile.
        Assert.Equal("1:D-1", 一覧())
    End Sub

    ''' <summary>番号指定を外していれば、逆の範囲が残っていても出力する</summary>
    <Theory>
    <InlineData("2013")>
    <InlineData("2007")>
    Public Sub 番号指定なしなら逆の範囲でも出力する(ByVal 形式 As String)
        現場("1", "A-1")
        ' Start 5 and end 1 form a reversed range. The range checkbox is left off, so the run must
        ' still complete.
        Dim ex As Form = 開く(CType(Activator.CreateInstance(GetType(FieldSearchForm).Assembly.GetType("ExecutionManager2013.ExportEM" & 形式 & "Form")), Form))
        部品(Of Control)(ex, "txt_現場No_開始").Text = "5"
        部品(Of Control)(ex, "txt_現場No_終了").Text = "1"
        部品(Of Control)(ex, "txt_出力先名").Text = 作業
        部品(Of Control)(ex, "txt_フォルダ名").Text = "em"
        Assert.Equal({文言("ExportEM2007_完了")}, 答えて(Sub() 押す(ex, "btn_実行")))
    End Sub

    <Fact>
    Public Sub 出力先と読込先が無いと知らせて止める()
        現場("1", "A-1")
        Dim ex As ExportEM2013Form = 開く(New ExportEM2013Form())
        部品(Of Control)(ex, "txt_出力先名").Text = Path.Combine(作業, "none")
        ' Each bad input shows one message and stops: first a missing output folder, then a folder
        ' name containing a slash.
        Assert.Equal({文言("ExportEM2007_フォルダ無し")}, 答えて(Sub() 押す(ex, "btn_実行")))
        部品(Of Control)(ex, "txt_出力先名").Text = 作業
        部品(Of Control)(ex, "txt_フォルダ名").Text = "a/b"
        Assert.Equal({文言("ExportEM2007_フォルダ名無効")}, 答えて(Sub() 押す(ex, "btn_実行")))
        ' Only main.db remains in 作業, so neither refused attempt created anything.
        Assert.Equal({"main.db"}, Directory.GetFileSystemEntries(作業).Select(AddressOf Path.GetFileName))

        Dim im As ImportEM2000Form = 開く(New ImportEM2000Form())
        Assert.Equal({文言("ImportEM2000_フォルダ名無し")}, 答えて(Sub() 押す(im, "btn_編集前_インポート実行")))
        Dim im13 As ImportEM2013Form = 開く(New ImportEM2013Form())
        部品(Of Control)(im13, "txt_ファイル名").Text = " "
        ' A single space counts as no folder name for the 2013 import form.
        Assert.Equal({文言("ImportEM2007_フォルダ名無し")}, 答えて(Sub() 押す(im13, "btn_実行")))
    End Sub
End Class
