Imports TELVOTOR.LanriVik.Control

''' <summary>
''' 現場に空の杭（施工データなし）を１本作る。号棟・杭番が現場の杭と重なるときは作らない。
''' </summary>
Public Class CreateNewPileForm

    Private m_現場 As Field
    ''' <summary>
    ''' Existing piles of the site. They are used for the duplicate check and as the source of 施工種別
    ''' for the new pile.
    ''' </summary>
    Private m_杭 As List(Of Pile)

    Public Sub New(ByVal p_現場 As Field, ByVal p_杭 As List(Of Pile), ByVal p_号棟 As String, ByVal p_杭番 As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_現場 = p_現場
        m_杭 = p_杭
        txt_号棟.Text = p_号棟
        txt_杭番.Text = p_杭番
    End Sub

    ''' <summary>
    ''' Checks run in order: empty 号棟, empty 杭番, then duplicates. The first failure shows a message,
    ''' focuses the box to correct and returns False.
    ''' </summary>
    Private Function SaveCheck() As Boolean
        Dim mgr As ResMessage = ResMessage.GetObject()

        If txt_号棟.Text.Trim.Length = 0 Then
            ExtMessageBox.Show(mgr.GetMessage("杭一覧_行追加_号棟入れろ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txt_号棟.Select()
            Return False
        ElseIf txt_杭番.Text.Trim.Length = 0 Then
            ExtMessageBox.Show(mgr.GetMessage("杭一覧_行追加_杭番入れろ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txt_杭番.Select()
            Return False
        End If

        For Each p As Pile In m_杭
            ' Both sides are trimmed, so " 12" and "12" count as the same pile and are rejected.
            If p.号棟.Trim = txt_号棟.Text.Trim AndAlso p.杭番.Trim = txt_杭番.Text.Trim Then
                ExtMessageBox.Show(mgr.GetMessage("杭一覧_行追加_重複"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                txt_杭番.Select()
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' 読込データと同じく Revision 1 と 100 の２本を保存する。施工日は今日。
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim mgr As ResMessage = ResMessage.GetObject()

        ' One StoreDataEntry carries both revisions, so they reach the database in a single
        ' StoreToDatabase call.
        Dim se As New StoreDataEntry
        se.Field = m_現場
        ' Each revision gets its own Pile object with the same values; only Revision differs.
        For Each rev As Integer In New Integer() {1, 100}
            Dim p As New Pile
            p.現場 = m_現場
            p.現場ID = m_現場.現場ID
            ' If the site has no piles yet, 施工種別 keeps its default value.
            If m_杭.Count > 0 Then
                p.施工種別 = m_杭(0).施工種別
            End If
            p.号棟 = txt_号棟.Text.Trim
            p.杭番 = txt_杭番.Text.Trim
            p.Revision = rev
            ' The date is stored as yyyy/MM/dd text, and the end date is set to the same day.
            p.開始日 = Date.Today.ToString("yyyy/MM/dd")
            p.終了日 = p.開始日
            p.ユーザー編集 = Pile.編集.編集

            Dim par As New PileAndResults
            par.Pile = p
            ' The result list is empty but not Nothing, so the pile is saved with no execution
            ' rows.
            par.ExecutionResults = New List(Of ExecutionResult)
            se.PilesAndResults.Add(par)
        Next

        If DataMediator.GetObject().StoreToDatabase(se, Nothing) Then
            ExtMessageBox.Show(mgr.GetMessage("柱状_保存成功"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return True
        Else
            ExtMessageBox.Show(mgr.GetMessage("柱状_保存失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return False
        End If
    End Function

    Private Sub btn_作成_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_作成.Click
        ' The form is disabled during validation and saving so the button cannot fire twice. It is
        ' re-enabled whether or not the save succeeded.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' 保存できたときだけ閉じる
        If SaveCheck() AndAlso SaveData() Then
            ' Setting DialogResult closes a form shown with ShowDialog. On failure the form stays
            ' open so the input can be corrected.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub
End Class
