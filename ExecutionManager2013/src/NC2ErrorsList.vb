''' <summary>
''' メモリカード読込時のエラー一覧
''' </summary>
Public Class NC2ErrorsList

    ''' <summary>
    ''' エラー1件
    ''' </summary>
    Public Class ErrorItem
        ''' <summary>エラーのあった杭（号棟・杭番の表現）</summary>
        Public 名前 As String = ""
        ''' <summary>エラー内容</summary>
        Public 理由 As String = ""
    End Class

    ''' <summary>
    ''' The constructor stores the caller's list without copying it, so the rows are built from its
    ''' contents at the time the form loads.
    ''' </summary>
    Private m_errors As List(Of ErrorItem)

    Public Sub New(ByVal errors As List(Of ErrorItem))
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        m_errors = errors
    End Sub

    Private Sub NC2ErrorsList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lvw_エラー.Items.Clear()
        ' A Nothing list leaves the view empty, because the Clear above has already run.
        If m_errors Is Nothing Then Exit Sub
        For Each ei As ErrorItem In m_errors
            ' Each error becomes one row, with 名前 in the first column and 理由 as its sub-item.
            lvw_エラー.Items.Add(ei.名前).SubItems.Add(ei.理由)
        Next
    End Sub

    Private Sub btn_閉じる_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_閉じる.Click
        Me.Close()
    End Sub

End Class
