' Moves user settings between the settings dialog's controls and the object returned by
' UserSetting.GetObject(True), tab by tab. Each initializeTab_ method reads that object and sets
' its tab's combos, checkboxes, radios and numeric boxes. The settingTab_ methods copy control
' state back onto the same properties. Because each method fetches the object and touches only its
' own tab, tabs can be loaded or saved in any order. Two read-only properties pass the form's
' reload and solidifier-usage change flags to the caller.
Imports System.Security.Cryptography

Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Common.Enums
Imports TELVOTOR.LanriVik.NC2IO

Imports GrapeCity.Win.ElTabelleSheet
Imports C1.Win.C1Ribbon
Imports C1.C1Excel

Partial Public Class SettingsForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Read-only view of m_needFieldReload, so code outside the form can read the flag but cannot
    ''' set it.
    ''' </summary>
    Public ReadOnly Property NeedFieldReload As Boolean
        Get
            Return m_needFieldReload
        End Get
    End Property

    ''' <summary>
    ''' Read-only view of m_change_固化材使用量, with the same read-only rule as NeedFieldReload.
    ''' </summary>
    Public ReadOnly Property Change_固化材使用量 As Boolean
        Get
            Return m_change_固化材使用量
        End Get
    End Property

#Region "初期化"

    ''' <summary>
    ''' Builds the port list from the ports the system reports at call time. The list is cleared
    ''' first, so a repeated call does not add duplicate entries. The saved port is assigned through
    ''' Text rather than by selecting an item from this list.
    ''' </summary>
    Private Sub initializeTab_使用メディア()
        ' シリアルポートにコネクトされてるポートを取得
        Dim ports As String() = IO.Ports.SerialPort.GetPortNames()

        cbo_SerialPort.Items.Clear()
        For Each port As String In ports
            cbo_SerialPort.Items.Add(port)
        Next

        Dim s As UserSetting = UserSetting.GetObject(True)

        ' シリアルポート 
        cbo_SerialPort.Text = s.SerialPort

        ' ＣＦカードを利用する
        chk_CFカードを利用する.Checked = s.CFカード利用


        chk_メモリカードを利用する.Checked = s.メモリカード利用
        ' The memory-card group is enabled or disabled to match the stored flag at load time.
        grp_メモリカード.Enabled = chk_メモリカードを利用する.Checked

        ' ファイルの頭 
        cbo_ファイルパターン.Text = s.CFファイルパターン
        cbo_区間_ファイルパターン.Text = s.CFSECファイルパターン
        cbo_階層_ファイルパターン.Text = s.CFClassファイルパターン

        ' 破損データの補正
        chk_破損データの補正.Checked = s.CF機械不具合対応


        chk_メモリ_アドレス補正.Checked = s.メモリカード読込不良補正
        chk_メモリ_常に補正.Checked = s.メモリカード全て補正
        chk_メモリ_補正不能削除.Checked = s.メモリカード補正不可データ削除

        ' 新たっちパネルデータを利用する。
        chk_新タッチパネルデータ利用.Checked = s.新USBフォーマット利用

        ' γデータ破損データの補正
        chk_γデータ_破損データの補正.Checked = s.Emdat機械不具合対応

        ' The file-pattern controls and their labels are hidden after being filled.
        ' settingTab_使用メディア still writes cbo_ファイルパターン and cbo_区間_ファイルパターン back, so the loaded
        ' values pass through unchanged.
        Label4.Visible = False
        cbo_ファイルパターン.Visible = False
        cbo_区間_ファイルパターン.Visible = False
        lbl_区間_ファイルパターン.Visible = False
        cbo_階層_ファイルパターン.Visible = False
        lbl_階層_ファイルパターン.Visible = False

    End Sub

    Private Sub initializeTab_表示()

        Dim s As UserSetting = UserSetting.GetObject(True)
        Dim cbi As ComboBoxItem(Of TabAppearance)
        Dim cbi2 As ComboBoxItem(Of Integer)

        '外観
        cbo_リボンテーマ.Items.Clear()
        cbo_リボンテーマ.Items.Add("Office2010Silver")
        cbo_リボンテーマ.Items.Add("Office2010Black")
        cbo_リボンテーマ.Items.Add("Office2010Blue")
        ' Stored theme values 0, 1 and 2 map to the three items in the order added. Any other
        ' value, for example 3, leaves no item selected, and settingTab_表示 would then store
        ' SelectedIndex -1.
        Select Case s.オプション_リボンテーマ
            Case 0 : cbo_リボンテーマ.SelectedIndex = 0
            Case 1 : cbo_リボンテーマ.SelectedIndex = 1
            Case 2 : cbo_リボンテーマ.SelectedIndex = 2
        End Select

        If s.起動時にリストアップ Then
            chk_起動時にリストアップ.Checked = True
        Else
            chk_起動時にリストアップ.Checked = False
        End If

        If s.ツールバーボタン文字 Then
            chk_ツールバーボタン文字.Checked = True
        Else
            chk_ツールバーボタン文字.Checked = False
        End If

        If s.グラデーション Then
            chk_グラデーション.Checked = True
        Else
            chk_グラデーション.Checked = False
        End If
        chk_表示_IMEの制御.Checked = s.IMEの制御

        chk_表示_日時.Checked = s.日時表示
        cbo_タブの概観.Items.Clear()
        ' Each display string is paired with a TabAppearance value. The saved value is compared
        ' after CInt of Data, so a stored integer with no matching item leaves the combo
        ' unselected.
        cbi = New ComboBoxItem(Of TabAppearance)("3D ボタン", TabAppearance.Buttons)
        cbo_タブの概観.Items.Add(cbi)
        cbi = New ComboBoxItem(Of TabAppearance)("フラットなボタン", TabAppearance.FlatButtons)
        cbo_タブの概観.Items.Add(cbi)
        cbi = New ComboBoxItem(Of TabAppearance)("標準", TabAppearance.Normal)
        cbo_タブの概観.Items.Add(cbi)
        For row As Integer = 0 To cbo_タブの概観.Items.Count - 1
            cbi = cbo_タブの概観.Items(row)
            If CInt(cbi.Data) = s.タブの概観 Then
                cbo_タブの概観.SelectedIndex = row
                Exit For
            End If
        Next

        cbo_文字の大きさ.Items.Clear()
        ' Font size is stored as 0 for standard and 1 for large. No match leaves no selection, and
        ' settingTab_表示 then skips writing 文字の大きさ.
        cbi2 = New ComboBoxItem(Of Integer)("標準", 0)
        cbo_文字の大きさ.Items.Add(cbi2)
        cbi2 = New ComboBoxItem(Of Integer)("大きい", 1)
        cbo_文字の大きさ.Items.Add(cbi2)
        For row As Integer = 0 To cbo_文字の大きさ.Items.Count - 1
            cbi2 = cbo_文字の大きさ.Items(row)
            If cbi2.Data = s.文字の大きさ Then
                cbo_文字の大きさ.SelectedIndex = row
                Exit For
            End If
        Next
        chk_表示_号棟杭番別名表示.Checked = s.MRC用_号棟杭番別名表記
        ' The alias group's visibility follows the stored flag at load, not the checkbox's later
        ' state.
        grp_表示_号棟杭番別名表示.Visible = s.MRC用_号棟杭番別名表記
        txt_表示_別名号棟.Text = s.MRC用_号棟
        txt_表示_別名杭番.Text = s.MRC用_杭番

    End Sub

    Private Sub initializeTab_DB()

    End Sub

    Private Sub initializeTab_フィルタリング()
        Dim s As UserSetting = UserSetting.GetObject(True)

        chk_フィルタリング_深度_有効.Checked = s.フィルタリング_深度_有効
        txt_フィルタリング_深度_条件.Value = s.フィルタリング_深度_条件
        ' Stored 0 checks the delete radio and 1 checks the replace radio. Any other value leaves
        ' both radios in their existing state.
        Select Case s.フィルタリング_深度_処理
            Case 0 : rdo_フィルタリング_深度_消す.Checked = True
            Case 1 : rdo_フィルタリング_深度_置換.Checked = True
        End Select
        txt_フィルタリング_深度_置換.Value = s.フィルタリング_深度_置換値

        chk_フィルタリング_フィード速度_有効.Checked = s.フィルタリング_フィード速度_有効
        txt_フィルタリング_フィード速度_条件.Value = s.フィルタリング_フィード速度_条件
        Select Case s.フィルタリング_フィード速度_処理
            Case 0 : rdo_フィルタリング_フィード速度_消す.Checked = True
            Case 1 : rdo_フィルタリング_フィード速度_置換.Checked = True
        End Select
        txt_フィルタリング_フィード速度_置換.Value = s.フィルタリング_フィード速度_置換値

        chk_フィルタリング_時間重複_有効.Checked = s.フィルタリング_時間重複_有効

        ' One Param is created per filter kind. The list shows them in the order produced by
        ' Filter.Param's own comparison during Sort, not in the order they are added.
        Dim l As New List(Of Filter.Param)
        l.Add(New Filter.Param(Filter.Kind.深度))
        l.Add(New Filter.Param(Filter.Kind.フィード速度))
        l.Add(New Filter.Param(Filter.Kind.時間重複))

        l.Sort()

        lst_フィルタリング_優先順位.Items.Clear()
        For Each p As Filter.Param In l
            lst_フィルタリング_優先順位.Items.Add(p.ToString)
        Next

    End Sub

    Private Sub initializeTab_区間表示()
        Dim s As UserSetting = UserSetting.GetObject(True)
        chk_区間_グラフ表示.Checked = s.SectionGraph_ExecutionTab

    End Sub
    Private Sub initializeTab_階層表示()
        Dim s As UserSetting = UserSetting.GetObject(True)

        ' The setting is numeric, so any nonzero value, such as 1 or -1, shows as checked.
        chk_階層_小数点位置調整.Checked = s.階層データ_実施流量_小数点位置調整 <> 0
        chk_階層_回転トルク値を1回降りるときのみの値にする.Checked = s.階層データ_計算値を1回降りるときのみの値にする

    End Sub
    Private Sub initializeTab_杭一覧()
        Dim s As UserSetting = UserSetting.GetObject(True)

        chk_杭一覧の最大値表示の除外深度設定.Checked = s.読込_除外深度_有効
        txt_杭一覧_深度開始.Value = s.読込_除外深度_開始
        txt_杭一覧_深度終了.Value = s.読込_除外深度_終了

        chk_杭一覧_号棟杭番編集可.Checked = s.杭一覧_号棟杭番編集可
        chk_杭一覧_着点最大値.Checked = s.杭最大値_着点
        chk_杭一覧_自動杭番.Checked = s.AutoPileNo

        chk_杭一覧_目標設定.Checked = s.PileCheckTargetEnabled

        chk_杭一覧_セメント比重編集.Checked = s.セメント比重_配合比_羽根枚数編集可

        chk_杭一覧_引抜除外.Checked = s.杭最大値_着底_引抜除外

        ' The items are not added here. Every item must already be a ComboBoxItem(Of Integer), or
        ' CType fails. The first item whose Data equals the stored value is selected, and no match
        ' leaves the selection as it was.
        For row As Integer = 0 To cbo_杭一覧_深度最大種類.Items.Count - 1
            If CType(cbo_杭一覧_深度最大種類.Items(row), ComboBoxItem(Of Integer)).Data = s.杭最大値_着点_タイプ Then
                cbo_杭一覧_深度最大種類.SelectedIndex = row
                Exit For
            End If
        Next
        For row As Integer = 0 To cbo_杭一覧_着底範囲.Items.Count - 1
            If CType(cbo_杭一覧_着底範囲.Items(row), ComboBoxItem(Of Integer)).Data = s.杭最大値_着底_範囲 Then
                cbo_杭一覧_着底範囲.SelectedIndex = row
                Exit For
            End If
        Next

        For row As Integer = 0 To cbo_杭一覧_断面積_小数点桁数.Items.Count - 1
            If CType(cbo_杭一覧_断面積_小数点桁数.Items(row), ComboBoxItem(Of Integer)).Data = s.印刷_総括表_断面積_小数点桁数 Then
                cbo_杭一覧_断面積_小数点桁数.SelectedIndex = row
                Exit For
            End If
        Next
        For row As Integer = 0 To cbo_杭一覧_断面積_小数点処理.Items.Count - 1
            If CType(cbo_杭一覧_断面積_小数点処理.Items(row), ComboBoxItem(Of Integer)).Data = s.印刷_総括表_断面積_小数点処理 Then
                cbo_杭一覧_断面積_小数点処理.SelectedIndex = row
                Exit For
            End If
        Next

        ' The automatic pile-number option is shown only when the application's HiddenFunctionOpen
        ' flag is set.
        Dim appInfo As App = App.GetObject()
        Me.chk_杭一覧_自動杭番.Visible = appInfo.HiddenFunctionOpen

    End Sub
    Private Sub initializeTab_共有設定()
        Dim s As UserSetting = UserSetting.GetObject(True)

        Try
            ' If the stored data source equals the default token path after token replacement and
            ' root resolution, the short token form is shown instead of the full path. Otherwise
            ' the stored path is shown as it is. Any exception during resolution is caught,
            ' leaving the text box unchanged.
            If s.toRootPath(s.replaceDirToken("|FBAllUsersDir|\EM2013DB.db")) = s.SQLite_Datasource Then
                txt_SQLite_Datasource.Text = "|FBAllUsersDir|\EM2013DB.db"
            Else
                txt_SQLite_Datasource.Text = s.SQLite_Datasource
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub initializeTab_その他()

        Dim s As UserSetting = UserSetting.GetObject(True)

        ' 羽根枚数_初期値 
        num_その他_羽根枚数.Value = s.羽根枚数_初期値

        txt_その他_セメント比重.Value = s.固化材使用量_セメント比重
        txt_その他_配合比.Value = s.固化材使用量_配合比

        chk_その他_読込時エラー無視.Checked = s.IgnoreError
        chk_更新通知.Checked = s.更新通知

        chk_その他_旧施工管理システム連携.Checked = s.旧システム連携
        chk_その他_開発者モード.Checked = s.DeveloperMode

        ' The stored update interval is matched against each item's Data in the same way as the
        ' pile-list combos.
        For row As Integer = 0 To cbo_その他_更新確認間隔.Items.Count - 1
            If CType(cbo_その他_更新確認間隔.Items(row), ComboBoxItem(Of Integer)).Data = s.更新通知間隔 Then
                cbo_その他_更新確認間隔.SelectedIndex = row
                Exit For
            End If
        Next

        Dim appInfo As App = App.GetObject
        chk_施工データ編集リアルタイムグラフ描画.Checked = s.施工データ編集リアルタイムグラフ描画
        ' The real-time graph option is loaded even when hidden. It is visible only when
        ' HiddenFunctionOpen is set.
        chk_施工データ編集リアルタイムグラフ描画.Visible = appInfo.HiddenFunctionOpen


    End Sub

#End Region

#Region "保存"

    Private Sub settingTab_使用メディア()

        ' Each assignment copies one control's state directly onto its property in the settings
        ' object.
        Dim s As UserSetting = UserSetting.GetObject(True)

        s.SerialPort = cbo_SerialPort.Text
        s.CFカード利用 = chk_CFカードを利用する.Checked
        s.メモリカード利用 = chk_メモリカードを利用する.Checked

        s.CFファイルパターン = cbo_ファイルパターン.Text
        s.CFSECファイルパターン = cbo_区間_ファイルパターン.Text
        s.CF機械不具合対応 = chk_破損データの補正.Checked

        s.メモリカード読込不良補正 = chk_メモリ_アドレス補正.Checked
        s.メモリカード全て補正 = chk_メモリ_常に補正.Checked
        s.メモリカード補正不可データ削除 = chk_メモリ_補正不能削除.Checked

        s.新USBフォーマット利用 = chk_新タッチパネルデータ利用.Checked

        s.Emdat機械不具合対応 = chk_γデータ_破損データの補正.Checked

    End Sub

    Private Sub settingTab_表示()

        Dim s As UserSetting = UserSetting.GetObject(True)

        ' The theme is stored as the raw SelectedIndex, so the item order in initializeTab_表示
        ' defines its meaning.
        s.オプション_リボンテーマ = cbo_リボンテーマ.SelectedIndex
        s.起動時にリストアップ = chk_起動時にリストアップ.Checked
        s.ツールバーボタン文字 = chk_ツールバーボタン文字.Checked
        s.グラデーション = chk_グラデーション.Checked
        s.IMEの制御 = chk_表示_IMEの制御.Checked
        s.日時表示 = chk_表示_日時.Checked

        Dim cbi As ComboBoxItem(Of TabAppearance)
        cbi = cbo_タブの概観.SelectedItem
        ' The tab appearance is written only when an item is selected. Otherwise the previously
        ' stored value is kept.
        If cbi Is Nothing = False Then
            s.タブの概観 = CInt(cbi.Data)
        End If

        Dim cbi2 As ComboBoxItem(Of Integer)
        cbi2 = cbo_文字の大きさ.SelectedItem
        If cbi2 Is Nothing = False Then
            s.文字の大きさ = cbi2.Data
        End If

        ' The alias flag and both alias strings are saved regardless of whether the alias group is
        ' visible.
        s.MRC用_号棟杭番別名表記 = chk_表示_号棟杭番別名表示.Checked
        s.MRC用_号棟 = txt_表示_別名号棟.Text
        s.MRC用_杭番 = txt_表示_別名杭番.Text

    End Sub

    Private Sub settingTab_DB()

    End Sub

#End Region

End Class
