' Loads the saved user settings into a settings dialog when it opens, with one tab each for data,
' the construction graph, the section graph and the layer graph. Callers open it through the
' ShowDialog overload. That overload stores the open mode and the electric-current flag in fields
' before the base ShowDialog runs. The Load handler then fills every tab from
' UserSetting.GetObject(True) and finally selects the tab named by the open mode. The construction
' graph tab also reads GraphScaleMax to build the candidate lists for its maximum-value combos. It
' reads m_withElectricCurrent to choose whether the torque controls or the current controls are
' shown.
Option Strict Off
Option Explicit On

Imports TELVOTOR.Pile.My.Resources

Imports TELVOTOR.Forms
Imports TELVOTOR.Printing
Imports TELVOTOR.Properties
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.Linq.PileObjectModel
Imports TELVOTOR.Util
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Common.ElTabelle

Imports GrapeCity.Win
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Backup.ElTabelle

Imports TELVOTOR.Common

Partial Public Class PileRepSettingsForm
    Inherits System.Windows.Forms.Form

#Region "グラフタブ"
    ''' <summary>
    ''' Copies the construction graph settings into the tab's controls. Each measured series repeats
    ''' the same block: axis-label font on its button, the plot flag, display and print colours on
    ''' label backgrounds, line width, the line-style combo, and the maximum-value combo. After that
    ''' comes the flag for printing the maximum. Adding a series means adding a block like this and
    ''' its matching UserSetting members.
    ''' </summary>
    Private Sub initializeTab_グラフ()
        Dim theUSet As UserSetting = UserSetting.GetObject(True)
        With theUSet
            ' None of these Select Case blocks has a Case Else. A stored value that matches
            ' neither member leaves both radio buttons as the designer set them.
            Select Case .グラフ_種類
                Case UserSetting.グラフ種類t.集約
                    rdo_施工グラフ_集約表示.Checked = True
                Case UserSetting.グラフ種類t.個別
                    rdo_施工グラフ_個別表示.Checked = True
            End Select
            Select Case .グラフ_施工日時
                Case UserSetting.グラフ施工日時t.時間も
                    rdo_施工グラフ_日付と時間.Checked = True
                Case UserSetting.グラフ施工日時t.施工日のみ
                    rdo_施工グラフ_日付のみ.Checked = True
            End Select
            Select Case .グラフ_パラメータ
                Case UserSetting.グラフパラメータt.時間
                    rdo_施工グラフ_対時間.Checked = True
                Case UserSetting.グラフパラメータt.深度
                    rdo_施工グラフ_対深度.Checked = True
            End Select

            chk_施工グラフ_現場.Checked = .印刷_グラフ_現場
            chk_施工グラフ_担当.Checked = .印刷_グラフ_担当
            chk_施工グラフ_号棟.Checked = .印刷_グラフ_号棟
            chk_施工グラフ_杭番.Checked = .印刷_グラフ_杭番
            chk_施工グラフ_施工日時.Checked = .印刷_グラフ_施工日時
            chk_施工グラフ_施工時間.Checked = .印刷_グラフ_施工時間
            chk_施工グラフ_ヘッダーゼロ埋め.Checked = .グラフ_ヘッダー_ゼロフィル

            chk_施工グラフ_フッター_最大深度.Checked = .印刷_グラフ_フッター_最大深度
            chk_施工グラフ_フッター_積算流量.Checked = .印刷_グラフ_フッター_積算流量
            chk_施工グラフ_フッター_最大トルク.Checked = .印刷_グラフ_フッター_最大トルク

            btn_施工グラフ_フォント_ヘッダー.Font = theUSet.グラフ_フォント_ヘッダー
            btn_施工グラフ_フォント_フッター.Font = theUSet.グラフ_フォント_フッター
            btn_施工グラフ_フォント_線色説明.Font = theUSet.グラフ_フォント_線色説明
            btn_施工グラフ_フォント_パラメータ軸.Font = theUSet.グラフ_フォント_パラメータ軸ラベル
            lbl_施工グラフ_背景色.BackColor = .表示色_背景
            chk_施工グラフ_グリッド描画.Checked = .印刷_グラフ_座標グリッド描画
            chk_施工グラフ_区間データも.Checked = .印刷_グラフ_区間データも描画

            ' The shared helper receives the combo and the stored tension so the dialog shows the
            ' current value. The same pattern holds for the line-style and decimal-digit helpers
            ' below.
            initializeCombo_折れ線テンション(cbo_施工グラフ_折れ線テンション, .グラフ_折れ線_テンション)

            ' Read once and reused by every series. Each series passes its own GraphScaleMax
            ' property to build its maximum-value list. setValueCombo_最大値 is then called with the
            ' stored maximum, so the stored value is applied only after the list is filled.
            Dim theGSM As GraphScaleMax = GraphScaleMax.GetObject(True)

            btn_施工グラフ_フォント_深度.Font = theUSet.グラフ_フォント_深度軸ラベル
            chk_施工グラフ_深度.Checked = .グラフ_深度
            lbl_施工グラフ_表示色_深度.BackColor = .表示色_深度
            lbl_施工グラフ_印刷色_深度.BackColor = .印刷色_深度
            txt_施工グラフ_線幅_深度.Value = .線幅_深度
            initializeCombo_線種(cbo_施工グラフ_線種_深度, .線種_深度)
            initializeValueCombo_最大値(cbo_施工グラフ_最大値_深度, theGSM.Depth)
            setValueCombo_最大値(cbo_施工グラフ_最大値_深度, .グラフ_最大値_深度)
            chk_施工グラフ_最大値_深度.Checked = .グラフ_最大値表示_深度

            btn_施工グラフ_フォント_フィード速度.Font = theUSet.グラフ_フォント_フィード速度軸ラベル
            chk_施工グラフ_フィード速度.Checked = .グラフ_フィード速度
            lbl_施工グラフ_表示色_フィード速度.BackColor = .表示色_フィード速度
            lbl_施工グラフ_印刷色_フィード速度.BackColor = .印刷色_フィード速度
            txt_施工グラフ_線幅_フィード速度.Value = .線幅_フィード速度
            initializeCombo_線種(cbo_施工グラフ_線種_フィード速度, .線種_フィード速度)
            initializeValueCombo_最大値(cbo_施工グラフ_最大値_フィード速度, theGSM.SpeedOfFeed)
            setValueCombo_最大値(cbo_施工グラフ_最大値_フィード速度, .グラフ_最大値_フィード速度)
            chk_施工グラフ_最大値_フィード速度.Checked = .グラフ_最大値表示_フィード速度

            btn_施工グラフ_フォント_瞬時流量.Font = theUSet.グラフ_フォント_瞬時流量軸ラベル
            chk_施工グラフ_瞬時流量.Checked = .グラフ_瞬時流量
            lbl_施工グラフ_表示色_瞬時流量.BackColor = .表示色_瞬時流量
            lbl_施工グラフ_印刷色_瞬時流量.BackColor = .印刷色_瞬時流量
            txt_施工グラフ_線幅_瞬時流量.Value = .線幅_瞬時流量
            initializeCombo_線種(cbo_施工グラフ_線種_瞬時流量, .線種_瞬時流量)
            initializeValueCombo_最大値(cbo_施工グラフ_最大値_瞬時流量, theGSM.InstantFlow)
            setValueCombo_最大値(cbo_施工グラフ_最大値_瞬時流量, .グラフ_最大値_瞬時流量)
            chk_施工グラフ_最大値_瞬時流量.Checked = .グラフ_最大値表示_瞬時流量

            btn_施工グラフ_フォント_積算流量.Font = theUSet.グラフ_フォント_積算流量軸ラベル
            chk_施工グラフ_積算流量.Checked = .グラフ_積算流量
            lbl_施工グラフ_表示色_積算流量.BackColor = .表示色_積算流量
            lbl_施工グラフ_印刷色_積算流量.BackColor = .印刷色_積算流量
            txt_施工グラフ_線幅_積算流量.Value = .線幅_積算流量
            initializeCombo_線種(cbo_施工グラフ_線種_積算流量, .線種_積算流量)
            initializeValueCombo_最大値(cbo_施工グラフ_最大値_積算流量, theGSM.SumFlow)
            setValueCombo_最大値(cbo_施工グラフ_最大値_積算流量, .グラフ_最大値_積算流量)
            chk_施工グラフ_最大値_積算流量.Checked = .グラフ_最大値表示_積算流量

            btn_施工グラフ_フォント_回転数.Font = theUSet.グラフ_フォント_回転数軸ラベル
            chk_施工グラフ_回転数.Checked = .グラフ_回転数
            lbl_施工グラフ_表示色_回転数.BackColor = .表示色_回転数
            lbl_施工グラフ_印刷色_回転数.BackColor = .印刷色_回転数
            txt_施工グラフ_線幅_回転数.Value = .線幅_回転数
            initializeCombo_線種(cbo_施工グラフ_線種_回転数, .線種_回転数)
            initializeValueCombo_最大値(cbo_施工グラフ_最大値_回転数, theGSM.Rotate)
            setValueCombo_最大値(cbo_施工グラフ_最大値_回転数, .グラフ_最大値_回転数)
            chk_施工グラフ_最大値_回転数.Checked = .グラフ_最大値表示_回転数

            btn_施工グラフ_フォント_積算回転数.Font = theUSet.グラフ_フォント_積算回転数軸ラベル
            chk_施工グラフ_積算回転数.Checked = .グラフ_積算回転数
            lbl_施工グラフ_表示色_積算回転数.BackColor = .表示色_積算回転数
            lbl_施工グラフ_印刷色_積算回転数.BackColor = .印刷色_積算回転数
            txt_施工グラフ_線幅_積算回転数.Value = .線幅_積算回転数
            initializeCombo_線種(cbo_施工グラフ_線種_積算回転数, .線種_積算回転数)
            initializeValueCombo_最大値(cbo_施工グラフ_最大値_積算回転数, theGSM.SumRotate)
            setValueCombo_最大値(cbo_施工グラフ_最大値_積算回転数, .グラフ_最大値_積算回転数)
            chk_施工グラフ_最大値_積算回転数.Checked = .グラフ_最大値表示_積算回転数

            btn_施工グラフ_フォント_回転トルク.Font = theUSet.グラフ_フォント_回転トルク軸ラベル
            chk_施工グラフ_回転トルク.Checked = .グラフ_回転トルク
            lbl_施工グラフ_表示色_回転トルク.BackColor = .表示色_回転トルク
            lbl_施工グラフ_印刷色_回転トルク.BackColor = .印刷色_回転トルク
            txt_施工グラフ_線幅_回転トルク.Value = .線幅_回転トルク
            initializeCombo_線種(cbo_施工グラフ_線種_回転トルク, .線種_回転トルク)
            initializeValueCombo_最大値(cbo_施工グラフ_最大値_回転トルク, theGSM.Torque)
            setValueCombo_最大値(cbo_施工グラフ_最大値_回転トルク, .グラフ_最大値_回転トルク)
            chk_施工グラフ_最大値_回転トルク.Checked = .グラフ_最大値表示_回転トルク
            '電流表示ありならトルク表示を隠す
            chk_施工グラフ_回転トルク.Visible = Not m_withElectricCurrent
            grp_施工グラフ_回転トルク.Visible = Not m_withElectricCurrent

            btn_施工グラフ_フォント_電流.Font = theUSet.グラフ_フォント_電流軸ラベル
            chk_施工グラフ_電流.Checked = .グラフ_電流
            lbl_施工グラフ_表示色_電流.BackColor = .表示色_電流
            lbl_施工グラフ_印刷色_電流.BackColor = .印刷色_電流
            txt_施工グラフ_線幅_電流.Value = .線幅_電流
            initializeCombo_線種(cbo_施工グラフ_線種_電流, .線種_電流)
            initializeValueCombo_最大値(cbo_施工グラフ_最大値_電流, theGSM.Electric_Current)
            setValueCombo_最大値(cbo_施工グラフ_最大値_電流, .グラフ_最大値_電流)
            chk_施工グラフ_最大値_電流.Checked = .グラフ_最大値表示_電流
            '電流表示なしなら隠す
            chk_施工グラフ_電流.Visible = m_withElectricCurrent
            grp_施工グラフ_電流.Visible = m_withElectricCurrent

            btn_施工グラフ_フォント_圧入力.Font = theUSet.グラフ_フォント_圧入力軸ラベル
            chk_施工グラフ_圧入力.Checked = .グラフ_圧入力
            lbl_施工グラフ_表示色_圧入力.BackColor = .表示色_圧入力
            lbl_施工グラフ_印刷色_圧入力.BackColor = .印刷色_圧入力
            txt_施工グラフ_線幅_圧入力.Value = .線幅_圧入力
            initializeCombo_線種(cbo_施工グラフ_線種_圧入力, .線種_圧入力)
            initializeValueCombo_最大値(cbo_施工グラフ_最大値_圧入力, theGSM.Press)
            setValueCombo_最大値(cbo_施工グラフ_最大値_圧入力, .グラフ_最大値_圧入力)
            chk_施工グラフ_最大値_圧入力.Checked = .グラフ_最大値表示_圧入力

            ' When the alias flag is set, the building and pile captions come from MRC用_号棟 and
            ' MRC用_杭番. The zero-fill caption joins them with a half-width dot, so aliases "A" and
            ' "B" give "A･Bのゼロ埋め". Otherwise the fixed default captions are restored.
            If theUSet.MRC用_号棟杭番別名表記 Then
                chk_施工グラフ_号棟.Text = theUSet.MRC用_号棟
                chk_施工グラフ_杭番.Text = theUSet.MRC用_杭番
                chk_施工グラフ_ヘッダーゼロ埋め.Text = theUSet.MRC用_号棟 + "･" + theUSet.MRC用_杭番 + "のゼロ埋め"
            Else
                chk_施工グラフ_号棟.Text = "号棟"
                chk_施工グラフ_杭番.Text = "杭番"
                chk_施工グラフ_ヘッダーゼロ埋め.Text = "号棟・杭番のゼロ埋め"
            End If
        End With
    End Sub
#End Region

#Region "区間グラフタブ"
    ''' <summary>
    ''' Copies the section graph settings: five fonts shown on their buttons, two fill colours, the
    ''' TOTAL and depth-match line flags with that line's colour, width and style, and the decimal
    ''' display options.
    ''' </summary>
    Private Sub initialize_区間グラフ()
        Dim theUSet As UserSetting = UserSetting.GetObject(True)
        Me.btn_区間グラフ_カラムヘッダーフォント.Font = theUSet.グラフ_区間_フォント_ヘッダー
        Me.btn_区間グラフ_データ値フォント.Font = theUSet.グラフ_区間_フォント_データ
        Me.btn_区間グラフ_目盛フォント.Font = theUSet.グラフ_区間_フォント_目盛
        Me.btn_区間グラフ_TOTALラベルフォント.Font = theUSet.グラフ_区間_フォント_TOTALラベル
        Me.btn_区間グラフ_TOTALデータ値フォント.Font = theUSet.グラフ_区間_フォント_TOTALデータ

        Me.lbl_区間グラフ_区間流量色.BackColor = theUSet.グラフ_区間_流量背景色
        Me.lbl_区間グラフ_区間羽根切色.BackColor = theUSet.グラフ_区間_羽根背景色

        Me.chk_区間グラフ_TOTAL描画.Checked = theUSet.グラフ_区間_TOTAL描画
        Me.chk_区間グラフ_深度一致線描画.Checked = theUSet.グラフ_区間_深度一致線描画
        Me.lbl_区間グラフ_深度一致線色.BackColor = theUSet.グラフ_区間_深度一致線色
        Me.txt_区間グラフ_深度一致線幅.Value = theUSet.グラフ_区間_深度一致線幅
        Me.initializeCombo_線種(Me.cbo_区間グラフ_深度一致線線種, theUSet.グラフ_区間_深度一致線線種)

        ' The decimal flag and the digit-count combo are loaded separately; this method does not
        ' disable the combo when the flag is off.
        Me.chk_区間グラフ_小数点表示.Checked = theUSet.グラフ_区間_流量羽切小数点表示
        Me.initializeCombo_小数点桁数(Me.cbo_区間グラフ_小数点桁数, theUSet.グラフ_区間_流量羽切小数点桁数)
    End Sub
#End Region

#Region "階層グラフタブ"
    ''' <summary>
    ''' Copies the layer graph settings: graph type, fonts, colours, which columns to print, header
    ''' items and their captions, footer items, and the decimal options.
    ''' </summary>
    Private Sub initialize_階層グラフ()
        Dim theUSet As UserSetting = UserSetting.GetObject(True)

        '階層グラフ種類コンボボックス
        Me.cbo_階層_グラフ_グラフ種類.Items.Clear()
        ' Items come from m_comboItems_階層グラフ種類, and each is selected when its Data equals the
        ' stored graph type. If none match, no item is selected; if several match, the last one
        ' stays selected.
        For Each item As ComboBoxItem(Of UserSettingClassGraphType) In m_comboItems_階層グラフ種類
            Me.cbo_階層_グラフ_グラフ種類.Items.Add(item)
            If theUSet.グラフ_階層_グラフ種類 = item.Data Then
                Me.cbo_階層_グラフ_グラフ種類.SelectedItem = item
            End If
        Next

        '階層グラフフォント
        Me.btn_階層_グラフ_フォント.Font = theUSet.グラフ_階層_フォント

        '色
        Me.lbl_階層_グラフ_ラベル枠色.BackColor = theUSet.グラフ_階層_ラベル枠背景色
        Me.lbl_階層_グラフ_空掘色.BackColor = theUSet.グラフ_階層_空掘背景色
        Me.lbl_階層_グラフ_流量判定OK色.BackColor = theUSet.グラフ_階層_流量背景色
        Me.lbl_階層_グラフ_羽根切判定OK色.BackColor = theUSet.グラフ_階層_羽根背景色

        '列
        Me.chk_階層_グラフ_列_階層.Checked = theUSet.グラフ_階層_列_階層
        Me.chk_階層_グラフ_列_添加量.Checked = theUSet.グラフ_階層_列_添加量
        Me.chk_階層_グラフ_列_距離.Checked = theUSet.グラフ_階層_列_距離
        Me.chk_階層_グラフ_列_貫入速度.Checked = theUSet.グラフ_階層_列_貫入速度
        Me.chk_階層_グラフ_列_実施流量1.Checked = theUSet.グラフ_階層_列_実施流量1
        Me.chk_階層_グラフ_列_実施流量2.Checked = theUSet.グラフ_階層_列_実施流量2
        Me.chk_階層_グラフ_列_実施羽根切1.Checked = theUSet.グラフ_階層_列_実施羽根切1
        Me.chk_階層_グラフ_列_実施羽根切2.Checked = theUSet.グラフ_階層_列_実施羽根切2
        Me.chk_階層_グラフ_列_回転トルク.Checked = theUSet.グラフ_階層_列_回転トルク
        Me.chk_階層_グラフ_列_圧入力.Checked = theUSet.グラフ_階層_列_圧入力
        Me.chk_階層_グラフ_列_積算流量.Checked = theUSet.グラフ_階層_列_積算流量
        Me.chk_階層_グラフ_列_積算羽根切.Checked = theUSet.グラフ_階層_列_積算羽根切

        'ヘッダー施工日時
        Select Case theUSet.階層_グラフ_ヘッダー_施工日時種類
            Case UserSetting.グラフ施工日時t.時間も
                Me.rdo_階層_グラフ_ヘッダー_日付と時間.Checked = True
            Case UserSetting.グラフ施工日時t.施工日のみ
                Me.rdo_階層_グラフ_ヘッダー_日付のみ.Checked = True
        End Select

        'ヘッダー項目
        Me.chk_階層_グラフ_ヘッダー_現場.Checked = theUSet.階層_グラフ_ヘッダー_現場
        Me.chk_階層_グラフ_ヘッダー_担当.Checked = theUSet.階層_グラフ_ヘッダー_担当
        Me.chk_階層_グラフ_ヘッダー_号棟.Checked = theUSet.階層_グラフ_ヘッダー_号棟
        Me.chk_階層_グラフ_ヘッダー_杭番.Checked = theUSet.階層_グラフ_ヘッダー_杭番
        Me.chk_階層_グラフ_ヘッダー_改良径.Checked = theUSet.階層_グラフ_ヘッダー_改良径
        Me.chk_階層_グラフ_ヘッダー_WC.Checked = theUSet.階層_グラフ_ヘッダー_WC
        Me.chk_階層_グラフ_ヘッダー_羽根枚数.Checked = theUSet.階層_グラフ_ヘッダー_羽根枚数
        Me.chk_階層_グラフ_ヘッダー_ｾﾒﾝﾄ比重.Checked = theUSet.階層_グラフ_ヘッダー_セメント比重
        Me.chk_階層_グラフ_ヘッダー_施工日時.Checked = theUSet.階層_グラフ_ヘッダー_施工日時
        Me.chk_階層_グラフ_ヘッダー_施工時間.Checked = theUSet.階層_グラフ_ヘッダー_施工時間
        Me.chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め.Checked = theUSet.階層_グラフ_ヘッダー_ゼロフィル
        Me.btn_階層_グラフ_ヘッダー_フォント.Font = theUSet.階層_グラフ_ヘッダー_フォント


        '別名表示
        If theUSet.MRC用_号棟杭番別名表記 Then
            chk_階層_グラフ_ヘッダー_号棟.Text = theUSet.MRC用_号棟
            chk_階層_グラフ_ヘッダー_杭番.Text = theUSet.MRC用_杭番
            chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め.Text = theUSet.MRC用_号棟 + "･" + theUSet.MRC用_杭番 + "のゼロ埋め"
        Else
            chk_階層_グラフ_ヘッダー_号棟.Text = "号棟"
            chk_階層_グラフ_ヘッダー_杭番.Text = "杭番"
            chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め.Text = "号棟・杭番のゼロ埋め"
        End If

        'フッターの項目
        Me.chk_階層_グラフ_フッター_最大深度.Checked = theUSet.階層_グラフ_フッター_最大深度
        Me.chk_階層_グラフ_フッター_左グラフ.Checked = theUSet.階層_グラフ_フッター_左グラフ
        Me.chk_階層_グラフ_フッター_積算流量.Checked = theUSet.階層_グラフ_フッター_積算流量
        Me.chk_階層_グラフ_フッター_積算羽根切.Checked = theUSet.階層_グラフ_フッター_積算羽根切
        Me.chk_階層_グラフ_フッター_左グラフ_一致.Checked = theUSet.階層_グラフ_フッター_左グラフ_一致

        '小数点フラグ
        Me.chk_階層グラフ_小数点表示.Checked = theUSet.グラフ_階層_流量羽切小数点表示
        ' The stored digit count is handed to the same helper the section graph tab uses, so both
        ' tabs present the same choices.
        Me.initializeCombo_小数点桁数(cbo_階層グラフ_小数点桁数, theUSet.グラフ_階層_流量羽切小数点桁数)

    End Sub
#End Region

    ''' <summary>
    ''' All four tabs are filled before a tab is selected, so whichever tab opens first already
    ''' shows the stored values. initializeTab_グラフ runs here and reads m_withElectricCurrent, which
    ''' ShowDialog set before this event fired.
    ''' </summary>
    Private Sub frm_施工グラフ表示項目_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initializeTab_データ()

        initializeTab_グラフ()

        initialize_区間グラフ()

        initialize_階層グラフ()

        'オープンモードで開きたいタブを指定
        Select Case m_openMode
            Case OpenMode.施工グラフ
                tbc_Main.SelectedTab = Me.tab_施工グラフ
            Case OpenMode.施工データ
                tbc_Main.SelectedTab = Me.tab_施工データ
            Case OpenMode.区間グラフ
                tbc_Main.SelectedTab = Me.tab_区間グラフ
            Case OpenMode.階層グラフ
                tbc_Main.SelectedTab = Me.tab_階層グラフ
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' 画面表示モードを指定してダイアログ表示します
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal openMode As OpenMode, ByVal withElectricCurrent As Boolean) As Windows.Forms.DialogResult
        ' Both fields must be assigned before MyBase.ShowDialog because the Load handler runs
        ' inside that call and reads them. The dialog result from the base call is returned
        ' unchanged.
        m_openMode = openMode
        m_withElectricCurrent = withElectricCurrent
        Return MyBase.ShowDialog()
    End Function

End Class
