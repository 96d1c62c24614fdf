''' <summary>
''' Dialog whose OK button stores the do-not-show-again choice in the shared user setting.
''' </summary>
Public Class VersionupCheckFailForm

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' チェックすると以後バージョン確認の失敗を知らせない
        UserSetting.GetObject(True).IgnoreVersionupFail = chk_次回から表示しない.Checked
    End Sub
End Class
