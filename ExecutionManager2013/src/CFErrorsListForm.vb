Imports TELVOTOR.LanriVik.Control

''' <summary>
''' CFカード・タッチパネルデータ読込時のエラーファイル一覧
''' </summary>
Public Class CFErrorsListForm

    ''' <summary>
    ''' エラー1件
    ''' </summary>
    Public Class ErrorItem
        ''' <summary>エラーのあったファイル</summary>
        Public ファイル名 As String = ""
        ''' <summary>エラーのあった行（行と関係ないエラーは -1）</summary>
        Public 行数 As Integer = -1
        ''' <summary>エラー内容</summary>
        Public 理由 As String = ""
    End Class

    ''' <summary>
    ''' Shows the error items passed to the constructor, one row each with file, row and reason. The
    ''' item itself is stored in each row's Tag. The edit button or a double-click opens the file in
    ''' TextEditorForErrorForm at the error row. The Notepad button opens the whole file. Both go
    ''' through selectedItem, which warns and returns Nothing when no row is selected.
    ''' </summary>
    Private m_errors As List(Of ErrorItem)

    Public Sub New(ByVal errors As List(Of ErrorItem))
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        m_errors = errors
    End Sub

    Private Sub CFErrorsListForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lvw_エラー.Items.Clear()
        ' A Nothing list leaves the view empty.
        If m_errors Is Nothing Then Exit Sub
        For Each ei As ErrorItem In m_errors
            Dim lvi As ListViewItem = lvw_エラー.Items.Add(ei.ファイル名)
            ' Rows of -1 or 0 show as blank.
            lvi.SubItems.Add(If(ei.行数 > 0, ei.行数.ToString(), ""))
            lvi.SubItems.Add(ei.理由)
            ' selectedItem reads the item back from this Tag.
            lvi.Tag = ei
        Next
        ' Preselecting the first row lets the buttons work without a click.
        If lvw_エラー.Items.Count > 0 Then lvw_エラー.Items(0).Selected = True
    End Sub

    ''' <summary>
    ''' 選択中のエラー。なければメッセージを出して Nothing
    ''' </summary>
    Private Function selectedItem() As ErrorItem
        If lvw_エラー.SelectedItems.Count = 0 Then
            ExtMessageBox.Show(ResMessage.GetObject().GetMessage("CFエラー一覧_未選択"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If
        Return CType(lvw_エラー.SelectedItems(0).Tag, ErrorItem)
    End Function

    ''' <summary>
    ''' エラーのファイルをエラーの行を表示して編集する
    ''' </summary>
    Private Sub btn_編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_編集.Click, lvw_エラー.DoubleClick
        Dim ei As ErrorItem = selectedItem()
        If ei Is Nothing Then Exit Sub
        Try
            Using frm As New TextEditorForErrorForm()
                frm.SetFile(ei.ファイル名, Math.Max(ei.行数, 1))
                frm.ShowDialog(Me)
            End Using
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' エラーのファイルをメモ帳で開く
    ''' </summary>
    Private Sub btn_メモ帳で表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモ帳で表示.Click
        Dim ei As ErrorItem = selectedItem()
        If ei Is Nothing Then Exit Sub
        Try
            ' The path is quoted so spaces in it do not split the argument.
            Process.Start("notepad.exe", """" & ei.ファイル名 & """")
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_閉じる_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_閉じる.Click
        Me.Close()
    End Sub

End Class
