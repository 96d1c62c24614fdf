Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.Util
Imports ExecutionManager2013.UserSetting

Partial Public Class PileRepSettingsForm
    Inherits System.Windows.Forms.Form

#Region "グラフ設定反映"

    ''' <summary>
    ''' '施工グラフの設定を反映します
    ''' </summary>
    Private Sub set_施工グラフ()
        ' Fetches the shared UserSetting object and overwrites the column-graph fields with this
        ' tab's controls. No previous value is read, so each field assigned below ends up matching
        ' the form as it stands when OK is pressed.
        Dim s As UserSetting = UserSetting.GetObject(True)
        ' Each radio pair is resolved by testing one button only. When 集約表示 is checked the type
        ' becomes 集約; in any other state, including neither button checked, it falls to 個別. The
        ' parameter and date-time choices below follow the same pattern.
        If rdo_施工グラフ_集約表示.Checked = True Then
            s.グラフ_種類 = グラフ種類t.集約
        Else
            s.グラフ_種類 = グラフ種類t.個別
        End If
        If rdo_施工グラフ_対時間.Checked = True Then
            s.グラフ_パラメータ = グラフパラメータt.時間
        Else
            s.グラフ_パラメータ = グラフパラメータt.深度
        End If
        If rdo_施工グラフ_日付と時間.Checked = True Then
            s.グラフ_施工日時 = グラフ施工日時t.時間も
        Else
            s.グラフ_施工日時 = グラフ施工日時t.施工日のみ
        End If
        ' Header and footer flags are plain Boolean copies of the check boxes. No combination is
        ' rejected, so all of them may be off at once.
        s.印刷_グラフ_現場 = chk_施工グラフ_現場.Checked
        s.印刷_グラフ_担当 = chk_施工グラフ_担当.Checked
        s.印刷_グラフ_号棟 = chk_施工グラフ_号棟.Checked
        s.印刷_グラフ_杭番 = chk_施工グラフ_杭番.Checked
        s.印刷_グラフ_施工日時 = chk_施工グラフ_施工日時.Checked
        s.印刷_グラフ_施工時間 = chk_施工グラフ_施工時間.Checked
        s.グラフ_ヘッダー_ゼロフィル = chk_施工グラフ_ヘッダーゼロ埋め.Checked

        s.印刷_グラフ_フッター_最大深度 = chk_施工グラフ_フッター_最大深度.Checked
        s.印刷_グラフ_フッター_積算流量 = chk_施工グラフ_フッター_積算流量.Checked
        s.印刷_グラフ_フッター_最大トルク = chk_施工グラフ_フッター_最大トルク.Checked

        ' Colours are read from the BackColor of sample labels, not from a separate field.
        ' Whatever last set a label's BackColor, including the default routines below, decides the
        ' saved colour. The per-series display and print colours work the same way.
        s.表示色_背景 = lbl_施工グラフ_背景色.BackColor
        s.印刷_グラフ_座標グリッド描画 = chk_施工グラフ_グリッド描画.Checked
        s.印刷_グラフ_区間データも描画 = chk_施工グラフ_区間データも.Checked

        ' getValueCombo_折れ線テンション turns the combo's selection into the stored value.
        ' default_柱状_施工グラフ writes a value back through setValueCombo_折れ線テンション, so the getter and
        ' setter must agree on one encoding.
        s.グラフ_折れ線_テンション = getValueCombo_折れ線テンション(cbo_施工グラフ_折れ線テンション)


        ' Fonts are kept on the buttons themselves, so each button's Font is the value saved. Font
        ' is a reference type, so the assignment shares the button's Font object with the setting.
        s.グラフ_フォント_ヘッダー = btn_施工グラフ_フォント_ヘッダー.Font
        s.グラフ_フォント_フッター = btn_施工グラフ_フォント_フッター.Font
        s.グラフ_フォント_線色説明 = btn_施工グラフ_フォント_線色説明.Font
        s.グラフ_フォント_パラメータ軸ラベル = btn_施工グラフ_フォント_パラメータ軸.Font


        '---------------------------------
        ' 深度
        '---------------------------------
        s.グラフ_フォント_深度軸ラベル = btn_施工グラフ_フォント_深度.Font
        ' This line begins a block of eight assignments: axis font, visible flag, display colour,
        ' print colour, width, pattern, maximum and maximum flag. The block repeats for each of
        ' the nine series. A new series needs a full block here and a matching block in
        ' default_柱状_施工グラフ.
        s.グラフ_深度 = chk_施工グラフ_深度.Checked
        s.表示色_深度 = lbl_施工グラフ_表示色_深度.BackColor
        s.印刷色_深度 = lbl_施工グラフ_印刷色_深度.BackColor
        ' Line width is parsed from the control's Text with Decimal.Parse, which throws
        ' FormatException on non-numeric text. The fields already assigned above stay changed on
        ' the shared object, and the rest of this method and of btn_OK_Click are skipped. For
        ' example, a width text of 1 becomes 1D.
        s.線幅_深度 = Decimal.Parse(txt_施工グラフ_線幅_深度.Text)
        ' getValueCombo_線種 yields the pattern for the selected item, and CType converts it to
        ' Integer for the setting field. The defaults feed SuperPen.Pattern.実線 back through
        ' setValueCombo_線種.
        s.線種_深度 = CType(getValueCombo_線種(cbo_施工グラフ_線種_深度), Integer)
        ' The maximum and its display flag are separate settings. The combo supplies the value,
        ' and the check box below only toggles its flag, so either can change without the other.
        s.グラフ_最大値_深度 = getValueCombo_最大値(cbo_施工グラフ_最大値_深度)
        s.グラフ_最大値表示_深度 = chk_施工グラフ_最大値_深度.Checked

        '---------------------------------
        ' フィード速度
        '---------------------------------
        s.グラフ_フォント_フィード速度軸ラベル = btn_施工グラフ_フォント_フィード速度.Font
        s.グラフ_フィード速度 = chk_施工グラフ_フィード速度.Checked
        s.表示色_フィード速度 = lbl_施工グラフ_表示色_フィード速度.BackColor
        s.印刷色_フィード速度 = lbl_施工グラフ_印刷色_フィード速度.BackColor
        s.線幅_フィード速度 = Decimal.Parse(txt_施工グラフ_線幅_フィード速度.Text)
        s.線種_フィード速度 = CType(getValueCombo_線種(cbo_施工グラフ_線種_フィード速度), Integer)
        s.グラフ_最大値_フィード速度 = getValueCombo_最大値(cbo_施工グラフ_最大値_フィード速度)
        s.グラフ_最大値表示_フィード速度 = chk_施工グラフ_最大値_フィード速度.Checked

        '---------------------------------
        ' 瞬時流量
        '---------------------------------
        s.グラフ_フォント_瞬時流量軸ラベル = btn_施工グラフ_フォント_瞬時流量.Font
        s.グラフ_瞬時流量 = chk_施工グラフ_瞬時流量.Checked
        s.表示色_瞬時流量 = lbl_施工グラフ_表示色_瞬時流量.BackColor
        s.印刷色_瞬時流量 = lbl_施工グラフ_印刷色_瞬時流量.BackColor
        s.線幅_瞬時流量 = Decimal.Parse(txt_施工グラフ_線幅_瞬時流量.Text)
        s.線種_瞬時流量 = CType(getValueCombo_線種(cbo_施工グラフ_線種_瞬時流量), Integer)
        s.グラフ_最大値_瞬時流量 = getValueCombo_最大値(cbo_施工グラフ_最大値_瞬時流量)
        s.グラフ_最大値表示_瞬時流量 = chk_施工グラフ_最大値_瞬時流量.Checked

        '---------------------------------
        ' 積算流量
        '---------------------------------
        s.グラフ_フォント_積算流量軸ラベル = btn_施工グラフ_フォント_積算流量.Font
        s.グラフ_積算流量 = chk_施工グラフ_積算流量.Checked
        s.表示色_積算流量 = lbl_施工グラフ_表示色_積算流量.BackColor
        s.印刷色_積算流量 = lbl_施工グラフ_印刷色_積算流量.BackColor
        s.線幅_積算流量 = Decimal.Parse(txt_施工グラフ_線幅_積算流量.Text)
        s.線種_積算流量 = CType(getValueCombo_線種(cbo_施工グラフ_線種_積算流量), Integer)
        s.グラフ_最大値_積算流量 = getValueCombo_最大値(cbo_施工グラフ_最大値_積算流量)
        s.グラフ_最大値表示_積算流量 = chk_施工グラフ_最大値_積算流量.Checked

        '---------------------------------
        ' 回転数
        '---------------------------------
        s.グラフ_フォント_回転数軸ラベル = btn_施工グラフ_フォント_回転数.Font
        s.グラフ_回転数 = chk_施工グラフ_回転数.Checked
        s.表示色_回転数 = lbl_施工グラフ_表示色_回転数.BackColor
        s.印刷色_回転数 = lbl_施工グラフ_印刷色_回転数.BackColor
        s.線幅_回転数 = Decimal.Parse(txt_施工グラフ_線幅_回転数.Text)
        s.線種_回転数 = CType(getValueCombo_線種(cbo_施工グラフ_線種_回転数), Integer)
        s.グラフ_最大値_回転数 = getValueCombo_最大値(cbo_施工グラフ_最大値_回転数)
        s.グラフ_最大値表示_回転数 = chk_施工グラフ_最大値_回転数.Checked

        '---------------------------------
        ' 積算回転数
        '---------------------------------
        s.グラフ_フォント_積算回転数軸ラベル = btn_施工グラフ_フォント_積算回転数.Font
        s.グラフ_積算回転数 = chk_施工グラフ_積算回転数.Checked
        s.表示色_積算回転数 = lbl_施工グラフ_表示色_積算回転数.BackColor
        s.印刷色_積算回転数 = lbl_施工グラフ_印刷色_積算回転数.BackColor
        s.線幅_積算回転数 = Decimal.Parse(txt_施工グラフ_線幅_積算回転数.Text)
        s.線種_積算回転数 = CType(getValueCombo_線種(cbo_施工グラフ_線種_積算回転数), Integer)
        s.グラフ_最大値_積算回転数 = getValueCombo_最大値(cbo_施工グラフ_最大値_積算回転数)
        s.グラフ_最大値表示_積算回転数 = chk_施工グラフ_最大値_積算回転数.Checked

        '---------------------------------
        ' 回転トルク
        '---------------------------------
        s.グラフ_フォント_回転トルク軸ラベル = btn_施工グラフ_フォント_回転トルク.Font
        s.グラフ_回転トルク = chk_施工グラフ_回転トルク.Checked
        s.表示色_回転トルク = lbl_施工グラフ_表示色_回転トルク.BackColor
        s.印刷色_回転トルク = lbl_施工グラフ_印刷色_回転トルク.BackColor
        s.線幅_回転トルク = Decimal.Parse(txt_施工グラフ_線幅_回転トルク.Text)
        s.線種_回転トルク = CType(getValueCombo_線種(cbo_施工グラフ_線種_回転トルク), Integer)
        s.グラフ_最大値_回転トルク = getValueCombo_最大値(cbo_施工グラフ_最大値_回転トルク)
        s.グラフ_最大値表示_回転トルク = chk_施工グラフ_最大値_回転トルク.Checked

        '---------------------------------
        ' 電流
        '---------------------------------
        s.グラフ_フォント_電流軸ラベル = btn_施工グラフ_フォント_電流.Font
        s.グラフ_電流 = chk_施工グラフ_電流.Checked
        s.表示色_電流 = lbl_施工グラフ_表示色_電流.BackColor
        s.印刷色_電流 = lbl_施工グラフ_印刷色_電流.BackColor
        s.線幅_電流 = Decimal.Parse(txt_施工グラフ_線幅_電流.Text)
        s.線種_電流 = CType(getValueCombo_線種(cbo_施工グラフ_線種_電流), Integer)
        s.グラフ_最大値_電流 = getValueCombo_最大値(cbo_施工グラフ_最大値_電流)
        s.グラフ_最大値表示_電流 = chk_施工グラフ_最大値_電流.Checked

        '---------------------------------
        ' 圧入力
        '---------------------------------
        s.グラフ_フォント_圧入力軸ラベル = btn_施工グラフ_フォント_圧入力.Font
        s.グラフ_圧入力 = chk_施工グラフ_圧入力.Checked
        s.表示色_圧入力 = lbl_施工グラフ_表示色_圧入力.BackColor
        s.印刷色_圧入力 = lbl_施工グラフ_印刷色_圧入力.BackColor
        s.線幅_圧入力 = Decimal.Parse(txt_施工グラフ_線幅_圧入力.Text)
        s.線種_圧入力 = CType(getValueCombo_線種(cbo_施工グラフ_線種_圧入力), Integer)
        s.グラフ_最大値_圧入力 = getValueCombo_最大値(cbo_施工グラフ_最大値_圧入力)
        s.グラフ_最大値表示_圧入力 = chk_施工グラフ_最大値_圧入力.Checked

        ' Setting s to Nothing only clears this local reference. The object returned by GetObject
        ' keeps the values written above.
        s = Nothing
    End Sub

    Private Sub set_区間グラフ()
        ' Applies the section-graph tab to the same shared settings object. There are no
        ' per-series blocks here: only five fonts, two background colours, the TOTAL and
        ' depth-match line options and the decimal display.
        Dim s As UserSetting = UserSetting.GetObject(True)

        s.グラフ_区間_フォント_ヘッダー = btn_区間グラフ_カラムヘッダーフォント.Font
        s.グラフ_区間_フォント_データ = btn_区間グラフ_データ値フォント.Font
        s.グラフ_区間_フォント_目盛 = btn_区間グラフ_目盛フォント.Font
        s.グラフ_区間_フォント_TOTALラベル = btn_区間グラフ_TOTALラベルフォント.Font
        s.グラフ_区間_フォント_TOTALデータ = btn_区間グラフ_TOTALデータ値フォント.Font
        s.グラフ_区間_流量背景色 = lbl_区間グラフ_区間流量色.BackColor
        s.グラフ_区間_羽根背景色 = lbl_区間グラフ_区間羽根切色.BackColor

        s.グラフ_区間_TOTAL描画 = chk_区間グラフ_TOTAL描画.Checked

        s.グラフ_区間_深度一致線描画 = chk_区間グラフ_深度一致線描画.Checked
        s.グラフ_区間_深度一致線色 = lbl_区間グラフ_深度一致線色.BackColor
        ' As with the series widths, Decimal.Parse throws on text that is not a number. When it
        ' does, btn_OK_Click never reaches set_階層グラフ.
        s.グラフ_区間_深度一致線幅 = Decimal.Parse(txt_区間グラフ_深度一致線幅.Text)
        s.グラフ_区間_深度一致線線種 = CType(getValueCombo_線種(cbo_区間グラフ_深度一致線線種), Integer)

        s.グラフ_区間_流量羽切小数点表示 = chk_区間グラフ_小数点表示.Checked
        ' The digit count is converted with CInt, which throws if the value from
        ' getValueCombo_小数点桁数 cannot become an Integer. default_柱状_区間グラフ restores it through
        ' setValueCombo_小数点桁数.
        s.グラフ_区間_流量羽切小数点桁数 = CInt(getValueCombo_小数点桁数(cbo_区間グラフ_小数点桁数))
    End Sub

    Private Sub set_階層グラフ()
        Dim s As UserSetting = UserSetting.GetObject(True)


        ' When nothing is selected, SelectedItem is Nothing, the cast yields Nothing, and the
        ' guard below keeps the previous graph type. An item of any other type would raise
        ' InvalidCastException here instead.
        Dim cb As ComboBoxItem(Of UserSettingClassGraphType) = CType(cbo_階層_グラフ_グラフ種類.SelectedItem, ComboBoxItem(Of UserSettingClassGraphType))
        If cb IsNot Nothing Then
            s.グラフ_階層_グラフ種類 = cb.Data
        End If
        ' The layer graph's body font and its header font, btn_階層_グラフ_ヘッダー_フォント further down, are
        ' stored as separate settings.
        s.グラフ_階層_フォント = btn_階層_グラフ_フォント.Font
        s.グラフ_階層_ラベル枠背景色 = lbl_階層_グラフ_ラベル枠色.BackColor
        s.グラフ_階層_空掘背景色 = lbl_階層_グラフ_空掘色.BackColor
        s.グラフ_階層_流量背景色 = lbl_階層_グラフ_流量判定OK色.BackColor
        s.グラフ_階層_羽根背景色 = lbl_階層_グラフ_羽根切判定OK色.BackColor

        '表示列の設定
        '--------------------------
        s.グラフ_階層_列_階層 = chk_階層_グラフ_列_階層.Checked
        ' Column visibility flags are copied one to one. Nothing requires at least one column to
        ' stay on.
        s.グラフ_階層_列_添加量 = chk_階層_グラフ_列_添加量.Checked
        s.グラフ_階層_列_距離 = chk_階層_グラフ_列_距離.Checked
        s.グラフ_階層_列_貫入速度 = chk_階層_グラフ_列_貫入速度.Checked
        s.グラフ_階層_列_実施流量1 = chk_階層_グラフ_列_実施流量1.Checked
        s.グラフ_階層_列_実施流量2 = chk_階層_グラフ_列_実施流量2.Checked
        s.グラフ_階層_列_実施羽根切1 = chk_階層_グラフ_列_実施羽根切1.Checked
        s.グラフ_階層_列_実施羽根切2 = chk_階層_グラフ_列_実施羽根切2.Checked
        s.グラフ_階層_列_回転トルク = chk_階層_グラフ_列_回転トルク.Checked
        s.グラフ_階層_列_圧入力 = chk_階層_グラフ_列_圧入力.Checked
        s.グラフ_階層_列_積算流量 = chk_階層_グラフ_列_積算流量.Checked
        s.グラフ_階層_列_積算羽根切 = chk_階層_グラフ_列_積算羽根切.Checked

        'ヘッダー印刷設定
        '--------------------------
        If rdo_階層_グラフ_ヘッダー_日付と時間.Checked = True Then
            ' As on the column-graph tab, only the 日付と時間 button is tested, so any other state
            ' saves 施工日のみ.
            s.階層_グラフ_ヘッダー_施工日時種類 = グラフ施工日時t.時間も
        Else
            s.階層_グラフ_ヘッダー_施工日時種類 = グラフ施工日時t.施工日のみ
        End If
        s.階層_グラフ_ヘッダー_現場 = chk_階層_グラフ_ヘッダー_現場.Checked
        s.階層_グラフ_ヘッダー_担当 = chk_階層_グラフ_ヘッダー_担当.Checked
        s.階層_グラフ_ヘッダー_号棟 = chk_階層_グラフ_ヘッダー_号棟.Checked
        s.階層_グラフ_ヘッダー_杭番 = chk_階層_グラフ_ヘッダー_杭番.Checked
        s.階層_グラフ_ヘッダー_改良径 = chk_階層_グラフ_ヘッダー_改良径.Checked
        s.階層_グラフ_ヘッダー_WC = chk_階層_グラフ_ヘッダー_WC.Checked
        s.階層_グラフ_ヘッダー_羽根枚数 = chk_階層_グラフ_ヘッダー_羽根枚数.Checked
        s.階層_グラフ_ヘッダー_セメント比重 = chk_階層_グラフ_ヘッダー_ｾﾒﾝﾄ比重.Checked
        s.階層_グラフ_ヘッダー_施工日時 = chk_階層_グラフ_ヘッダー_施工日時.Checked
        s.階層_グラフ_ヘッダー_施工時間 = chk_階層_グラフ_ヘッダー_施工時間.Checked
        s.階層_グラフ_ヘッダー_ゼロフィル = chk_階層_グラフ_ヘッダー_号棟杭番のゼロ埋め.Checked
        s.階層_グラフ_ヘッダー_フォント = btn_階層_グラフ_ヘッダー_フォント.Font

        'フッター印刷設定
        '--------------------------
        s.階層_グラフ_フッター_最大深度 = chk_階層_グラフ_フッター_最大深度.Checked
        ' Footer flags are independent Booleans. 左グラフ and 左グラフ_一致 are stored separately, and
        ' nothing here ties one to the other.
        s.階層_グラフ_フッター_左グラフ = chk_階層_グラフ_フッター_左グラフ.Checked
        s.階層_グラフ_フッター_積算流量 = chk_階層_グラフ_フッター_積算流量.Checked
        s.階層_グラフ_フッター_積算羽根切 = chk_階層_グラフ_フッター_積算羽根切.Checked
        s.階層_グラフ_フッター_左グラフ_一致 = chk_階層_グラフ_フッター_左グラフ_一致.Checked

        s.グラフ_階層_流量羽切小数点表示 = chk_階層グラフ_小数点表示.Checked
        ' These decimal settings mirror the section graph's pair but come from their own controls,
        ' so the two tabs can keep different digit counts.
        s.グラフ_階層_流量羽切小数点桁数 = CInt(getValueCombo_小数点桁数(cbo_階層グラフ_小数点桁数))

    End Sub

#End Region

    ''' <summary>
    ''' Applies the four tabs in a fixed order, each writing straight into the shared settings
    ''' object. There is no rollback: if one applier throws, for example on an unparsable line
    ''' width, the tabs already applied stay changed and the later ones are skipped. This handler
    ''' itself contains no close or save call.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        ' 施工データタブ設定反映
        set_施工データ()

        ' 施工グラフタブ設定反映
        set_施工グラフ()

        ' 区間グラフタブ設定反映
        set_区間グラフ()

        ' 階層グラフタブ設定反映
        set_階層グラフ()

    End Sub

#Region "デフォルト設定"

    ''' <summary>
    ''' Resets only the data tab's controls and writes nothing to UserSetting. Settings change
    ''' later, when btn_OK_Click runs the tab appliers.
    ''' </summary>
    Private Sub default_柱状_施工データ()
        chk_施工データ_号棟.Checked = True
        chk_施工データ_杭番.Checked = True
        chk_施工データ_日付.Checked = True
        chk_施工データ_時間.Checked = True
        chk_施工データ_深度.Checked = True
        chk_施工データ_フィード速度.Checked = True
        chk_施工データ_瞬時流量.Checked = True
        chk_施工データ_積算流量.Checked = True
        chk_施工データ_回転数.Checked = True
        chk_施工データ_積算回転数.Checked = True
        chk_施工データ_羽根切回転数.Checked = True
        chk_施工データ_羽根切回数.Checked = True
        chk_施工データ_回転トルク.Checked = True
        chk_施工データ_電流.Checked = True
        chk_施工データ_圧入力.Checked = True
        chk_施工データ_換算積算流量.Checked = True
        chk_施工データ_換算積算回転数.Checked = True
        chk_施工データ_指定範囲積算流量.Checked = True
        chk_施工データ_指定範囲積算回転数.Checked = True
        ' All column check boxes start on except the two 区間指定 accumulations, which start off.
        chk_施工データ_区間指定積算流量.Checked = False
        chk_施工データ_区間指定積算回転数.Checked = False
        ' Every minimum starts at zero.
        txt_施工データ_最小値_深度.Value = 0
        txt_施工データ_最小値_フィード速度.Value = 0
        txt_施工データ_最小値_瞬時流量.Value = 0
        txt_施工データ_最小値_積算流量.Value = 0
        txt_施工データ_最小値_回転数.Value = 0
        txt_施工データ_最小値_積算回転数.Value = 0
        txt_施工データ_最小値_羽根切回転数.Value = 0
        txt_施工データ_最小値_羽根切回数.Value = 0
        txt_施工データ_最小値_回転トルク.Value = 0
        txt_施工データ_最小値_圧入力.Value = 0
        txt_施工データ_最小値_電流.Value = 0

        ' Maximum highlighting starts off for each item, with black preset as its colour. The bold
        ' flags set below start on, so a newly enabled highlight uses black with bold until the
        ' user changes them.
        chk_データ_最大値_深度.Checked = False
        lbl_データ_最大値_色_深度.BackColor = Color.Black
        chk_データ_最大値_フィード速度.Checked = False
        lbl_データ_最大値_色_フィード速度.BackColor = Color.Black
        chk_データ_最大値_瞬時流量.Checked = False
        lbl_データ_最大値_色_瞬時流量.BackColor = Color.Black
        chk_データ_最大値_積算流量.Checked = False
        lbl_データ_最大値_色_積算流量.BackColor = Color.Black
        chk_データ_最大値_回転数.Checked = False
        lbl_データ_最大値_色_回転数.BackColor = Color.Black
        chk_データ_最大値_積算回転数.Checked = False
        lbl_データ_最大値_色_積算回転数.BackColor = Color.Black
        chk_データ_最大値_羽根切回転数.Checked = False
        lbl_データ_最大値_色_羽根切回転数.BackColor = Color.Black
        chk_データ_最大値_羽根切回数.Checked = False
        lbl_データ_最大値_色_羽根切回数.BackColor = Color.Black
        chk_データ_最大値_回転トルク.Checked = False
        lbl_データ_最大値_色_回転トルク.BackColor = Color.Black
        chk_データ_最大値_電流.Checked = False
        lbl_データ_最大値_色_電流.BackColor = Color.Black
        chk_データ_最大値_圧入力.Checked = False
        lbl_データ_最大値_色_圧入力.BackColor = Color.Black

        chk_データ_最大値_太字_深度.Checked = True
        chk_データ_最大値_太字_フィード速度.Checked = True
        chk_データ_最大値_太字_瞬時流量.Checked = True
        chk_データ_最大値_太字_積算流量.Checked = True
        chk_データ_最大値_太字_回転数.Checked = True
        chk_データ_最大値_太字_積算回転数.Checked = True
        chk_データ_最大値_太字_羽根切回転数.Checked = True
        chk_データ_最大値_太字_羽根切回数.Checked = True
        chk_データ_最大値_太字_回転トルク.Checked = True
        chk_データ_最大値_太字_電流.Checked = True
        chk_データ_最大値_太字_圧入力.Checked = True


    End Sub

    ''' <summary>
    ''' Resets the column-graph controls that set_施工グラフ later saves. Fonts come from
    ''' GraphInitSetting, while colours are literal packed ARGB integers passed to Color.FromArgb.
    ''' Each series starts with its display colour equal to its print colour.
    ''' </summary>
    Private Sub default_柱状_施工グラフ()
        rdo_施工グラフ_集約表示.Checked = True
        rdo_施工グラフ_対時間.Checked = True
        ' set_施工グラフ tests only rdo_施工グラフ_日付と時間, so this default saves 施工日のみ as long as checking
        ' 日付のみ leaves that button unchecked.
        rdo_施工グラフ_日付のみ.Checked = True
        chk_施工グラフ_現場.Checked = True
        chk_施工グラフ_担当.Checked = True
        chk_施工グラフ_号棟.Checked = True
        chk_施工グラフ_杭番.Checked = True
        chk_施工グラフ_施工日時.Checked = True
        chk_施工グラフ_施工時間.Checked = True
        chk_施工グラフ_ヘッダーゼロ埋め.Checked = True

        chk_施工グラフ_フッター_最大深度.Checked = False
        chk_施工グラフ_フッター_積算流量.Checked = False
        chk_施工グラフ_フッター_最大トルク.Checked = False

        lbl_施工グラフ_背景色.BackColor = Color.FromArgb(-1)
        chk_施工グラフ_グリッド描画.Checked = False
        chk_施工グラフ_区間データも.Checked = True
        setValueCombo_折れ線テンション(cbo_施工グラフ_折れ線テンション, 0)

        btn_施工グラフ_フォント_ヘッダー.Font = GraphInitSetting.グラフ_フォント_ヘッダー
        btn_施工グラフ_フォント_フッター.Font = GraphInitSetting.グラフ_フォント_フッター
        btn_施工グラフ_フォント_線色説明.Font = GraphInitSetting.グラフ_フォント_線色説明
        btn_施工グラフ_フォント_パラメータ軸.Font = GraphInitSetting.グラフ_フォント_パラメータ軸ラベル
        '-----------------------------
        ' 深度
        '-----------------------------
        btn_施工グラフ_フォント_深度.Font = GraphInitSetting.グラフ_フォント_深度軸ラベル
        ' Of the nine series, only 深度, 積算流量 and 積算回転数 start enabled; the other six are reset to
        ' unchecked.
        chk_施工グラフ_深度.Checked = True
        lbl_施工グラフ_表示色_深度.BackColor = Color.FromArgb(-12550016)
        lbl_施工グラフ_印刷色_深度.BackColor = Color.FromArgb(-12550016)
        ' Every series starts with width 1 and the 実線 pattern. The width is set through Value
        ' here, but set_施工グラフ reads it back from Text with Decimal.Parse.
        txt_施工グラフ_線幅_深度.Value = 1
        setValueCombo_線種(cbo_施工グラフ_線種_深度, SuperPen.Pattern.実線)
        setValueCombo_最大値(cbo_施工グラフ_最大値_深度, "")
        chk_施工グラフ_最大値_深度.Checked = False

        '-----------------------------
        ' フィード速度
        '-----------------------------
        btn_施工グラフ_フォント_フィード速度.Font = GraphInitSetting.グラフ_フォント_フィード速度軸ラベル
        chk_施工グラフ_フィード速度.Checked = False
        lbl_施工グラフ_表示色_フィード速度.BackColor = Color.FromArgb(-256)
        lbl_施工グラフ_印刷色_フィード速度.BackColor = Color.FromArgb(-256)
        txt_施工グラフ_線幅_フィード速度.Value = 1
        setValueCombo_線種(cbo_施工グラフ_線種_フィード速度, SuperPen.Pattern.実線)
        setValueCombo_最大値(cbo_施工グラフ_最大値_フィード速度, "")
        chk_施工グラフ_最大値_フィード速度.Checked = False
        '-----------------------------
        ' 瞬時流量
        '-----------------------------
        btn_施工グラフ_フォント_瞬時流量.Font = GraphInitSetting.グラフ_フォント_瞬時流量軸ラベル
        chk_施工グラフ_瞬時流量.Checked = False
        lbl_施工グラフ_表示色_瞬時流量.BackColor = Color.FromArgb(-65281)
        lbl_施工グラフ_印刷色_瞬時流量.BackColor = Color.FromArgb(-65281)
        txt_施工グラフ_線幅_瞬時流量.Value = 1
        setValueCombo_線種(cbo_施工グラフ_線種_瞬時流量, SuperPen.Pattern.実線)
        setValueCombo_最大値(cbo_施工グラフ_最大値_瞬時流量, "")
        chk_施工グラフ_最大値_瞬時流量.Checked = False
        '-----------------------------
        ' 積算流量
        '-----------------------------
        btn_施工グラフ_フォント_積算流量.Font = GraphInitSetting.グラフ_フォント_積算流量軸ラベル
        chk_施工グラフ_積算流量.Checked = True
        lbl_施工グラフ_表示色_積算流量.BackColor = Color.FromArgb(-65536)
        lbl_施工グラフ_印刷色_積算流量.BackColor = Color.FromArgb(-65536)
        txt_施工グラフ_線幅_積算流量.Value = 1
        setValueCombo_線種(cbo_施工グラフ_線種_積算流量, SuperPen.Pattern.実線)
        setValueCombo_最大値(cbo_施工グラフ_最大値_積算流量, "")
        chk_施工グラフ_最大値_積算流量.Checked = False
        '-----------------------------
        ' 回転数
        '-----------------------------
        btn_施工グラフ_フォント_回転数.Font = GraphInitSetting.グラフ_フォント_回転数軸ラベル
        chk_施工グラフ_回転数.Checked = False
        lbl_施工グラフ_表示色_回転数.BackColor = Color.FromArgb(-16711936)
        lbl_施工グラフ_印刷色_回転数.BackColor = Color.FromArgb(-16711936)
        txt_施工グラフ_線幅_回転数.Value = 1
        setValueCombo_線種(cbo_施工グラフ_線種_回転数, SuperPen.Pattern.実線)
        setValueCombo_最大値(cbo_施工グラフ_最大値_回転数, "")
        chk_施工グラフ_最大値_回転数.Checked = False
        '-----------------------------
        ' 積算回転数
        '-----------------------------
        btn_施工グラフ_フォント_積算回転数.Font = GraphInitSetting.グラフ_フォント_積算回転数軸ラベル
        chk_施工グラフ_積算回転数.Checked = True
        lbl_施工グラフ_表示色_積算回転数.BackColor = Color.FromArgb(-16711681)
        lbl_施工グラフ_印刷色_積算回転数.BackColor = Color.FromArgb(-16711681)
        txt_施工グラフ_線幅_積算回転数.Value = 1
        setValueCombo_線種(cbo_施工グラフ_線種_積算回転数, SuperPen.Pattern.実線)
        setValueCombo_最大値(cbo_施工グラフ_最大値_積算回転数, "")
        chk_施工グラフ_最大値_積算回転数.Checked = False
        '-----------------------------
        ' 回転トルク
        '-----------------------------
        btn_施工グラフ_フォント_回転トルク.Font = GraphInitSetting.グラフ_フォント_回転トルク軸ラベル
        chk_施工グラフ_回転トルク.Checked = False
        lbl_施工グラフ_表示色_回転トルク.BackColor = Color.FromArgb(-16776961)
        lbl_施工グラフ_印刷色_回転トルク.BackColor = Color.FromArgb(-16776961)
        txt_施工グラフ_線幅_回転トルク.Value = 1
        setValueCombo_線種(cbo_施工グラフ_線種_回転トルク, SuperPen.Pattern.実線)
        setValueCombo_最大値(cbo_施工グラフ_最大値_回転トルク, "")
        chk_施工グラフ_最大値_回転トルク.Checked = False
        '-----------------------------
        ' 電流
        '-----------------------------
        btn_施工グラフ_フォント_電流.Font = GraphInitSetting.グラフ_フォント_電流軸ラベル
        chk_施工グラフ_電流.Checked = False
        ' 電流 gets the same colour integer as 回転トルク, so both lines start in one colour until either
        ' is changed.
        lbl_施工グラフ_表示色_電流.BackColor = Color.FromArgb(-16776961)
        lbl_施工グラフ_印刷色_電流.BackColor = Color.FromArgb(-16776961)
        txt_施工グラフ_線幅_電流.Value = 1
        setValueCombo_線種(cbo_施工グラフ_線種_電流, SuperPen.Pattern.実線)
        setValueCombo_最大値(cbo_施工グラフ_最大値_電流, "")
        chk_施工グラフ_最大値_電流.Checked = False
        '-----------------------------
        ' 圧入力
        '-----------------------------
        btn_施工グラフ_フォント_圧入力.Font = GraphInitSetting.グラフ_フォント_圧入力軸ラベル
        chk_施工グラフ_圧入力.Checked = False
        lbl_施工グラフ_表示色_圧入力.BackColor = Color.FromArgb(-32704)
        lbl_施工グラフ_印刷色_圧入力.BackColor = Color.FromArgb(-32704)
        txt_施工グラフ_線幅_圧入力.Value = 1
        setValueCombo_線種(cbo_施工グラフ_線種_圧入力, SuperPen.Pattern.実線)
        setValueCombo_最大値(cbo_施工グラフ_最大値_圧入力, "")
        chk_施工グラフ_最大値_圧入力.Checked = False

    End Sub

    ''' <summary>
    ''' Resets the section-graph tab from GraphInitSetting rather than from literals. The
    ''' depth-match line colour is held there as an integer and converted with Color.FromArgb;
    ''' width, pattern and decimal settings go straight to their controls.
    ''' </summary>
    Private Sub default_柱状_区間グラフ()
        btn_区間グラフ_カラムヘッダーフォント.Font = GraphInitSetting.グラフ_区間_フォント_ヘッダー
        btn_区間グラフ_データ値フォント.Font = GraphInitSetting.グラフ_区間_フォント_データ
        btn_区間グラフ_目盛フォント.Font = GraphInitSetting.グラフ_区間_フォント_目盛
        btn_区間グラフ_TOTALラベルフォント.Font = GraphInitSetting.グラフ_区間_フォント_TOTALラベル
        btn_区間グラフ_TOTALデータ値フォント.Font = GraphInitSetting.グラフ_区間_フォント_TOTALデータ

        lbl_区間グラフ_区間流量色.BackColor = GraphInitSetting.グラフ_区間_流量背景色
        lbl_区間グラフ_区間羽根切色.BackColor = GraphInitSetting.グラフ_区間_羽根背景色

        chk_区間グラフ_TOTAL描画.Checked = True

        chk_区間グラフ_深度一致線描画.Checked = True
        lbl_区間グラフ_深度一致線色.BackColor = Color.FromArgb(GraphInitSetting.グラフ_区間_深度一致線色)
        txt_区間グラフ_深度一致線幅.Value = GraphInitSetting.グラフ_区間_深度一致線幅
        setValueCombo_線種(cbo_区間グラフ_深度一致線線種, GraphInitSetting.グラフ_区間_深度一致線線種)

        chk_区間グラフ_小数点表示.Checked = GraphInitSetting.グラフ_区間_流量羽切小数点表示
        setValueCombo_小数点桁数(cbo_区間グラフ_小数点桁数, GraphInitSetting.グラフ_区間_流量羽切小数点桁数)

    End Sub

#End Region

End Class
