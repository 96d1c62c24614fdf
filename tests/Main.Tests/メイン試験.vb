Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 試験ごとに一時フォルダ（DB と UserSetting.xml の置き場所）を使う。開いたモーダル画面には順に答える。
''' </summary>
Public MustInherit Class メイン試験
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp directory, named with a fresh GUID so
    ''' that folders from other instances or earlier runs never collide. The database and the saved
    ''' settings file both go here, and Dispose deletes the folder.
    ''' </summary>
    Protected ReadOnly 作業 As String = Path.Combine(Path.GetTempPath(), "EM2013.Main.Tests." & Guid.NewGuid().ToString("N"))
    Protected ReadOnly us As UserSetting
    Protected ReadOnly dm As DataMediator = DataMediator.GetObject()

    Protected Sub New()
        Directory.CreateDirectory(作業)
        ' Putting SQLite_Datasource inside the work folder means that DBを作る, 現場を作る's file check
        ' and App.Main's startup all use the same database file.
        us = New UserSetting With {.SQLite_Datasource = Path.Combine(作業, "EM2013DB.db"), .更新通知 = False}
        ' UserSetting takes the private m_defaultFolder field from XmlFile, so the field is set
        ' through reflection. This makes saving the settings write into the work folder, where
        ' 起動Tests reads the file back through GetFileName.
        GetType(XmlFile).GetField("m_defaultFolder", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(us, 作業)
        ' The settings object is installed only after its fields are set. Dispose puts Nothing
        ' back, so the next test starts without it.
        UserSetting.ReplaceInstance(us)
    End Sub

    Protected Shared Function 文言(ByVal key As String, ParamArray args() As Object) As String
        ' Looks up the message template for key and fills its placeholders from args. This gives
        ' exactly the text a box shows, which can then be compared with what 答えて collects.
        Return String.Format(ResMessage.GetObject().GetMessage(key), args)
    End Function

    ''' <summary>処理中に開いたメッセージボックスに答え（答えが尽きたら OK）、その文言を返す。ほかのモーダル画面は閉じる。</summary>
    Protected Function 答えて(ByVal 処理 As Action, ParamArray 答え() As DialogResult) As List(Of String)
        ' Texts are kept in the order the boxes were seen. The N-th box gets 答え(N-1), and any box
        ' after the given answers gets OK.
        Dim 文言たち As New List(Of String)
        ' A Forms timer ticks only while the UI thread pumps messages, such as inside a modal
        ' dialog's loop. That is how the handler runs while 処理 is still blocked.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' Takes the most recently opened modal form that is visible and
                                   ' has no result yet. Requiring DialogResult = None stops a
                                   ' later tick from answering the same box twice before it
                                   ' closes.
                                   Dim box As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso x.DialogResult = DialogResult.None)
                                   If box Is Nothing Then Return
                                   Dim fi As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   If fi Is Nothing Then
                                       ' Modal forms without msgbox_text are cancelled and not
                                       ' recorded, so a dialog other than a message box cannot
                                       ' stall the test.
                                       box.DialogResult = DialogResult.Cancel
                                       Return
                                   End If
                                   文言たち.Add(CStr(fi.GetValue(box)))
                                   ' For example, with 答え = {Yes} the first box gets 答え(0) = Yes,
                                   ' because Count 1 ≤ Length 1. A second box gets OK.
                                   box.DialogResult = If(文言たち.Count <= 答え.Length, 答え(文言たち.Count - 1), DialogResult.OK)
                               End Sub
            ' The timer starts before 処理 so that boxes opened inside it are answered. Using
            ' disposes the timer when 処理 returns, so later boxes are left alone.
            t.Start()
            処理()
        End Using
        Return 文言たち
    End Function

    ''' <summary>フォームの部品を名前で取る（WithEvents の Friend プロパティ）</summary>
    Protected Shared Function 部品(Of T)(ByVal f As Form, ByVal name As String) As T
        ' Reads a property because WithEvents controls are exposed as properties. A wrong name
        ' makes GetProperty return Nothing, and GetValue then throws.
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f), T)
    End Function

    Protected Shared Sub 押す(ByVal f As Form, ByVal name As String)
        Dim o As Object = 部品(Of Object)(f, name)
        ' Ribbon buttons have no PerformClick, so their non-public OnClick is invoked through
        ' reflection.
        If TypeOf o Is C1.Win.C1Ribbon.RibbonButton Then
            o.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, {EventArgs.Empty})
        ElseIf TypeOf o Is ToolStripItem Then
            CType(o, ToolStripItem).PerformClick()
        Else
            ' Anything that is neither a ribbon button nor a ToolStripItem must be a Button, or
            ' the cast throws.
            CType(o, Button).PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' テンプレートから DB を作り（起動時と同じ）、その版をプログラム（試験ではそれを動かす実行ファイル）の版の
    ''' 起動時に比べる桁に「足す」を加えたものにする。できた版を返す。
    ''' </summary>
    Protected Function DBを作る(Optional ByVal 足す As Integer = 0) As String
        Assert.True(VirtualDatabaseServer.GetObject().InitializeInternal())
        Dim v As String = Reflection.Assembly.GetEntryAssembly().GetName().Version.ToString()
        v = v.Substring(0, 2) & ChrW(AscW(v(2)) + 足す) & v.Substring(3)
        Using cn As New SQLiteConnection("Data Source=" & us.SQLite_Datasource)
            cn.Open()
            ' Overwrites the DBVersion row, so the startup check compares the shifted version
            ' against the program's own.
            Using cmd As New SQLiteCommand("update SystemSetting set TValue = @v where TKey = 'DBVersion'", cn)
                cmd.Parameters.AddWithValue("@v", v)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The version is returned so the caller can build the expected message from the same
        ' value.
        Return v
    End Function

    ''' <summary>DB を作り、メイン画面を出す</summary>
    Protected Function 開く() As MainForm
        DBを作る()
        Dim f As New MainForm()
        f.Show()
        ' Lets Load and other queued messages finish before the test inspects the form.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>杭（版 1 と編集済みの版 100、1 日ずつ後の日付）を持つ現場を DB に入れる。担当者は名前で登録する。</summary>
    Protected Sub 現場を作る(ByVal No As String, ByVal 名 As String, ByVal 住所 As String, ByVal 開始日 As Date, ByVal 担当者 As String, ParamArray 杭番() As String)
        ' The database is created only when its file is missing, so several sites can go into one
        ' database.
        If Not File.Exists(us.SQLite_Datasource) Then DBを作る()
        ' A person in charge is registered only if no one has that name. The person is then looked
        ' up again by name to get the stored 担当者ID.
        If Not dm.LoadCharges().Any(Function(c) c.名前 = 担当者) Then
            dm.SaveCharges(New List(Of Charge) From {New Charge With {.名前 = 担当者}}, New List(Of Charge))
        End If
        Dim d As String = 開始日.ToString("yyyy/MM/dd")
        Dim sde As New StoreDataEntry
        sde.Field = New Field With {.現場No = No, .現場名 = 名, .住所 = 住所, .施工開始日 = d, .施工終了日 = d, .担当者名 = 担当者,
                                    .担当者ID = dm.LoadCharges().First(Function(c) c.名前 = 担当者).担当者ID}
        For i As Integer = 0 To 杭番.Length - 1
            Dim n As String = 杭番(i)
            ' Pile dates advance one day per number. The third number gets 開始日 + 2 days.
            d = 開始日.AddDays(i).ToString("yyyy/MM/dd")
            ' Every pile number is stored twice, as ORIGIN_REVISION and as EDITED_REVISION, each
            ' with one result row.
            For Each rev As Integer In {Pile.ORIGIN_REVISION, Pile.EDITED_REVISION}
                Dim p As New Pile With {.号棟 = "A", .杭番 = n, .開始日 = d, .終了日 = d, .開始時間 = "09:00:00", .終了時間 = "09:10:00", .Revision = rev}
                sde.PilesAndResults.Add(New PileAndResults With {.Pile = p, .ExecutionResults = New List(Of ExecutionResult) From {
                    New ExecutionResult With {.日付 = d, .時間 = "09:00:00", .深度 = 1.5D, .積算流量 = 10}}})
            Next
        Next
        Assert.True(dm.StoreToDatabase(sde))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is copied with ToList because disposing a form removes it from OpenForms during
        ' the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        UserSetting.ReplaceInstance(Nothing)
        Try
            ' An IOException, for example from a file still open in the folder, is ignored and the
            ' folder stays.
            Directory.Delete(作業, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
