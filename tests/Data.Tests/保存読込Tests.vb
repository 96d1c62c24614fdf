''' <summary>
''' Stores sites, piles and all per-pile data into the test's fresh template copy, then reloads them
''' and compares CSV forms, so a dropped or altered column fails. Charges and models are saved
''' first, and their generated IDs are copied onto the site before StoreToDatabase, which gives an
''' empty site number the value 1. Editing updates the chosen piles, deletes the others and keeps
''' the stored start date when it is emptied. Deleting removes a pile's or site's attached rows,
''' while DeleteAllDatas keeps models. Further tests cover progress never passing its total,
''' profiles, masters, and the XL and ZL files.
''' </summary>
Public Class 保存読込Tests
    Inherits データ試験

    <Fact>
    Public Sub 現場と杭とすべての杭データを保存すると同じ値で読み戻せる()
        dm.SaveCharges(New List(Of Charge) From {New Charge With {.名前 = "山田"}}, New List(Of Charge))
        dm.SaveModels(New List(Of Model) From {New Model With {.機種名 = "DH-100"}}, New List(Of Model))
        Dim sde As StoreDataEntry = 現場("", "1", "2")
        sde.Field.担当者ID = dm.LoadCharges().Single().担当者ID : sde.Field.担当者名 = "山田"
        sde.Field.機種ID = dm.LoadModels().Single().機種ID : sde.Field.機種名 = "DH-100"

        Assert.True(dm.StoreToDatabase(sde))

        Assert.Equal("1", sde.Field.現場No)
        Dim f As Field = 現場を読む("1")
        Assert.Equal(sde.Field.ToCSV(), f.ToCSV())
        Dim piles As List(Of Pile) = dm.LoadPiles(f)
        Assert.Equal(2, piles.Count)
        同じ杭(sde.PilesAndResults(0), piles(0))
        同じ杭(sde.PilesAndResults(1), piles(1))
        Assert.Equal({345.5D, 346.5D}, piles.Select(Function(x) x.目標積算流量))
        Assert.True(dm.UsedCharge(dm.LoadCharges()(0)))
        Assert.True(dm.UsedModel(dm.LoadModels()(0)))
    End Sub

    <Fact>
    Public Sub 多層データが複数あっても保存の進み具合は総数を超えない()
        Dim sde As StoreDataEntry = 現場("8", "1")
        sde.PilesAndResults(0).MultilayerDatas.Add(New MultilayerData)
        Dim 超過 As Boolean = False
        Assert.True(dm.StoreToDatabase(sde, Sub(c, m) 超過 = 超過 OrElse c > m))
        Assert.False(超過)
    End Sub

    <Fact>
    Public Sub 施工データのない杭も着点の最大値を求められる()
        UserSetting.GetObject(True).杭最大値_着点 = True
        Dim sde As StoreDataEntry = 現場("9", "1")
        sde.PilesAndResults(0).ExecutionResults.Clear()
        Assert.True(dm.StoreToDatabase(sde))
        Dim p As Pile = dm.LoadPiles(現場を読む("9")).Single()
        Assert.Equal({0D, 0D}, {p.MaxFields.最大深度, p.MaxFields.積算流量})
    End Sub

    <Fact>
    Public Sub 目標深度に届いた杭は目標判定を通る()
        Assert.True(Pile.check目標判定(9.25D, 9.5D, 345.5D, 346D))
        Assert.False(Pile.check目標判定(9.25D, 8D, 345.5D, 346D))
    End Sub

    <Fact>
    Public Sub 現場と杭を編集すると更新と杭の削除が残る()
        Dim sde As StoreDataEntry = 現場("7", "1", "2")
        dm.StoreToDatabase(sde)
        Dim f As Field = 現場を読む("7")
        Dim piles As List(Of Pile) = dm.LoadPiles(f)
        f.現場名 = "改名" : f.施工開始日 = "" : piles(0).杭径 = 2.5D : piles(0).目標積算流量 = 99.5D

        Assert.True(dm.EditFieldAndPiles(f, New List(Of Pile) From {piles(0)}, New List(Of Pile) From {piles(1)}))

        Dim f2 As Field = 現場を読む("7")
        Assert.Equal("改名", f2.現場名)
        Assert.Equal("2013/04/01", f2.施工開始日)
        Dim p As Pile = dm.LoadPiles(f2).Single()
        Assert.Equal({2.5D, 99.5D}, {p.杭径, p.目標積算流量})
        Assert.Empty(dm.LoadExecutionResults(piles(1)))
        Assert.Null(dm.LoadMultilayerData(piles(1)))
    End Sub

    <Fact>
    Public Sub 現場と杭の削除は付属データごと消し全削除は機種を残す()
        dm.StoreToDatabase(現場("1", "1", "2"))
        dm.StoreToDatabase(現場("2", "1"))
        dm.SaveModels(New List(Of Model) From {New Model With {.機種名 = "M"}}, New List(Of Model))
        Dim piles As List(Of Pile) = dm.LoadPiles(現場を読む("1"))

        Assert.Empty(表示(Sub() Assert.True(dm.DeletePiles(New List(Of Pile) From {piles(0)}))))
        Assert.Equal(1, dm.LoadPiles(現場を読む("1")).Count)
        Assert.Null(dm.LoadMultilayerData(piles(0)))
        Assert.Empty(dm.LoadAutoOperationColumnar(piles(0)))

        Assert.True(dm.DeleteFields(New List(Of Field) From {現場を読む("1")}))
        Assert.Empty(dm.LoadFields_現場No("1"))
        Assert.Empty(dm.LoadExecutionResults(piles(1)))
        Assert.Null(dm.LoadSectionData(piles(1)))
        Assert.Equal(1, dm.GetFieldCount())

        Assert.True(dm.DeleteAllDatas())
        Assert.Equal(0, dm.GetFieldCount())
        Assert.Single(dm.LoadModels())
    End Sub

    <Fact>
    Public Sub プロファイルを保存し読み込み削除する()
        Dim std As Profile = dm.LoadProfiles().Single()
        Assert.True(std.有効)
        Assert.Equal(18, std.CF設定.Split(","c).Length)

        Assert.True(dm.SaveProfiles(New List(Of Profile) From {New Profile With {.名前 = "MRC-100", .有効 = False, .CF設定 = "0,1,8", .NC2設定 = "0,9|4,7"}}))
        Assert.Single(dm.LoadProfiles(False))
        Dim mrc As Profile = dm.LoadProfiles().Single(Function(x) x.名前 = "MRC-100")
        Assert.Equal({"0,1,8", "0,9|4,7"}, {mrc.CF設定, mrc.NC2設定})
        mrc.有効 = True
        dm.SaveProfiles(New List(Of Profile) From {mrc})
        Assert.Equal(2, dm.LoadProfiles(False).Count)

        Assert.True(dm.DeleteProfiles(New List(Of Profile) From {std}))
        Assert.Equal("MRC-100", dm.LoadProfiles().Single().名前)
    End Sub

    <Fact>
    Public Sub 担当者と機種を追加更新削除する()
        dm.SaveCharges(New List(Of Charge) From {New Charge With {.名前 = "O'Brien"}, New Charge With {.名前 = "佐藤"}}, New List(Of Charge))
        Dim cs As List(Of Charge) = dm.LoadCharges()
        Assert.Equal({"O'Brien", "佐藤"}, cs.Select(Function(c) c.名前))
        cs(0).名前 = "鈴木"
        Assert.True(dm.SaveCharges(New List(Of Charge) From {cs(0)}, New List(Of Charge) From {cs(1)}))
        Assert.Equal("鈴木", dm.LoadCharges().Single().名前)
        Assert.False(dm.UsedCharge(cs(0)))

        dm.SaveModels(New List(Of Model) From {New Model With {.機種名 = "A"}, New Model With {.機種名 = "B"}}, New List(Of Model))
        Dim ms As List(Of Model) = dm.LoadModels()
        ms(1).機種名 = "C"
        Assert.True(dm.SaveModels(New List(Of Model) From {ms(1)}, New List(Of Model) From {ms(0)}))
        Assert.Equal("C", dm.LoadModels().Single().機種名)
    End Sub

    <Fact>
    Public Sub XL帳票とZLファイルは保存した値を持つ()
        Dim sde As StoreDataEntry = 現場("3", "1", "2")
        sde.PilesAndResults(1).Pile.Revision = Pile.ORIGIN_REVISION
        dm.StoreToDatabase(sde)
        Dim f As Field = 現場を読む("3")
        Dim pars As List(Of PileAndResults) = dm.LoadPiles(f).Select(Function(p) New PileAndResults With {.Pile = p}).ToList()
        dm.LoadExecutionResults2(pars) : dm.LoadSectionData2(pars) : dm.LoadClassData2(pars)

        Dim 帳票 As String = Path.Combine(作業, "site.xls")
        Assert.True(XL.SaveToFile(帳票, f, pars, f.セメント比重, f.配合比, f.羽根枚数))
        Dim lines As String() = File.ReadAllLines(帳票, ConstantValue.DefaultOutputEncoding)
        Assert.Contains(文言("XL_現場_現場名") & vbTab & "現場3", lines)
        Assert.Contains(文言("XL_杭_最大深度") & vbTab & "3.75", lines)
        Assert.Contains(文言("XL_杭_最大深度") & vbTab & "4.75", lines)
        Assert.Contains("2013/04/01" & vbTab & "09:00:10" & vbTab & "2.5" & vbTab & "50" & vbTab & "80.5" & vbTab & "110" & vbTab & "20" & vbTab & "7" & vbTab & "15.25" & vbTab & "3.5" & vbTab & "120", lines)

        Dim zl As New ZLFile
        zl.Generate(作業, f)
        Assert.Equal({"ZL00001.CSV"}, Directory.GetFiles(作業, "ZL*").Select(Function(x) Path.GetFileName(x)))
        Dim rows As String()() = File.ReadAllLines(Path.Combine(作業, "ZL00001.CSV"), Text.Encoding.GetEncoding(932)).Select(Function(l) l.Split(","c).Select(Function(v) v.Trim(""""c).Trim()).ToArray()).ToArray()
        Assert.Equal("電流", rows(0)(14))
        Assert.Equal({"13/04/01", "09:00:20", "A", "1", "13", "401", "9", "020", "375", "50", "80", "210", "20", "14", "120", "350"}, rows(3))
    End Sub
End Class
