Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 試験ごとに一時フォルダとテンプレートから作った DB を使う。開いたダイアログには順に答える。
''' </summary>
Public MustInherit Class 画面試験
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own GUID-named folder, so tests never share files.
    ''' </summary>
    Protected ReadOnly 作業 As String = Path.Combine(Path.GetTempPath(), "EM2013.Dialogs.Tests", Guid.NewGuid().ToString("N"))
    Protected ReadOnly dm As DataMediator = DataMediator.GetObject()
    ''' <summary>
    ''' Forms opened through 開く are disposed in Dispose.
    ''' </summary>
    Private ReadOnly 画面 As New List(Of Form)

    Protected Sub New()
        Directory.CreateDirectory(作業)
        新しいDB("main.db")
    End Sub

    Protected Sub 新しいDB(ByVal name As String)
        Dim db As String = Path.Combine(作業, name)
        ' The template is copied from templ\SQLite beside the test assembly. Overwrite is on, so
        ' calling again with the same name resets the file.
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(画面試験).Assembly.Location), "templ", "SQLite", "EM2013DB.db"), db, True)
        ' The order matters: UserSetting must point at the new copy before LoadSysSetting runs, so
        ' later dm calls read this file.
        UserSetting.ReplaceInstance(New UserSetting With {.SQLite_Datasource = db})
        dm.LoadSysSetting()
    End Sub

    ''' <summary>処理中に開いたダイアログに順に答え、メッセージの文言（現場の選択は "選択:No"、ファイルは "ファイル:名前"）を返す。
    ''' 答えは、メッセージボックスには DialogResult（尽きたら OK）、現場検索には現場No、ファイルの選択にはパス。</summary>
    Protected Function 答えて(ByVal 処理 As Action, ParamArray 答え() As Object) As List(Of String)
        ' Its Count also indexes the next answer to hand out.
        Dim 文言 As New List(Of String)
        ' This stops the timer from answering a box again while that box is still closing.
        Dim 済み As New HashSet(Of Form)
        ' A WinForms Timer ticks on the UI thread, including inside modal message loops started by
        ' 処理.
        Using t As New Timer With {.Interval = 50}
            ' 答えはメッセージとして送る（タイマーの中で閉じてもモーダルのループは次のメッセージまで抜けない）
            AddHandler t.Tick, Sub()
                                   ' It takes the last visible modal form not yet answered, which
                                   ' is the most recently opened dialog.
                                   Dim box As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not 済み.Contains(x))
                                   If box Is Nothing Then Return
                                   済み.Add(box)
                                   ' For example, with answers ("2", Yes) the first box gets "2",
                                   ' the second Yes, and any later box OK.
                                   Dim a As Object = If(文言.Count < 答え.Length, 答え(文言.Count), DialogResult.OK)
                                   If TypeOf box Is FieldSearchForm Then
                                       For Each it As ListViewItem In 部品(Of ListView)(box, "lvw_現場一覧").Items
                                           ' Only the item whose text equals the answer stays
                                           ' selected.
                                           it.Selected = it.Text = CStr(a)
                                       Next
                                       文言.Add("選択:" & CStr(a))
                                       ' BeginInvoke defers the click until the tick handler has
                                       ' returned.
                                       box.BeginInvoke(New MethodInvoker(Sub() 押す(box, "btn_OK")))
                                   ElseIf box.GetType().Name = "DialogForm" Then
                                       ' Mono のファイルダイアログ：ファイル名の欄（一番上のコンボ）に書いて既定のボタン
                                       Dim fn As ComboBox = box.Controls.OfType(Of ComboBox).Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First()
                                       文言.Add("ファイル:" & Path.GetFileName(CStr(a)))
                                       box.BeginInvoke(New MethodInvoker(Sub()
                                                                             fn.Text = CStr(a)
                                                                             CType(box.AcceptButton, Button).PerformClick()
                                                                         End Sub))
                                   Else
                                       文言.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                       ' Setting DialogResult on a modal form closes it and ends
                                       ' its loop.
                                       box.BeginInvoke(New MethodInvoker(Sub() box.DialogResult = CType(a, DialogResult)))
                                   End If
                               End Sub
            ' The timer must run before 処理, which blocks inside modal loops. Using stops and
            ' disposes it afterwards.
            t.Start()
            処理()
        End Using
        Return 文言
    End Function

    Protected Shared Function 文言(ByVal key As String, ParamArray args() As Object) As String
        Return String.Format(ResMessage.GetObject().GetMessage(key), args)
    End Function

    ''' <summary>画面を作って表示する（Load が走る）。試験の終わりに閉じる</summary>
    Protected Function 開く(Of T As Form)(ByVal f As T) As T
        画面.Add(f)
        ' Show, not ShowDialog, lets the test continue while the form stays open; Load runs here.
        f.Show()
        Return f
    End Function

    ''' <summary>フォームの部品を名前で取る（WithEvents の Friend プロパティ）</summary>
    Protected Shared Function 部品(Of T)(ByVal f As Form, ByVal name As String) As T
        ' GetProperty returns Nothing for an unknown name, so a wrong control name fails with a
        ' NullReferenceException.
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), T)
    End Function

    Protected Shared Sub 押す(ByVal f As Form, ByVal name As String)
        部品(Of Button)(f, name).PerformClick()
    End Sub

    ''' <summary>現場を１つ登録する（杭は "号棟-杭番"）</summary>
    Protected Function 現場(ByVal No As String, ParamArray 杭() As String) As Field
        Dim sde As New StoreDataEntry
        sde.Field = New Field With {.現場No = No, .現場名 = "現場" & No, .住所 = "東京都", .施工開始日 = "2013/04/01", .施工終了日 = "2013/04/01"}
        For Each k As String In 杭
            ' "A-1" is split at the hyphen into 号棟 "A" and 杭番 "1"; every pile gets revision 100.
            Dim p As New Pile With {.号棟 = k.Split("-"c)(0), .杭番 = k.Split("-"c)(1), .開始日 = "2013/04/01", .開始時間 = "09:00:00", .終了日 = "2013/04/01", .終了時間 = "09:00:10", .Revision = 100}
            Dim pr As New PileAndResults With {.Pile = p, .ExecutionResults = New List(Of ExecutionResult)}
            For i As Integer = 0 To 1
                ' For i = 0 the result is 09:00:00 at depth 1.5; for i = 1 it is 09:00:10 at depth
                ' 2.5.
                pr.ExecutionResults.Add(New ExecutionResult With {.日付 = "2013/04/01", .時間 = "09:00:" & (i * 10).ToString("00"), .差分時間 = "00:00:" & (i * 10).ToString("00"),
                    .元日付 = "2013/04/01", .元時間 = "09:00:00", .深度 = 1.5D + i, .積算流量 = 10 + i, .回転トルク = 2.5D})
            Next
            sde.PilesAndResults.Add(pr)
        Next
        dm.StoreToDatabase(sde)
        ' The stored field is re-read by number; Single requires exactly one match.
        Return dm.LoadFields_現場No(No).Single()
    End Function

    ''' <summary>DB の現場と杭の一覧（"No:号棟-杭番,..."、現場No順）</summary>
    Protected Function 一覧() As String
        ' The output looks like "1:A-1,A-2 2:B-1". CInt sorts field 10 after field 2, and Distinct
        ' merges rows of the same pile.
        Return String.Join(" ", dm.LoadFields().OrderBy(Function(f) CInt(f.現場No)).Select(
            Function(f) f.現場No & ":" & String.Join(",", dm.LoadPiles(f).Select(Function(p) p.号棟 & "-" & p.杭番).Distinct().OrderBy(Function(s) s))))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In 画面
            f.Dispose()
        Next
        ' Clearing the instance keeps the next test from reaching this DB.
        UserSetting.ReplaceInstance(Nothing)
        Try
            ' A locked file raises IOException, which is ignored and leaves the folder behind.
            Directory.Delete(作業, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
