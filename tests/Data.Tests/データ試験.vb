Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 試験ごとに一時フォルダとテンプレートから作った DB を用意する。
''' </summary>
Public MustInherit Class データ試験
    Implements IDisposable

    ''' <summary>
    ''' A new GUID folder per test instance keeps each test's database and output files apart. xUnit
    ''' creates one instance per test, so no two tests share a folder.
    ''' </summary>
    Protected ReadOnly 作業 As String = Path.Combine(Path.GetTempPath(), "EM2013.Data.Tests", Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The mediator reads whichever database the current UserSetting names, so 新しいDB must run
    ''' before any test call.
    ''' </summary>
    Protected ReadOnly dm As DataMediator = DataMediator.GetObject()

    Protected Sub New()
        ' The folder must exist before 新しいDB copies the template into it.
        Directory.CreateDirectory(作業)
        新しいDB("main.db")
    End Sub

    ''' <summary>テンプレート DB を写して、それを使う設定にする</summary>
    Protected Function 新しいDB(ByVal name As String) As String
        Dim db As String = Path.Combine(作業, name)
        ' The template is taken from templ/SQLite beside the test assembly. Overwrite is True, so
        ' calling again with the same name resets that database to an empty copy.
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(データ試験).Assembly.Location), "templ", "SQLite", "EM2013DB.db"), db, True)
        ' Replacing the shared settings instance is what switches the mediator to the copy.
        ' Because this is process-wide state, the assembly attribute above turns off parallel test
        ' runs.
        UserSetting.ReplaceInstance(New UserSetting With {.SQLite_Datasource = db})
        ' System settings are reloaded only after the data source has changed, so they come from
        ' the new copy. Tests call 新しいDB again partway through to import into a second, empty
        ' database.
        dm.LoadSysSetting()
        Return db
    End Function

    ''' <summary>開いたメッセージボックスを別スレッドから見つけて閉じ、その文言をためる（試験が止まらない）</summary>
    Private Shared ReadOnly 文言たち As New Concurrent.ConcurrentQueue(Of String)
    ''' <summary>
    ''' The timer runs on a pool thread every 50 ms, starting after 50 ms. It cannot touch forms
    ''' directly, so each close is marshalled onto the form's own thread with BeginInvoke.
    ''' </summary>
    Private Shared ReadOnly 見張り As New Threading.Timer(
        Sub(state)
            Try
                ' ToList takes a snapshot of the open forms. An InvalidOperationException, such as
                ' the collection changing during the scan or a form without a handle, only skips
                ' this tick, and the next tick tries again.
                For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                    f.BeginInvoke(New MethodInvoker(Sub()
                                                        ' Several ticks can queue a delegate for the same
                                                        ' box before it closes. Closing makes it invisible,
                                                        ' so the later delegates return and each box is
                                                        ' recorded once.
                                                        If Not f.Visible Then Return
                                                        Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                                        文言たち.Enqueue(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                                                        ' The text is queued before Close. A blocked
                                                        ' ShowDialog in the code under test therefore
                                                        ' returns only after its text is already in the
                                                        ' queue.
                                                        f.Close()
                                                    End Sub))
                Next
            Catch ex As InvalidOperationException
            End Try
        End Sub, Nothing, 50, 50)

    ''' <summary>処理中に出たメッセージボックスの文言を返す</summary>
    Protected Shared Function 表示(ByVal 処理 As Action) As List(Of String)
        Dim s As String = Nothing
        ' Emptying the queue first drops text from earlier boxes, so the returned list holds only
        ' boxes shown during 処理, and an empty list means none appeared.
        While 文言たち.TryDequeue(s)
        End While
        処理()
        Return 文言たち.ToList()
    End Function

    Protected Shared Function 文言(ByVal key As String, ParamArray args() As Object) As String
        ' Builds the expected text from the same resource key and arguments, so assertions match
        ' shown messages word for word.
        Return String.Format(ResMessage.GetObject().GetMessage(key), args)
    End Function

    ''' <summary>杭と、その杭に付くすべてのデータ（配列の両端にも値を入れる）</summary>
    Protected Shared Function 杭(ByVal 杭番 As String, ByVal k As Integer) As PileAndResults
        ' k shifts a few values so sibling piles differ. For k = 1, 着底トルク is 13.5 and 目標積算流量 is
        ' 346.5, which the save test checks.
        Dim p As New Pile With {.号棟 = "A", .杭番 = 杭番, .開始日 = "2013/04/01", .開始時間 = "09:00:00", .終了日 = "2013/04/01", .終了時間 = "09:00:20",
            .Revision = Pile.EDITED_REVISION, .電流データ有り = Pile.電流.あり, .改良長 = 8.5D, .杭径 = 1.2D, .目標深度 = 9.25D, .管理トルク = 30.5D,
            .階層数 = 2, .着底トルク = 12.5D + k, .目標積算流量 = 345.5D + k}
        Dim pr As New PileAndResults With {.Pile = p, .ExecutionResults = New List(Of ExecutionResult)}
        For i As Integer = 0 To 2
            ' Three rows 10 seconds apart. 深度 runs 1.25, 2.5, 3.75 plus k, 積算流量 runs 10, 110, 210,
            ' 積算回転数 runs 0, 7, 14, and 各種フラグ equals the row index.
            pr.ExecutionResults.Add(New ExecutionResult With {.日付 = "2013/04/01", .時間 = "09:00:" & (i * 10).ToString("00"), .差分時間 = "00:00:" & (i * 10).ToString("00"),
                .元日付 = "2013/04/01", .元時間 = "09:00:00", .深度 = {1.25D, 2.5D, 3.75D}(i) + k, .フィード速度 = 50, .瞬時流量 = 80.5D, .積算流量 = 100 * i + 10,
                .回転数 = 20, .積算回転数 = 7 * i, .回転トルク = 15.25D, .圧入力 = 3.5D, .電流 = 120, .各種フラグ = i, .回転トルク2 = 2.5D, .種別 = 1, .区間施工時間 = 1.5D})
        Next
        Dim sec As New SectionData With {.日付 = "2013/04/01", .時間 = "09:00:00", .号棟 = "A", .杭番 = 杭番, .空掘長 = 0.5D}
        ' Setting index 0 and the highest index of each array means a column lost at either end of
        ' the stored row shows up as a CSV mismatch in 同じ杭.
        sec.区間深度(0) = 1.5D : sec.区間羽根切(21) = 3 : sec.区間流量(62) = 40.5D
        pr.SectionData = sec
        Dim cd As New ClassData With {.日付 = "2013/04/01", .時間 = "09:00:00", .号棟 = "A", .杭番 = 杭番, .添加量 = 250, .階層流量 = 12.5D, .回転トルク = 25, .圧入力 = 7}
        cd.区間深度(0) = 0.75D : cd.流量判定(26) = 1 : cd.羽根切判定(27) = 1 : cd.貫入速度(53) = 2.5D
        pr.ClassDatas = New List(Of ClassData) From {cd}
        Dim cs As New ClassSetting
        cs.改良長(0) = 3.5D : cs.添加量(7) = 120.5D
        pr.ClassSettings = New List(Of ClassSetting) From {cs}
        Dim ao As New AutoOperationColumnar With {.杭天部練り返し深度 = 1.5D, .着底部練り返し深度 = 9.5D}
        ao.スラリー吐出量(0) = 55.5D : ao.工程選択(29) = 2 : ao.回転方向(29) = 1
        pr.AutoOperationColumnar = ao
        Dim ml As New MultilayerData With {.FLAG_空掘の有無 = 1, .基準_計算結果 = 12.5D}
        ml.着底判定_実施深度(4) = 8.5D : ml.工程(149) = 3 : ml.圧入力(149) = 6.5D
        pr.MultilayerDatas = New List(Of MultilayerData) From {ml}
        Return pr
    End Function

    Protected Shared Function 現場(ByVal No As String, ParamArray 杭番() As String) As StoreDataEntry
        Dim sde As New StoreDataEntry
        sde.Field = New Field With {.現場No = No, .現場名 = "現場" & No, .住所 = "東京都千代田区丸の内", .施工開始日 = "2013/04/01", .施工終了日 = "2013/04/01", .備考 = "メモ", .計画本数 = 2}
        For i As Integer = 0 To 杭番.Length - 1
            ' Each pile receives its position as k, so with pile numbers 1 and 2 the second pile's
            ' depths are exactly 1 higher.
            sde.PilesAndResults.Add(杭(杭番(i), i))
        Next
        Return sde
    End Function

    ''' <summary>杭を DB から読み直し、期待どおりの杭とその付属データか確かめる（all:=False は EM2007 形式が持つものだけ）</summary>
    Protected Sub 同じ杭(ByVal 期待 As PileAndResults, ByVal p As Pile, Optional ByVal all As Boolean = True)
        ' Comparing ToCSV strings checks every field at once. The loaders are given the reloaded
        ' pile p, so its database ID is the one used.
        Assert.Equal(期待.Pile.ToCSV(), p.ToCSV())
        Assert.Equal(期待.ExecutionResults.Select(Function(x) x.ToCSV()), dm.LoadExecutionResults(p).Select(Function(x) x.ToCSV()))
        ' Single requires exactly one section row per pile, and the same holds for the
        ' auto-operation row below.
        Assert.Equal(期待.SectionData.ToCSV(), dm.LoadSectionData(p).Single().ToCSV())
        Assert.Equal(期待.ClassDatas.Select(Function(x) x.ToCSV()), dm.LoadClassData(p).Select(Function(x) x.ToCSV()))
        If all Then
            Assert.Equal(期待.ClassSettings.Select(Function(x) x.ToCSV()), dm.LoadClassSetting(p).Select(Function(x) x.ToCSV()))
            Assert.Equal(期待.AutoOperationColumnar.ToCSV(), dm.LoadAutoOperationColumnar(p).Single().ToCSV())
            Assert.Equal(期待.MultilayerDatas.Select(Function(x) x.ToCSV()), dm.LoadMultilayerData(p).Select(Function(x) x.ToCSV()))
        End If
    End Sub

    Protected Function 現場を読む(ByVal No As String) As Field
        ' Single fails the test if the site number is missing or stored more than once.
        Return dm.LoadFields_現場No(No).Single()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' Only IOException is ignored, so a file still in use does not fail the test; the
            ' folder is then left behind under the temp path.
            Directory.Delete(作業, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
