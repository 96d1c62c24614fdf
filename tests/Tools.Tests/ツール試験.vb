Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 試験ごとにテンプレートから作った DB を使う。開いたメッセージボックスには順に答える。
''' </summary>
Public MustInherit Class ツール試験
    Implements IDisposable

    ''' <summary>
    ''' The DB is a single temp file rather than a folder, and Dispose deletes only that file.
    ''' </summary>
    Private ReadOnly db As String = Path.Combine(Path.GetTempPath(), "EM2013.Tools.Tests." & Guid.NewGuid().ToString("N") & ".db")

    ''' <summary>メッセージボックスが開くたびに呼ばれ、そのときの様子をためる（Nothing なら見ない）</summary>
    Protected 見る As Func(Of String)
    ''' <summary>
    ''' Snapshots accumulate over the whole test, in the order the message boxes opened.
    ''' </summary>
    Protected ReadOnly 様子 As New List(Of String)

    Protected Sub New()
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(ツール試験).Assembly.Location), "templ", "SQLite", "EM2013DB.db"), db)
        UserSetting.ReplaceInstance(New UserSetting With {.SQLite_Datasource = db})
    End Sub

    ''' <summary>固定の SQL を実行し、最初の値を返す</summary>
    Protected Function 問う(ByVal sql As String) As Object
        ' Each query opens its own connection and returns the first column of the first row.
        Using cn As New SQLiteConnection("Data Source=" & db)
            cn.Open()
            Using cmd As New SQLiteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>処理中に開いたメッセージボックスに答え（答えが尽きたら OK）、その文言を返す</summary>
    Protected Function 答えて(ByVal 処理 As Action, ParamArray 答え() As DialogResult) As List(Of String)
        Dim 文言 As New List(Of String)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' A box counts as handled once its DialogResult is no longer
                                   ' None, so each box is answered once. Any modal form is assumed
                                   ' to have msgbox_text.
                                   Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso x.DialogResult = DialogResult.None)
                                   If box Is Nothing Then Return
                                   文言.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                   ' 見る runs while the box is still open, so it records the state
                                   ' at the moment the message appears.
                                   If 見る IsNot Nothing Then 様子.Add(見る())
                                   box.DialogResult = If(文言.Count <= 答え.Length, 答え(文言.Count - 1), DialogResult.OK)
                               End Sub
            t.Start()
            処理()
        End Using
        Return 文言
    End Function

    ''' <summary>フォームの部品を名前で取る（WithEvents の Friend プロパティ）</summary>
    Protected Shared Function 部品(Of T)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), T)
    End Function

    Protected Shared Sub 押す(ByVal f As Form, ByVal name As String)
        部品(Of Button)(f, name).PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UserSetting.ReplaceInstance(Nothing)
        Try
            File.Delete(db)
        Catch ex As IOException
        End Try
    End Sub
End Class
