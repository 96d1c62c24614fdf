''' <summary>
''' Lets the user edit the title and column headings used when printing data. The constructor copies
''' each stored heading from UserSetting into a matching text box, and the OK click handler writes
''' every text box back to the same property. Both get the settings through
''' UserSetting.GetObject(True), and the two lists map text boxes to properties one-to-one.
''' </summary>
Public Class PrintERDataHeaderForm

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Dim us As UserSetting = UserSetting.GetObject(True)

        txt_タイトル.Text = us.印刷_データ_表記_タイトル
        txt_カラム_行番号.Text = us.印刷_データ_表記_カラム_行番号
        txt_カラム_号棟.Text = us.印刷_データ_表記_カラム_号棟
        txt_カラム_杭番.Text = us.印刷_データ_表記_カラム_杭番
        txt_カラム_日付.Text = us.印刷_データ_表記_カラム_日付
        txt_カラム_時間.Text = us.印刷_データ_表記_カラム_時間
        txt_カラム_深度.Text = us.印刷_データ_表記_カラム_深度
        txt_カラム_フィード速度.Text = us.印刷_データ_表記_カラム_フィード速度
        txt_カラム_瞬時流量.Text = us.印刷_データ_表記_カラム_瞬時流量
        txt_カラム_積算流量.Text = us.印刷_データ_表記_カラム_積算流量
        txt_カラム_回転数.Text = us.印刷_データ_表記_カラム_回転数
        txt_カラム_積算回転数.Text = us.印刷_データ_表記_カラム_積算回転数
        txt_カラム_羽根切回転数.Text = us.印刷_データ_表記_カラム_羽根切回転数
        txt_カラム_羽根切回数.Text = us.印刷_データ_表記_カラム_羽根切回数
        txt_カラム_回転トルク.Text = us.印刷_データ_表記_カラム_回転トルク
        txt_カラム_圧入力.Text = us.印刷_データ_表記_カラム_圧入力
        txt_カラム_換算積算流量.Text = us.印刷_データ_表記_カラム_換算積算流量
        txt_カラム_換算積算回転数.Text = us.印刷_データ_表記_カラム_換算積算回転数
        txt_カラム_指定範囲積算流量.Text = us.印刷_データ_表記_カラム_指定範囲積算流量
        txt_カラム_指定範囲積算回転数.Text = us.印刷_データ_表記_カラム_指定範囲積算回転数
        txt_カラム_区間指定積算流量.Text = us.印刷_データ_表記_カラム_区間指定積算流量
        txt_カラム_区間指定積算回転数.Text = us.印刷_データ_表記_カラム_区間指定積算回転数


        ' Only the captions of the two labels change here. With the alias flag on, the building
        ' and pile labels take their names from settings and add the column suffix. For example, a
        ' stored name X gives "X（カラム）". With the flag off, the fixed default names are shown.
        If us.MRC用_号棟杭番別名表記 Then
            Label4.Text = us.MRC用_号棟 & "（カラム）"
            Label6.Text = us.MRC用_杭番 & "（カラム）"
        Else
            Label4.Text = "号棟（カラム）"
            Label6.Text = "杭番（カラム）"
        End If
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' The settings are fetched again rather than held from the constructor.
        Dim us As UserSetting = UserSetting.GetObject(True)

        ' Each text is stored exactly as typed, including empty text, with no trimming or checks.
        us.印刷_データ_表記_タイトル = txt_タイトル.Text
        us.印刷_データ_表記_カラム_行番号 = txt_カラム_行番号.Text
        us.印刷_データ_表記_カラム_号棟 = txt_カラム_号棟.Text
        us.印刷_データ_表記_カラム_杭番 = txt_カラム_杭番.Text
        us.印刷_データ_表記_カラム_日付 = txt_カラム_日付.Text
        us.印刷_データ_表記_カラム_時間 = txt_カラム_時間.Text
        us.印刷_データ_表記_カラム_深度 = txt_カラム_深度.Text
        us.印刷_データ_表記_カラム_フィード速度 = txt_カラム_フィード速度.Text
        us.印刷_データ_表記_カラム_瞬時流量 = txt_カラム_瞬時流量.Text
        us.印刷_データ_表記_カラム_積算流量 = txt_カラム_積算流量.Text
        us.印刷_データ_表記_カラム_回転数 = txt_カラム_回転数.Text
        us.印刷_データ_表記_カラム_積算回転数 = txt_カラム_積算回転数.Text
        us.印刷_データ_表記_カラム_羽根切回転数 = txt_カラム_羽根切回転数.Text
        us.印刷_データ_表記_カラム_羽根切回数 = txt_カラム_羽根切回数.Text
        us.印刷_データ_表記_カラム_回転トルク = txt_カラム_回転トルク.Text
        us.印刷_データ_表記_カラム_圧入力 = txt_カラム_圧入力.Text
        us.印刷_データ_表記_カラム_換算積算流量 = txt_カラム_換算積算流量.Text
        us.印刷_データ_表記_カラム_換算積算回転数 = txt_カラム_換算積算回転数.Text
        us.印刷_データ_表記_カラム_指定範囲積算流量 = txt_カラム_指定範囲積算流量.Text
        us.印刷_データ_表記_カラム_指定範囲積算回転数 = txt_カラム_指定範囲積算回転数.Text
        us.印刷_データ_表記_カラム_区間指定積算流量 = txt_カラム_区間指定積算流量.Text
        us.印刷_データ_表記_カラム_区間指定積算回転数 = txt_カラム_区間指定積算回転数.Text

    End Sub
End Class
