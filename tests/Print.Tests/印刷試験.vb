Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 試験ごとにテンプレートから作った DB と新しい設定を使う。杭のデータを作り、帳票を頁の絵にする。
''' </summary>
Public MustInherit Class 印刷試験
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path, named by a new GUID, for the
    ''' database and output files.
    ''' </summary>
    Protected ReadOnly 作業 As String = Path.Combine(Path.GetTempPath(), "EM2013.Print.Tests", Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Copies the template database found next to the test assembly and points a new UserSetting
    ''' instance at the copy. Only then are the system settings loaded, so each test starts from the
    ''' same data.
    ''' </summary>
    Protected Sub New()
        Directory.CreateDirectory(作業)
        Dim db As String = Path.Combine(作業, "main.db")
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(印刷試験).Assembly.Location), "templ", "SQLite", "EM2013DB.db"), db, True)
        UserSetting.ReplaceInstance(New UserSetting With {.SQLite_Datasource = db})
        DataMediator.GetObject().LoadSysSetting()
    End Sub

    ''' <summary>今の設定（グラフのデータ作りは設定を複製に入れ替えるので、毎回取り直す）</summary>
    Protected Shared ReadOnly Property 設定 As UserSetting
        Get
            ' Not cached, so a test always sees whichever instance is current.
            Return UserSetting.GetObject(True)
        End Get
    End Property

    ''' <summary>
    ''' 杭1本分のデータ。施工データは 12 秒ごとに 0m から 0.5m ずつ 4m まで下り、1m ずつ上る 13 行
    ''' （積算流量 10(i+1)+k、トルク 10+(i mod 5)）。区間 0-4m の4区間（流量 100+n+k、羽根 300+5n）、
    ''' 階層（空掘 0.5m と 0.5-1.5-2.5m）、多層（貫入 0.5,1,2m と引抜 3,1m、流量 65,65,flow2）。
    ''' </summary>
    Protected Shared Function 杭(ByVal 杭番 As String, ByVal 日付 As String, Optional ByVal k As Integer = 0, Optional ByVal flow2 As Decimal = 65) As PileAndResults
        ' Each pile is A/杭番 on one site, running 09:00 to 09:10 on the given day, with an improved
        ' length of 4 and a 空掘 depth of 0.5.
        Dim p As New Pile With {.現場 = New Field With {.現場名 = "試験現場", .担当者名 = "山田", .機種名 = "M1"}, .号棟 = "A", .杭番 = 杭番,
            .開始日 = 日付, .開始時間 = "09:00:00", .終了日 = 日付, .終了時間 = "09:10:00", .改良長 = 4D, .空掘深度 = 0.5D, .杭径 = 1000D, .階層数 = 1}
        Dim pr As New PileAndResults With {.Pile = p, .ExecutionResults = New List(Of ExecutionResult)}
        Dim depths() As Decimal = {0D, 0.5D, 1D, 1.5D, 2D, 2.5D, 3D, 3.5D, 4D, 3D, 2D, 1D, 0D}
        For i As Integer = 0 To depths.Length - 1
            ' Row i is at 9:00 + 12i s. For example, i = 4 is 09:00:48 at 2 m, with integrated
            ' flow 50 + k, integrated rotations 8 and torque 14.
            pr.ExecutionResults.Add(New ExecutionResult With {.日付 = 日付, .時間 = #9:00:00 AM#.AddSeconds(12 * i).ToString("HH:mm:ss"),
                .差分時間 = TimeSpan.FromSeconds(12 * i).ToString(), .深度 = depths(i), .フィード速度 = 50, .瞬時流量 = 80, .積算流量 = 10 * (i + 1) + k,
                .回転数 = 20, .積算回転数 = 2 * i, .回転トルク = 10 + (i Mod 5), .圧入力 = 3, .種別 = 1})
        Next
        ' Derives the pile's summary fields from the finished rows.
        p.UpdateFromExecutionResults(pr.ExecutionResults)
        Dim sec As New SectionData With {.日付 = 日付, .時間 = "09:00:00", .号棟 = "A", .杭番 = 杭番}
        For n As Integer = 0 To 3
            ' Boundaries 100 to 400 sit at indices 1 to 4, leaving index 0 at its default. Flows
            ' and blade counts sit at indices 0 to 3.
            sec.区間深度(n + 1) = 100 * (n + 1) : sec.区間流量(n) = 100 + n + k : sec.区間羽根切(n) = 300 + 5 * n
        Next
        pr.SectionData = sec
        Dim cd As New ClassData With {.日付 = 日付, .号棟 = "A", .杭番 = 杭番, .添加量 = 250, .空掘深度 = 50, .階層流量 = 100, .階層羽根切 = 350}
        ' 空掘 ends at 50 and the two layers end at 150 and 250. Index 0 of the flow and blade
        ' arrays is left unset.
        cd.区間深度(0) = 50 : cd.区間深度(1) = 150 : cd.区間深度(2) = 250
        ' Layer 1 (flow 120, blades 360) meets the targets of 100 and 350; layer 2 (90, 340) does
        ' not.
        cd.区間流量(1) = 120 : cd.区間流量(2) = 90 : cd.区間羽根(1) = 360 : cd.区間羽根(2) = 340
        pr.ClassDatas = New List(Of ClassData) From {cd}
        Dim cs As New ClassSetting
        ' Layer 1 is 2 long with a cumulative length of 2, and layer 2 reaches a cumulative 4.
        ' Only layer 1 has flow and rotation targets, so layer 2's stay at their defaults unless a
        ' test sets them.
        cs.改良長(0) = 2 : cs.改良長累計(0) = 2 : cs.改良長累計(1) = 4 : cs.貫入流量(0) = 60 : cs.引抜流量(0) = 40 : cs.引抜回転(0) = 100 : cs.貫入回転(0) = 200
        pr.ClassSettings = New List(Of ClassSetting) From {cs}
        Dim ml As New MultilayerData With {.FLAG_空掘の有無 = 1, .基準_計算結果 = 12.5D}
        ' Three 貫入 rows (工程 0) at 0.5, 1 and 2 m are followed by two withdrawal rows (工程 3) at 3
        ' and 1 m. Only the third flow comes from flow2.
        Dim 工程() As Integer = {0, 0, 0, 3, 3}
        Dim 深度() As Decimal = {0.5D, 1D, 2D, 3D, 1D}
        Dim 流量() As Decimal = {65D, 65D, flow2, 45D, 45D}
        For r As Integer = 0 To 4
            ml.工程(r) = 工程(r) : ml.深度(r) = 深度(r) : ml.実施流量毎m(r) = 流量(r) : ml.実施羽切回数毎m(r) = 400 : ml.回転トルク(r) = 20 + r
        Next
        pr.MultilayerDatas = New List(Of MultilayerData) From {ml}
        Return pr
    End Function

    ''' <summary>帳票を Mono のプレビューの印刷処理で一巡させ、頁の絵を返す（プリンタ PDF の用紙）</summary>
    Protected Shared Function 頁(ByVal doc As PrintDocument) As List(Of Image)
        ' PreviewPrintController keeps each printed page as an image instead of sending it to a
        ' printer. Print therefore runs the document's whole page loop, and the images can be
        ' counted and inspected.
        Dim pc As New PreviewPrintController()
        doc.PrintController = pc
        doc.Print()
        Return pc.GetPreviewPageInfo().Select(Function(i) i.Image).ToList()
    End Function

    ''' <summary>絵の白以外の点の数</summary>
    Protected Shared Function 黒点(ByVal img As Image) As Integer
        ' Samples every second pixel in each direction, so the result is roughly a quarter of the
        ' non-white pixels. The image must be a Bitmap or the cast throws.
        Dim b As Bitmap = CType(img, Bitmap)
        Dim n As Integer = 0
        For y As Integer = 0 To b.Height - 1 Step 2
            For x As Integer = 0 To b.Width - 1 Step 2
                If b.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>非公開のフィールドを読む</summary>
    Protected Shared Function 中身(Of T)(ByVal o As Object, ByVal name As String) As T
        ' A private field declared in a base class is not found. A missing name makes GetField
        ' return Nothing, and the call then throws.
        Return CType(o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o), T)
    End Function

    ''' <summary>フォームの部品を名前で取る（WithEvents の Friend プロパティ）</summary>
    Protected Shared Function 部品(Of T)(ByVal f As Form, ByVal name As String) As T
        ' An unknown control name likewise leaves GetProperty returning Nothing, and the call then
        ' throws.
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(f), T)
    End Function

    ''' <summary>処理中に開いたメッセージボックスを閉じ、その文言を返す</summary>
    Protected Shared Function 答えて(ByVal 処理 As Action) As List(Of String)
        ' While 処理 runs, a 50 ms timer takes the last modal, visible form in OpenForms whose
        ' DialogResult is still None and that has a private msgbox_text field. It records that
        ' text and sets DialogResult to OK, which closes the box. Texts come back in the order
        ' they were read, and the list is empty if no box appeared.
        Dim 文言 As New List(Of String)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                ' Requiring DialogResult = None skips a box already answered but not yet closed,
                ' so it is not read twice.
                Dim box As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso x.DialogResult = DialogResult.None)
                Dim fi As FieldInfo = If(box Is Nothing, Nothing, box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance))
                If fi Is Nothing Then Return
                文言.Add(CStr(fi.GetValue(box)))
                box.DialogResult = DialogResult.OK
            End Sub
            t.Start()
            処理()
        End Using
        Return 文言
    End Function

    ''' <summary>
    ''' 印刷画面をプログラムと同じく ShowDialog(op) で開き、Load の後に 操作 をしてから閉じる
    ''' </summary>
    Protected Shared Sub 印刷画面(ByVal mode As PrintForm.OpenModeT, ByVal op As PrintForm.OpenParamT, ByVal 操作 As Action(Of PrintForm))
        ' Gives the form four candidate piles, A/1 to A/4, before it is shown.
        Dim f As New PrintForm(mode)
        f.SetConditionList(Enumerable.Range(1, 4).Select(Function(i) New PrintForm.号棟杭番 With {.号棟 = "A", .杭番 = i.ToString()}).ToList())
        Dim err As Exception = Nothing
        Using t As New Timer With {.Interval = 50}
            ' The tick runs once, inside ShowDialog's message loop. An exception from 操作 is kept
            ' rather than thrown out of the event handler, and the form is closed either way so
            ' ShowDialog returns.
            AddHandler t.Tick, Sub()
                t.Stop()
                Try
                    操作(f)
                Catch ex As Exception
                    err = ex
                End Try
                f.Close()
            End Sub
            t.Start()
            f.ShowDialog(op)
        End Using
        f.Dispose()
        ' Rethrown after the form is disposed, with the original as the inner exception.
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    Protected Shared Function 開く条件(Optional ByVal 日付範囲 As Boolean = False) As PrintForm.OpenParamT
        ' Marks section, class and multilayer data as present and offers three dates. The 5/11
        ' start and end apply when 日付範囲 is True, as in the filter test.
        Return New PrintForm.OpenParamT With {.区間データ有り = True, .階層データ有り = True, .多層データ有り = True, .日付範囲指定 = 日付範囲,
            .日付リスト = New List(Of Date) From {#5/10/2024#, #5/11/2024#, #5/12/2024#}, .日付開始 = #5/11/2024#, .日付終了 = #5/11/2024#}
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clears the shared settings instance so the next test builds its own, then deletes the
        ' folder. An IOException, such as from a file still in use, is ignored and leaves the
        ' folder behind.
        UserSetting.ReplaceInstance(Nothing)
        Try
            Directory.Delete(作業, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
