' Lets the user pick a folder and runs ImportEM2000.DoItUnit on it with a fresh default Param and
' no third argument, reporting completion, failure or the thrown message.
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control


Public Class ImportEM2000UnitForm

    Private Sub btn_フォルダ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_フォルダ.Click
        ' Seeds the dialog with the typed folder so browsing starts there.
        Me.FolderBrowserDialog1.SelectedPath = Me.txt_フォルダ.Text

        If Me.FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txt_フォルダ.Text = Me.FolderBrowserDialog1.SelectedPath
        End If

    End Sub

    Private Sub btn_実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_実行.Click
        ' The import runs synchronously, so disabling the form blocks further clicks until it
        ' returns.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Try
            If ImportEM2000.DoItUnit(New ImportEM2000.Param, Me.txt_フォルダ.Text, Nothing) Then
                ExtMessageBox.Show("終了しました。")
            Else
                ExtMessageBox.Show("失敗しました。")
            End If
        Catch ex As Exception
            ExtMessageBox.Show("失敗しました。" & vbNewLine & ex.Message)
        End Try

        ' Reached after success, failure or a caught exception, since the Catch does not rethrow.
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

End Class
