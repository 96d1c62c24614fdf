Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Common

Partial Public Class SettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 共有設定（データベースファイル）の既定値
    ''' </summary>
    Private Const DEFAULT_SQLITE_DATASOURCE As String = "|FBAllUsersDir|\EM2013DB.db"

#Region "初期化"

    ''' <summary>
    ''' Builds the option arrays, puts them into their combo boxes, and then calls initializeTabs to
    ''' show the stored settings. The combo boxes are filled before initializeTabs runs.
    ''' </summary>
    Private Sub frm_設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 選択肢（値は UserSetting に保存する数値）
        m_更新通知間隔 = New ComboBoxItem(Of Integer)() { _
            New ComboBoxItem(Of Integer)("1日", 1), New ComboBoxItem(Of Integer)("7日", 7), _
            New ComboBoxItem(Of Integer)("10日", 10), New ComboBoxItem(Of Integer)("30日", 30)}
        ' The values are enum members stored as Integer. chk_CheckedChanged compares Data with
        ' 着底範囲の最大値 to decide whether the landing-range controls are enabled.
        m_杭一覧_深度最大種類 = New ComboBoxItem(Of Integer)() { _
            New ComboBoxItem(Of Integer)("最大値", UserSettingPileMaxAtMaxDepthType.最大値), _
            New ComboBoxItem(Of Integer)("最初の深度の時の値", UserSettingPileMaxAtMaxDepthType.最初の深度の時の値), _
            New ComboBoxItem(Of Integer)("着底範囲の最大値", UserSettingPileMaxAtMaxDepthType.着底範囲の最大値)}
        ' 着底範囲は cm（最大深度からこの範囲の値を使う）
        m_杭一覧_着底判定範囲 = New ComboBoxItem(Of Integer)() { _
            New ComboBoxItem(Of Integer)("10cm", 10), New ComboBoxItem(Of Integer)("20cm", 20), _
            New ComboBoxItem(Of Integer)("30cm", 30), New ComboBoxItem(Of Integer)("50cm", 50), _
            New ComboBoxItem(Of Integer)("100cm", 100)}
        ' The chosen digit count is saved to 印刷_総括表_断面積_小数点桁数 by settingTab_杭一覧.
        m_杭一覧_断面積_小数点桁数 = New ComboBoxItem(Of Integer)() { _
            New ComboBoxItem(Of Integer)("3桁", 3), New ComboBoxItem(Of Integer)("4桁", 4)}
        ' RenderUtil.repFix3Decimal / repFix4Decimal の処理番号
        m_杭一覧_断面積_小数点処理 = New ComboBoxItem(Of Integer)() { _
            New ComboBoxItem(Of Integer)("切り捨て", 0), New ComboBoxItem(Of Integer)("切り上げ", 1), _
            New ComboBoxItem(Of Integer)("四捨五入", 2)}

        setItems(cbo_その他_更新確認間隔, m_更新通知間隔)
        setItems(cbo_杭一覧_深度最大種類, m_杭一覧_深度最大種類)
        setItems(cbo_杭一覧_着底範囲, m_杭一覧_着底判定範囲)
        setItems(cbo_杭一覧_断面積_小数点桁数, m_杭一覧_断面積_小数点桁数)
        setItems(cbo_杭一覧_断面積_小数点処理, m_杭一覧_断面積_小数点処理)

        initializeTabs()
    End Sub

    ''' <summary>
    ''' The items are cleared first, so filling the same box again replaces the list instead of
    ''' adding to it.
    ''' </summary>
    Private Sub setItems(ByVal cbo As ComboBox, ByVal items As ComboBoxItem(Of Integer)())
        cbo.Items.Clear()
        ' The ComboBoxItem objects are the items themselves, so the save methods can read
        ' SelectedItem back as a ComboBoxItem(Of Integer) and take its Data.
        cbo.Items.AddRange(items)
    End Sub

    ''' <summary>
    ''' 全タブを UserSetting から表示する（表示で立ったフラグは戻す）
    ''' </summary>
    Private Sub initializeTabs()
        initializeTab_使用メディア()
        initializeTab_表示()
        initializeTab_DB()
        initializeTab_フィルタリング()
        initializeTab_区間表示()
        initializeTab_階層表示()
        initializeTab_杭一覧()
        initializeTab_共有設定()
        initializeTab_その他()
        ' Called with Nothing arguments to match the enabled and visible state of the groups to
        ' the values just loaded. The handler reads only control state.
        chk_CheckedChanged(Nothing, Nothing)

        ' Loading values into the controls raises their change events, which set these flags. They
        ' are cleared only after every tab is loaded; clearing them earlier would let a later tab
        ' set them again.
        m_needRestart = False
        m_needFieldReload = False
        m_change_固化材使用量 = False
    End Sub

#End Region

#Region "保存"

    Private Sub settingTab_フィルタリング()
        ' Each settingTab method writes into the shared UserSetting instance. Nothing is written
        ' to storage until btn_OK_Click calls Save.
        Dim s As UserSetting = UserSetting.GetObject(True)

        s.フィルタリング_深度_有効 = chk_フィルタリング_深度_有効.Checked
        s.フィルタリング_深度_条件 = txt_フィルタリング_深度_条件.Value
        ' The value becomes 置き換え only when the replace radio is checked. Otherwise it becomes 消す.
        s.フィルタリング_深度_処理 = If(rdo_フィルタリング_深度_置換.Checked, Filter.AfterProcess.置き換え, Filter.AfterProcess.消す)
        s.フィルタリング_深度_置換値 = txt_フィルタリング_深度_置換.Value

        s.フィルタリング_フィード速度_有効 = chk_フィルタリング_フィード速度_有効.Checked
        s.フィルタリング_フィード速度_条件 = txt_フィルタリング_フィード速度_条件.Value
        s.フィルタリング_フィード速度_処理 = If(rdo_フィルタリング_フィード速度_置換.Checked, Filter.AfterProcess.置き換え, Filter.AfterProcess.消す)
        s.フィルタリング_フィード速度_置換値 = txt_フィルタリング_フィード速度_置換.Value

        s.フィルタリング_時間重複_有効 = chk_フィルタリング_時間重複_有効.Checked

        ' 優先順位は一覧の並び順（項目は Filter.Param のラベル＝Kind の名前）
        For i As Integer = 0 To lst_フィルタリング_優先順位.Items.Count - 1
            Select Case lst_フィルタリング_優先順位.Items(i).ToString
                Case Filter.Kind.深度.ToString : s.フィルタリング_深度_優先順位 = i
                Case Filter.Kind.フィード速度.ToString : s.フィルタリング_フィード速度_優先順位 = i
                Case Filter.Kind.時間重複.ToString : s.フィルタリング_時間重複_優先順位 = i
            End Select
        Next
    End Sub

    Private Sub settingTab_区間表示()
        Dim s As UserSetting = UserSetting.GetObject(True)
        s.SectionGraph_ExecutionTab = chk_区間_グラフ表示.Checked
    End Sub

    Private Sub settingTab_階層表示()
        Dim s As UserSetting = UserSetting.GetObject(True)
        ' The checkbox is stored as 1 when checked and 0 when not.
        s.階層データ_実施流量_小数点位置調整 = If(chk_階層_小数点位置調整.Checked, 1, 0)
        s.階層データ_計算値を1回降りるときのみの値にする = chk_階層_回転トルク値を1回降りるときのみの値にする.Checked
    End Sub

    Private Sub settingTab_杭一覧()
        Dim s As UserSetting = UserSetting.GetObject(True)

        s.読込_除外深度_有効 = chk_杭一覧の最大値表示の除外深度設定.Checked
        s.読込_除外深度_開始 = txt_杭一覧_深度開始.Value
        s.読込_除外深度_終了 = txt_杭一覧_深度終了.Value

        s.杭一覧_号棟杭番編集可 = chk_杭一覧_号棟杭番編集可.Checked
        s.杭最大値_着点 = chk_杭一覧_着点最大値.Checked
        s.AutoPileNo = chk_杭一覧_自動杭番.Checked
        s.PileCheckTargetEnabled = chk_杭一覧_目標設定.Checked
        s.セメント比重_配合比_羽根枚数編集可 = chk_杭一覧_セメント比重編集.Checked
        s.杭最大値_着底_引抜除外 = chk_杭一覧_引抜除外.Checked

        ' 未選択なら保存値のまま
        Dim cbi As ComboBoxItem(Of Integer)
        cbi = cbo_杭一覧_深度最大種類.SelectedItem
        If cbi IsNot Nothing Then s.杭最大値_着点_タイプ = cbi.Data
        cbi = cbo_杭一覧_着底範囲.SelectedItem
        If cbi IsNot Nothing Then s.杭最大値_着底_範囲 = cbi.Data
        cbi = cbo_杭一覧_断面積_小数点桁数.SelectedItem
        If cbi IsNot Nothing Then s.印刷_総括表_断面積_小数点桁数 = cbi.Data
        cbi = cbo_杭一覧_断面積_小数点処理.SelectedItem
        If cbi IsNot Nothing Then s.印刷_総括表_断面積_小数点処理 = cbi.Data
    End Sub

    Private Sub settingTab_共有設定()
        Dim s As UserSetting = UserSetting.GetObject(True)
        ' 画面はトークン表記のことがあるので、展開したフルパスで持つ（UserSetting.loadFromPair と同じ）
        s.SQLite_Datasource = s.toRootPath(s.replaceDirToken(txt_SQLite_Datasource.Text.Trim))
    End Sub

    Private Sub settingTab_その他()
        Dim s As UserSetting = UserSetting.GetObject(True)

        s.羽根枚数_初期値 = CInt(num_その他_羽根枚数.Value)

        ' The comparison must come before the two assignments below, because after them the values
        ' would always match. The flag is only ever set here, so it stays True once any change was
        ' seen since initializeTabs.
        If s.固化材使用量_セメント比重 <> txt_その他_セメント比重.Value OrElse s.固化材使用量_配合比 <> txt_その他_配合比.Value Then
            m_change_固化材使用量 = True
        End If
        s.固化材使用量_セメント比重 = txt_その他_セメント比重.Value
        s.固化材使用量_配合比 = txt_その他_配合比.Value

        s.IgnoreError = chk_その他_読込時エラー無視.Checked
        s.更新通知 = chk_更新通知.Checked
        s.旧システム連携 = chk_その他_旧施工管理システム連携.Checked
        s.DeveloperMode = chk_その他_開発者モード.Checked

        ' With no interval selected, the stored interval is kept.
        Dim cbi As ComboBoxItem(Of Integer) = cbo_その他_更新確認間隔.SelectedItem
        If cbi IsNot Nothing Then s.更新通知間隔 = cbi.Data

        s.施工データ編集リアルタイムグラフ描画 = chk_施工データ編集リアルタイムグラフ描画.Checked
    End Sub

#End Region

#Region "ボタン"

    ''' <summary>
    ''' 入力の誤り（メッセージのキー）。誤りが無ければ Nothing
    ''' </summary>
    Private Function inputError() As String
        ' At least one input device must be enabled. The returned key is turned into a message by
        ' ResMessage in btn_OK_Click.
        If Not (chk_CFカードを利用する.Checked OrElse chk_メモリカードを利用する.Checked OrElse chk_新タッチパネルデータ利用.Checked) Then
            Return "設定_読込デバイス未選択"
        End If
        ' A path made only of spaces counts as empty.
        If txt_SQLite_Datasource.Text.Trim.Length = 0 Then Return "設定_共有設定_空白"
        Return Nothing
    End Function

    ''' <summary>
    ''' Mono では OK の DialogResult で Click より先に閉じ始めるので、入力に誤りがあれば閉じない（知らせるのは btn_OK_Click）
    ''' </summary>
    Private Sub frm_設定_FormClosing(ByVal sender As System.Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.DialogResult = Windows.Forms.DialogResult.OK AndAlso inputError() IsNot Nothing Then e.Cancel = True
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Dim res As ResMessage = ResMessage.GetObject()

        ' 入力に誤りがあれば閉じずにそのタブを開く
        Dim err As String = inputError()
        If err IsNot Nothing Then
            ExtMessageBox.Show(res.GetMessage(err), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Only the empty-path key opens the DB tab. Every other key opens the media tab.
            tbc_Main.SelectedTab = If(err = "設定_共有設定_空白", tab_DB設定, tab_使用メディア)
            ' Setting the result to None keeps the form open after the OK button's own dialog
            ' result.
            Me.DialogResult = Windows.Forms.DialogResult.None
            Return
        End If

        ' The controls are written into the setting only after validation passes. Save then stores
        ' the full set at once.
        settingTab_使用メディア()
        settingTab_表示()
        settingTab_DB()
        settingTab_フィルタリング()
        settingTab_区間表示()
        settingTab_階層表示()
        settingTab_杭一覧()
        settingTab_共有設定()
        settingTab_その他()

        UserSetting.GetObject(True).Save()

        ' m_needRestart is set by control changes since the last initializeTabs, or by an import
        ' or a reset.
        If m_needRestart Then
            ExtMessageBox.Show(res.GetMessage("設定_再起動必要"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btn_エクスポート_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_エクスポート.Click
        If sfd_export.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The export holds the setting as it is in memory. Control edits not yet applied with
            ' OK are not written into it first.
            UserSetting.GetObject(True).Save(sfd_export.FileName)
        End If
    End Sub

    Private Sub btn_インポート_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_インポート.Click
        If ofd_import.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Load returns False on failure, and then nothing changes. On success the controls are
            ' reloaded and both flags are set afterwards, because initializeTabs clears them.
            If UserSetting.GetObject(True).Load(ofd_import.FileName) Then
                initializeTabs()
                m_needRestart = True
                m_needFieldReload = True
            End If
        End If
    End Sub

    Private Sub btn_初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_初期化.Click
        If ExtMessageBox.Show(ResMessage.GetObject().GetMessage("設定_初期化確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If
        ' 全ての設定を既定値に戻す。データベースの場所は共有設定の初期化で戻す
        Dim s As New UserSetting
        ' The new default instance takes over the current database path. ReplaceInstance then
        ' makes it the shared instance that GetObject returns.
        s.SQLite_Datasource = UserSetting.GetObject(True).SQLite_Datasource
        UserSetting.ReplaceInstance(s)
        initializeTabs()
        ' The flags are set after initializeTabs, because initializeTabs clears them.
        m_needRestart = True
        m_needFieldReload = True
    End Sub

    Private Sub btn_SQLite_Datasource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SQLite_Datasource.Click
        Dim s As UserSetting = UserSetting.GetObject(True)
        Try
            ' The text is expanded the same way settingTab_共有設定 does it, so the dialog opens at
            ' the folder the saved setting would point to.
            Dim path As String = s.toRootPath(s.replaceDirToken(txt_SQLite_Datasource.Text.Trim))
            ' The dialog is preset only when that folder exists. An invalid path throws, the
            ' exception is ignored, and the dialog opens with its previous values.
            If IO.Directory.Exists(IO.Path.GetDirectoryName(path)) Then
                ofd_SQLite_Datasource.InitialDirectory = IO.Path.GetDirectoryName(path)
                ofd_SQLite_Datasource.FileName = IO.Path.GetFileName(path)
            End If
        Catch ex As Exception
        End Try
        If ofd_SQLite_Datasource.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Replacing the text raises TextChanged, which sets m_needRestart.
            txt_SQLite_Datasource.Text = ofd_SQLite_Datasource.FileName
        End If
    End Sub

    Private Sub btn_共有設定_ファイルの場所を開く_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_共有設定_ファイルの場所を開く.Click
        Dim s As UserSetting = UserSetting.GetObject(True)
        Try
            ' データベースファイルのあるフォルダをエクスプローラで開く
            Dim folder As String = IO.Path.GetDirectoryName(s.toRootPath(s.replaceDirToken(txt_SQLite_Datasource.Text.Trim)))
            ' Starting a process on a folder path opens that folder in the shell. Any failure,
            ' including bad path text, is shown as an error.
            System.Diagnostics.Process.Start(folder)
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btn_共有設定_初期化_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_共有設定_初期化.Click
        If ExtMessageBox.Show(ResMessage.GetObject().GetMessage("設定_共有設定_初期化"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Only the text box is reset. The token path is expanded and stored when OK runs
            ' settingTab_共有設定.
            txt_SQLite_Datasource.Text = DEFAULT_SQLITE_DATASOURCE
        End If
    End Sub

    Private Sub btn_フィルタリング_優先順位_上_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_フィルタリング_優先順位_上.Click
        moveFilterPriority(-1)
    End Sub

    Private Sub btn_フィルタリング_優先順位_下_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_フィルタリング_優先順位_下.Click
        moveFilterPriority(1)
    End Sub

    ''' <summary>
    ''' 選択中のフィルタを一覧の上(-1)・下(+1)へ１つ動かす（端ならそのまま）
    ''' </summary>
    Private Sub moveFilterPriority(ByVal offset As Integer)
        Dim idx As Integer = lst_フィルタリング_優先順位.SelectedIndex
        Dim dst As Integer = idx + offset
        ' A move is ignored when nothing is selected or the target is out of range. For example,
        ' with 3 items, moving item 0 up gives a target of -1, and moving item 2 down gives 3.
        If idx < 0 OrElse dst < 0 OrElse dst >= lst_フィルタリング_優先順位.Items.Count Then Return
        Dim item As Object = lst_フィルタリング_優先順位.Items(idx)
        lst_フィルタリング_優先順位.Items.RemoveAt(idx)
        lst_フィルタリング_優先順位.Items.Insert(dst, item)
        ' The moved item is selected again, so repeated clicks keep moving the same filter.
        lst_フィルタリング_優先順位.SelectedIndex = dst
    End Sub

    Private Sub btn_接続ポート検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_接続ポート検索.Click
        Dim frm As New RS232AutoPortSearchForm
        ' A cancelled dialog or an empty port changes nothing. A port not in the list is added
        ' first so that it can be selected.
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso frm.SelectedPort.Length > 0 Then
            If Not cbo_SerialPort.Items.Contains(frm.SelectedPort) Then
                cbo_SerialPort.Items.Add(frm.SelectedPort)
            End If
            cbo_SerialPort.SelectedItem = frm.SelectedPort
        End If
    End Sub

#End Region

#Region "入力の連動"

    ''' <summary>
    ''' チェックボックス（と深度最大種類）が受け持つ項目の有効・表示を合わせる
    ''' </summary>
    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        chk_CFカードを利用する.CheckedChanged, chk_メモリカードを利用する.CheckedChanged, chk_メモリ_アドレス補正.CheckedChanged,
        chk_新タッチパネルデータ利用.CheckedChanged, chk_表示_号棟杭番別名表示.CheckedChanged,
        chk_フィルタリング_深度_有効.CheckedChanged, chk_フィルタリング_フィード速度_有効.CheckedChanged,
        chk_杭一覧の最大値表示の除外深度設定.CheckedChanged, chk_杭一覧_着点最大値.CheckedChanged,
        cbo_杭一覧_深度最大種類.SelectedIndexChanged, chk_更新通知.CheckedChanged

        grp_CFカード.Enabled = chk_CFカードを利用する.Checked
        grp_メモリカード.Enabled = chk_メモリカードを利用する.Checked
        grp_メモリ_アドレス補正.Enabled = chk_メモリ_アドレス補正.Checked
        grp_γデータ.Enabled = chk_新タッチパネルデータ利用.Checked
        grp_表示_号棟杭番別名表示.Visible = chk_表示_号棟杭番別名表示.Checked
        grp_フィルタリング_深度.Enabled = chk_フィルタリング_深度_有効.Checked
        grp_フィルタリング_フィード速度.Enabled = chk_フィルタリング_フィード速度_有効.Checked
        grp_杭一覧の最大値表示の除外深度設定.Enabled = chk_杭一覧の最大値表示の除外深度設定.Checked

        ' 着底範囲と引抜除外は「着底範囲の最大値」のときだけ使う
        Dim cbi As ComboBoxItem(Of Integer) = cbo_杭一覧_深度最大種類.SelectedItem
        ' 着底 is True only when 着点最大値 is checked and the type is 着底範囲の最大値. For example, checked
        ' with 最大値 disables the range box and 引抜除外.
        Dim 着底 As Boolean = chk_杭一覧_着点最大値.Checked AndAlso cbi IsNot Nothing AndAlso _
                              cbi.Data = UserSettingPileMaxAtMaxDepthType.着底範囲の最大値
        cbo_杭一覧_深度最大種類.Enabled = chk_杭一覧_着点最大値.Checked
        lbl_着底範囲.Enabled = 着底
        cbo_杭一覧_着底範囲.Enabled = 着底
        chk_杭一覧_引抜除外.Enabled = 着底

        ' The update interval can be chosen only while update notification is on.
        cbo_その他_更新確認間隔.Enabled = chk_更新通知.Checked
    End Sub

    ''' <summary>
    ''' 起動時にだけ反映される設定（メイン画面の初期化・App）の変更
    ''' </summary>
    Private Sub needRestart_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        chk_CFカードを利用する.CheckedChanged, chk_メモリカードを利用する.CheckedChanged, chk_新タッチパネルデータ利用.CheckedChanged,
        cbo_文字の大きさ.SelectedIndexChanged, cbo_タブの概観.SelectedIndexChanged,
        chk_グラデーション.CheckedChanged, chk_ツールバーボタン文字.CheckedChanged, chk_表示_IMEの制御.CheckedChanged,
        chk_起動時にリストアップ.CheckedChanged, chk_その他_開発者モード.CheckedChanged, txt_SQLite_Datasource.TextChanged
        ' The flag is never cleared here. Changing a value and changing it back still asks for a
        ' restart; only initializeTabs clears it.
        m_needRestart = True
    End Sub

    ''' <summary>
    ''' 杭一覧（最大値・号棟杭番の表記・区間グラフ）の表示が変わる設定の変更
    ''' </summary>
    Private Sub needFieldReload_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        chk_杭一覧の最大値表示の除外深度設定.CheckedChanged, chk_杭一覧_着点最大値.CheckedChanged,
        cbo_杭一覧_深度最大種類.SelectedIndexChanged, cbo_杭一覧_着底範囲.SelectedIndexChanged, chk_杭一覧_引抜除外.CheckedChanged,
        chk_表示_号棟杭番別名表示.CheckedChanged, txt_表示_別名号棟.TextChanged, txt_表示_別名杭番.TextChanged,
        chk_区間_グラフ表示.CheckedChanged
        ' Like m_needRestart, this flag is cleared only by initializeTabs.
        m_needFieldReload = True
    End Sub

    ''' <summary>
    ''' 選んだリボンテーマを開いているメイン画面にすぐ映す。保存は OK のときで、閉じるとメイン画面は保存された色に合わせ直す。
    ''' </summary>
    Private Sub cbo_リボンテーマ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_リボンテーマ.SelectedIndexChanged
        ' The theme goes to the first open MainForm, with the combo index as the theme number.
        ' Nothing happens when no MainForm is open.
        Dim main As MainForm = Application.OpenForms.OfType(Of MainForm)().FirstOrDefault()
        If main IsNot Nothing Then main.RibonForm_ColorSet(cbo_リボンテーマ.SelectedIndex)
    End Sub

#End Region

End Class
