' Partial MainForm sets up the ElTabelle sheets, the focus order of the header inputs and the
' status bar. The constructor runs InitializeComponent first, then gives each sheet column a
' comparer object from ElCommon in its Tag and empties the sheets. setProfileNameRep reads the
' current profile from ProfileManager and writes the MRC-100 flag and CF file pattern into the
' shared UserSetting object before re-running the tab initializers. setDateTimeRep turns the clock
' timer and its two status labels on or off together from the same UserSetting object.
Imports TELVOTOR.LanriVik.Printing
Imports TELVOTOR.LanriVik.Common.ElTabelle

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Created as a field initializer, so one preview form exists per MainForm instance before the
    ''' constructor body runs.
    ''' </summary>
    Private m_previewForm As IPreviewForm = New PrintPreviewForm(True)

#Region "フィールド"

    ''' <summary>
    ''' アプリケーション読込中
    ''' </summary>
    Private m_loadingApp As Boolean = True

    ''' <summary>
    ''' 各画面処理中(全体)
    ''' </summary>
    Private m_nowLoading As Boolean = False

    ''' <summary>
    ''' 描画中
    ''' </summary>
    Private m_now_changing_pilelist As Boolean = False

    ''' <summary>
    ''' This flag and the two below start False, so no guarded work is marked as in progress when
    ''' the form opens.
    ''' </summary>
    Private _toolTipCloseEventRaise As Boolean = False

    Private m_now_changing_memory_cell As Boolean = False

    Private m_now_changing_condition_of_piles_date As Boolean = False

#End Region

#Region "タブのコントロールとデータのバインド"

#Region "フィールド"

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these tab data objects. They are created as field
    ''' initializers, so they exist before the constructor body runs.
    ''' </summary>
    Private WithEvents m_CF柱状 As New DataForTab_CF柱状
    Private WithEvents m_CF鋼管 As New DataForTab_CF鋼管
    Private WithEvents m_担当者M As New DataForTab_担当者M
    Private WithEvents m_現場検索 As New DataForTab_現場検索
    Private WithEvents m_杭一覧 As New DataForTab_杭一覧
    Private WithEvents m_メモリ柱状 As New DataForTab_メモリ柱状
    Private WithEvents m_メモリ鋼管 As New DataForTab_メモリ鋼管
    Private WithEvents m_新タッチパネル柱状 As New DataForTab_新タッチパネル柱状
    Private WithEvents m_機種M As New DataForTab_機種M
#End Region

#End Region

#Region "ubaweb"

#End Region

    ''' <summary>
    ''' InitializeComponent must come first: the sheets and input controls used below are created
    ''' there and are Nothing until it returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ElCommon.Initialize(sht_現場一覧)
        With sht_現場一覧
            ' MaxRows = 0 leaves the sheet with no rows until data is loaded. Column 0 gets no Tag
            ' here.
            .MaxRows = 0
            ' The Tag holds the object returned by the comparer's GetObject, so the column carries
            ' its comparer with it. Columns not set keep an empty Tag.
            .Columns(1).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(2).Tag = ElCommon.TextComparer.GetObject()
            .Columns(3).Tag = ElCommon.TextComparer.GetObject()
            .Columns(4).Tag = ElCommon.TextComparer.GetObject()
            .Columns(5).Tag = ElCommon.TextComparer.GetObject()
            .Columns(6).Tag = ElCommon.TextComparer.GetObject()
            .Columns(7).Tag = ElCommon.TextComparer.GetObject()
        End With

        ElCommon.Initialize(sht_杭一覧)
        With sht_杭一覧
            .MaxRows = 0
            ' Columns 0, 1, 23 and 24 of this sheet get no comparer. Columns 6 and 7 use
            ' TextComparer2 rather than TextComparer.
            .Columns(2).Tag = ElCommon.TextComparer.GetObject()
            .Columns(3).Tag = ElCommon.TextComparer.GetObject()
            .Columns(4).Tag = ElCommon.TextComparer.GetObject()
            .Columns(5).Tag = ElCommon.TextComparer.GetObject()
            .Columns(6).Tag = ElCommon.TextComparer2.GetObject()
            .Columns(7).Tag = ElCommon.TextComparer2.GetObject()
            .Columns(8).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(9).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(10).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(11).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(12).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(13).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(14).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(15).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(16).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(17).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(18).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(19).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(20).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(21).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(22).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(25).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(26).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(27).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(28).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(29).Tag = ElCommon.NumberComparer.GetObject()
            .Columns(30).Tag = ElCommon.TextComparer.GetObject()
        End With

        ' The load and save sheets of the new touch panel share one layout, so one loop gives both
        ' the same setup. Every column from 0 to 22 gets TextComparer2.
        For Each sheet As GrapeCity.Win.ElTabelleSheet.Sheet In New GrapeCity.Win.ElTabelleSheet.Sheet() {sht_新タッチパネル_読込, sht_新タッチパネル_保存}
            ElCommon.Initialize(sheet)
            sheet.MaxRows = 0
            sheet.Columns(0).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(1).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(2).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(3).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(4).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(5).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(6).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(7).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(8).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(9).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(10).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(11).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(12).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(13).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(14).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(15).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(16).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(17).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(18).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(19).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(20).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(21).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(22).Tag = ElCommon.TextComparer2.GetObject()
        Next

        ' These eight load/save sheets share one column layout. Columns 0–3 use TextComparer2, 4–5
        ' and 20 use TextComparer, and 6–16, 18 and 19 use NumberComparer. Column 17 is skipped,
        ' so its Tag stays empty.
        For Each sheet As GrapeCity.Win.ElTabelleSheet.Sheet In New GrapeCity.Win.ElTabelleSheet.Sheet() {sht_CF柱状_読込, sht_CF柱状_保存, sht_CF鋼管_読込, sht_CF鋼管_保存, sht_メモリ柱状_読込, sht_メモリ柱状_保存, sht_メモリ鋼管_読込, sht_メモリ鋼管_保存}
            ElCommon.Initialize(sheet)
            sheet.MaxRows = 0
            sheet.Columns(0).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(1).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(2).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(3).Tag = ElCommon.TextComparer2.GetObject()
            sheet.Columns(4).Tag = ElCommon.TextComparer.GetObject()
            sheet.Columns(5).Tag = ElCommon.TextComparer.GetObject()
            sheet.Columns(6).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(7).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(8).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(9).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(10).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(11).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(12).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(13).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(14).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(15).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(16).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(18).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(19).Tag = ElCommon.NumberComparer.GetObject()
            sheet.Columns(20).Tag = ElCommon.TextComparer.GetObject()
        Next

        ' The two master sheets only get the common initialization, with no MaxRows reset and no
        ' column comparers.
        ElCommon.Initialize(sht_担当者M)
        ElCommon.Initialize(sht_機種M)

        ' The array lists the six search inputs, then five groups of eight site-header inputs
        ' (pile list, both CF tabs, both memory tabs), 46 controls in all, and hands them to
        ' FocusManager in this order.
        Dim focusControls As System.Windows.Forms.Control() = New System.Windows.Forms.Control() { _
            txt_現場検索_現場名, cbo_現場検索_担当者名, txt_現場検索_住所, txt_現場検索_施工開始日, txt_現場検索_施工終了日, txt_現場検索_備考, _
            txt_杭一覧_現場No, txt_杭一覧_現場名, cbo_杭一覧_担当者名, txt_杭一覧_住所, txt_杭一覧_セメント比重, nud_杭一覧_羽根枚数, txt_杭一覧_配合比, txt_杭一覧_備考, _
            txt_CF柱状_現場No, txt_CF柱状_現場名, cbo_CF柱状_担当者名, txt_CF柱状_住所, txt_CF柱状_セメント比重, nud_CF柱状_羽根枚数, txt_CF柱状_配合比, txt_CF柱状_備考, _
            txt_CF鋼管_現場No, txt_CF鋼管_現場名, cbo_CF鋼管_担当者名, txt_CF鋼管_住所, txt_CF鋼管_セメント比重, nud_CF鋼管_羽根枚数, txt_CF鋼管_配合比, txt_CF鋼管_備考, _
            txt_メモリ柱状_現場No, txt_メモリ柱状_現場名, cbo_メモリ柱状_担当者名, txt_メモリ柱状_住所, txt_メモリ柱状_セメント比重, nud_メモリ柱状_羽根枚数, txt_メモリ柱状_配合比, txt_メモリ柱状_備考, _
            txt_メモリ鋼管_現場No, txt_メモリ鋼管_現場名, cbo_メモリ鋼管_担当者名, txt_メモリ鋼管_住所, txt_メモリ鋼管_セメント比重, nud_メモリ鋼管_羽根枚数, txt_メモリ鋼管_配合比, txt_メモリ鋼管_備考}
        m_focusManager = New TELVOTOR.LanriVik.Common.FocusManager(focusControls)

        ' Only these seven tool panels are made visible here. The touch-panel and machine-master
        ' tabs are not in this list.
        tol_現場検索.Visible = True
        tol_杭一覧.Visible = True
        tol_CF柱状.Visible = True
        tol_CF鋼管.Visible = True
        tol_メモリ柱状.Visible = True
        tol_メモリ鋼管.Visible = True
        tol_担当者M.Visible = True
    End Sub

#Region "レセッピデータ設定 テンポラリ"
    ''' <summary>
    ''' Declared without a type, so the property is Object and passes values to and from _newRecipe
    ''' unchanged.
    ''' </summary>
    Private Property newRecipe()
        Get
            Return _newRecipe
        End Get
        Set(ByVal value)
            _newRecipe = value
        End Set
    End Property
#End Region


#Region " ファイル形式"
    Private Sub setProfileNameRep()
        Dim profileManager As ProfileManager = ProfileManager.GetObject
        Dim res = ResMessage.GetObject
        Dim setting = UserSetting.GetObject(True)
        ' The profile name goes into the status label only when more than one profile exists. With
        ' one profile the label keeps its existing text. Example: with two profiles and the
        ' current one named P, the label shows the タイトル_データ形式 message formatted with P.
        If profileManager.Profiles.Count > 1 Then
            stlbl_データ形式.Text = String.Format(res.GetMessage("タイトル_データ形式"), profileManager.CurrentProfile.名前)
        End If

        ' Only a profile name exactly equal to "MRC-100" enables the condition-registration ribbon
        ' group and the SA*.csv pattern. Any other name, including an empty one, falls to the
        ' ZL*.csv branch.
        If profileManager.CurrentProfile.名前 = "MRC-100" Then
            setting.Mrc100Enabled = True
            rgrp_施工条件登録.Visible = True
            setting.CFファイルパターン = "SA*.csv"
        Else
            setting.Mrc100Enabled = False
            rgrp_施工条件登録.Visible = False
            setting.CFファイルパターン = "ZL*.csv"
        End If

        ' The tab initializers run after the setting values are written, so any of them that reads
        ' Mrc100Enabled or the CF pattern gets the current profile's values.
        initializeTab_杭一覧()
        initializeTab_新タッチパネル読込柱状()
        initializeTab_CFカード読込柱状()
        initializeTab_CFカード読込鋼管()
        initializeTab_メモリカード読込柱状()
        initializeTab_メモリカード読込鋼管()
    End Sub

    ''' <summary>
    ''' The window caption comes from the resource message タイトル, not from the designer.
    ''' </summary>
    Private Sub setApplicationTitle()
        Dim res = ResMessage.GetObject
        Me.Text = res.GetMessage("タイトル")
    End Sub
#End Region

    Public Sub setDateTimeRep()
        ' Public, so it can be called again after the 日時表示 setting changes; each call brings the
        ' timer and both labels into line with the setting.
        If UserSetting.GetObject(True).日時表示 Then
            ' Calling the tick handler directly, with Nothing as sender and args, fills the date
            ' and time at once instead of after the first timer interval.
            timer_Watch_Tick(Nothing, Nothing)
            timer_Watch.Enabled = True
            stlbl_日付.Visible = True
            stlbl_時刻.Visible = True
        Else
            timer_Watch.Enabled = False
            stlbl_日付.Visible = False
            stlbl_時刻.Visible = False
        End If
    End Sub
End Class
