''' <summary>
''' メッセージボックス。表題を省くとアプリケーション名を表題にし、利用者の答えを返す。
''' </summary>
Public Class ExtMessageBox

    ''' <summary>
    ''' The protected constructor blocks direct instances but still lets SuperMessageBox inherit.
    ''' Callers use the shared Show.
    ''' </summary>
    Protected Sub New()
    End Sub

    Public Shared Function Show(ByVal text As String, Optional ByVal caption As String = Nothing,
                                Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK,
                                Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.None,
                                Optional ByVal defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As DialogResult
        ' An empty caption is treated the same as Nothing.
        If String.IsNullOrEmpty(caption) Then caption = Application.ProductName
        ' The active form becomes the owner, so the box stays in front of it and the call waits
        ' for the user's answer.
        Return MessageBox.Show(Form.ActiveForm, text, caption, buttons, icon, defaultButton)
    End Function

End Class

''' <summary>ExtMessageBox と同じメッセージボックス (TELVOTORLanriVikCommonElTabelle が使う名前)</summary>
Public Class SuperMessageBox
    Inherits ExtMessageBox

    Protected Sub New()
    End Sub

End Class
