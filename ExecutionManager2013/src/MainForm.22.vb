Imports System.IO
Imports System.Drawing.Printing
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Printing

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>newRecipe (MainForm.3.vb) の値</summary>
    Private _newRecipe As Object

    ''' <summary>タッチパネル読込・保存シートの列</summary>
    Private Enum COL_タッチパネル_読込メイン As Integer
        号棟 = 0
        杭番 = 1
    End Enum

#Region "読込タブ（CF柱状・メモリ柱状・メモリ鋼管）"

    ''' <summary>
    ''' CFカード読込（柱状）タブを初期化します。
    ''' </summary>
    Private Sub initializeTab_CFカード読込柱状()
        Dim setting = UserSetting.GetObject(True)
        m_CF柱状.現場 = Nothing
        m_CF柱状.エラーファイル = Nothing
        ' 並替画面 is built only on the first initialisation and then reused, so the three sort keys
        ' and directions read from the settings here apply only when the dialog is first created;
        ' later resets keep whatever the dialog already holds.
        If m_CF柱状.並替画面 Is Nothing Then
            m_CF柱状.並替画面 = New SortForm(sht_CF柱状_読込, setting.並び_CF柱状1, setting.昇降_CF柱状1, _
                                                              setting.並び_CF柱状2, setting.昇降_CF柱状2, _
                                                              setting.並び_CF柱状3, setting.昇降_CF柱状3)
        End If
        ' Order matters: initializeTab_読込 empties both sheets and disables DB save, then
        ' represent_読込現場 with Nothing puts default values in the site panel and unlocks it, so the
        ' tab is left ready for a new card with no site chosen.
        initializeTab_読込(tol_CF柱状, pnl_CF柱状, sht_CF柱状_読込, sht_CF柱状_保存, btn_CF柱状_DB保存)
        represent_読込現場(Nothing, txt_CF柱状_現場No, txt_CF柱状_現場名, cbo_CF柱状_担当者名, cbo_CF柱状_機種名, txt_CF柱状_住所, _
                        txt_CF柱状_施工開始日, txt_CF柱状_施工終了日, txt_CF柱状_セメント比重, txt_CF柱状_配合比, nud_CF柱状_羽根枚数, _
                        txt_CF柱状_備考, btn_CF柱状_現場no, btn_CF柱状_検索, btn_CF柱状_住所)
    End Sub

    ''' <summary>
    ''' メモリカード読込（柱状）タブを初期化します。
    ''' </summary>
    Private Sub initializeTab_メモリカード読込柱状()
        Dim setting = UserSetting.GetObject(True)
        m_メモリ柱状.現場 = Nothing
        ' The memory-card tabs clear the エラー collection in place, while the CF tab sets its
        ' エラーファイル to Nothing; the collection object itself is kept.
        m_メモリ柱状.エラー.Clear()
        If m_メモリ柱状.並替画面 Is Nothing Then
            m_メモリ柱状.並替画面 = New SortForm(sht_メモリ柱状_読込, setting.並び_メモリ柱状1, setting.昇降_メモリ柱状1, _
                                                                  setting.並び_メモリ柱状2, setting.昇降_メモリ柱状2, _
                                                                  setting.並び_メモリ柱状3, setting.昇降_メモリ柱状3)
        End If
        initializeTab_読込(tol_メモリ柱状, pnl_メモリ柱状, sht_メモリ柱状_読込, sht_メモリ柱状_保存, btn_メモリ柱状_DB保存)
        represent_読込現場(Nothing, txt_メモリ柱状_現場No, txt_メモリ柱状_現場名, cbo_メモリ柱状_担当者名, cbo_メモリ柱状_機種名, txt_メモリ柱状_住所, _
                        txt_メモリ柱状_施工開始日, txt_メモリ柱状_施工終了日, txt_メモリ柱状_セメント比重, txt_メモリ柱状_配合比, nud_メモリ柱状_羽根枚数, _
                        txt_メモリ柱状_備考, btn_メモリ柱状_現場no, btn_メモリ柱状_検索, btn_メモリ柱状_住所)
    End Sub

    ''' <summary>
    ''' メモリカード読込（鋼管）タブを初期化します。
    ''' </summary>
    Private Sub initializeTab_メモリカード読込鋼管()
        Dim setting = UserSetting.GetObject(True)
        m_メモリ鋼管.現場 = Nothing
        m_メモリ鋼管.エラー.Clear()
        If m_メモリ鋼管.並替画面 Is Nothing Then
            m_メモリ鋼管.並替画面 = New SortForm(sht_メモリ鋼管_読込, setting.並び_メモリ鋼管1, setting.昇降_メモリ鋼管1, _
                                                                  setting.並び_メモリ鋼管2, setting.昇降_メモリ鋼管2, _
                                                                  setting.並び_メモリ鋼管3, setting.昇降_メモリ鋼管3)
        End If
        initializeTab_読込(tol_メモリ鋼管, pnl_メモリ鋼管, sht_メモリ鋼管_読込, sht_メモリ鋼管_保存, btn_メモリ鋼管_DB保存)
        represent_読込現場(Nothing, txt_メモリ鋼管_現場No, txt_メモリ鋼管_現場名, cbo_メモリ鋼管_担当者名, cbo_メモリ鋼管_機種名, txt_メモリ鋼管_住所, _
                        txt_メモリ鋼管_施工開始日, txt_メモリ鋼管_施工終了日, txt_メモリ鋼管_セメント比重, txt_メモリ鋼管_配合比, nud_メモリ鋼管_羽根枚数, _
                        txt_メモリ鋼管_備考, btn_メモリ鋼管_現場no, btn_メモリ鋼管_検索, btn_メモリ鋼管_住所)
    End Sub

    ''' <summary>
    ''' 現場情報を表示します。（CF柱状）
    ''' </summary>
    Private Sub represent_CF柱状(ByVal f As Field)
        ' The site is stored before it is shown, so the tab state and the locked panel always come
        ' from the same f; passing Nothing both forgets the site and unlocks the panel for entry.
        m_CF柱状.現場 = f
        represent_読込現場(f, txt_CF柱状_現場No, txt_CF柱状_現場名, cbo_CF柱状_担当者名, cbo_CF柱状_機種名, txt_CF柱状_住所, _
                        txt_CF柱状_施工開始日, txt_CF柱状_施工終了日, txt_CF柱状_セメント比重, txt_CF柱状_配合比, nud_CF柱状_羽根枚数, _
                        txt_CF柱状_備考, btn_CF柱状_現場no, btn_CF柱状_検索, btn_CF柱状_住所)
    End Sub

    ''' <summary>
    ''' 現場情報を表示します。（メモリ柱状）
    ''' </summary>
    Private Sub represent_メモリ柱状(ByVal f As Field)
        m_メモリ柱状.現場 = f
        represent_読込現場(f, txt_メモリ柱状_現場No, txt_メモリ柱状_現場名, cbo_メモリ柱状_担当者名, cbo_メモリ柱状_機種名, txt_メモリ柱状_住所, _
                        txt_メモリ柱状_施工開始日, txt_メモリ柱状_施工終了日, txt_メモリ柱状_セメント比重, txt_メモリ柱状_配合比, nud_メモリ柱状_羽根枚数, _
                        txt_メモリ柱状_備考, btn_メモリ柱状_現場no, btn_メモリ柱状_検索, btn_メモリ柱状_住所)
    End Sub

    ''' <summary>
    ''' 現場情報を表示します。（メモリ鋼管）
    ''' </summary>
    Private Sub represent_メモリ鋼管(ByVal f As Field)
        m_メモリ鋼管.現場 = f
        represent_読込現場(f, txt_メモリ鋼管_現場No, txt_メモリ鋼管_現場名, cbo_メモリ鋼管_担当者名, cbo_メモリ鋼管_機種名, txt_メモリ鋼管_住所, _
                        txt_メモリ鋼管_施工開始日, txt_メモリ鋼管_施工終了日, txt_メモリ鋼管_セメント比重, txt_メモリ鋼管_配合比, nud_メモリ鋼管_羽根枚数, _
                        txt_メモリ鋼管_備考, btn_メモリ鋼管_現場no, btn_メモリ鋼管_検索, btn_メモリ鋼管_住所)
    End Sub

    ''' <summary>
    ''' 読込タブのツールバー、シートを初期化する（initializeTab_CFカード読込鋼管 と同じ）
    ''' </summary>
    Private Sub initializeTab_読込(ByVal tol As ToolStrip, ByVal pnl As SuperPanel, ByVal sht読込 As Sheet, ByVal sht保存 As Sheet, ByVal btnDB保存 As ToolStripItem)
        Dim setting = UserSetting.GetObject(True)

        ' Settings are applied one way only: text is added to the toolbar buttons when the option
        ' is on, and the gradient is switched off when the option is off; in the other cases the
        ' current style is left as it is.
        If setting.ツールバーボタン文字 Then
            For Each item As ToolStripItem In tol.Items
                item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Next
        End If
        If setting.グラデーション = False Then
            pnl.Gradient = False
        End If

        ' Setting MaxRows to 0 empties the sheets; DB save stays disabled because nothing has been
        ' read yet.
        sht読込.MaxRows = 0
        sht保存.MaxRows = 0
        btnDB保存.Enabled = False

        ' Both sheets get the same column rules so they keep the same layout. Column 18 holds the
        ' section-data marker whose Tag test_ExportSectionData reads, column 19 is hidden with
        ' class data and column 2 with the Mrc100 option.
        For Each s As Sheet In New Sheet() {sht読込, sht保存}
            s.Columns(18).Hidden = (setting.SectionDataEnabled = False)
            s.Columns(19).Hidden = (setting.ClassDataEnabled = False)
            s.Columns(2).Hidden = (setting.Mrc100Enabled = False)
            ' Both branches always set the captions of columns 0 and 1, so turning the alias
            ' setting off and initialising again brings back the default captions.
            If setting.MRC用_号棟杭番別名表記 = True Then
                s.ColumnHeaders(0).Caption = setting.MRC用_号棟
                s.ColumnHeaders(1).Caption = setting.MRC用_杭番
            Else
                s.ColumnHeaders(0).Caption = "号棟"
                s.ColumnHeaders(1).Caption = "杭番"
            End If
        Next
    End Sub

    ''' <summary>
    ''' 読込タブの現場欄。f が Nothing なら初期値にして入力できるようにし、f があればその現場を表示して変更できなくする。
    ''' </summary>
    Private Sub represent_読込現場(ByVal f As Field, ByVal txt現場No As TextBox, ByVal txt現場名 As TextBox, ByVal cbo担当者 As ComboBox, ByVal cbo機種 As ComboBox, _
                                ByVal txt住所 As TextBox, ByVal txt施工開始日 As TextBox, ByVal txt施工終了日 As TextBox, _
                                ByVal txtセメント比重 As NumberTextBox, ByVal txt配合比 As NumberTextBox, ByVal nud羽根枚数 As NumericUpDown, _
                                ByVal txt備考 As TextBox, ByVal btn現場no As Button, ByVal btn検索 As Button, ByVal btn住所 As Button)
        Dim setting = UserSetting.GetObject(True)

        ' With no site, the text boxes are cleared and the cement gravity, mix ratio and blade
        ' count take their defaults from the settings, so a new entry starts from the configured
        ' values rather than from the last site shown.
        If f Is Nothing Then
            txt現場No.Text = ""
            txt現場名.Text = ""
            txt住所.Text = ""
            txt施工開始日.Text = ""
            txt施工終了日.Text = ""
            txtセメント比重.Value = setting.固化材使用量_セメント比重
            txt配合比.Value = setting.固化材使用量_配合比
            ' NumericUpDown.Value throws ArgumentOutOfRangeException when the value is outside the
            ' control's Minimum–Maximum range, so the stored blade count must fit that range; the
            ' same holds at the other blade-count assignments.
            nud羽根枚数.Value = setting.羽根枚数_初期値
            txt備考.Text = ""

            ' IME modes change only when IME control is on: numbers, dates and the site No get
            ' input with the IME disabled, and names, address and notes get it switched on. When
            ' the option is off the modes are left as they were.
            If setting.IMEの制御 Then
                txt現場No.ImeMode = Windows.Forms.ImeMode.Disable
                txt現場名.ImeMode = Windows.Forms.ImeMode.[On]
                txt住所.ImeMode = Windows.Forms.ImeMode.[On]
                txt施工開始日.ImeMode = Windows.Forms.ImeMode.Disable
                txt施工終了日.ImeMode = Windows.Forms.ImeMode.Disable
                txtセメント比重.ImeMode = Windows.Forms.ImeMode.Disable
                txt配合比.ImeMode = Windows.Forms.ImeMode.Disable
                txt備考.ImeMode = Windows.Forms.ImeMode.[On]
            End If

            ' The person and model combos are refilled only when no site is given; when a site is
            ' shown, its stored names are put in as text instead.
            represent_担当者名コンボ(cbo担当者)
            represent_機種名コンボ(cbo機種)
        Else
            txt現場No.Text = f.現場No
            txt現場名.Text = f.現場名
            ' Clearing SelectedItem before setting Text drops any item picked for an earlier site,
            ' so the combo shows the name stored with this site.
            cbo担当者.SelectedItem = Nothing
            cbo担当者.Text = f.担当者名
            cbo機種.SelectedItem = Nothing
            cbo機種.Text = f.機種名
            txt住所.Text = f.住所
            txt施工開始日.Text = f.施工開始日
            txt施工終了日.Text = f.施工終了日
            txtセメント比重.Value = f.セメント比重
            txt配合比.Value = f.配合比
            nud羽根枚数.Value = f.羽根枚数
            txt備考.Text = f.備考
        End If

        ' 現場を表示している間は、現場欄を変更できない
        Dim editable As Boolean = (f Is Nothing)
        ' The model combo is not in this list, so its Enabled state is left unchanged by both
        ' branches.
        For Each c As Control In New Control() {txt現場No, btn現場no, btn検索, txt現場名, cbo担当者, txt住所, txt施工開始日, txt施工終了日, _
                                                txtセメント比重, txt配合比, nud羽根枚数, txt備考, btn住所}
            c.Enabled = editable
        Next
    End Sub

#End Region

#Region "杭一覧"

    ''' <summary>
    ''' 現場と、その杭を読み込んで杭一覧タブに表示する。
    ''' </summary>
    Private Sub loadAndRepresent_杭一覧(ByVal f As Field)
        Dim dm As DataMediator = DataMediator.GetObject()
        Dim piles As List(Of Pile) = dm.LoadPiles(f)
        ' If LoadPiles returns Nothing, the method stops before initializeTab_杭一覧, so the list
        ' already on screen is kept. An empty list goes on and shows a site with no rows and its
        ' buttons enabled.
        If piles Is Nothing Then Exit Sub

        ' 現場を決める前に欄を埋めるので、変更のイベントでは保存ボタンは有効にならない
        initializeTab_杭一覧()

        txt_杭一覧_現場No.Text = f.現場No
        txt_杭一覧_現場名.Text = f.現場名
        txt_杭一覧_住所.Text = f.住所
        txt_杭一覧_施工開始日.Text = f.施工開始日
        txt_杭一覧_施工終了日.Text = f.施工終了日
        txt_杭一覧_セメント比重.Value = f.セメント比重
        txt_杭一覧_配合比.Value = f.配合比
        nud_杭一覧_羽根枚数.Value = f.羽根枚数
        txt_杭一覧_備考.Text = f.備考
        ' Person and model are matched by ID rather than by name; when several items share the ID
        ' the last one is selected, and when none matches this loop selects nothing.
        For Each item As ComboBoxItem(Of Charge) In cbo_杭一覧_担当者名.Items
            If item.Data.担当者ID = f.担当者ID Then cbo_杭一覧_担当者名.SelectedItem = item
        Next
        For Each item As ComboBoxItem(Of Model) In cbo_杭一覧_機種名.Items
            If item.Data.機種ID = f.機種ID Then cbo_杭一覧_機種名.SelectedItem = item
        Next

        ' 区間、階層などの有無を列に示すため、まとめて読む
        Pile.LinkPiles(piles)
        ' Each pile is wrapped so that every bulk loader below fills its part (section, class,
        ' class setting, multilayer, auto operation) for all piles in one call.
        Dim pars As New List(Of PileAndResults)
        For Each p As Pile In piles
            pars.Add(New PileAndResults With {.Pile = p})
        Next
        dm.LoadSectionData2(pars)
        dm.LoadClassData2(pars)
        dm.LoadClassSetting2(pars)
        dm.LoadMultilayerData2(pars)
        dm.LoadAutoOperationColumnar2(pars)

        ' Set when at least one pile has current data; stored in m_杭一覧 after the loop.
        Dim 電流データ有り As Boolean = False
        Dim dates As New List(Of Date)
        With sht_杭一覧
            ' Redraw is off while rows are added so the sheet repaints once when it is turned back
            ' on after the loop.
            .Redraw = False
            For Each par As PileAndResults In pars
                Dim p As Pile = par.Pile
                Dim mf As _PileMaxFields = p.MaxFields
                ' r is read before MaxRows grows, so it is the index of the new last row. The row
                ' Tag keeps the Pile, which changeRep_杭一覧 and the printing code read back.
                Dim r As Integer = .MaxRows
                .MaxRows += 1
                .Rows(r).Tag = p
                ' Column 1 set to 1 marks the row as printable; createPrintDocuments_現場一括 prints
                ' only visible rows where this value is 1.
                .Item(1, r).Value = 1
                .Item(2, r).Text = p.開始日
                .Item(3, r).Text = p.開始時間
                .Item(4, r).Text = p.終了時間
                .Item(5, r).Text = mf.施工時間
                .Item(6, r).Text = p.号棟
                .Item(7, r).Text = p.杭番
                .Item(9, r).Text = If(p.ユーザー編集 = Pile.編集.未編集, "", "○")
                .Item(10, r).Value = p.セメント比重
                .Item(11, r).Value = p.配合比
                .Item(12, r).Value = p.羽根枚数
                .Item(13, r).Value = mf.最大深度
                .Item(14, r).Value = mf.積算流量
                .Item(15, r).Value = mf.積算回転数
                .Item(16, r).Value = mf.回転トルク
                .Item(17, r).Value = mf.電流
                .Item(18, r).Value = mf.圧入力
                ' The per-pile solidifier amount is rounded to 1 decimal and, unlike the total in
                ' calc_固化材使用量, is not divided by 1000.
                .Item(19, r).Value = Math.Round(Calculate.固化材使用量(mf.積算流量, p.セメント比重, p.配合比), 1)
                .Item(20, r).Value = p.目標深度
                .Item(21, r).Value = p.目標積算流量
                .Item(22, r).Text = If(Pile.check目標判定(p.目標深度, mf.最大深度, p.目標積算流量, mf.積算流量), "OK", "NG")
                .Item(23, r).Value = p.杭径
                ' Area from the diameter: radius = 杭径 / 1000 / 2, squared and multiplied by 3.14,
                ' rounded to 4 decimals. For 杭径 600: 0.3 × 0.3 × 3.14 = 0.2826.
                .Item(24, r).Value = Math.Round((p.杭径 / 1000 / 2) * (p.杭径 / 1000 / 2) * 3.14D, 4)
                setDataMark(.Item(25, r), par.SectionData)
                ' An empty collection is treated the same as Nothing, so the cell gets no ○ and no
                ' Tag, and the printed list shows no data for it.
                setDataMark(.Item(26, r), If(par.ClassDatas IsNot Nothing AndAlso par.ClassDatas.Count > 0, par.ClassDatas, Nothing))
                setDataMark(.Item(27, r), If(par.MultilayerDatas IsNot Nothing AndAlso par.MultilayerDatas.Count > 0, par.MultilayerDatas, Nothing))
                setDataMark(.Item(28, r), par.AutoOperationColumnar)
                setDataMark(.Item(29, r), If(par.ClassSettings IsNot Nothing AndAlso par.ClassSettings.Count > 0, par.ClassSettings, Nothing))
                .Item(30, r).Value = p.施工種別

                If p.電流データ有り = Pile.電流.あり Then 電流データ有り = True
                Dim d As Date
                ' Only start dates that parse are offered as range candidates, and each date
                ' appears once however many piles share it.
                If Date.TryParse(p.開始日, d) AndAlso Not dates.Contains(d) Then dates.Add(d)
            Next
            .Redraw = True
        End With

        ' 日付の範囲指定の候補
        dates.Sort()
        ' The flag stays set while the date combos are cleared, refilled and given a selection, so
        ' changes made here can be told apart from changes made by the user.
        m_now_changing_condition_of_piles_date = True
        cbo_杭一覧_日付開始.Items.Clear()
        cbo_杭一覧_日付終了.Items.Clear()
        For Each d As Date In dates
            cbo_杭一覧_日付開始.Items.Add(New ComboBoxItem(Of Date)(d.ToString("yyyy/MM/dd"), d))
            cbo_杭一覧_日付終了.Items.Add(New ComboBoxItem(Of Date)(d.ToString("yyyy/MM/dd"), d))
        Next
        ' With no parseable dates nothing is selected, so changeRep_杭一覧 finds Nothing in the
        ' combos and skips the date filter.
        If dates.Count > 0 Then
            cbo_杭一覧_日付開始.SelectedIndex = 0
            cbo_杭一覧_日付終了.SelectedIndex = dates.Count - 1
        End If
        pnl_杭一覧_日付範囲指定.Enabled = rdo_杭一覧_日付_範囲指定.Checked
        m_now_changing_condition_of_piles_date = False

        ' The site and current-data flag are stored only after all rows exist; changeRep_杭一覧 then
        ' hides rows and computes the totals from them.
        m_杭一覧.現場 = f
        m_杭一覧.電流データ有り = 電流データ有り
        SetPileListsColumnsVisible()
        changeRep_杭一覧(rdo_杭一覧_編集済み優先.Checked)
        SheetColEnabled()
        ElCommon.AutoResize(sht_杭一覧, 0, 0)

        pnl_杭一覧.Enabled = True
        For Each item As ToolStripItem In New ToolStripItem() {btn_杭一覧_XL, btn_杭一覧_杭一覧行削除, btn_杭一覧_現場データ削除, btn_杭一覧_印刷, _
                                                               btn_杭一覧_追記, btn_杭一覧_高度な操作, btn_杭一覧_その他操作}
            item.Enabled = True
        Next
        btn_杭一覧_印刷可否反転.Enabled = True
        btn_杭一覧_杭一覧行削除2.Enabled = True
        ' A freshly loaded list matches what is stored, so save and undo start disabled.
        btn_杭一覧_保存.Enabled = False
        btn_杭一覧_元に戻す.Enabled = False
    End Sub

    ''' <summary>
    ''' データの有無を示すセル：データがあれば印を付けて Tag に持たせる（印刷はこの Tag で有無を見る）
    ''' </summary>
    Private Sub setDataMark(ByVal c As Cell, ByVal data As Object)
        c.Tag = data
        c.Text = If(data Is Nothing, "", "○")
    End Sub

    ''' <summary>
    ''' 杭一覧の表示を切り替える。同じ杭の版（元データと編集済み）が二つあるときは優先する方だけを表示し、
    ''' 日付の範囲指定があれば範囲外の杭を隠す。合計も表示中の行で計算し直す。
    ''' </summary>
    Private Sub changeRep_杭一覧(ByVal 編集済み優先 As Boolean)
        Dim d1 As ComboBoxItem(Of Date) = CType(cbo_杭一覧_日付開始.SelectedItem, ComboBoxItem(Of Date))
        Dim d2 As ComboBoxItem(Of Date) = CType(cbo_杭一覧_日付終了.SelectedItem, ComboBoxItem(Of Date))
        Dim byDate As Boolean = rdo_杭一覧_日付_範囲指定.Checked AndAlso d1 IsNot Nothing AndAlso d2 IsNot Nothing

        Dim 総延長 As Decimal = 0
        Dim 流量 As Decimal = 0
        sht_杭一覧.Redraw = False
        For r As Integer = 0 To sht_杭一覧.MaxRows - 1
            Dim p As Pile = CType(sht_杭一覧.Rows(r).Tag, Pile)
            ' A row is shown when its pile has no linked version, when both versions have the same
            ' revision, or when its own edited state matches the preference. Example: with 編集済み優先
            ' True, the edited pile (Revision = EDITED_REVISION) gives True = True and is shown,
            ' while the original gives False = True and is hidden; with False the result is
            ' reversed.
            Dim shown As Boolean = p.PileLinked Is Nothing OrElse p.PileLinked.Revision = p.Revision OrElse _
                                   ((p.Revision = Pile.EDITED_REVISION) = 編集済み優先)
            If shown AndAlso byDate Then
                Dim d As Date
                ' The date range includes both end dates. While the filter is on, a pile whose
                ' start date does not parse is hidden.
                shown = Date.TryParse(p.開始日, d) AndAlso d >= d1.Data AndAlso d <= d2.Data
            End If
            ' Only shown rows add their depth (column 13) and flow (column 14), so the totals
            ' match the rows on screen and in the printed list.
            sht_杭一覧.Rows(r).Hidden = Not shown
            If shown Then
                総延長 += CDec(sht_杭一覧(13, r).Value)
                流量 += CDec(sht_杭一覧(14, r).Value)
            End If
        Next
        sht_杭一覧.Redraw = True

        txt_杭一覧_杭総延長.Value = 総延長
        txt_杭一覧_トータル流量.Value = 流量
        ' This must come after the total flow is set, because calc_固化材使用量 reads it from
        ' txt_杭一覧_トータル流量.
        calc_固化材使用量(txt_杭一覧_セメント比重.Value, txt_杭一覧_配合比.Value)
    End Sub

    ''' <summary>
    ''' 杭一覧の編集できる列を設定に合わせる
    ''' </summary>
    Private Sub SheetColEnabled()
        Dim setting = UserSetting.GetObject(True)
        ' Enabling follows the settings in pairs: 号棟 and 杭番 together, gravity, ratio and blade
        ' count together, and target depth and target flow together.
        sht_杭一覧.Columns(6).Enabled = setting.杭一覧_号棟杭番編集可
        sht_杭一覧.Columns(7).Enabled = setting.杭一覧_号棟杭番編集可
        sht_杭一覧.Columns(10).Enabled = setting.セメント比重_配合比_羽根枚数編集可
        sht_杭一覧.Columns(11).Enabled = setting.セメント比重_配合比_羽根枚数編集可
        sht_杭一覧.Columns(12).Enabled = setting.セメント比重_配合比_羽根枚数編集可
        sht_杭一覧.Columns(20).Enabled = setting.PileCheckTargetEnabled
        sht_杭一覧.Columns(21).Enabled = setting.PileCheckTargetEnabled
    End Sub

    ''' <summary>
    ''' 杭一覧に未保存の変更があることを保存ボタンの所に知らせる（しばらくすると消える）
    ''' </summary>
    Private Sub showHelpInWhatYouNeedToSave_杭一覧()
        ' While the flag is set, further calls return at once, so repeated edits do not show the
        ' tip again; the timer started below handles closing it.
        If _toolTipCloseEventRaise Then Exit Sub
        _toolTipCloseEventRaise = True
        tlt_Main.Show(ResMessage.GetObject().GetMessage("杭一覧_保存うながす"), tol_杭一覧, _
                      btn_杭一覧_保存.Bounds.Left, btn_杭一覧_保存.Bounds.Bottom)
        tim_toolTipClose.Enabled = True
    End Sub

    ''' <summary>
    ''' 表示中の杭のトータル流量から固化材使用量(t)を求めて表示する
    ''' </summary>
    Private Sub calc_固化材使用量(ByVal セメント比重 As Decimal, ByVal 配合比 As Decimal)
        ' Divided by 1000 and rounded to 1 decimal. Math.Round rounds halves to the even digit: a
        ' result of 12345 gives 12.345 → 12.3, 12350 gives 12.4, and 12250 gives 12.2.
        txt_杭一覧_固化材使用量.Value = Math.Round(Calculate.固化材使用量(txt_杭一覧_トータル流量.Value, セメント比重, 配合比) / 1000D, 1)
    End Sub

#End Region

#Region "隠し機能"

    ''' <summary>
    ''' 読込シートの区間データ（列18）を杭ごとにテキストファイルへ書き出す
    ''' </summary>
    Private Sub test_ExportSectionData(ByVal s As Sheet)
        Dim sfd As SaveFileDialog = WindowUtil.CreateTXTSaveDialog()
        If sfd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' False for append means an existing file is overwritten.
        Using sw As New StreamWriter(sfd.FileName, False, ConstantValue.DefaultOutputEncoding)
            sw.WriteLine("号棟,杭番,開始深度(m),終了深度(m),区間流量,区間羽根")
            For r As Integer = 0 To s.MaxRows - 1
                ' Rows whose column-18 Tag is not a CFSECFile (for example, rows with no section
                ' data) are skipped, so the file can contain only the header.
                Dim sec As CFSECFile = TryCast(s(18, r).Tag, CFSECFile)
                If sec Is Nothing Then Continue For
                For Each b As SectionDataBridge In sec.GenSectionData().GenBridge()
                    ' Each section entry becomes one line in header order, with 号棟 and 杭番 taken as
                    ' the text shown in columns 0 and 1 of that row.
                    sw.WriteLine(String.Join(",", New String() {s(0, r).Text, s(1, r).Text, b.開始深度m.ToString, b.終了深度m.ToString, b.区間流量.ToString, b.区間羽根.ToString}))
                Next
            Next
        End Using
    End Sub

#End Region

#Region "印刷（現場一括）"

    ''' <summary>
    ''' 杭一覧からの印刷。印刷ダイアログで選んだ帳票を作り、印刷かプレビューをする。
    ''' </summary>
    Private Sub onPrintDocument_現場一括(ByVal frm As PrintForm, ByVal print As Boolean)
        Dim docs As List(Of PrintDocument) = createPrintDocuments_現場一括(frm)
        ' The no-data message appears only when not a single document was made; a pile-list
        ' document alone counts as something to print.
        If docs.Count = 0 Then
            ExtMessageBox.Show(ResMessage.GetObject().GetMessage("印刷_データなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If print Then
            For Each doc As PrintDocument In docs
                ' Each document gets a new ImagePrintController before Print, and the documents
                ' are printed one after another in list order.
                doc.PrintController = New Print.ImagePrintController()
                doc.Print()
            Next
        Else
            m_previewForm.ShowPreview(frm, docs)
        End If
    End Sub

    ''' <summary>
    ''' 杭一覧の帳票と、印刷する行（表示中で印刷可の行）の杭の帳票を作る。杭ごとの帳票は印刷ダイアログの各帳票の杭の指定で選ぶ。
    ''' </summary>
    Private Function createPrintDocuments_現場一括(ByVal frm As PrintForm) As List(Of PrintDocument)
        Dim docs As New List(Of PrintDocument)
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim rm As ResMessage = ResMessage.GetObject()
        Dim rep As Graph.HeaderPartData.RepType = Graph.HeaderPartData.RepType.現場名有り

        ' The pile-list document uses the panel's texts and totals, so its totals are the ones
        ' changeRep_杭一覧 computed for the rows currently shown.
        If frm.chk_杭一覧_印刷する.Checked Then
            addPrintDoc(docs, New Print.PileListDoc(sht_杭一覧, txt_杭一覧_現場名.Text, txt_杭一覧_住所.Text, cbo_杭一覧_担当者名.Text, _
                                                    txt_杭一覧_施工開始日.Text, txt_杭一覧_施工終了日.Text, txt_杭一覧_備考.Text, _
                                                    txt_杭一覧_杭総延長.Value, txt_杭一覧_トータル流量.Value, txt_杭一覧_固化材使用量.Value), frm.PageSettings_杭一覧)
        End If

        Dim pars As New List(Of PileAndResults)
        For r As Integer = 0 To sht_杭一覧.MaxRows - 1
            ' Hidden rows are never printed, so the version preference and date range also limit
            ' what goes to the printer.
            If Not sht_杭一覧.Rows(r).Hidden AndAlso sht_杭一覧(1, r).Value = 1 Then
                pars.Add(New PileAndResults With {.Pile = CType(sht_杭一覧.Rows(r).Tag, Pile)})
            End If
        Next
        ' With no printable rows the bulk loads are skipped, and only the pile-list document, if
        ' chosen, is returned.
        If pars.Count = 0 Then Return docs
        Dim dm As DataMediator = DataMediator.GetObject()
        dm.LoadExecutionResults2(pars)
        dm.LoadSectionData2(pars)
        dm.LoadClassData2(pars)
        dm.LoadClassSetting2(pars)
        dm.LoadMultilayerData2(pars)
        dm.LoadAutoOperationColumnar2(pars)

        Dim dataSheets As New List(Of PrintDocument)
        Dim gPiece As New List(Of Graph.Piece.GraphDataSet)
        Dim gOld As New List(Of Graph.Old2.GraphDataSet)
        Dim gSection As New List(Of Graph.OnlySectionData.GraphDataSet)
        Dim gClass As New List(Of Graph.[Class].ClassDataSet)
        Dim gMulti As New List(Of Graph.Multilayer.MultilayerDataSet)
        ' Daily reports are grouped by the 開始日 string and ordered by the string comparer, not by
        ' parsed date.
        Dim days As New SortedDictionary(Of String, List(Of PileAndResults))
        Dim allMulti As New List(Of PileAndResults)
        Dim allDates As New List(Of Date)

        For Each par As PileAndResults In pars
            Dim p As Pile = par.Pile
            ' A pile with no execution results is skipped for every report kind, including the
            ' multilayer ones.
            Dim ers As List(Of ExecutionResult) = If(par.ExecutionResults, New List(Of ExecutionResult))
            If ers.Count = 0 Then Continue For
            ' A start or end date that does not parse becomes Date.MinValue before it is passed to
            ' the dialog's checks.
            Dim d1 As Date = toDate(p.開始日)
            Dim d2 As Date = toDate(p.終了日)
            Dim hasClass As Boolean = par.ClassDatas IsNot Nothing AndAlso par.ClassDatas.Count > 0
            Dim hasSetting As Boolean = par.ClassSettings IsNot Nothing AndAlso par.ClassSettings.Count > 0
            Dim hasMulti As Boolean = par.MultilayerDatas IsNot Nothing AndAlso par.MultilayerDatas.Count > 0

            ' Data sheets are gathered in their own list and added to docs after the pile list but
            ' before any graph documents.
            If frm.chk_データ_印刷する.Checked AndAlso frm.CheckValidation_施工データ(p.号棟, p.杭番, d1, d2) Then
                addPrintDoc(dataSheets, createDataDoc_現場一括(frm, par), frm.PageSettings_データ)
            End If
            If frm.chk_グラフ_印刷する.Checked AndAlso frm.CheckValidation_施工グラフ(p.号棟, p.杭番, d1, d2) Then
                ' The graph style setting picks one kind for all piles: individual graphs go to
                ' gPiece, anything else to gOld.
                If us.グラフ_種類 = UserSetting.グラフ種類t.個別 Then
                    gPiece.Add(Graph.Piece.GraphDataSet.CreateFromMemory(p, ers, par.SectionData, rep, True))
                Else
                    gOld.Add(Graph.Old2.GraphDataSet.CreateFromMemory(p, ers, rep, par.SectionData, True, True, False))
                End If
            End If
            If frm.chk_区間_印刷する.Checked AndAlso par.SectionData IsNot Nothing AndAlso frm.CheckValidation_区間グラフ(p.号棟, p.杭番, d1, d2) Then
                gSection.Add(Graph.OnlySectionData.GraphDataSet.CreateFromMemory(p, ers, par.SectionData, rep, True))
            End If
            If frm.chk_階層_グラフ_印刷する.Checked AndAlso hasClass AndAlso frm.CheckValidation_階層グラフ(p.号棟, p.杭番, d1, d2) Then
                gClass.Add(Graph.[Class].ClassDataSet.CreateFromMemory(p, ers, par.ClassDatas, True))
            End If
            ' Multilayer reports need both multilayer data and class settings. allMulti gathers
            ' every such pile, even when the multilayer graph is not chosen, because the daily and
            ' summary reports use the whole site.
            If hasMulti AndAlso hasSetting Then
                If frm.chk_多層_グラフ_印刷する.Checked AndAlso frm.CheckValidation_杭打設結果表(p.号棟, p.杭番, d1, d2) Then
                    gMulti.Add(Graph.Multilayer.MultilayerDataSet.CreateFromMemory(p, ers, par.MultilayerDatas, par.ClassSettings, True))
                End If
                allMulti.Add(par)
                ' allDates holds each start date of the multilayer piles once; it may include
                ' Date.MinValue for dates that did not parse.
                If Not allDates.Contains(d1) Then allDates.Add(d1)
                If frm.chk_多層日報_グラフ_印刷する.Checked AndAlso frm.CheckValidation_杭打設日報(p.号棟, p.杭番, d1, d2) Then
                    If Not days.ContainsKey(p.開始日) Then days.Add(p.開始日, New List(Of PileAndResults))
                    days(p.開始日).Add(par)
                End If
            End If
        Next

        docs.AddRange(dataSheets)
        ' One page layout is chosen for both kinds of execution graph; section graphs use their
        ' own pattern.
        Dim one As Boolean = (frm.GetGraphPatternER() = GraphPattern.一ページ一グラフ)
        If gPiece.Count > 0 Then
            ' CType gives both branches of If the common type PrintDocument.
            addPrintDoc(docs, If(one, CType(New Print.Piece.NormalGraphDoc(gPiece), PrintDocument), New Print.Piece.FourGraphDoc(gPiece)), frm.PageSettings_グラフ)
        End If
        If gOld.Count > 0 Then
            addPrintDoc(docs, If(one, CType(New Print.Old.NormalGraphDoc(gOld), PrintDocument), New Print.Old.FourGraphDoc(gOld)), frm.PageSettings_グラフ)
        End If
        If gSection.Count > 0 Then
            Dim oneSection As Boolean = (frm.GetGraphPatternSection() = GraphPattern.一ページ一グラフ)
            addPrintDoc(docs, If(oneSection, CType(New Print.OnlySectionData.NormalGraphDoc(gSection), PrintDocument), New Print.OnlySectionData.FourGraphDoc(gSection)), frm.PageSettings_区間)
        End If
        If gClass.Count > 0 Then
            addPrintDoc(docs, New Print.[Class].NormalGraphDoc(gClass), frm.PageSettings_階層_グラフ)
        End If
        If gMulti.Count > 0 Then
            addPrintDoc(docs, New Print.Multilayer.NormalGraphDoc(gMulti), frm.PageSettings_多層_グラフ)
        End If
        If days.Count > 0 Then
            Dim gDays As New List(Of Graph.MultilayerDays.MultilayerDataSetDays)
            ' Each day's report is built from that day's piles together with all multilayer piles
            ' of the site.
            For Each dayPars As List(Of PileAndResults) In days.Values
                gDays.Add(Graph.MultilayerDays.MultilayerDataSetDays.CreateFromMemory(dayPars, allMulti, True))
            Next
            addPrintDoc(docs, New Print.MultilayerDays.NormalGraphDoc(gDays), frm.PageSettings_多層日報_グラフ)
        End If
        ' The summary check is given an empty 号棟 and 杭番 and the widest date range, so it does not
        ' depend on any single pile.
        If frm.chk_総括表_グラフ_印刷する.Checked AndAlso allMulti.Count > 0 AndAlso frm.CheckValidation_杭打設総括表("", "", Date.MinValue, Date.MaxValue) Then
            allDates.Sort()
            Dim gAll As New List(Of Graph.MultilayerAll.MultilayerDataSetAll) From {Graph.MultilayerAll.MultilayerDataSetAll.CreateFromMemory(allMulti, allDates, True)}
            addPrintDoc(docs, New Print.MultilayerAll.NormalGraphDoc(gAll), frm.PageSettings_総括表_グラフ)
        End If
        ' Documents come out in this order: pile list, data sheets, graphs, section graphs, class
        ' graphs, multilayer graphs, daily reports, summary.
        Return docs
    End Function

    ''' <summary>
    ''' 杭１本の施工データの帳票。表は杭の画面と同じもの（表示深度間隔は印刷ダイアログの条件）を使う。
    ''' </summary>
    Private Function createDataDoc_現場一括(ByVal frm As PrintForm, ByVal par As PileAndResults) As PrintDocument
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim rm As ResMessage = ResMessage.GetObject()
        Dim s As Sheet
        ' PileForm is used only to build the print sheet from this pile's data with the dialog's
        ' parameters, and it is disposed as soon as the sheet has been made.
        Using pf As New PileForm
            pf.AttachData(par.Pile, par.ExecutionResults, par.SectionData, par.ClassDatas, par.ClassSettings, par.AutoOperationColumnar, par.MultilayerDatas)
            s = pf.createPrintSheet(frm.GetERRepParam())
        End Using
        Dim title As String = rm.GetMessage("印刷_施工データ_タイトル")
        ' The configured title replaces the default only when conversion is on and the title is
        ' not empty.
        If us.印刷_データ_表記_変換 AndAlso us.印刷_データ_表記_タイトル.Length > 0 Then title = us.印刷_データ_表記_タイトル
        Dim doc As New ElTabellePrintR2(s)
        doc.DocumentName = title
        doc.Title = New TELVOTOR.LanriVik.Printing.Header(title, us.印刷_データ_フォント_タイトル, HeaderAlign.Center)
        doc.AddHeader(New TELVOTOR.LanriVik.Printing.Header(rm.GetMessage("印刷_施工データ_現場") & " : " & txt_杭一覧_現場名.Text, us.印刷_データ_フォント_ヘッダー, HeaderAlign.Left))
        doc.AddHeader(New TELVOTOR.LanriVik.Printing.Header(rm.GetMessage("印刷_施工データ_担当") & " : " & cbo_杭一覧_担当者名.Text, us.印刷_データ_フォント_ヘッダー, HeaderAlign.Left))
        ' 号棟 and 杭番 are trimmed so that padding stored with the pile does not appear in the
        ' header.
        doc.AddHeader(New TELVOTOR.LanriVik.Printing.Header(rm.GetMessage("印刷_施工データ_号棟") & " : " & par.Pile.号棟.Trim() & "  " & _
                                                            rm.GetMessage("印刷_施工データ_杭番") & " : " & par.Pile.杭番.Trim(), us.印刷_データ_フォント_ヘッダー, HeaderAlign.Left))
        doc.PageNoFont = us.印刷_データ_フォント_ページ番号
        doc.DrawPageNo = us.印刷_データ_ページ番号描画
        doc.AutoColumnSize = us.印刷_データ_均等割り
        Return doc
    End Function

    ''' <summary>帳票ごとのプリンタ・用紙の設定を写して加える</summary>
    Private Shared Sub addPrintDoc(ByVal docs As List(Of PrintDocument), ByVal doc As PrintDocument, ByVal settings As PrinterSettings)
        ' Each document gets its own clones of the printer and page settings, so changes made
        ' through one document do not reach the dialog's settings or other documents made from
        ' them.
        Dim ps As PrinterSettings = CType(settings.Clone(), PrinterSettings)
        doc.PrinterSettings = ps
        doc.DefaultPageSettings = CType(settings.DefaultPageSettings.Clone(), PageSettings)
        docs.Add(doc)
    End Sub

    Private Shared Function toDate(ByVal s As String) As Date
        Dim d As Date
        ' A string that does not parse gives Date.MinValue instead of throwing.
        If Not Date.TryParse(s, d) Then d = Date.MinValue
        Return d
    End Function

#End Region

#Region "リボン"

    ''' <summary>
    ''' メイン画面の色（設定のリボンテーマ）
    ''' </summary>
    Public Sub RibonForm_ColorSet()
        RibonForm_ColorSet(UserSetting.GetObject(True).オプション_リボンテーマ)
    End Sub

    ''' <summary>
    ''' メイン画面の色（テーマは設定画面のリボンテーマの並び）
    ''' </summary>
    Public Sub RibonForm_ColorSet(ByVal テーマ As Integer)
        ' The stored number is cast to リボンテーマ; any value other than Black or Blue, including
        ' numbers outside the enum, gives Silver. The ribbon and dtbc_Main always get the same
        ' colour.
        Select Case CType(テーマ, リボンテーマ)
            Case リボンテーマ.Black
                Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Office2010Black
                dtbc_Main.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Black
            Case リボンテーマ.Blue
                Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Office2010Blue
                dtbc_Main.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
            Case Else
                Me.VisualStyleHolder = C1.Win.C1Ribbon.VisualStyle.Office2010Silver
                dtbc_Main.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Silver
        End Select
    End Sub

    ''' <summary>
    ''' 設定画面を開く。閉じたら色と日時の表示を設定に合わせ、開いている現場の杭一覧を読み直すか固化材使用量を
    ''' 計算し直して、設定を保存する。
    ''' </summary>
    Private Sub rbtn_設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_設定.Click
        ' 起動中（スプラッシュ表示中）に呼ばれたときは、先にスプラッシュを閉じる
        If m_loadingApp Then SplashForm.AskToClose()

        ' The dialog result is not checked, so every step below runs however the dialog was
        ' closed.
        Dim stf As New SettingsForm()
        stf.ShowDialog()

        RibonForm_ColorSet()
        setDateTimeRep()
        ' A full reload also recomputes the totals, so recomputing only the solidifier amount is
        ' needed only when no reload is requested. Nothing is redone when no site is open.
        If m_杭一覧.現場 IsNot Nothing Then
            If stf.NeedFieldReload Then
                loadAndRepresent_杭一覧(m_杭一覧.現場)
            ElseIf stf.Change_固化材使用量 Then
                calc_固化材使用量(txt_杭一覧_セメント比重.Value, txt_杭一覧_配合比.Value)
            End If
        End If
        ' The settings are saved after the screen has been brought in line with them.
        UserSetting.GetObject(True).Save(Nothing)
    End Sub

    ''' <summary>
    ''' チュートリアル（実行ファイルのフォルダの emtutorial.chm）を開く。初回起動時にも開くので、
    ''' 開けなくても起動を止めない（隠し機能のチュートリアルと同じく何も出さない）。
    ''' </summary>
    Private Sub rbtn_チュートリアル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_チュートリアル.Click
        Try
            ' Any failure to start the help file is ignored, so a missing file cannot interrupt
            ' the first start.
            System.Diagnostics.Process.Start(Path.Combine(PathUtil.GetExeFolder, "emtutorial.chm"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 実行ファイルのフォルダにある説明のファイルを開く。開けなければ知らせる。
    ''' </summary>
    Private Sub openHelpFile(ByVal fileName As String)
        Try
            System.Diagnostics.Process.Start(Path.Combine(PathUtil.GetExeFolder, fileName))
        Catch ex As Exception
            ' Unlike the tutorial, a failure here is reported to the user.
            ExtMessageBox.Show(ResMessage.GetObject().GetMessage("マニュアル_起動エラー"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "新タッチパネル"

    ''' <summary>
    ''' 現場Noで現場を探して表示する（最初の一件）
    ''' </summary>
    Private Sub btn_新タッチパネル柱状_検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_新タッチパネル_検索.Click
        ' A blank or all-space site No does nothing. The form is disabled and shows the wait
        ' cursor during the lookup.
        If txt_新タッチパネル_現場No.Text.Trim.Length > 0 Then
            Dim resMsg As ResMessage = ResMessage.GetObject()
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Dim flds As List(Of Field) = DataMediator.GetObject().LoadFields_現場No(txt_新タッチパネル_現場No.Text.Trim)
            ' When the lookup returns Nothing no message is shown; when several sites share the
            ' No, only the first is displayed.
            If Not flds Is Nothing Then
                If flds.Count > 0 Then
                    represent_新タッチパネル柱状(flds(0))
                Else
                    ExtMessageBox.Show(resMsg.GetMessage("柱状_未登録"), , , MessageBoxIcon.Information)
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End If
    End Sub

#End Region

End Class
