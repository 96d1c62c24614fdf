' Lets the user edit the title and column captions stored in the shared settings object as
' 印刷_杭一覧_表記 properties. The constructor fills each text box from those properties, and the OK
' handler writes the boxes back to the same object.
Imports TELVOTOR
Imports TELVOTOR.Constants

Public Class PrintPileListColHeaderForm

    Public Sub New()

        ' フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        With UserSetting.GetObject(True)
            ' Each box maps to exactly one property, and the OK handler uses the same mapping in
            ' reverse.
            txt_タイトル.Text = .印刷_杭一覧_表記_タイトル
            txt_カラム_行番号.Text = .印刷_杭一覧_表記_カラム_行番号
            txt_カラム_日付.Text = .印刷_杭一覧_表記_カラム_日付
            txt_カラム_開始時間.Text = .印刷_杭一覧_表記_カラム_開始時間
            txt_カラム_終了時間.Text = .印刷_杭一覧_表記_カラム_終了時間
            txt_カラム_号棟.Text = .印刷_杭一覧_表記_カラム_号棟
            txt_カラム_杭番.Text = .印刷_杭一覧_表記_カラム_杭番
            txt_カラム_最大深度.Text = .印刷_杭一覧_表記_カラム_最大深度
            txt_カラム_積算流量.Text = .印刷_杭一覧_表記_カラム_積算流量
            txt_カラム_積算回転数.Text = .印刷_杭一覧_表記_カラム_積算回転数
            txt_カラム_回転トルク.Text = .印刷_杭一覧_表記_カラム_回転トルク
            txt_カラム_圧入力.Text = .印刷_杭一覧_表記_カラム_圧入力
            txt_カラム_固化材使用量.Text = .印刷_杭一覧_表記_カラム_固化材使用量

            ' When the alias flag is set, the two labels show the configured alias names. Only the
            ' label text changes; the 号棟 and 杭番 boxes still bind to the same properties.
            If .MRC用_号棟杭番別名表記 = True Then
                Label6.Text = .MRC用_号棟 & "（カラム）"
                Label7.Text = .MRC用_杭番 & "（カラム）"
            Else
                Label6.Text = "号棟（カラム）"
                Label7.Text = "杭番（カラム）"
            End If

        End With

    End Sub


    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click

        With UserSetting.GetObject(True)
            ' Assigns the text as typed, so an empty box stores an empty caption.
            .印刷_杭一覧_表記_タイトル = txt_タイトル.Text
            .印刷_杭一覧_表記_カラム_行番号 = txt_カラム_行番号.Text
            .印刷_杭一覧_表記_カラム_日付 = txt_カラム_日付.Text
            .印刷_杭一覧_表記_カラム_開始時間 = txt_カラム_開始時間.Text
            .印刷_杭一覧_表記_カラム_終了時間 = txt_カラム_終了時間.Text
            .印刷_杭一覧_表記_カラム_号棟 = txt_カラム_号棟.Text
            .印刷_杭一覧_表記_カラム_杭番 = txt_カラム_杭番.Text
            .印刷_杭一覧_表記_カラム_最大深度 = txt_カラム_最大深度.Text
            .印刷_杭一覧_表記_カラム_積算流量 = txt_カラム_積算流量.Text
            .印刷_杭一覧_表記_カラム_積算回転数 = txt_カラム_積算回転数.Text
            .印刷_杭一覧_表記_カラム_回転トルク = txt_カラム_回転トルク.Text
            .印刷_杭一覧_表記_カラム_圧入力 = txt_カラム_圧入力.Text
            .印刷_杭一覧_表記_カラム_固化材使用量 = txt_カラム_固化材使用量.Text
        End With

    End Sub

End Class
