''' <summary>
''' 現場を検索して１つ選ぶ。OK のとき SelectedItem が選ばれた現場（未選択なら Nothing）。
''' </summary>
Public Class FieldSearchForm

    ''' <summary>
    ''' Reads the current selection each time it is called. Tag holds the Field object that search
    ''' stored there.
    ''' </summary>
    Public ReadOnly Property SelectedItem() As Field
        Get
            If lvw_現場一覧.SelectedItems.Count = 0 Then
                Return Nothing
            End If
            Return CType(lvw_現場一覧.SelectedItems(0).Tag, Field)
        End Get
    End Property

    ''' <summary>
    ''' 現場名（部分一致、空なら全て）で現場を読み込み一覧に表示
    ''' </summary>
    Private Sub search()
        Me.Cursor = Cursors.WaitCursor
        lvw_現場一覧.BeginUpdate()
        ' BeginUpdate and EndUpdate stop the list from redrawing while it is rebuilt.
        lvw_現場一覧.Items.Clear()
        ' The text is passed as typed; partial matching and the empty case are handled by
        ' LoadFields_AnyPattern.
        Dim fields As List(Of Field) = DataMediator.GetObject.LoadFields_AnyPattern(現場名:=txt_現場名.Text)
        ' A Nothing result leaves the list empty instead of failing.
        If fields IsNot Nothing Then
            For Each f As Field In fields
                ' The text columns are trimmed; the two dates are inserted as given.
                Dim item As New ListViewItem(New String() {f.現場No.Trim, f.現場名.Trim, f.住所.Trim, f.施工開始日, f.施工終了日})
                item.Tag = f
                lvw_現場一覧.Items.Add(item)
            Next
            If lvw_現場一覧.Items.Count > 0 Then
                ' Pre-selecting the first row means SelectedItem is not Nothing whenever at least
                ' one site was found.
                lvw_現場一覧.Items(0).Selected = True
            End If
        End If
        lvw_現場一覧.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_FieldSearch_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' 既定のインスタンスを使い回すので、表示のたびに読み直す
        If Me.Visible Then
            search()
            ' Focus moves to the name box so the user can type a new search at once.
            txt_現場名.Select()
        End If
    End Sub

    Private Sub btn_検索_Click(sender As Object, e As EventArgs) Handles btn_検索.Click
        search()
    End Sub

    Private Sub txt_現場名_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_現場名.KeyDown
        If e.KeyCode = Keys.Enter Then
            search()
            ' Suppressing the key stops the Enter from being processed any further by the text
            ' box.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub lvw_現場一覧_DoubleClick(sender As Object, e As EventArgs) Handles lvw_現場一覧.DoubleClick
        ' A double-click with nothing selected leaves the dialog open.
        If Me.SelectedItem IsNot Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
