''' <summary>
''' Lets the user edit eight graph heading texts held in UserSetting; the constructor loads each
''' stored value into its text box, and OK writes every box back.
''' </summary>
Public Class PrintERGraphHeaderForm

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Dim c As UserSetting = UserSetting.GetObject(True)

        ' The boxes are filled after InitializeComponent because they exist only once it has run.
        Me.txt_深度.Text = c.印刷_グラフ_表記_深度
        Me.txt_フィード速度.Text = c.印刷_グラフ_表記_フィード速度
        Me.txt_瞬時流量.Text = c.印刷_グラフ_表記_瞬時流量
        Me.txt_積算流量.Text = c.印刷_グラフ_表記_積算流量
        Me.txt_回転数.Text = c.印刷_グラフ_表記_回転数
        Me.txt_積算回転数.Text = c.印刷_グラフ_表記_積算回転数
        Me.txt_回転トルク.Text = c.印刷_グラフ_表記_回転トルク
        Me.txt_圧入力.Text = c.印刷_グラフ_表記_圧入力

    End Sub

    Private Sub btn_OK_Click(sender As System.Object, e As System.EventArgs) Handles btn_OK.Click

        Dim c As UserSetting = UserSetting.GetObject(True)

        ' Text is copied without checks, so an empty box stores an empty value.
        c.印刷_グラフ_表記_深度 = Me.txt_深度.Text
        c.印刷_グラフ_表記_フィード速度 = Me.txt_フィード速度.Text
        c.印刷_グラフ_表記_瞬時流量 = Me.txt_瞬時流量.Text
        c.印刷_グラフ_表記_積算流量 = Me.txt_積算流量.Text
        c.印刷_グラフ_表記_回転数 = Me.txt_回転数.Text
        c.印刷_グラフ_表記_積算回転数 = Me.txt_積算回転数.Text
        c.印刷_グラフ_表記_回転トルク = Me.txt_回転トルク.Text
        c.印刷_グラフ_表記_圧入力 = Me.txt_圧入力.Text

    End Sub
End Class
