Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 試験ごとに一時フォルダとテンプレートから作った DB を使う。開いたメッセージボックスには順に答える。
''' </summary>
Public MustInherit Class 杭試験
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own GUID folder under a shared parent, and Dispose removes only that
    ''' folder.
    ''' </summary>
    Protected ReadOnly 作業 As String = Path.Combine(Path.GetTempPath(), "EM2013.Pile.Tests", Guid.NewGuid().ToString("N"))
    Protected ReadOnly dm As DataMediator = DataMediator.GetObject()
    ''' <summary>
    ''' Holds the forms opened through 開く, so Dispose can close them.
    ''' </summary>
    Private ReadOnly 画面 As New List(Of Form)

    Protected Sub New()
        Directory.CreateDirectory(作業)
        Dim db As String = Path.Combine(作業, "main.db")
        ' Each test copies the template database that sits next to the test assembly, overwriting
        ' any old copy, so tests never see each other's changes.
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(杭試験).Assembly.Location), "templ", "SQLite", "EM2013DB.db"), db, True)
        UserSetting.ReplaceInstance(New UserSetting With {.SQLite_Datasource = db})
        ' Called after ReplaceInstance, so it runs with the new settings already in place.
        dm.LoadSysSetting()
    End Sub

    ''' <summary>処理中に開いたメッセージボックスに順に答え（尽きたら OK）、その文言を返す。ほかの画面には触れない</summary>
    Protected Shared Function 答えて(ByVal 処理 As Action, ParamArray 答え() As DialogResult) As List(Of String)
        Dim 文言 As New List(Of String)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim box As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso x.DialogResult = DialogResult.None)
                                   If box Is Nothing Then Return
                                   Dim fi As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   ' Unlike メイン試験, this version leaves other modal forms open and
                                   ' unrecorded.
                                   If fi Is Nothing Then Return
                                   文言.Add(CStr(fi.GetValue(box)))
                                   box.DialogResult = If(文言.Count <= 答え.Length, 答え(文言.Count - 1), DialogResult.OK)
                               End Sub
            t.Start()
            処理()
        End Using
        Return 文言
    End Function

    ''' <summary>
    ''' The message is returned as is, with no placeholders filled.
    ''' </summary>
    Protected Shared Function 文言(ByVal key As String) As String
        Return ResMessage.GetObject().GetMessage(key)
    End Function

    ''' <summary>画面を表示する（Load が走る）。試験の終わりに閉じる</summary>
    Protected Function 開く(Of T As Form)(ByVal f As T) As T
        画面.Add(f)
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' メイン画面を出す。起動時の DB の版の検査を通るよう、DB の版を試験を動かす実行ファイル（プログラムが自分の版とするもの）の版にする。
    ''' </summary>
    Protected Function メイン画面() As MainForm
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        vds.Open()
        ' Runs the version-up SQL for the entry assembly's version, so the database's recorded
        ' version matches the version the program checks at startup.
        Array.ForEach(vds.CreateVersionUpSql(Reflection.Assembly.GetEntryAssembly().GetName().Version.ToString()), AddressOf vds.Exec)
        vds.Close()
        UserSetting.GetObject(True).更新通知 = False
        Return 開く(New MainForm())
    End Function

    ''' <summary>フォームの部品を名前で取る（WithEvents の Friend プロパティ）</summary>
    Protected Shared Function 部品(Of T)(ByVal f As Form, ByVal name As String) As T
        ' Only non-public properties are searched. A public name makes GetProperty return Nothing,
        ' and GetValue then throws.
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), T)
    End Function

    ''' <summary>ボタン（ツールバーのボタンも）を押す</summary>
    Protected Shared Sub 押す(ByVal f As Form, ByVal name As String)
        Dim o As Object = 部品(Of Object)(f, name)
        ' Ribbon buttons are not handled here. Anything that is not a ToolStripItem must be a
        ' Button.
        If TypeOf o Is ToolStripItem Then CType(o, ToolStripItem).PerformClick() Else CType(o, Button).PerformClick()
    End Sub

    ''' <summary>フォームの Friend なメソッドを呼ぶ</summary>
    Protected Shared Function 呼ぶ(ByVal f As Form, ByVal name As String, ParamArray args() As Object) As Object
        ' Only non-public instance methods are found. The args must match the method's parameters,
        ' and the result comes back boxed, for example a Boolean for saveGraphImage.
        Return f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Function

    ''' <summary>施工データシートの列番号（PileForm.COL_施工）</summary>
    Protected Shared Function 列(ByVal name As String) As Integer
        ' Parses name against the form's non-public nested enum, so the tests follow the form's
        ' column order. An unknown name throws.
        Return CInt([Enum].Parse(GetType(PileForm).GetNestedType("COL_施工", BindingFlags.NonPublic), name))
    End Function

    ''' <summary>杭と付属データ。施工データは n 行（10 秒ごと、深度 1.5m ずつ）</summary>
    Protected Shared Function 杭(ByVal 杭番 As String, ByVal rev As Integer, Optional ByVal n As Integer = 5) As PileAndResults
        ' Six blades and current data are set so that derived columns such as 羽根切回数 have values.
        Dim p As New Pile With {.現場 = New Field With {.現場名 = "現場"}, .号棟 = "A", .杭番 = 杭番, .Revision = rev, .羽根枚数 = 6, .電流データ有り = Pile.電流.あり}
        Dim pr As New PileAndResults With {.Pile = p, .ExecutionResults = New List(Of ExecutionResult)}
        For i As Integer = 0 To n - 1
            ' i × 10 seconds, zero-padded. For i = 2 this gives 差分時間 "00:00:20", and 時間 "09:00:20"
            ' after its first two characters are replaced with "09".
            Dim t As String = "00:00:" & (i * 10).ToString("00")
            ' Depth runs 0, 1.5, 3 and so on, and 積算流量 is 20(i + 1), so row 1 has 40.
            pr.ExecutionResults.Add(New ExecutionResult With {.日付 = "2014/05/10", .時間 = "09" & t.Substring(2), .差分時間 = t, .深度 = i * 1.5D,
                .フィード速度 = 150, .瞬時流量 = 80, .積算流量 = 20 * (i + 1), .回転数 = 30, .積算回転数 = 5 * i, .回転トルク = 10 + i, .圧入力 = 3, .電流 = 100})
        Next
        ' Called after every row is added, so the pile is updated from the complete list.
        p.UpdateFromExecutionResults(pr.ExecutionResults)
        pr.SectionData = New SectionData With {.日付 = "2014/05/10", .時間 = "09:00:00", .号棟 = "A", .杭番 = 杭番}
        ' Sets three depths (0, 100 and 200) but only two flows (40 and 41) and two blade cuts
        ' (300 and 301). The third flow and blade cut are never set.
        For j As Integer = 0 To 2
            pr.SectionData.区間深度(j) = 100 * j
            If j < 2 Then pr.SectionData.区間流量(j) = 40 + j : pr.SectionData.区間羽根切(j) = 300 + j
        Next
        Dim cd As New ClassData With {.日付 = "2014/05/10", .時間 = "09:00:00", .号棟 = "A", .杭番 = 杭番, .添加量 = 250, .階層流量 = 50}
        cd.区間深度(0) = 100 : cd.区間深度(1) = 200 : cd.区間流量(0) = 48 : cd.区間流量(1) = 49
        pr.ClassDatas = New List(Of ClassData) From {cd}
        Dim cs As New ClassSetting
        cs.改良長(0) = 3 : cs.改良長累計(0) = 3
        pr.ClassSettings = New List(Of ClassSetting) From {cs}
        Dim ml As New MultilayerData
        ' Three multilayer rows at depths 1, 2 and 3, with flows 50 to 52.
        For r As Integer = 0 To 2
            ml.深度(r) = r + 1 : ml.昇降速度(r) = 1 : ml.実施流量毎m(r) = 50 + r
        Next
        pr.MultilayerDatas = New List(Of MultilayerData) From {ml}
        pr.AutoOperationColumnar = New AutoOperationColumnar
        Return pr
    End Function

    ''' <summary>現場を登録し、DB から読んだその現場を返す</summary>
    Protected Function 現場(ByVal No As String, ParamArray 杭たち() As PileAndResults) As Field
        Dim sde As New StoreDataEntry
        sde.Field = New Field With {.現場No = No, .現場名 = "現場" & No, .施工開始日 = "2014/05/10", .施工終了日 = "2014/05/10"}
        sde.PilesAndResults.AddRange(杭たち)
        Assert.True(dm.StoreToDatabase(sde))
        ' Reads the site back by number. Single fails if that number was stored twice in one test.
        Return dm.LoadFields_現場No(No).Single()
    End Function

    ''' <summary>杭一覧から開くときと同じく、DB から読んだ杭を画面に渡す（mainform.14.vb）</summary>
    Protected Sub 渡す(ByVal f As PileForm, ByVal p As Pile)
        Dim secs As List(Of SectionData) = dm.LoadSectionData(p)
        Dim ops As List(Of AutoOperationColumnar) = dm.LoadAutoOperationColumnar(p)
        ' Passes the first section row and the first auto-operation row, or Nothing when either
        ' list is empty.
        f.AttachData(p, dm.LoadExecutionResults(p), secs.FirstOrDefault(), dm.LoadClassData(p), dm.LoadClassSetting(p), ops.FirstOrDefault(), dm.LoadMultilayerData(p))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In 画面
            ' Forms that were already disposed, for example closed by the test, are skipped.
            If Not f.IsDisposed Then
                f.Dispose()
            End If
        Next
        UserSetting.ReplaceInstance(Nothing)
        Try
            ' An IOException is ignored and the folder stays.
            Directory.Delete(作業, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
