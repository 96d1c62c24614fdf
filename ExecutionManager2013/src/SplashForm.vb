''' <summary>
''' 起動時のスプラッシュ画面 (既定のインスタンスで使う)
''' </summary>
Public Class SplashForm

    ''' <summary>
    ''' 起動処理の進捗メッセージを表示する
    ''' </summary>
    Public Sub SetMessage(ByVal message As String)
        lbl_メッセージ.Text = message
        ' 起動処理の間はメッセージが処理されないので、題名もここで描く
        lbl_タイトル.Refresh()
        lbl_メッセージ.Refresh()
    End Sub

    ''' <summary>
    ''' スプラッシュ画面を閉じる
    ''' </summary>
    Public Sub AskToClose()
        Me.Close()
    End Sub

End Class
