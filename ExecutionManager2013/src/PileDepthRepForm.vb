''' <summary>
''' 施工データ帳票の頂点表示の閾値（深度差分 cm）を入力する。OK の後に呼出し側が txt_深度差分.Value を保存する。
''' </summary>
Public Class PileDepthRepForm

    Private Sub PileDepthRepForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txt_深度差分.Value = UserSetting.GetObject(True).深度間隔_頂点表示閾値
    End Sub

End Class
