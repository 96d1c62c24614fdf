' Resets and fills four tabs of the main form: the CF card steel-pipe import, the person-in-charge
' master (担当者M), site search and the pile list. Each initializeTab_ method reads user settings
' once through UserSetting.GetObject(True). From them it sets toolbar text, gradients, default
' values, IME modes and which columns are visible or editable. It also empties the sheets and
' creates the tab's SortForm on first use. The represent_ methods then load data into those
' controls and the per-tab state objects (m_CF鋼管, m_担当者M, m_現場検索, m_杭一覧). represent_現場一覧 relies on
' initializeTab_現場検索 having created the sort form first.
Option Strict On
Option Explicit On

Imports EMDat = EMData.DataAccess
Imports EMData
Imports TELVOTOR.LanriVik.Common
Imports GrapeCity.Win.ElTabelleSheet

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "現場_CFカード鋼管"

    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initializeTab_CFカード読込鋼管()
        Dim item As ToolStripItem
        ' The settings object is read once here and reused for every option below.
        Dim setting = UserSetting.GetObject(True)

        ' Button text is only switched on here; when the setting is off, the existing display
        ' style of the items is left untouched.
        If setting.ツールバーボタン文字 Then
            For Each item In tol_CF鋼管.Items
                item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Next
        End If

        If setting.グラデーション = False Then
            pnl_CF鋼管.Gradient = False
        End If

        ' Clearing the site and the error file puts the tab back into the state where nothing has
        ' been read yet.
        m_CF鋼管.現場 = Nothing

        m_CF鋼管.エラーファイル = Nothing

        ' The SortForm is built only once, so the three sort keys and directions come from the
        ' settings of the first initialization; later resets keep the existing instance.
        If m_CF鋼管.並替画面 Is Nothing Then
            m_CF鋼管.並替画面 = New SortForm(sht_CF鋼管_読込, setting.並び_CF鋼管1, setting.昇降_CF鋼管1, _
                                                              setting.並び_CF鋼管2, setting.昇降_CF鋼管2, _
                                                              setting.並び_CF鋼管3, setting.昇降_CF鋼管3)
        End If

        ' Setting MaxRows to 0 empties both the read sheet and the save sheet.
        sht_CF鋼管_読込.MaxRows = 0
        sht_CF鋼管_保存.MaxRows = 0

        txt_CF鋼管_現場No.Text = ""
        txt_CF鋼管_現場名.Text = ""
        txt_CF鋼管_住所.Text = ""
        txt_CF鋼管_施工開始日.Text = ""
        txt_CF鋼管_施工終了日.Text = ""
        ' The cement specific gravity, mix ratio and blade count start from configured defaults
        ' instead of being left blank.
        txt_CF鋼管_セメント比重.Value = setting.固化材使用量_セメント比重
        txt_CF鋼管_配合比.Value = setting.固化材使用量_配合比
        nud_CF鋼管_羽根枚数.Value = setting.羽根枚数_初期値

        txt_CF鋼管_備考.Text = ""

        ' IME is turned off for codes, dates and numbers and turned on for free-text fields such
        ' as names, addresses and notes.
        If setting.IMEの制御 Then
            txt_CF鋼管_現場No.ImeMode = Windows.Forms.ImeMode.Disable
            txt_CF鋼管_現場名.ImeMode = Windows.Forms.ImeMode.[On]
            txt_CF鋼管_住所.ImeMode = Windows.Forms.ImeMode.[On]
            txt_CF鋼管_施工開始日.ImeMode = Windows.Forms.ImeMode.Disable
            txt_CF鋼管_施工終了日.ImeMode = Windows.Forms.ImeMode.Disable
            txt_CF鋼管_セメント比重.ImeMode = Windows.Forms.ImeMode.Disable
            txt_CF鋼管_配合比.ImeMode = Windows.Forms.ImeMode.Disable
            txt_CF鋼管_備考.ImeMode = Windows.Forms.ImeMode.[On]
        End If

        ' Every input is unlocked again here; represent_CF鋼管 is the counterpart that locks them
        ' once a site is shown. DB save starts disabled.
        txt_CF鋼管_現場No.Enabled = True
        btn_CF鋼管_現場no.Enabled = True
        btn_CF鋼管_検索.Enabled = True
        txt_CF鋼管_現場名.Enabled = True
        cbo_CF鋼管_担当者名.Enabled = True
        txt_CF鋼管_住所.Enabled = True
        txt_CF鋼管_施工開始日.Enabled = True
        txt_CF鋼管_施工終了日.Enabled = True
        txt_CF鋼管_セメント比重.Enabled = True
        txt_CF鋼管_配合比.Enabled = True
        nud_CF鋼管_羽根枚数.Enabled = True
        txt_CF鋼管_備考.Enabled = True
        btn_CF鋼管_住所.Enabled = True
        btn_CF鋼管_DB保存.Enabled = False

        represent_担当者名コンボ(cbo_CF鋼管_担当者名)
        represent_機種名コンボ(cbo_CF鋼管_機種名)

        ' Each column's Hidden flag is the inverse of its feature flag; for example,
        ' SectionDataEnabled = False hides column 18 on both sheets.
        sht_CF鋼管_読込.Columns(18).Hidden = (setting.SectionDataEnabled = False)
        sht_CF鋼管_保存.Columns(18).Hidden = (setting.SectionDataEnabled = False)
        sht_CF鋼管_読込.Columns(19).Hidden = (setting.ClassDataEnabled = False)
        sht_CF鋼管_保存.Columns(19).Hidden = (setting.ClassDataEnabled = False)

        sht_CF鋼管_読込.Columns(2).Hidden = (setting.Mrc100Enabled = False)
        sht_CF鋼管_保存.Columns(2).Hidden = (setting.Mrc100Enabled = False)

        ' The else branch writes the fixed captions back, so a custom label disappears once the
        ' alias setting is turned off.
        If setting.MRC用_号棟杭番別名表記 = True Then
            sht_CF鋼管_読込.ColumnHeaders(0).Caption = setting.MRC用_号棟
            sht_CF鋼管_読込.ColumnHeaders(1).Caption = setting.MRC用_杭番
            sht_CF鋼管_保存.ColumnHeaders(0).Caption = setting.MRC用_号棟
            sht_CF鋼管_保存.ColumnHeaders(1).Caption = setting.MRC用_杭番
        Else
            sht_CF鋼管_読込.ColumnHeaders(0).Caption = "号棟"
            sht_CF鋼管_読込.ColumnHeaders(1).Caption = "杭番"
            sht_CF鋼管_保存.ColumnHeaders(0).Caption = "号棟"
            sht_CF鋼管_保存.ColumnHeaders(1).Caption = "杭番"
        End If


    End Sub

    ''' <summary>
    ''' 現場情報を表示します。
    ''' </summary>
    ''' <param name="f"></param>
    ''' <remarks></remarks>
    Private Sub represent_CF鋼管(ByVal f As Field)

        ' The shown site is remembered in m_CF鋼管.現場 before its values are copied into the inputs.
        m_CF鋼管.現場 = f

        txt_CF鋼管_現場No.Text = f.現場No
        txt_CF鋼管_現場名.Text = f.現場名
        ' The selection is cleared before the name is assigned as text, so the earlier selection
        ' does not remain in the combo.
        cbo_CF鋼管_担当者名.SelectedItem = Nothing
        cbo_CF鋼管_担当者名.Text = f.担当者名
        txt_CF鋼管_住所.Text = f.住所
        txt_CF鋼管_施工開始日.Text = f.施工開始日
        txt_CF鋼管_施工終了日.Text = f.施工終了日
        txt_CF鋼管_セメント比重.Value = f.セメント比重
        txt_CF鋼管_配合比.Value = f.配合比
        nud_CF鋼管_羽根枚数.Value = f.羽根枚数
        txt_CF鋼管_備考.Text = f.備考

        ' All site inputs are locked while a site is shown; only initializeTab_CFカード読込鋼管
        ' re-enables them.
        txt_CF鋼管_現場No.Enabled = False
        btn_CF鋼管_現場no.Enabled = False
        btn_CF鋼管_検索.Enabled = False
        txt_CF鋼管_現場名.Enabled = False
        cbo_CF鋼管_担当者名.Enabled = False
        txt_CF鋼管_住所.Enabled = False
        txt_CF鋼管_施工開始日.Enabled = False
        txt_CF鋼管_施工終了日.Enabled = False
        txt_CF鋼管_セメント比重.Enabled = False
        txt_CF鋼管_配合比.Enabled = False
        nud_CF鋼管_羽根枚数.Enabled = False
        txt_CF鋼管_備考.Enabled = False
        btn_CF鋼管_住所.Enabled = False
    End Sub

#End Region

#Region "現場_担当者M"

    ''' <summary>
    ''' 担当者Mタブを初期化します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initializeTab_担当者M()
        Dim item As ToolStripItem
        If UserSetting.GetObject(True).ツールバーボタン文字 Then
            For Each item In tol_担当者M.Items
                item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Next
        End If

        ' The list of deleted entries is emptied together with the sheet, and Save/Clear stay
        ' disabled while there is nothing pending.
        m_担当者M.削除した担当者.Clear()
        sht_担当者M.MaxRows = 0

        btn_担当者M_保存.Enabled = False
        btn_担当者M_クリア.Enabled = False
    End Sub

    ''' <summary>
    ''' 担当者Mを表示します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub represent_担当者M()

        ' m_nowLoading stays True for the whole fill of the sheet and is set back to False at the
        ' end, also when no data came back.
        m_nowLoading = True

        Dim dao = DataMediator.GetObject
        Dim charges As List(Of Charge) = dao.LoadCharges

        ' When LoadCharges returns Nothing, the sheet, the buttons and the deleted list keep their
        ' previous state.
        If charges IsNot Nothing Then

            With sht_担当者M
                ' Redraw is turned off during the bulk fill and back on afterwards, so the sheet
                ' repaints once instead of once per row.
                .Redraw = False
                .MaxRows = 0
                For Each item As Charge In charges
                    ' Rows are appended one at a time: MaxRows grows by one and a row is inserted
                    ' at the new last index, so three charges end up in rows 0, 1 and 2.
                    .MaxRows += 1
                    Dim last As Integer = .MaxRows - 1
                    .InsertRow(last, 1)
                    .Item(0, last).Text = item.名前
                    ' The row Tag holds a copy made by Clone, separate from the object in the
                    ' loaded list.
                    .Rows(last).Tag = item.Clone
                Next
                .Redraw = True
                ' Leaves the sheet out of edit mode after filling.
                .EditState = False
            End With

            btn_担当者M_保存.Enabled = False
            btn_担当者M_クリア.Enabled = False

            m_担当者M.削除した担当者.Clear()

        End If

        m_nowLoading = False

    End Sub

#End Region

#Region "現場_現場検索"
    Private Sub initializeTab_現場検索()

        Dim item As ToolStripItem
        Dim setting = UserSetting.GetObject(True)

        If setting.ツールバーボタン文字 Then
            For Each item In tol_現場検索.Items
                item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Next
        End If

        If setting.グラデーション = False Then
            pnl_現場検索.Gradient = False
        End If

        ' As with the other tabs, the sort form and its saved sort keys are set up only on the
        ' first call.
        If m_現場検索.並替画面 Is Nothing Then
            m_現場検索.並替画面 = New SortForm(sht_現場一覧, setting.並び_現場検索1, setting.昇降_現場検索1, _
                                                              setting.並び_現場検索2, setting.昇降_現場検索2, _
                                                              setting.並び_現場検索3, setting.昇降_現場検索3)
        End If

        sht_現場一覧.MaxRows = 0
        ' A reset search defaults to the 全て option with every text filter empty.
        rdo_現場検索_全て.Checked = True
        txt_現場検索_現場名.Text = ""
        txt_現場検索_住所.Text = ""
        txt_現場検索_施工開始日.Text = ""
        txt_現場検索_施工終了日.Text = ""
        txt_現場検索_備考.Text = ""

        ' Delete stays disabled until represent_現場一覧 has shown at least one result.
        btn_現場検索_削除.Enabled = False

        If setting.IMEの制御 Then
            txt_現場検索_現場名.ImeMode = Windows.Forms.ImeMode.[On]
            txt_現場検索_住所.ImeMode = Windows.Forms.ImeMode.[On]
            txt_現場検索_施工開始日.ImeMode = Windows.Forms.ImeMode.Disable
            txt_現場検索_施工終了日.ImeMode = Windows.Forms.ImeMode.Disable
            txt_現場検索_備考.ImeMode = Windows.Forms.ImeMode.[On]
        End If

        represent_担当者名コンボ(cbo_現場検索_担当者名)
        represent_機種名コンボ(cbo_現場検索_機種名)

    End Sub

    Private Sub represent_現場一覧(ByVal fields As List(Of Field))

        ' The progress bar runs from 0 to the number of sites passed in.
        stprg_進捗.Visible = True
        stprg_進捗.Minimum = 0
        stprg_進捗.Maximum = fields.Count
        stprg_進捗.Value = 0

        With sht_現場一覧
            .Redraw = False
            .MaxRows = 0
            ' Column 0 is not filled here, and the period column shows start and end joined by
            ' "～".
            For Each item In fields
                .MaxRows += 1
                Dim last As Integer = .MaxRows - 1

                .InsertRow(last, 1)
                .Item(1, last).Text = item.現場No
                .Item(2, last).Text = item.現場名
                .Item(3, last).Text = item.住所
                .Item(4, last).Text = item.担当者名
                .Item(6, last).Text = item.施工開始日 & "～" & item.施工終了日
                .Item(7, last).Text = item.備考
                .Item(5, last).Text = item.機種名
                ' Unlike the charge rows, the Tag holds the Field itself, not a copy.
                .Rows(last).Tag = item


                ' Progress advances in steps of 20 and DoEvents keeps the window responsive; with
                ' 45 sites it updates at rows 20 and 40 and stops at 40. With fewer than 20 sites
                ' it never moves before it is hidden.
                If .MaxRows Mod 20 = 0 Then
                    stprg_進捗.Value += 20
                    Application.DoEvents()
                End If

            Next

            ' The columns are sized and the rows sorted with the tab's stored sort settings before
            ' redraw resumes; 並替画面 must already exist.
            ElCommon.AutoResize(sht_現場一覧, 0, 0)
            m_現場検索.並替画面.Sort(sht_現場一覧)
            .Redraw = True
        End With

        ' Delete is enabled only when the search returned at least one site.
        If fields.Count > 0 Then
            btn_現場検索_削除.Enabled = True
        Else
            btn_現場検索_削除.Enabled = False
        End If

        stprg_進捗.Visible = False

    End Sub

#End Region

#Region "現場_杭一覧"

    ''' <summary>
    ''' 現場_杭一覧タブ内の積算流量・固化材使用量パネルの表示を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub initializeTab_杭一覧_総量()
        ' Declared Friend so it can also be called outside initializeTab_杭一覧 to reapply only the
        ' totals panel settings.
        Dim setting = UserSetting.GetObject(True)

        pnl_杭一覧_トータル流量.Visible = setting.杭一覧_積算流量
        pnl_杭一覧_固化材使用量.Visible = setting.杭一覧_固化材使用量

    End Sub

    ''' <summary>
    ''' 現場_杭一覧シート用プロパティを初期化します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initializeTab_杭一覧()
        Dim item As ToolStripItem
        Dim setting = UserSetting.GetObject(True)

        If setting.ツールバーボタン文字 Then
            For Each item In tol_杭一覧.Items
                item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Next
        End If

        If setting.グラデーション = False Then
            pnl_杭一覧.Gradient = False
        End If

        ' Resets the tab state: no site loaded, no piles marked for deletion and no pending
        ' update.
        m_杭一覧.現場 = Nothing

        m_杭一覧.削除した杭.Clear()
        m_杭一覧.更新必要 = False

        If m_杭一覧.並替画面 Is Nothing Then
            m_杭一覧.並替画面 = New SortForm(sht_杭一覧, setting.並び_杭一覧1, setting.昇降_杭一覧1, _
                                                             setting.並び_杭一覧2, setting.昇降_杭一覧2, _
                                                             setting.並び_杭一覧3, setting.昇降_杭一覧3)
        End If

        sht_杭一覧.MaxRows = 0

        ' Actions that need loaded piles start disabled; sort and column settings stay available.
        btn_杭一覧_XL.Enabled = False

        btn_杭一覧_杭一覧行削除.Enabled = False

        btn_杭一覧_現場データ削除.Enabled = False

        btn_杭一覧_印刷.Enabled = False

        btn_杭一覧_並べ替え.Enabled = True

        btn_杭一覧_項目設定.Enabled = True

        btn_杭一覧_追記.Enabled = False

        btn_杭一覧_高度な操作.Enabled = False
        btn_杭一覧_その他操作.Enabled = False

        btn_杭一覧_印刷可否反転.Enabled = False

        btn_杭一覧_杭一覧行削除2.Enabled = False

        txt_杭一覧_現場No.Text = ""
        txt_杭一覧_現場名.Text = ""
        txt_杭一覧_住所.Text = ""
        txt_杭一覧_施工開始日.Text = ""
        txt_杭一覧_施工終了日.Text = ""
        txt_杭一覧_セメント比重.Value = setting.固化材使用量_セメント比重
        txt_杭一覧_配合比.Value = setting.固化材使用量_配合比
        nud_杭一覧_羽根枚数.Value = setting.羽根枚数_初期値
        txt_杭一覧_備考.Text = ""

        If setting.IMEの制御 Then
            txt_杭一覧_現場No.ImeMode = Windows.Forms.ImeMode.Disable
            txt_杭一覧_現場名.ImeMode = Windows.Forms.ImeMode.[On]
            txt_杭一覧_住所.ImeMode = Windows.Forms.ImeMode.[On]
            txt_杭一覧_施工開始日.ImeMode = Windows.Forms.ImeMode.Disable
            txt_杭一覧_施工終了日.ImeMode = Windows.Forms.ImeMode.Disable
            txt_杭一覧_セメント比重.ImeMode = Windows.Forms.ImeMode.Disable
            txt_杭一覧_配合比.ImeMode = Windows.Forms.ImeMode.Disable
            txt_杭一覧_備考.ImeMode = Windows.Forms.ImeMode.[On]
        End If

        represent_担当者名コンボ(cbo_杭一覧_担当者名)
        represent_機種名コンボ(cbo_杭一覧_機種名)

        initializeTab_杭一覧_総量()

        ' Columns 6 and 7 (号棟 and 杭番) are editable only when the setting allows it.
        sht_杭一覧.Columns(6).Enabled = setting.杭一覧_号棟杭番編集可
        sht_杭一覧.Columns(7).Enabled = setting.杭一覧_号棟杭番編集可
        'DB未対応の為、非表示
        sht_杭一覧.Columns(8).Hidden = (setting.Mrc100Enabled = False)
        sht_杭一覧.Columns(8).Hidden = (setting.Mrc100Enabled = False)
        '要判定
        sht_杭一覧.Columns(20).Enabled = setting.PileCheckTargetEnabled
        ' Target columns are editable only when PileCheckTargetEnabled is on. Each is hidden if
        ' either its own display setting or that feature is off; for example, 杭一覧_目標深度 = True with
        ' PileCheckTargetEnabled = False still hides column 20.
        sht_杭一覧.Columns(21).Enabled = setting.PileCheckTargetEnabled
        sht_杭一覧.Columns(20).Hidden = (setting.杭一覧_目標深度 = False) OrElse (setting.PileCheckTargetEnabled = False)
        sht_杭一覧.Columns(21).Hidden = (setting.杭一覧_目標積算流量 = False) OrElse (setting.PileCheckTargetEnabled = False)
        sht_杭一覧.Columns(22).Hidden = (setting.杭一覧_判定 = False) OrElse (setting.PileCheckTargetEnabled = False)

        ' Columns 10 to 12 (specific gravity, mix ratio, blade count) follow a single edit
        ' setting.
        sht_杭一覧.Columns(10).Enabled = setting.セメント比重_配合比_羽根枚数編集可
        sht_杭一覧.Columns(11).Enabled = setting.セメント比重_配合比_羽根枚数編集可
        sht_杭一覧.Columns(12).Enabled = setting.セメント比重_配合比_羽根枚数編集可

        ' 施工コンボ
        Dim items As ComboBoxItem(Of Pile.施工)() = {
                                New ComboBoxItem(Of Pile.施工)("柱状", Pile.施工.柱状),
                                New ComboBoxItem(Of Pile.施工)("鋼管", Pile.施工.鋼管),
                                New ComboBoxItem(Of Pile.施工)("-", Pile.施工.JG),
                                New ComboBoxItem(Of Pile.施工)("-", Pile.施工.SSS_G),
                                New ComboBoxItem(Of Pile.施工)("-", Pile.施工.HITSコラム),
                                New ComboBoxItem(Of Pile.施工)("多層", Pile.施工.CDM),
                                New ComboBoxItem(Of Pile.施工)("-", Pile.施工.エポコラム),
                                New ComboBoxItem(Of Pile.施工)("-", Pile.施工.エコジオ),
                                New ComboBoxItem(Of Pile.施工)("-", Pile.施工.EFコラム)
        } '改修時
        ' Column 30 gets a dropdown that only allows choosing from the list; each item pairs a
        ' label with a Pile.施工 value, and several values share the label "-".
        Dim editor As New Editors.ComboBoxEditor
        editor.Editable = False
        For Each comboItem As ComboBoxItem(Of Pile.施工) In items
            editor.Items.Add(comboItem)
        Next
        sht_杭一覧.Columns(30).Editor = editor

        ' Save and undo stay disabled until there are changes.
        btn_杭一覧_保存.Enabled = False
        btn_杭一覧_元に戻す.Enabled = False

        ' The site info panel remains disabled until a site is loaded.
        pnl_杭一覧.Enabled = False

        '号棟杭番欄　別名表記対応
        If setting.MRC用_号棟杭番別名表記 = True Then
            ' Here the header is addressed by column and header row (6, 0), unlike the
            ' single-index form used on the CF sheets.
            sht_杭一覧.ColumnHeaders(6, 0).Caption = setting.MRC用_号棟
            sht_杭一覧.ColumnHeaders(7, 0).Caption = setting.MRC用_杭番
        Else
            sht_杭一覧.ColumnHeaders(6, 0).Caption = "号棟"
            sht_杭一覧.ColumnHeaders(7, 0).Caption = "杭番"
        End If

    End Sub
#End Region

End Class
