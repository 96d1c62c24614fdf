''' <summary>
''' Lets the user choose the active profile from a combo box filled from the ProfileManager
''' singleton, then applies the choice when OK is clicked. Load lists every profile and preselects
''' the one that is the current profile, and OK writes the chosen profile to ProfileManager and its
''' ID to the user settings so that both agree.
''' </summary>
Public Class ProfileSwitchForm

    '--------------------------------------------------------------------------
    '　機能：フォームロード処理
    '　引数：sender　：呼び出し元
    '        e       ：イベント
    '　戻値：なし
    '--------------------------------------------------------------------------
    Private Sub frm_Profile_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim pm As ProfileManager
        pm = ProfileManager.GetObject

        ' Clearing first keeps a repeated load from adding duplicate entries.
        Me.cbo_現在のプロファイル.Items.Clear()

        'プロファイル一覧を作成
        Dim item As ComboBoxItem(Of Profile)
        For Each prof As Profile In pm.Profiles
            item = New ComboBoxItem(Of Profile)(prof.名前, prof)
            Me.cbo_現在のプロファイル.Items.Add(item)

            '現在のプロファイルであれば選択状態にする。
            If prof Is pm.CurrentProfile Then
                Me.cbo_現在のプロファイル.SelectedItem = item
            End If
        Next
    End Sub
    '--------------------------------------------------------------------------
    '　機能：OKボタンクリック処理
    '　引数：sender　：呼び出し元
    '        e       ：イベント
    '　戻値：なし
    '--------------------------------------------------------------------------
    Private Sub btn_OK_Click(sender As System.Object, e As System.EventArgs) Handles btn_OK.Click
        Dim item As ComboBoxItem(Of Profile)

        item = DirectCast(Me.cbo_現在のプロファイル.SelectedItem, ComboBoxItem(Of Profile))
        If item IsNot Nothing Then

            'プロファイルを更新
            ProfileManager.GetObject.CurrentProfile = item.Data

            'ユーザー設定を更新
            UserSetting.GetObject(True).CurrentProfile = item.Data.ID

        End If
    End Sub
End Class
