''' <summary>
''' Asks for a password before the editor opens, and closes with OK on a match or Cancel otherwise.
''' </summary>
Public Class frm_Password

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click


        ' The input is trimmed before it is compared, so surrounding spaces are ignored.
        If txt_パスワード.Text.Trim = "PASSWORD_PLACEHOLDER" Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show("パスワードが違います。", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' Setting DialogResult closes the modal dialog, so a wrong entry ends the dialog
            ' rather than allowing another try.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If


    End Sub

    Private Sub txt_パスワード_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_パスワード.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter runs the same check as the OK button, and the handler does not use
            ' its arguments.
            btn_OK_Click(Nothing, Nothing)
        End If
    End Sub
End Class
