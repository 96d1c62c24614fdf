Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Imports ExecutionManager2013.Graph

''' <summary>
''' 施工データメイン画面（１本の杭）：施工データ・区間・階層・多層（杭打設結果表）のグラフと表、施工データの編集と保存。
''' 呼出し側（杭一覧）は前後の杭、閉じる、保存完了を各デリゲートで受ける。
''' </summary>
Partial Public Class PileForm

#Region "デリゲート"
    ''' <summary>
    ''' Invoked from PileForm_FormClosed with this form after the back buffers are disposed; the
    ''' owner can use it to drop its reference to the window.
    ''' </summary>
    Public Delegate Sub CloseWindowDelegate(ByVal frm As PileForm)
    Public Delegate Sub UpButtonDownDelegate(ByVal frm As PileForm)
    Public Delegate Sub DownButtonDownDelegate(ByVal frm As PileForm)
    ''' <summary>
    ''' Invoked by save_施工データ only after DataMediator reports success, and before the saved data is
    ''' reloaded into the form.
    ''' </summary>
    Public Delegate Sub SaveDoneDelegate()

    ''' <summary>
    ''' Write-only: the owner registers one handler, and a new assignment replaces the previous one.
    ''' </summary>
    Public WriteOnly Property OnCloseWindow() As CloseWindowDelegate
        Set(ByVal value As CloseWindowDelegate)
            m_closeWindowDelegate = value
        End Set
    End Property

    Public WriteOnly Property OnUpButtonDown() As UpButtonDownDelegate
        Set(ByVal value As UpButtonDownDelegate)
            m_upButtonDownDelegate = value
        End Set
    End Property

    Public WriteOnly Property OnDownButtonDown() As DownButtonDownDelegate
        Set(ByVal value As DownButtonDownDelegate)
            m_downButtonDownDelegate = value
        End Set
    End Property

    Public WriteOnly Property OnSaveDone() As SaveDoneDelegate
        Set(ByVal value As SaveDoneDelegate)
            m_saveDoneDelegate = value
        End Set
    End Property
#End Region

#Region "シートの列"
    ''' <summary>施工データシートの列（差分時間・各種フラグは非表示の保持用）</summary>
    Friend Enum COL_施工
        号棟
        杭番
        差分時間
        各種フラグ
        日付
        時間
        深度
        フィード速度
        瞬時流量
        積算流量
        回転数
        積算回転数
        羽根切回転数
        羽根切回数
        回転トルク
        電流
        圧入力
        換算積算流量
        換算積算回転数
        指定範囲積算流量
        指定範囲積算回転数
        区間指定積算流量
        区間指定積算回転数
    End Enum

    ''' <summary>区間データシートの列（行 n が 区間深度(n)・区間流量(n)・区間羽根切(n)）</summary>
    Friend Enum COL_区間
        区間深度
        区間流量
        区間羽根切
    End Enum

    ''' <summary>階層データシートの列（階層グラフの表と同じ）</summary>
    Friend Enum COL_階層
        階層
        添加量
        階層深度範囲
        目標流量
        目標羽根切
        深度範囲
        距離
        貫入速度
        実施流量1
        実施流量2
        実施羽根切1
        実施羽根切2
        回転トルク
        圧入力
    End Enum

    ''' <summary>階層設定（編集用）シートの列（行が階層 0～7）</summary>
    Friend Enum COL_階層設定
        改良長
        改良長累計
        貫入速度
        引抜速度
        貫入流量
        引抜流量
        貫入回転
        引抜回転
        添加量
    End Enum

    ''' <summary>多層（杭打設結果表）シートの列</summary>
    Friend Enum COL_多層
        工程
        深度
        貫入速度
        スラリー吐出量
        羽根切回転
        回転トルク
        圧入力
    End Enum

    ''' <summary>編集できる施工データの列</summary>
    Private Shared ReadOnly m_編集列 As COL_施工() = {COL_施工.日付, COL_施工.時間, COL_施工.深度, COL_施工.フィード速度, _
        COL_施工.瞬時流量, COL_施工.積算流量, COL_施工.回転数, COL_施工.積算回転数, COL_施工.回転トルク, COL_施工.電流, COL_施工.圧入力}
#End Region

#Region "フィールド"
    ' 施工データ編集中
    Private m_editing As Boolean

    ' 表示形式（0:グラフとデータ 1:データ 2:グラフ）
    Private m_表示形式 As Integer

    ''' <summary>
    ''' Rebuilt by represent_階層 and represent_多層 on every AttachData; left Nothing when the required
    ''' class, setting or execution data is empty.
    ''' </summary>
    Private m_classDataSet As Graph.[Class].ClassDataSet
    Private m_multilayerDataSet As Graph.Multilayer.MultilayerDataSet
#End Region

    ''' <summary>
    ''' Builds every sheet from its column enum before any data arrives; AttachData fills the rows
    ''' later, possibly before Load runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Captions come from ResMessage keys made of a fixed prefix plus the enum member name, so
        ' renaming a COL_施工 member also changes the key looked up.
        Dim rm As ResMessage = ResMessage.GetObject()
        Dim us As UserSetting = UserSetting.GetObject(True)

        ' 列見出し
        initializeSheet(sht_施工, GetType(COL_施工))
        ' The two hidden holder columns keep the enum-name captions set by initializeSheet,
        ' because they get no message key.
        For Each c As COL_施工 In [Enum].GetValues(GetType(COL_施工))
            If c <> COL_施工.差分時間 AndAlso c <> COL_施工.各種フラグ Then
                sht_施工.ColumnHeaders(c).Caption = rm.GetMessage("印刷_施工データ_" & c.ToString())
            End If
        Next
        sht_施工.Columns(COL_施工.差分時間).Hidden = True
        sht_施工.Columns(COL_施工.各種フラグ).Hidden = True

        initializeSheet(sht_区間, GetType(COL_区間))
        sht_区間.ColumnHeaders(COL_区間.区間深度).Caption = rm.GetMessage("グラフ_多層_深度")
        sht_区間.ColumnHeaders(COL_区間.区間流量).Caption = rm.GetMessage("グラフ_区間_流量ヘッダー")
        sht_区間.ColumnHeaders(COL_区間.区間羽根切).Caption = rm.GetMessage("グラフ_区間_羽根ヘッダー")

        initializeSheet(sht_階層, GetType(COL_階層))
        initializeSheet(sht_階層_編集用, GetType(COL_階層設定))
        initializeSheet(sht_多層, GetType(COL_多層))

        ' 更新状態（変わると保存ボタンの状態が変わる）
        m_update_stateER = New DataUpdateState(AddressOf onChangeUpdateState)
        m_update_stateSection = New DataUpdateState(AddressOf onChangeUpdateState)
        m_update_stateClass = New DataUpdateState(AddressOf onChangeUpdateState)
        m_update_stateMulti = New DataUpdateState(AddressOf onChangeUpdateState)

        ' グラフのズーム
        m_items_classgraph_zoom = New ComboBoxItem(Of Single)() { _
            New ComboBoxItem(Of Single)("100%", 1.0F), New ComboBoxItem(Of Single)("150%", 1.5F), _
            New ComboBoxItem(Of Single)("200%", 2.0F), New ComboBoxItem(Of Single)("300%", 3.0F)}
        ' Array.Clone is shallow: the second combo gets its own array, but both combos hold the
        ' same ComboBoxItem objects.
        m_items_multigraph_zoom = CType(m_items_classgraph_zoom.Clone(), ComboBoxItem(Of Single)())
        cbo_階層_グラフ_ズーム.Items.Clear()
        cbo_階層_グラフ_ズーム.Items.AddRange(m_items_classgraph_zoom)
        cbo_多層_グラフ_ズーム.Items.Clear()
        cbo_多層_グラフ_ズーム.Items.AddRange(m_items_multigraph_zoom)

        ' 設定で使わないデータのタブは出さない
        If Not us.SectionDataEnabled Then tbc_main.TabPages.Remove(tab_区間)
        ' A removed tab page stays a live control, so code that fills sht_区間 or sht_階層 still runs
        ' when the tab is hidden.
        If Not us.ClassDataEnabled Then tbc_main.TabPages.Remove(tab_階層)

        ' -1 means that no sheet row has been selected yet; AttachData resets it to the same
        ' value.
        m_lastSelectedRowInSheet = -1
        ' Runs after the four update states exist, so the onChangeUpdateState call at the end of
        ' setEditMode can already set the save button.
        setEditMode(False)
    End Sub

    ''' <summary>列数と列見出しを列挙に合わせ、行を空にして、編集できないようにする</summary>
    Private Shared Sub initializeSheet(ByVal s As Sheet, ByVal cols As Type)
        ' Relies on each column enum running 0..n-1 with no gaps, because columns are indexed by
        ' enum value and captions by integer position.
        s.MaxColumns = [Enum].GetValues(cols).Length
        s.MaxRows = 0
        For c As Integer = 0 To s.MaxColumns - 1
            ' The enum member name is only a default caption; the constructor and
            ' represent_階層/represent_多層 replace most of them with localized labels.
            s.ColumnHeaders(c).Caption = [Enum].GetName(cols, c)
            s.Columns(c).Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' Size is clamped below by MinimumSize, so a stored size that is too small or zero cannot
    ''' shrink the window past its minimum.
    ''' </summary>
    Private Sub PileForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim us As UserSetting = UserSetting.GetObject(True)

        Me.Size = New Size(Math.Max(us.SubWidth, Me.MinimumSize.Width), Math.Max(us.SubHeight, Me.MinimumSize.Height))

        ' 表示深度間隔などの設定を画面へ（変更時のイベントで設定を書き戻すため、読込完了前に行う）
        m_loaded = False
        chk_施工_データ_表示深度間隔.Checked = us.深度間隔_有効
        ' Each stored value is clamped into the spinner's Minimum..Maximum, because assigning an
        ' out-of-range Value to a NumericUpDown throws.
        num_施工_データ_表示深度間隔.Value = Math.Min(Math.Max(us.深度間隔, num_施工_データ_表示深度間隔.Minimum), num_施工_データ_表示深度間隔.Maximum)
        If us.深度間隔_開始位置 Then
            rdo_施工_データ_0m基準.Checked = True
        Else
            rdo_施工_データ_開始位置基準.Checked = True
        End If
        chk_施工_データ_深度頂点.Checked = us.深度間隔_頂点表示
        chk_施工_データ_深度間隔_対象外.Checked = us.深度間隔_対象外
        num_施工_データ_深度間隔_対象外_cm.Value = Math.Min(Math.Max(us.深度間隔_対象外_cm, num_施工_データ_深度間隔_対象外_cm.Minimum), num_施工_データ_深度間隔_対象外_cm.Maximum)
        chk_施工_任意データ.Checked = us.深度間隔_任意データ
        chk_施工_開始終了データ.Checked = us.深度間隔_開始終了データ
        num_施工_データ_区間指定間隔.Value = Math.Min(Math.Max(us.区間指定間隔, num_施工_データ_区間指定間隔.Minimum), num_施工_データ_区間指定間隔.Maximum)
        ' The interval box only matters when at least one of the two 区間指定 columns is turned on in
        ' the settings.
        grp_施工_データ_区間指定.Visible = us.データ_区間指定積算流量 Or us.データ_区間指定積算回転数
        chk_施工_グラフ選択点.Checked = us.グラフ_選択点表示
        change_表示深度間隔有効()

        cbo_階層_グラフ_ズーム.SelectedIndex = 0
        cbo_多層_グラフ_ズーム.SelectedIndex = 0
        Panel7.AutoScroll = True
        Panel11.AutoScroll = True

        ' Passing Nothing for sender and e applies the combined graph-and-data layout as the
        ' initial display format.
        btn_グラフとデータ表示_Click(Nothing, Nothing)
        ' データが既に渡されていれば、読み込んだ設定で表示し直して読込完了
        If m_pile IsNot Nothing Then
            ' AttachData may have run before Load, when the spinners still held their designer
            ' values; recomputing here uses the interval and filters just loaded from UserSetting.
            calc_計算列()
            apply_表示深度間隔()
            m_loaded = True
        End If
    End Sub

    ''' <summary>
    ''' Cancelling here keeps the window open when the user chooses Cancel or when the save started
    ''' from the prompt fails.
    ''' </summary>
    Private Sub PileForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not confirmUnsaved() Then
            e.Cancel = True
            Exit Sub
        End If
        Dim us As UserSetting = UserSetting.GetObject(True)
        ' The size is stored only in the Normal state, so a maximized or minimized window does not
        ' overwrite the remembered size.
        If Me.WindowState = FormWindowState.Normal Then
            us.SubWidth = Me.Width
            us.SubHeight = Me.Height
        End If
    End Sub

    ''' <summary>
    ''' The back-buffer fields may still be Nothing when a graph was never drawn; only non-null
    ''' images are disposed.
    ''' </summary>
    Private Sub PileForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Packs the four graph back buffers into a temporary array so one loop can dispose
        ' whichever of them exist.
        For Each img As Image In New Image() {m_graphBackbufferER, m_graphBackbufferSection, m_graphBackbufferClass, m_graphBackbufferMultilayer}
            If img IsNot Nothing Then img.Dispose()
        Next
        If m_closeWindowDelegate IsNot Nothing Then
            m_closeWindowDelegate(Me)
        End If
    End Sub

    ''' <summary>
    ''' 保存していない変更があれば保存するかを尋ねる。続けてよければ True（はい＝保存して成功、いいえ＝破棄）。
    ''' </summary>
    Private Function confirmUnsaved() As Boolean
        ' 入力中のセルを確定してから調べる
        sht_施工.EditState = False
        ' With nothing pending, the close proceeds without any prompt.
        If Not hasUnsavedChanges() Then Return True
        Dim rm As ResMessage = ResMessage.GetObject()
        Select Case ExtMessageBox.Show(rm.GetMessage("施工データ_未保存"), Nothing, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            Case DialogResult.Yes
                ' Yes saves as an edited pile without the second confirmation; when the save fails
                ' the caller cancels the close.
                Return save_施工データ(True, False)
            Case DialogResult.No
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>保存していない変更があるか</summary>
    Friend Function hasUnsavedChanges() As Boolean
        ' OrElse stops at the first state that needs saving; the four states cover execution,
        ' section, class and multilayer data.
        Return m_update_stateER.NeedUpdate OrElse m_update_stateSection.NeedUpdate OrElse _
               m_update_stateClass.NeedUpdate OrElse m_update_stateMulti.NeedUpdate
    End Function

    ''' <summary>
    ''' Called back by each DataUpdateState when its flag changes, and also through setEditMode.
    ''' </summary>
    Private Sub onChangeUpdateState(ByVal this As DataUpdateState)
        ' 変更があるときだけ保存できる（呼出しは各状態の生成時にもあり、その時はまだ全部そろっていない）
        If m_update_stateER Is Nothing OrElse m_update_stateSection Is Nothing OrElse _
           m_update_stateClass Is Nothing OrElse m_update_stateMulti Is Nothing Then Exit Sub
        btn_施工_施工データを保存.Enabled = hasUnsavedChanges()
    End Sub

#Region "データの表示"

    ''' <summary>
    ''' 杭１本分のデータを画面に表示する。前後の杭へ移るときもこれで表示し直す。
    ''' </summary>
    Public Sub AttachData(ByVal p As Pile, ByVal execs As List(Of ExecutionResult), ByVal section As SectionData, _
                          ByVal classes As List(Of ClassData), ByVal classSettings As List(Of ClassSetting), _
                          ByVal op As AutoOperationColumnar, ByVal mls As List(Of MultilayerData))
        ' Keeping m_loaded False during the reload lets control-change handlers tell programmatic
        ' updates from user input.
        Dim rm As ResMessage = ResMessage.GetObject()
        m_loaded = False
        Me.Cursor = Cursors.WaitCursor
        stlbl_メッセージ.Text = rm.GetMessage("グラフ_構成中")
        ' DoEvents lets the wait cursor and status text paint before the slow rebuild starts.
        Application.DoEvents()

        m_pile = p
        ' Nothing lists are replaced by empty ones, so later .Count checks in represent_階層 and
        ' represent_多層 never see a null list.
        m_executionResults = If(execs, New List(Of ExecutionResult))
        m_sectionData = section
        m_classDatas = If(classes, New List(Of ClassData))
        m_classSetting = If(classSettings, New List(Of ClassSetting))
        m_autooc = op
        m_multilayer = If(mls, New List(Of MultilayerData))
        ' A new pile starts with no remembered row selection.
        m_lastSelectedRowInSheet = -1
        _need_save_check_saved = False

        Me.Text = rm.GetMessage("施工データ_タイトル") & " " & p.号棟.Trim() & " - " & p.杭番.Trim()
        If p.現場 IsNot Nothing Then
            txt_現場名.Text = p.現場.現場名
            txt_担当者名.Text = p.現場.担当者名
        End If
        If p.施工種別 = Pile.施工.鋼管 Then
            rdo_施工_鋼管.Checked = True
        Else
            rdo_施工_柱状.Checked = True
        End If

        ' Leaving edit mode first also sets m_editing False, so represent_施工データ can hide rows
        ' through the display-interval filter.
        setEditMode(False)
        represent_施工データ(m_executionResults)
        represent_区間()
        represent_階層()
        represent_多層()
        create_施工グラフ()

        ' Cleared only after every sheet and graph is rebuilt, so the freshly shown data counts as
        ' unchanged.
        m_update_stateER.NeedUpdate = False
        m_update_stateSection.NeedUpdate = False
        m_update_stateClass.NeedUpdate = False
        m_update_stateMulti.NeedUpdate = False

        ' An empty execution list is still shown: the sheets stay empty and the status bar says
        ' there is no data.
        If m_executionResults.Count = 0 Then
            stlbl_メッセージ.Text = rm.GetMessage("グラフ_データ無し")
        Else
            stlbl_メッセージ.Text = ""
        End If
        Me.Cursor = Cursors.Default
        m_loaded = True
    End Sub

    ''' <summary>施工データをシートに表示し、項目設定・表示深度間隔・最大値を当てはめる</summary>
    Private Sub represent_施工データ(ByVal ers As List(Of ExecutionResult))
        ' The flag keeps the cell-change handler from treating this bulk fill as user edits.
        _disableSheetValueChanged = True
        sht_施工.Redraw = False
        ' Setting MaxRows to 0 first drops every old row and its Tag before the new row count is
        ' set.
        sht_施工.MaxRows = 0
        sht_施工.MaxRows = ers.Count
        For r As Integer = 0 To ers.Count - 1
            Dim er As ExecutionResult = ers(r)
            With sht_施工
                ' The Tag keeps the original record, so sheetToExecutionResults can clone it and
                ' keep fields that have no column.
                .Rows(r).Tag = er
                .Item(COL_施工.号棟, r).Value = m_pile.号棟
                .Item(COL_施工.杭番, r).Value = m_pile.杭番
                .Item(COL_施工.差分時間, r).Value = er.差分時間
                .Item(COL_施工.各種フラグ, r).Value = er.各種フラグ
                .Item(COL_施工.日付, r).Value = er.日付
                .Item(COL_施工.時間, r).Value = er.時間
                .Item(COL_施工.深度, r).Value = er.深度
                .Item(COL_施工.フィード速度, r).Value = er.フィード速度
                .Item(COL_施工.瞬時流量, r).Value = er.瞬時流量
                .Item(COL_施工.積算流量, r).Value = er.積算流量
                .Item(COL_施工.回転数, r).Value = er.回転数
                .Item(COL_施工.積算回転数, r).Value = er.積算回転数
                .Item(COL_施工.回転トルク, r).Value = er.回転トルク
                .Item(COL_施工.電流, r).Value = er.電流
                .Item(COL_施工.圧入力, r).Value = er.圧入力
            End With
        Next
        ' Order matters: computed columns first, then the report-settings column layout, then row
        ' hiding, which reads the same sheet.
        calc_計算列()
        PileRepSettingsForm.Apply_Tab_施工データ(sht_施工, m_pile)
        apply_表示深度間隔()
        represent_最大値()
        sht_施工.Redraw = True
        _disableSheetValueChanged = False
    End Sub

    ''' <summary>
    ''' 計算で求める列を埋める。
    ''' 羽根切回転数＝回転数÷フィード速度(m/min)、羽根切回数＝羽根切回転数×羽根枚数、
    ''' 換算＝深度1m当たり、指定範囲＝前の表示行からの増分、区間指定＝区間指定間隔ごとの増分（区切りの行だけ）。
    ''' </summary>
    Private Sub calc_計算列()
        ' Reads the sheet rather than m_executionResults, so while editing the computed columns
        ' follow the typed values.
        Dim ers As List(Of ExecutionResult) = sheetToExecutionResults(False)
        Dim pass As List(Of Boolean) = getPass(ers)
        Dim interval As Decimal = UnitConverter.cm2m(num_施工_データ_区間指定間隔.Value)
        Dim prev流量 As Decimal = 0, prev回転 As Decimal = 0
        Dim sec流量 As Decimal = 0, sec回転 As Decimal = 0
        ' The first boundary sits one interval below the surface. With a 0.5 m interval and depths
        ' 0.3, 0.6, 1.4: 0.6 records and moves the boundary to 1.0; 1.4 records and moves it to
        ' 1.5.
        Dim nextBoundary As Decimal = interval
        ' The caller's flag is restored afterwards, because represent_施工データ calls this while the
        ' flag is already True.
        Dim flag As Boolean = _disableSheetValueChanged
        _disableSheetValueChanged = True
        For r As Integer = 0 To ers.Count - 1
            Dim er As ExecutionResult = ers(r)
            Dim 羽根切回転数 As Decimal = 0
            ' Zero feed speed leaves the value at 0 and avoids a division by zero. Example: 回転数
            ' 60, フィード速度 -120 gives 60 / 1.2 = 50, and 2 blades give 100.
            If er.フィード速度 <> 0 Then
                羽根切回転数 = er.回転数 / (Math.Abs(er.フィード速度) / 100D)
            End If
            With sht_施工
                ' Math.Round(Decimal, 1) rounds midpoints to even, so 12.25 becomes 12.2, unlike
                ' NumericUtil's away-from-zero mode.
                .Item(COL_施工.羽根切回転数, r).Value = Math.Round(羽根切回転数, 1)
                .Item(COL_施工.羽根切回数, r).Value = Math.Round(羽根切回転数 * m_pile.羽根枚数, 1)
                ' Rows at depth 0 or above the surface show 0 instead of dividing. Example: 積算流量
                ' 120 at depth 4.0 gives 30.0.
                .Item(COL_施工.換算積算流量, r).Value = If(er.深度 > 0, Math.Round(er.積算流量 / er.深度, 1), 0D)
                .Item(COL_施工.換算積算回転数, r).Value = If(er.深度 > 0, Math.Round(er.積算回転数 / er.深度, 1), 0D)
                ' Increments count only between rows that stay visible, and prev starts at 0.
                ' Visible cumulative values 10 then 25 give 10 then 15, and hidden rows get empty
                ' cells.
                If Not pass(r) Then
                    .Item(COL_施工.指定範囲積算流量, r).Value = er.積算流量 - prev流量
                    .Item(COL_施工.指定範囲積算回転数, r).Value = er.積算回転数 - prev回転
                    prev流量 = er.積算流量
                    prev回転 = er.積算回転数
                Else
                    .Item(COL_施工.指定範囲積算流量, r).Value = Nothing
                    .Item(COL_施工.指定範囲積算回転数, r).Value = Nothing
                End If
                er._区間指定積算流量 = ""
                er._区間指定積算回転数 = ""
                ' A row that jumps past several boundaries records one increment, and the While
                ' loop advances nextBoundary past its depth. A zero interval turns the column off.
                If interval > 0 AndAlso er.深度 >= nextBoundary Then
                    er._区間指定積算流量 = (er.積算流量 - sec流量).ToString()
                    er._区間指定積算回転数 = (er.積算回転数 - sec回転).ToString()
                    sec流量 = er.積算流量
                    sec回転 = er.積算回転数
                    While nextBoundary <= er.深度
                        nextBoundary += interval
                    End While
                End If
                .Item(COL_施工.区間指定積算流量, r).Value = er._区間指定積算流量
                .Item(COL_施工.区間指定積算回転数, r).Value = er._区間指定積算回転数
            End With
        Next
        _disableSheetValueChanged = flag
    End Sub

    ''' <summary>表示深度間隔の条件</summary>
    Private Function getERRepParam() As ERRepInterval.Param
        ' Collects the filter settings from the controls for ERRepInterval. The vertex threshold
        ' comes from UserSetting, the same value PileDepthRepForm edits.
        Return New ERRepInterval.Param With { _
            .全深度表示 = Not chk_施工_データ_表示深度間隔.Checked, _
            .柱状 = rdo_施工_柱状.Checked, _
            .開始位置基準 = rdo_施工_データ_開始位置基準.Checked, _
            .間隔 = CInt(num_施工_データ_表示深度間隔.Value), _
            .頂点表示 = chk_施工_データ_深度頂点.Checked, _
            .頂点表示閾値 = UserSetting.GetObject(True).深度間隔_頂点表示閾値, _
            .対象外 = chk_施工_データ_深度間隔_対象外.Checked, _
            .対象外_cm = CInt(num_施工_データ_深度間隔_対象外_cm.Value), _
            .開始終了データ表示 = chk_施工_開始終了データ.Checked, _
            .任意データ表示 = chk_施工_任意データ.Checked}
    End Function

    ''' <summary>各行を表示しない（True）か。表示深度間隔が無効なら無効データだけ</summary>
    Private Function getPass(ByVal ers As List(Of ExecutionResult), Optional ByVal prm As ERRepInterval.Param = Nothing) As List(Of Boolean)
        ' An empty list returns early, so ERRepInterval is never called and m_pile is not read.
        If ers.Count = 0 Then Return New List(Of Boolean)
        If prm Is Nothing Then prm = getERRepParam()
        Return ERRepInterval.Pass(ers, prm, CInt(m_pile.杭ID))
    End Function

    ''' <summary>
    ''' 表示深度間隔で行を隠す。編集中は隠さず、表示する行に背景色を付けられる（指定間隔_背景色）。
    ''' </summary>
    Private Sub apply_表示深度間隔()
        ' Returns early before any pile has been attached, for example when startEdit or Load runs
        ' first.
        If m_pile Is Nothing Then Exit Sub
        ' pass has one entry per sheet row, because sheetToExecutionResults(False) makes one
        ' record for every row without stopping on bad cells.
        Dim pass As List(Of Boolean) = getPass(sheetToExecutionResults(False))
        sht_施工.Redraw = False
        For r As Integer = 0 To sht_施工.MaxRows - 1
            ' In edit mode every row is shown, so rows the filter would hide can still be edited.
            sht_施工.Rows(r).Hidden = (Not m_editing) AndAlso pass(r)
        Next
        sht_施工.Redraw = True
    End Sub

    ''' <summary>杭の最大値</summary>
    Private Sub represent_最大値()
        ' Reads the maxima stored on the pile, not values computed from the sheet, so they change
        ' only after a save updates the pile.
        Dim mf As _PileMaxFields = m_pile.MaxFields
        txt_施工_データ_最大値_深度.Value = mf.最大深度
        txt_施工_データ_最大値_積算流量.Value = mf.積算流量
        txt_施工_データ_最大値_積算回転数.Value = mf.積算回転数
        txt_施工_データ_最大値_回転トルク.Value = mf.回転トルク
        txt_施工_データ_最大値_圧入力.Value = mf.圧入力
    End Sub

    ''' <summary>区間データ（行 n に 区間深度(n)[m]・区間流量(n)・区間羽根切(n)、最後の区間の終わりの深度まで）</summary>
    Private Sub represent_区間()
        ' The section sheet is refilled from m_sectionData each time; with no section data it
        ' stays empty and the empty-cut length box is blank.
        _disableSheetValueChanged = True
        sht_区間.MaxRows = 0
        txt_区間_空掘長.Text = ""
        If m_sectionData IsNot Nothing Then
            ' The sheet gets one row more than the GenBridge count, the extra row holding the end
            ' depth of the last section. A count of 0 leaves the sheet empty.
            Dim count As Integer = m_sectionData.GenBridge().Count
            If count > 0 Then sht_区間.MaxRows = count + 1
            For r As Integer = 0 To sht_区間.MaxRows - 1
                ' Depths are shown in metres through 区間深度m; sheetToSectionData converts them back
                ' to cm with m2cm.
                sht_区間.Item(COL_区間.区間深度, r).Value = m_sectionData.区間深度m(r)
                sht_区間.Item(COL_区間.区間流量, r).Value = m_sectionData.区間流量(r)
                sht_区間.Item(COL_区間.区間羽根切, r).Value = m_sectionData.区間羽根切(r)
            Next
            txt_区間_空掘長.Text = m_sectionData.空掘長.ToString()
        End If
        _disableSheetValueChanged = False
        create_区間グラフ()
    End Sub

    ''' <summary>階層グラフのデータ（表も同じデータから作る）と階層設定</summary>
    Private Sub represent_階層()
        ' Both class sheets are cleared first, so a pile without class data does not keep the
        ' previous pile's rows.
        _disableSheetValueChanged = True
        sht_階層.MaxRows = 0
        sht_階層_編集用.MaxRows = 0
        m_classDataSet = Nothing
        ' The class table needs both class definitions and execution data; if either is missing,
        ' m_classDataSet stays Nothing.
        If m_classDatas.Count > 0 AndAlso m_executionResults.Count > 0 Then
            m_classDataSet = Graph.[Class].ClassDataSet.CreateFromMemory(m_pile, m_executionResults, m_classDatas, False)
            With m_classDataSet.ColumnHeader
                ' The label order must match COL_階層, because captions are assigned by integer
                ' position.
                Dim captions As String() = {.Label_階層, .Label_添加量, .Label_階層深度範囲, .Label_目標流量, .Label_目標羽根切, _
                    .Label_深度範囲, .Label_距離, .Label_貫入速度, .Label_実施流量1, .Label_実施流量2, _
                    .Label_実施羽根切1, .Label_実施羽根切2, .Label_回転トルク, .Label_圧入力}
                For c As Integer = 0 To captions.Length - 1
                    sht_階層.ColumnHeaders(c).Caption = captions(c)
                Next
            End With
            ' Part-level columns are written only on the first record of each part, so later rows
            ' leave them blank and read as one group.
            For Each part As Graph.[Class].ClassDataSetPart In m_classDataSet.Parts
                Dim first As Boolean = True
                For Each rec As Graph.[Class].ClassDataSetPartRecord In part.Records
                    Dim r As Integer = sht_階層.MaxRows
                    sht_階層.MaxRows += 1
                    If first Then
                        sht_階層.Item(COL_階層.階層, r).Value = part.Data_階層表記
                        sht_階層.Item(COL_階層.添加量, r).Value = part.Data_添加量
                        sht_階層.Item(COL_階層.階層深度範囲, r).Value = part.Data_階層深度範囲_開始 & "-" & part.Data_階層深度範囲_終了
                        sht_階層.Item(COL_階層.目標流量, r).Value = part.Data_目標流量
                        sht_階層.Item(COL_階層.目標羽根切, r).Value = part.Data_目標羽根切
                        first = False
                    End If
                    sht_階層.Item(COL_階層.深度範囲, r).Value = rec.Data_深度範囲_開始 & "-" & rec.Data_深度範囲_終了
                    sht_階層.Item(COL_階層.距離, r).Value = rec.Data_距離
                    sht_階層.Item(COL_階層.貫入速度, r).Value = rec.Data_貫入速度
                    sht_階層.Item(COL_階層.実施流量1, r).Value = rec.Data_実施流量1
                    sht_階層.Item(COL_階層.実施流量2, r).Value = rec.Data_実施流量2
                    sht_階層.Item(COL_階層.実施羽根切1, r).Value = rec.Data_実施羽根切1
                    sht_階層.Item(COL_階層.実施羽根切2, r).Value = rec.Data_実施羽根切2
                    sht_階層.Item(COL_階層.回転トルク, r).Value = rec.Data_回転トルク
                    sht_階層.Item(COL_階層.圧入力, r).Value = rec.Data_圧入力
                Next
            Next
        End If
        ' Only the first ClassSetting is shown and edited; sheetToClassSetting writes back to the
        ' same element.
        If m_classSetting.Count > 0 Then
            Dim cs As ClassSetting = m_classSetting(0)
            ' Indexes 0..ITEMS_NUM inclusive, so the sheet has ITEMS_NUM+1 rows.
            sht_階層_編集用.MaxRows = ClassSetting.ITEMS_NUM + 1
            For r As Integer = 0 To ClassSetting.ITEMS_NUM
                sht_階層_編集用.Item(COL_階層設定.改良長, r).Value = cs.改良長(r)
                sht_階層_編集用.Item(COL_階層設定.改良長累計, r).Value = cs.改良長累計(r)
                sht_階層_編集用.Item(COL_階層設定.貫入速度, r).Value = cs.貫入速度(r)
                sht_階層_編集用.Item(COL_階層設定.引抜速度, r).Value = cs.引抜速度(r)
                sht_階層_編集用.Item(COL_階層設定.貫入流量, r).Value = cs.貫入流量(r)
                sht_階層_編集用.Item(COL_階層設定.引抜流量, r).Value = cs.引抜流量(r)
                sht_階層_編集用.Item(COL_階層設定.貫入回転, r).Value = cs.貫入回転(r)
                sht_階層_編集用.Item(COL_階層設定.引抜回転, r).Value = cs.引抜回転(r)
                sht_階層_編集用.Item(COL_階層設定.添加量, r).Value = cs.添加量(r)
            Next
        End If
        _disableSheetValueChanged = False
        ' Drops the cached class-graph image so the next paint redraws from the new data.
        resetBackbuffer(m_graphBackbufferClass, pic_階層)
    End Sub

    ''' <summary>多層データ（杭打設結果表：貫入とダブリング・引抜の各工程）</summary>
    Private Sub represent_多層()
        ' No change-suppression flag is set here, because the multilayer sheet is never enabled
        ' for editing.
        sht_多層.MaxRows = 0
        m_multilayerDataSet = Nothing
        ' The result table needs multilayer data, a class setting and execution data; any empty
        ' list leaves the sheet empty and the dataset Nothing.
        If m_multilayer.Count > 0 AndAlso m_classSetting.Count > 0 AndAlso m_executionResults.Count > 0 Then
            m_multilayerDataSet = Graph.Multilayer.MultilayerDataSet.CreateFromMemory(m_pile, m_executionResults, m_multilayer, m_classSetting, False)
            ' The 工程 column keeps the enum-name caption from initializeSheet; the other captions
            ' come from the dataset.
            With m_multilayerDataSet.ColumnHeader
                sht_多層.ColumnHeaders(COL_多層.深度).Caption = .Label_深度
                sht_多層.ColumnHeaders(COL_多層.貫入速度).Caption = .Label_貫入速度
                sht_多層.ColumnHeaders(COL_多層.スラリー吐出量).Caption = .Label_スラリー吐出量
                sht_多層.ColumnHeaders(COL_多層.羽根切回転).Caption = .Label_羽根切回数
                sht_多層.ColumnHeaders(COL_多層.回転トルク).Caption = .Label_回転トルク
                sht_多層.ColumnHeaders(COL_多層.圧入力).Caption = .Label_圧入力
            End With
            For Each part As Graph.Multilayer.MultilayerDataSetPart In m_multilayerDataSet.Parts
                For Each rec As Graph.Multilayer.MultilayerDataSetPartRecord_貫入 In part.Records_貫入
                    ' The argument order must follow COL_多層, because add多層Row writes values into
                    ' columns 0, 1, 2 and so on. Within each part, penetration rows come before
                    ' doubling/withdrawal rows.
                    add多層Row(rec.Data_工程, rec.Data_深度, rec.Data_貫入速度, rec.Data_スラリー吐出量, rec.Data_羽根切回転, rec.Data_回転トルク, rec.Data_圧入力)
                Next
                For Each rec As Graph.Multilayer.MultilayerDataSetPartRecord_ダブリング_引抜 In part.Records_ダブリング_引抜
                    add多層Row(rec.Data_工程, rec.Data_深度, rec.Data_貫入速度, rec.Data_スラリー吐出量, rec.Data_羽根切回転, rec.Data_回転トルク, rec.Data_圧入力)
                Next
            Next
        End If
        resetBackbuffer(m_graphBackbufferMultilayer, pic_多層)
    End Sub

    ''' <summary>
    ''' Appends one row and writes the values into columns in order; extra values beyond MaxColumns
    ''' are not checked.
    ''' </summary>
    Private Sub add多層Row(ByVal ParamArray values() As String)
        Dim r As Integer = sht_多層.MaxRows
        sht_多層.MaxRows += 1
        For c As Integer = 0 To values.Length - 1
            sht_多層.Item(c, r).Value = values(c)
        Next
    End Sub

#End Region

#Region "シートとデータ"

    ''' <summary>セルの値を Decimal に（空・不正は Nothing）</summary>
    Private Shared Function cellDecimal(ByVal c As Cell) As Decimal?
        ' Cells written by code hold Decimal values, while typed or pasted text is trimmed and
        ' parsed. " 12.5 " gives 12.5, and "abc" or an empty cell gives Nothing.
        If c.Value Is Nothing Then Return Nothing
        If TypeOf c.Value Is Decimal Then Return CDec(c.Value)
        Dim d As Decimal
        If Decimal.TryParse(c.Value.ToString().Trim(), d) Then Return d
        Return Nothing
    End Function

    ''' <summary>
    ''' シートの行から施工データを作る。validate なら誤りのある最初のセルを選んで知らせ、Nothing を返す。
    ''' 差分時間は先頭行の日時からの経過時間とする。
    ''' </summary>
    Friend Function sheetToExecutionResults(ByVal validate As Boolean) As List(Of ExecutionResult)
        ' With validate False, bad cells turn into 0 or keep their raw strings, so display code
        ' can run on half-typed data without errors.
        Dim rm As ResMessage = ResMessage.GetObject()
        Dim ret As New List(Of ExecutionResult)
        ' Order must match the values(0..8) assignments below, which copy the parsed numbers by
        ' index.
        Dim numCols As COL_施工() = {COL_施工.深度, COL_施工.フィード速度, COL_施工.瞬時流量, COL_施工.積算流量, _
            COL_施工.回転数, COL_施工.積算回転数, COL_施工.回転トルク, COL_施工.電流, COL_施工.圧入力}
        ' t0 is set from row 0's date and time; later rows measure elapsed seconds from it.
        Dim t0 As DateTime = Nothing
        For r As Integer = 0 To sht_施工.MaxRows - 1
            Dim er As ExecutionResult
            ' Cloning leaves the displayed originals untouched until a save succeeds. Rows added
            ' by editing have no Tag and start as new records.
            If TypeOf sht_施工.Rows(r).Tag Is ExecutionResult Then
                er = CType(CType(sht_施工.Rows(r).Tag, ExecutionResult).Clone(), ExecutionResult)
            Else
                er = New ExecutionResult()
            End If
            er.杭 = m_pile
            er.杭ID = m_pile.杭ID
            Dim dt As DateTime
            Dim sDate As String = CStr(If(sht_施工.Item(COL_施工.日付, r).Value, "")).Trim()
            Dim sTime As String = CStr(If(sht_施工.Item(COL_施工.時間, r).Value, "")).Trim()
            ' The date must match yyyy/MM/dd exactly. Text that a general parse accepts gets the
            ' "wrong format" message, and other text gets the plain "invalid date" message.
            If Not DateTime.TryParseExact(sDate, "yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dt) Then
                If validate Then Return invalidCell(COL_施工.日付, r, If(DateTime.TryParse(sDate, dt), "施工データ_誤り_日付_形式", "施工データ_誤り_日付"))
            End If
            If Not DateTime.TryParseExact(sTime, "HH:mm:ss", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dt) Then
                If validate Then Return invalidCell(COL_施工.時間, r, If(DateTime.TryParse(sTime, dt), "施工データ_誤り_時間_形式", "施工データ_誤り_時間"))
            End If
            er.日付 = sDate
            er.時間 = sTime
            Dim values(numCols.Length - 1) As Decimal
            For i As Integer = 0 To numCols.Length - 1
                Dim d As Decimal? = cellDecimal(sht_施工.Item(numCols(i), r))
                ' When validating, the first empty or non-numeric cell stops the whole conversion;
                ' otherwise it counts as 0.
                If Not d.HasValue AndAlso validate Then Return invalidCell(numCols(i), r, "施工データ_誤り_" & numCols(i).ToString())
                values(i) = d.GetValueOrDefault()
            Next
            er.深度 = values(0) : er.フィード速度 = values(1) : er.瞬時流量 = values(2)
            er.積算流量 = values(3) : er.回転数 = values(4) : er.積算回転数 = values(5)
            er.回転トルク = values(6) : er.電流 = values(7) : er.圧入力 = values(8)
            Dim flags As Decimal? = cellDecimal(sht_施工.Item(COL_施工.各種フラグ, r))
            ' An empty or non-numeric flag cell gives 0.
            er.各種フラグ = CInt(flags.GetValueOrDefault())
            ' Original date and time are filled only while still at the invalid marker, so new
            ' rows take their current values and existing rows keep their first recorded ones.
            If er.元日付 = Table.INVALID_DATE Then er.元日付 = er.日付
            If er.元時間 = Table.INVALID_TIME Then er.元時間 = er.時間
            ' 差分時間
            Dim dtRow As DateTime
            ' Rows whose date and time do not parse together keep their cloned 差分時間. Row 0 at
            ' 10:00:00 and a row at 10:01:30 give 90 seconds; earlier times clamp to 0.
            If DateTime.TryParse(er.日付 & " " & er.時間, dtRow) Then
                If r = 0 Then t0 = dtRow
                er.差分時間 = UnitConverter.SecondsToTime(CDec(Math.Max(0, (dtRow - t0).TotalSeconds)))
            End If
            ret.Add(er)
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Switches to the execution tab and activates the bad cell before the message box, so the user
    ''' sees the error in place. Returning Nothing lets callers write Return invalidCell(...).
    ''' </summary>
    Private Function invalidCell(ByVal col As COL_施工, ByVal row As Integer, ByVal key As String) As List(Of ExecutionResult)
        tbc_main.SelectedTab = tab_施工
        sht_施工.ActivePosition = New Position(col, row)
        ExtMessageBox.Show(ResMessage.GetObject().GetMessage(key), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return Nothing
    End Function

    ''' <summary>区間シートから区間データ（複製）を作る</summary>
    Private Function sheetToSectionData() As SectionData
        ' Works on a clone, so m_sectionData stays unchanged if the save is abandoned or fails.
        If m_sectionData Is Nothing Then Return Nothing
        Dim sd As SectionData = CType(m_sectionData.Clone(), SectionData)
        ' The upper bound stops writes beyond the SectionData arrays even if the sheet has more
        ' rows.
        For r As Integer = 0 To Math.Min(sht_区間.MaxRows - 1, SectionData.ITEMS_NUM2)
            sd.区間深度(r) = UnitConverter.m2cm(cellDecimal(sht_区間.Item(COL_区間.区間深度, r)).GetValueOrDefault())
            sd.区間流量(r) = cellDecimal(sht_区間.Item(COL_区間.区間流量, r)).GetValueOrDefault()
            sd.区間羽根切(r) = cellDecimal(sht_区間.Item(COL_区間.区間羽根切, r)).GetValueOrDefault()
        Next
        Return sd
    End Function

    ''' <summary>階層設定シートを階層設定データ（先頭）に書き戻す</summary>
    Private Sub sheetToClassSetting()
        ' Unlike sheetToSectionData, this writes straight into the held m_classSetting(0), not a
        ' copy, so the values stay there even if the later save fails.
        If m_classSetting.Count = 0 Then Exit Sub
        Dim cs As ClassSetting = m_classSetting(0)
        ' The row count is capped at ITEMS_NUM so extra sheet rows never index past the setting
        ' arrays.
        For r As Integer = 0 To Math.Min(sht_階層_編集用.MaxRows - 1, ClassSetting.ITEMS_NUM)
            cs.改良長(r) = cellDecimal(sht_階層_編集用.Item(COL_階層設定.改良長, r)).GetValueOrDefault()
            cs.改良長累計(r) = cellDecimal(sht_階層_編集用.Item(COL_階層設定.改良長累計, r)).GetValueOrDefault()
            cs.貫入速度(r) = cellDecimal(sht_階層_編集用.Item(COL_階層設定.貫入速度, r)).GetValueOrDefault()
            cs.引抜速度(r) = cellDecimal(sht_階層_編集用.Item(COL_階層設定.引抜速度, r)).GetValueOrDefault()
            cs.貫入流量(r) = cellDecimal(sht_階層_編集用.Item(COL_階層設定.貫入流量, r)).GetValueOrDefault()
            cs.引抜流量(r) = cellDecimal(sht_階層_編集用.Item(COL_階層設定.引抜流量, r)).GetValueOrDefault()
            cs.貫入回転(r) = cellDecimal(sht_階層_編集用.Item(COL_階層設定.貫入回転, r)).GetValueOrDefault()
            cs.引抜回転(r) = cellDecimal(sht_階層_編集用.Item(COL_階層設定.引抜回転, r)).GetValueOrDefault()
            cs.添加量(r) = cellDecimal(sht_階層_編集用.Item(COL_階層設定.添加量, r)).GetValueOrDefault()
        Next
    End Sub

    ''' <summary>いまの施工データ（編集中はシートから）</summary>
    Private Function currentExecutionResults() As List(Of ExecutionResult)
        ' Outside edit mode the sheet holds exactly the attached data, so the stored list is
        ' returned without re-parsing.
        If m_editing Then Return sheetToExecutionResults(False)
        Return m_executionResults
    End Function

#End Region

#Region "編集"

    ''' <summary>編集の開始・終了に合わせて、シートの入力可否と編集ボタン・メニューを切り替える</summary>
    Private Sub setEditMode(ByVal editing As Boolean)
        ' Only the m_編集列 columns become enabled; computed and holder columns stay read-only in
        ' edit mode.
        m_editing = editing
        For Each c As COL_施工 In m_編集列
            sht_施工.Columns(c).Enabled = editing
        Next
        For c As Integer = 0 To sht_区間.MaxColumns - 1
            sht_区間.Columns(c).Enabled = editing
        Next
        For c As Integer = 0 To sht_階層_編集用.MaxColumns - 1
            sht_階層_編集用.Columns(c).Enabled = editing
        Next
        ' 階層タブは同じ場所に２つのシート：編集中は階層設定（編集用）、それ以外は階層データの表
        sht_階層_編集用.Visible = editing
        sht_階層.Visible = Not editing
        ' Editing swaps in the context menu with paste and row commands; the read-only menu is
        ' used otherwise.
        sht_施工.ContextMenuStrip = If(editing, cmn_施工_データ, cmn_施工_データ_読取)
        btn_施工_データ編集開始.Enabled = Not editing
        For Each item As ToolStripItem In New ToolStripItem() {btn_施工_データ_貼り付け, btn_施工_行追加, btn_施工_行挿入, btn_施工_行削除, _
                btn_施工_時間一括, btn_施工_指定間隔_背景色, btn_施工_指定間隔_クリア, mnu_施工_旧施工管理システム編集データ形式で入力, _
                btn_施工_データ_未編集保存, mnu_データ_貼り付け, mnu_行追加, mnu_行挿入, mnu_行削除, mnu_区間_貼付, mnu_階層_貼付}
            item.Enabled = editing
        Next
        ' Re-evaluates the save button. The constructor calls this after the states exist; the
        ' Nothing check keeps earlier calls safe.
        If m_update_stateER IsNot Nothing Then onChangeUpdateState(m_update_stateER)
    End Sub

    ''' <summary>施工データの編集を始める。表示深度間隔で隠していた行も出し、隠れていた行以外に背景色を付ける</summary>
    Private Sub startEdit()
        ' Ignored while already editing or before a pile is attached.
        If m_editing OrElse m_pile Is Nothing Then Exit Sub
        ' Remembers whether the interval filter was on, since editing shows every row and the
        ' filtered rows are then marked by colour instead.
        _prev指定間隔chk = chk_施工_データ_表示深度間隔.Checked
        setEditMode(True)
        ' With m_editing now True, this un-hides every row.
        apply_表示深度間隔()
        If _prev指定間隔chk Then
            btn_施工_指定間隔_背景色_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>行に変更の印を付け、保存が必要な状態にする</summary>
    Private Sub markChanged(ByVal row As Integer)
        ' Out-of-range rows such as -1 skip the header mark, but the data is still flagged as
        ' needing a save.
        If row >= 0 AndAlso row < sht_施工.MaxRows Then
            sht_施工.RowHeaders(row).Caption = ChangedRowMark
        End If
        m_update_stateER.NeedUpdate = True
    End Sub

    ''' <summary>編集後の再計算とグラフ（リアルタイム描画の設定時だけ）</summary>
    Private Sub afterEdit(Optional ByVal redrawGraph As Boolean = False)
        ' Computed columns are always refreshed; the graph is rebuilt only on request or when
        ' real-time redraw is on, because rebuilding is slow.
        calc_計算列()
        If redrawGraph OrElse UserSetting.GetObject(True).施工データ編集リアルタイムグラフ描画 Then
            create_施工グラフ()
        End If
    End Sub

    ''' <summary>
    ''' 施工データを保存する。edited なら編集済みの杭として、そうでなければ未編集の杭として保存する。
    ''' 成功すると保存し直したデータで表示し直し、呼出し側へ保存完了を知らせる。
    ''' </summary>
    Friend Function save_施工データ(ByVal edited As Boolean, ByVal confirm As Boolean) As Boolean
        ' Returns True only when DataMediator saves successfully; confirmUnsaved relies on this to
        ' decide whether the window may close.
        Dim rm As ResMessage = ResMessage.GetObject()
        ' 入力中のセルを確定する
        sht_施工.EditState = False
        ' An empty sheet is refused before validation, so a pile can never be saved with no
        ' execution rows.
        If sht_施工.MaxRows = 0 Then
            ExtMessageBox.Show(rm.GetMessage("グラフ_データ無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' On Nothing, invalidCell has already shown the message and selected the cell.
        Dim ers As List(Of ExecutionResult) = sheetToExecutionResults(True)
        If ers Is Nothing Then Return False
        If confirm Then
            ' The second message key is for saving as unedited, which replaces the original data.
            Dim key As String = If(edited, "施工データ_保存確認", "施工データ_元データ置き換え保存確認")
            If ExtMessageBox.Show(rm.GetMessage(key), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Return False
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Class settings are written back before the DataMediator call, which receives the same
        ' m_classSetting list.
        sheetToClassSetting()
        ' The old pile is kept unchanged and passed next to the edited clone, and the clone's
        ' summary values are rebuilt from the validated rows.
        Dim newPile As Pile = CType(m_pile.Clone(), Pile)
        newPile.ユーザー編集 = If(edited, Pile.編集.編集, Pile.編集.未編集)
        newPile.UpdateFromExecutionResults(ers)
        Dim newSection As SectionData = sheetToSectionData()
        stprg_進捗.Visible = True
        ' onSavingData receives progress callbacks during the save.
        Dim ok As Boolean = DataMediator.GetObject().EditExecutionResults(m_pile, newPile, ers, newSection, m_classDatas, _
                                m_classSetting, m_autooc, m_multilayer, AddressOf onSavingData)
        stprg_進捗.Visible = False
        Me.Cursor = Cursors.Default
        If Not ok Then
            ExtMessageBox.Show(rm.GetMessage("施工データ_保存失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' The update flags are cleared and the caller notified before the reload, so a failed
        ' reload still leaves the form marked as saved.
        _need_save_check_saved = True
        m_update_stateER.NeedUpdate = False
        m_update_stateSection.NeedUpdate = False
        m_update_stateClass.NeedUpdate = False
        m_update_stateMulti.NeedUpdate = False
        If m_saveDoneDelegate IsNot Nothing Then m_saveDoneDelegate()

        ' 保存したデータを読み直して表示する（杭IDが変わる）
        Try
            Dim dm As DataMediator = DataMediator.GetObject()
            Dim secs As List(Of SectionData) = dm.LoadSectionData(newPile)
            Dim ops As List(Of AutoOperationColumnar) = dm.LoadAutoOperationColumnar(newPile)
            ' Only the first section record and the first auto-operation record are used; empty or
            ' Nothing results pass Nothing to AttachData.
            AttachData(newPile, dm.LoadExecutionResults(newPile), If(secs IsNot Nothing AndAlso secs.Count > 0, secs(0), Nothing), _
                       dm.LoadClassData(newPile), dm.LoadClassSetting(newPile), If(ops IsNot Nothing AndAlso ops.Count > 0, ops(0), Nothing), _
                       dm.LoadMultilayerData(newPile))
            _need_save_check_saved = True
        Catch ex As Exception
            ' A reload failure is reported, but the method still reports success because the data
            ' was already saved.
            ExtMessageBox.Show(rm.GetMessage("施工データ_リロード失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ExtMessageBox.Show(rm.GetMessage("施工データ_保存成功"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return True
    End Function

    Private Sub onSavingData(ByVal count As Integer, ByVal maxCount As Integer)
        ' The maximum is at least 1 and Value is clamped to it, because a ProgressBar throws when
        ' Value is outside Minimum..Maximum.
        stprg_進捗.Maximum = Math.Max(maxCount, 1)
        stprg_進捗.Value = Math.Min(count, stprg_進捗.Maximum)
        ' DoEvents lets the progress bar repaint while the save runs on the UI thread.
        Application.DoEvents()
    End Sub

#End Region

End Class
