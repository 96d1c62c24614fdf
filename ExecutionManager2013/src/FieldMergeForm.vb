''' <summary>
''' A dialog that merges the field given to the constructor into another field chosen by number,
''' which the user either types or picks through FieldSearchForm. Once a number is entered, it is
''' resolved to a Field that is kept in lbl_現場.Tag, and saveCheck requires that Tag before the merge
''' button goes ahead. The merge handler loads the piles of both fields and refuses to merge if any
''' 号棟 and 杭番 pair matches. Otherwise it calls MergeSelfIntoOtherToDatabase, with onSavingData
''' reporting progress. On success it sets Merged and MergeTargetNo and closes with DialogResult.OK,
''' so callers read those properties after ShowDialog.
''' </summary>
Public Class FieldMergeForm

    Private _field As Field = Nothing ' 現在選択されている現場

    Private _merged As Boolean = False ' マージ成功?

    ''' <summary>
    ''' Filled only after a successful merge and stays empty otherwise.
    ''' </summary>
    Private _mergeTargetNo As String = "" ' マージ対象(吸収してもらう)現場のNo.


    Public ReadOnly Property Merged() As Boolean
        Get
            Return _merged
        End Get
    End Property


    Public ReadOnly Property MergeTargetNo() As String
        Get
            Return _mergeTargetNo
        End Get
    End Property

    Public Sub New(ByVal f As Field)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _field = f

        lbl_現場.Text = ""

    End Sub

    ''' <summary>
    ''' 保存プログレスバー表示
    ''' </summary>
    Private Sub onSavingData(ByVal count As Integer, ByVal maxCount As Integer)
        ' Maximum is set before Value so that a count up to maxCount stays inside the bar's range.
        ' DoEvents lets the bar repaint while the form is disabled and the merge runs on the UI
        ' thread.
        stsprg_main.Minimum = 0
        stsprg_main.Maximum = maxCount
        stsprg_main.Value = count
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' 保存のための入力チェック
    ''' </summary>
    Private Function saveCheck() As Boolean
        Dim mes As ResMessage = ResMessage.GetObject
        If txt_現場No.Text.Trim.Length = 0 Then
            ExtMessageBox.Show(mes.GetMessage("現場結合_現場No無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_現場No.Select()
            Return False
        End If
        ' The Tag is set only when the Leave2 lookup found a field, so text that was typed but not
        ' resolved, or a number with no match, is rejected here.
        If lbl_現場.Tag Is Nothing Then
            ExtMessageBox.Show(mes.GetMessage("現場結合_現場Noミス"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_現場No.Select()
            Return False
        End If
        Return True
    End Function

    Private Sub btn_結合_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_結合.Click
        Dim mes As ResMessage = ResMessage.GetObject

        If saveCheck() = False Then Exit Sub

        ' 確認
        If ExtMessageBox.Show(mes.GetMessage("現場結合_保存確認"), Nothing, _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Disabling the form stops a second click, because the DoEvents calls below still process
        ' input messages.
        Me.Enabled = False

        Me.Cursor = Cursors.WaitCursor

        stsprg_main.Visible = True
        stslbl_message.Text = "しばらくお待ちください..."

        '------------------------------------------------------------------------------------------
        ' 同じ号棟・杭番がないか検索
        '------------------------------------------------------------------------------------------
        Dim dm As DataMediator = DataMediator.GetObject
        Dim piles_me As List(Of Pile) = dm.LoadPiles(_field)
        Dim piles_other As List(Of Pile) = dm.LoadPiles(CType(lbl_現場.Tag, Field))
        ' If either field has no piles, the duplicate check is skipped. Every pair is compared, so
        ' "A " / "1" matches "A" / "1" once both values are trimmed.
        If piles_me IsNot Nothing AndAlso piles_me.Count > 0 AndAlso _
            piles_other IsNot Nothing AndAlso piles_other.Count > 0 Then
            For Each p_me As Pile In piles_me
                For Each p_other As Pile In piles_other
                    Application.DoEvents()
                    If p_me.号棟.Trim = p_other.号棟.Trim AndAlso p_me.杭番.Trim = p_other.杭番.Trim Then
                        ExtMessageBox.Show(mes.GetMessage("現場結合_杭重複エラー"), Nothing, _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' Jumping to the label skips the merge but still restores the cursor, the
                        ' status bar and the enabled state.
                        GoTo FINISH_FIELD_MARGE
                    End If
                Next
            Next
        End If

        ' 現場を結合
        If _field.MergeSelfIntoOtherToDatabase(CType(lbl_現場.Tag, Field), New DataMediator.OnSavingData(AddressOf onSavingData)) Then
            ExtMessageBox.Show(mes.GetMessage("現場結合_完了"), Nothing, _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            _merged = True
            _mergeTargetNo = txt_現場No.Text.Trim
        Else
            ExtMessageBox.Show(mes.GetMessage("現場結合_失敗"), Nothing, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

FINISH_FIELD_MARGE:

        stslbl_message.Text = ""

        stsprg_main.Visible = False

        Me.Cursor = Cursors.Default
        Me.Enabled = True

        ' 成功したら閉じる
        If _merged Then
            ' Setting DialogResult closes the modal form, and this happens only on success. After
            ' a failure or a duplicate, the dialog stays open so the user can try again.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub txt_現場No_Leave2(ByVal sender As Object, ByVal e As TELVOTOR.LanriVik.Control.SuperTextBox.Leave2EventArgs) Handles txt_現場No.Leave2
        If e.isChange = False Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim mes As ResMessage = ResMessage.GetObject

        ' Clearing the earlier result first means a failed lookup leaves Tag as Nothing, which
        ' saveCheck then rejects.
        lbl_現場.Text = ""
        lbl_現場.Tag = Nothing

        ' The current field cannot be its own merge target, so the box is cleared.
        If txt_現場No.Text.Trim = _field.現場No.Trim Then
            ExtMessageBox.Show(mes.GetMessage("現場結合_現場No同一"), Nothing, _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt_現場No.Text = ""
        ElseIf txt_現場No.Text.Trim.Length > 0 Then
            Dim fs As List(Of Field) = DataMediator.GetObject.LoadFields_現場No(txt_現場No.Text.Trim)

            If fs IsNot Nothing AndAlso fs.Count > 0 Then
                ' 現場名表示
                Dim sb As New System.Text.StringBuilder
                ' When several fields share the number, only the first one returned is used.
                sb.Append(fs(0).現場名.Trim)

                lbl_現場.Text = sb.ToString
                lbl_現場.Tag = fs(0)
            End If

        End If


        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_field_merge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resetting on each Load means a reused instance does not report an earlier merge.
        _merged = False
        _mergeTargetNo = ""

        lbl_現場.Tag = Nothing

    End Sub

    Private Sub btn_現場No_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btn_現場No.Click

        FieldSearchForm.StartPosition = FormStartPosition.CenterParent

        If FieldSearchForm.ShowDialog() = DialogResult.OK Then
            Dim f As Field = FieldSearchForm.SelectedItem

            If f Is Nothing = False Then
                txt_現場No.Text = f.現場No.Trim
                ' Calls the Leave2 handler directly so the chosen number is resolved into lbl_現場
                ' without waiting for focus to leave the box.
                txt_現場No_Leave2(Nothing, New TELVOTOR.LanriVik.Control.SuperTextBox.Leave2EventArgs(New System.EventArgs(), True, "", ""))
            End If
        End If
    End Sub
End Class
