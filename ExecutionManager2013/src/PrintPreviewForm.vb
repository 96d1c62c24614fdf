Imports System.Drawing.Printing

''' <summary>
''' 印刷プレビュー画面。帳票を選び、ページを送り、倍率を変え、表示中の帳票を印刷する。
''' </summary>
Public Class PrintPreviewForm
    Implements IPreviewForm

    ''' <summary>
    ''' Replaced by the list passed to ShowPreview. Names are added to cbo_帳票 in list order, so a
    ''' combo index is also an index into this list.
    ''' </summary>
    Private m_docs As New List(Of PrintDocument)

    ''' <param name="printable">印刷ボタンを表示するか</param>
    Public Sub New(ByVal printable As Boolean)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.btn_印刷.Visible = printable
        ' Index 0 turns on AutoZoom. Each other entry is read as a percentage by
        ' cbo_倍率_SelectedIndexChanged, so any new entry must end in "%".
        Me.cbo_倍率.Items.AddRange(New Object() {"全体", "50%", "75%", "100%", "150%", "200%"})
        Me.cbo_倍率.SelectedIndex = 0
    End Sub

    Public Function ShowPreview(ByVal owner As IWin32Window, ByVal docs As List(Of PrintDocument)) As DialogResult Implements IPreviewForm.ShowPreview
        m_docs = docs
        Me.cbo_帳票.Items.Clear()
        For Each doc As PrintDocument In docs
            Me.cbo_帳票.Items.Add(doc.DocumentName)
            ' The handler runs for every page of each document. It changes page settings only
            ' while the document is being previewed.
            AddHandler doc.QueryPageSettings, AddressOf 横向きの用紙
        Next
        ' 帳票がひとつなら切替えは要らない
        Me.cbo_帳票.Visible = (docs.Count > 1)
        ' With an empty list nothing is selected, so the preview control gets no document and
        ' btn_印刷_Click exits early.
        If docs.Count > 0 Then
            Me.cbo_帳票.SelectedIndex = 0
        End If
        Return MyBase.ShowDialog(owner)
    End Function

    ''' <summary>
    ''' Mono のプレビューは横向きの用紙も縦の寸法の絵に描くため、プレビューのときだけ用紙の縦横を入れ替えて縦向きとして描かせる
    ''' </summary>
    Private Sub 横向きの用紙(ByVal sender As Object, ByVal e As QueryPageSettingsEventArgs)
        ' Printing without a preview controller, or a portrait page, keeps the page settings
        ' unchanged.
        If Not CType(sender, PrintDocument).PrintController.IsPreview OrElse Not e.PageSettings.Landscape Then Exit Sub
        Dim ps As PaperSize = e.PageSettings.PaperSize
        ' Width and height are swapped. For example, a landscape A4 page of 1169 x 827 hundredths
        ' of an inch becomes a portrait page of 827 x 1169.
        e.PageSettings.PaperSize = New PaperSize(ps.PaperName, ps.Height, ps.Width)
        e.PageSettings.Landscape = False
    End Sub

    Private Sub cbo_帳票_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_帳票.SelectedIndexChanged
        If Me.cbo_帳票.SelectedIndex < 0 Then Exit Sub
        ' The selected combo index picks the matching document from m_docs.
        Me.ppc_Main.Document = m_docs(Me.cbo_帳票.SelectedIndex)
        ' A newly chosen document always starts at its first page.
        Me.ppc_Main.StartPage = 0
        Me.ppc_Main.InvalidatePreview()
        represent_ページ()
    End Sub

    Private Sub represent_ページ()
        ' StartPage counts from zero, so page 0 is shown as "1 ページ".
        Me.lbl_ページ.Text = String.Format("{0} ページ", Me.ppc_Main.StartPage + 1)
    End Sub

    Private Sub btn_前ページ_Click(sender As Object, e As EventArgs) Handles btn_前ページ.Click
        ' Going back stops at the first page.
        If Me.ppc_Main.StartPage > 0 Then
            Me.ppc_Main.StartPage -= 1
        End If
    End Sub

    Private Sub btn_次ページ_Click(sender As Object, e As EventArgs) Handles btn_次ページ.Click
        ' 最終ページを越える値は PrintPreviewControl が最終ページに戻す
        Me.ppc_Main.StartPage += 1
    End Sub

    Private Sub ppc_Main_StartPageChanged(sender As Object, e As EventArgs) Handles ppc_Main.StartPageChanged
        represent_ページ()
    End Sub

    Private Sub cbo_倍率_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_倍率.SelectedIndexChanged
        Select Case Me.cbo_倍率.SelectedIndex
            Case 0
                Me.ppc_Main.AutoZoom = True
            Case Else
                ' The text is read as a percentage, so "150%" gives 150 and a Zoom of 1.5. Setting
                ' Zoom turns AutoZoom off again.
                Me.ppc_Main.Zoom = CDbl(Me.cbo_倍率.Text.TrimEnd("%"c)) / 100.0
        End Select
    End Sub

    Private Sub btn_印刷_Click(sender As Object, e As EventArgs) Handles btn_印刷.Click
        If Me.ppc_Main.Document Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The print controller is set again before each print.
            Me.ppc_Main.Document.PrintController = New Print.ImagePrintController()
            Me.ppc_Main.Document.Print()
        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The cursor is put back whether printing succeeded or failed.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_閉じる_Click(sender As Object, e As EventArgs) Handles btn_閉じる.Click
        Me.Close()
    End Sub

End Class
