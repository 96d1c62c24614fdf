Imports GrapeCity.Win.ElTabelleSheet

Public Class 現場Tests
    Inherits 画面試験

    <Fact>
    Public Sub 現場を複製し結合し杭を移動する()
        ' Fields 1 and 3 both hold pile A-1, which becomes relevant for the later merge and move.
        Dim f1 As Field = 現場("1", "A-1", "A-2") : 現場("2", "B-1") : 現場("3", "A-1")

        Dim cl As FieldCloneForm = 開く(New FieldCloneForm(f1))
        ' The clone asks for confirmation, answered Yes, then reports completion; the copy takes
        ' the next number, 4.
        Assert.Equal({文言("杭追加_複製確認"), 文言("杭追加_複製完了")}, 答えて(Sub() 押す(cl, "btn_複製"), DialogResult.Yes))
        Assert.Equal("1:A-1,A-2 2:B-1 3:A-1 4:A-1,A-2", 一覧())

        ' 現場1を現場2へ結合すると現場1は無くなる
        Dim mg As FieldMergeForm = 開く(New FieldMergeForm(f1))
        Assert.Equal({"選択:2"}, 答えて(Sub() 押す(mg, "btn_現場No"), "2"))
        Assert.Equal({文言("現場結合_保存確認"), 文言("現場結合_完了")}, 答えて(Sub() 押す(mg, "btn_結合"), DialogResult.Yes))
        ' MergeTargetNo holds the target number as a string.
        Assert.Equal({"OK", "2"}, {mg.DialogResult.ToString(), mg.MergeTargetNo})
        Assert.Equal("2:A-1,A-2,B-1 3:A-1 4:A-1,A-2", 一覧())

        ' 現場2のチェックした杭（B-1）だけを現場3へ移動する
        Dim mv As FieldMovePileForm = 開く(New FieldMovePileForm(dm.LoadFields_現場No("2").Single()))
        Dim sht As Sheet = 部品(Of Sheet)(mv, "sht_a")
        ' Merged field 2 now has three rows: A-1, A-2 and B-1.
        Assert.Equal(3, sht.MaxRows)
        For r As Integer = 0 To sht.MaxRows - 1
            ' Column 4 holds 号棟; setting column 0 to 1 checks that row for moving.
            If sht.Item(4, r).Text = "B" Then sht.Item(0, r).Value = 1
        Next
        Assert.Equal({"選択:3"}, 答えて(Sub() 押す(mv, "btn_現場No"), "3"))
        Assert.Equal({文言("杭移動_保存確認"), 文言("杭移動_完了")}, 答えて(Sub() 押す(mv, "btn_移動"), DialogResult.Yes))
        Assert.Equal({"True", "3"}, {mv.Moved.ToString(), mv.MovedTargetNo})
        ' Only B-1 leaves field 2, and field 3 gains it beside its A-1.
        Assert.Equal("2:A-1,A-2 3:A-1,B-1 4:A-1,A-2", 一覧())
    End Sub

    <Fact>
    Public Sub 結合と移動は先が無い同じ現場や杭の重なりを断る()
        ' Both fields hold A-1, so moving or merging field 1's piles into field 2 collides.
        Dim f1 As Field = 現場("1", "A-1", "A-2") : 現場("2", "A-1")
        Dim mv As FieldMovePileForm = 開く(New FieldMovePileForm(f1))
        ' Without a target number, move shows one message and no confirmation.
        Assert.Equal({文言("杭移動_現場No無し")}, 答えて(Sub() 押す(mv, "btn_移動")))
        部品(Of Sheet)(mv, "sht_a").Item(0, 0).Value = 1
        答えて(Sub() 押す(mv, "btn_現場No"), "2")
        Assert.Equal({文言("杭移動_保存確認"), 文言("杭移動_杭重複エラー")}, 答えて(Sub() 押す(mv, "btn_移動"), DialogResult.Yes))

        Dim mg As FieldMergeForm = 開く(New FieldMergeForm(f1))
        ' Choosing the form's own field is refused right after the search dialog returns.
        Assert.Equal({"選択:1", 文言("現場結合_現場No同一")}, 答えて(Sub() 押す(mg, "btn_現場No"), "1"))
        Assert.Equal({文言("現場結合_現場No無し")}, 答えて(Sub() 押す(mg, "btn_結合")))
        答えて(Sub() 押す(mg, "btn_現場No"), "2")
        Assert.Equal({文言("現場結合_保存確認"), 文言("現場結合_杭重複エラー")}, 答えて(Sub() 押す(mg, "btn_結合"), DialogResult.Yes))
        ' Neither form reports a change, and 一覧 confirms the DB is untouched.
        Assert.Equal({False, False}, {mv.Moved, mg.Merged})
        Assert.Equal("1:A-1,A-2 2:A-1", 一覧())
    End Sub

    <Fact>
    Public Sub 新しい杭は号棟杭番が重ならなければ版1と版100で作る()
        Dim f1 As Field = 現場("1", "A-1")
        ' The defaults "A" and "1" name an existing pile, so the first attempt is refused.
        Dim np As CreateNewPileForm = 開く(New CreateNewPileForm(f1, dm.LoadPiles(f1), "A", "1"))
        Assert.Equal({文言("杭一覧_行追加_重複")}, 答えて(Sub() 押す(np, "btn_作成")))
        部品(Of TextBox)(np, "txt_杭番").Text = "2"
        Assert.Equal({文言("柱状_保存成功")}, 答えて(Sub() 押す(np, "btn_作成")))
        ' The new pile A-2 is stored at revisions 1 and 100, while seeded A-1 has only revision
        ' 100.
        Assert.Equal({"A-1/100", "A-2/1", "A-2/100"}, dm.LoadPiles(f1).Select(Function(p) p.号棟 & "-" & p.杭番 & "/" & p.Revision).OrderBy(Function(s) s))
    End Sub
End Class
