Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 試験ごとに一時フォルダと、テンプレートから作った DB を使う。開いたモーダル画面には順に答える。
''' </summary>
Public MustInherit Class 読込試験
    Implements IDisposable

    ''' <summary>
    ''' The GUID without hyphens gives each test instance its own folder.
    ''' </summary>
    Protected ReadOnly 作業 As String = Path.Combine(Path.GetTempPath(), "EM2013.Readers.Tests." & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Tests change settings on this object directly, because the constructor installs it as the
    ''' shared instance.
    ''' </summary>
    Protected ReadOnly us As UserSetting

    ''' <summary>メッセージボックスでない画面が開いたときに呼ばれる（その後その画面は閉じる）</summary>
    Protected 見る As Action(Of Form)

    ''' <summary>
    ''' The order matters: the folder must exist before the template DB is copied into it, and the
    ''' settings must point at the copy before any code under test runs.
    ''' </summary>
    Protected Sub New()
        Directory.CreateDirectory(作業)
        Dim db As String = Path.Combine(作業, "EM2013DB.db")
        ' The template is looked up under templ/SQLite next to the test assembly.
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(読込試験).Assembly.Location), "templ", "SQLite", "EM2013DB.db"), db)
        us = New UserSetting With {.SQLite_Datasource = db}
        UserSetting.ReplaceInstance(us)
    End Sub

    Protected Shared Function 文言(ByVal key As String, ParamArray args() As Object) As String
        Return String.Format(ResMessage.GetObject().GetMessage(key), args)
    End Function

    ''' <summary>Shift-JIS のファイルを書く（フォルダも作る）</summary>
    Protected Function 書く(ByVal name As String, ParamArray lines() As String) As String
        Dim f As String = Path.Combine(作業, name)
        Directory.CreateDirectory(Path.GetDirectoryName(f))
        ' Code page 932 is Shift-JIS.
        File.WriteAllLines(f, lines, Encoding.GetEncoding(932))
        Return f
    End Function

    ''' <summary>処理中に開いたモーダル画面に答え（答えが尽きたら OK）、メッセージの文言を返す</summary>
    Protected Function 答えて(ByVal 処理 As Action, ParamArray 答え() As DialogResult) As List(Of String)
        Dim 文言たち As New List(Of String)
        Dim 済み As New HashSet(Of Form)
        Dim 失敗 As Exception = Nothing
        ' A Forms timer ticks only while messages are pumped, such as inside a modal dialog's loop
        ' started by 処理.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' It takes the most recently opened unhandled modal form. 済み
                                   ' stops a form whose close is still pending from being answered
                                   ' twice.
                                   Dim box As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not 済み.Contains(x))
                                   If box Is Nothing Then Return
                                   済み.Add(box)
                                   ' Message boxes are recognised by their private msgbox_text
                                   ' field; any other modal form goes to 見る and is then closed
                                   ' with Cancel.
                                   Dim fi As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   Dim 答 As DialogResult = DialogResult.Cancel
                                   If fi Is Nothing Then
                                       ' The timer is paused so that ticks cannot re-enter while
                                       ' 見る works with the form. An exception is kept and rethrown
                                       ' after 処理, since it cannot escape the Tick handler.
                                       t.Stop()
                                       Try
                                           見る(box)
                                       Catch ex As Exception
                                           失敗 = ex
                                       End Try
                                       t.Start()
                                   Else
                                       文言たち.Add(CStr(fi.GetValue(box)))
                                       答 = If(文言たち.Count <= 答え.Length, 答え(文言たち.Count - 1), DialogResult.OK)
                                   End If
                                   ' 閉じるときに開く画面（未保存の確認など）にも答えられるよう、この Tick を抜けてから閉じる
                                   box.BeginInvoke(New MethodInvoker(Sub() box.DialogResult = 答))
                               End Sub
            t.Start()
            処理()
        End Using
        If 失敗 IsNot Nothing Then Throw New Exception(失敗.Message, 失敗)
        Return 文言たち
    End Function

    ''' <summary>フォームの部品を名前で取る（WithEvents の Friend プロパティ）</summary>
    Protected Shared Function 部品(Of T)(ByVal f As Form, ByVal name As String) As T
        ' Unlike the tools-side version, Public properties are also found.
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The shared settings are cleared first; if the folder cannot be deleted it is left
        ' behind.
        UserSetting.ReplaceInstance(Nothing)
        Try
            Directory.Delete(作業, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
