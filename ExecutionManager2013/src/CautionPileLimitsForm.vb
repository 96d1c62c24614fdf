''' <summary>
''' On OK, stores the checkbox's inverse as UserSetting's 杭本数警告 flag.
''' </summary>
Public Class CautionPileLimitsForm

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        UserSetting.GetObject(True).杭本数警告 = (Not chk_次回から表示しない.Checked)


    End Sub
End Class
