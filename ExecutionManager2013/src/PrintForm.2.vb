' Connects the form's single print dialog with the page setup that UserSetting keeps for each
' print category: margins, orientation and paper kind. Each PageSettings_ getter writes one
' category's stored values onto the dialog's PrinterSettings and returns that same object. Each
' setter copies a PrinterSettings back into that category's UserSetting fields. The constructor
' selects the saved printer if it is installed and gives CUPS paper sizes their proper kind, so
' the getters' Kind search can find them. It then removes tabs according to feature flags and the
' open mode. Every getter changes one shared object, so a returned value reflects only the
' category read most recently.
Imports System.Drawing.Printing

Partial Public Class PrintForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as 全部 and is replaced by the constructor argument. Of the modes, only パイル画面データ
    ''' changes which tabs the constructor keeps.
    ''' </summary>
    Private m_openMode As OpenModeT = OpenModeT.全部
    Public ReadOnly Property OpenParam() As OpenParamT
        Get
            Return m_openParam
        End Get
    End Property

    ''' <summary>
    ''' One dialog lives as long as the form. Its PrinterSettings is the object that every
    ''' PageSettings_ getter changes and returns, so the printer choice and paper list are shared by
    ''' all categories.
    ''' </summary>
    Private m_printDialog As New System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Returns the live dialog, not a copy. Anything a caller changes there also reaches the
    ''' PrinterSettings that the PageSettings_ properties read and write.
    ''' </summary>
    Public ReadOnly Property PrintDialog() As System.Windows.Forms.PrintDialog
        Get
            Return m_printDialog
        End Get
    End Property

    ''' <summary>
    ''' The getter writes the 杭一覧 margins, orientation and paper kind onto the dialog's
    ''' PrinterSettings and returns that same reference. The setter stores a given PrinterSettings'
    ''' margins, orientation and paper kind in UserSetting. Every other PageSettings_ property
    ''' follows this pattern with its own category's fields.
    ''' </summary>
    Public Property PageSettings_杭一覧() As PrinterSettings
        Get
            Dim settings As PrinterSettings = m_printDialog.PrinterSettings
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)

            ' Margins takes its arguments in the order left, right, top, bottom, in hundredths of
            ' an inch, and the stored values are passed through unchanged. A negative stored value
            ' makes the Margins constructor throw.
            settings.DefaultPageSettings.Margins = New Margins(currentSetting.印刷_杭一覧_マージン_左, currentSetting.印刷_杭一覧_マージン_右, currentSetting.印刷_杭一覧_マージン_上, currentSetting.印刷_杭一覧_マージン_下)
            settings.DefaultPageSettings.Landscape = currentSetting.印刷_杭一覧_横向き
            ' CType accepts any integer, even one that is not a PaperKind member. The loop may
            ' find no size of that kind, either for that reason or because the printer lacks it.
            ' In that case the paper size stays whatever the settings already held. Example: a
            ' stored A4 kind selects the printer's A4 entry. For CUPS printers that entry has Kind
            ' A4 only after 用紙の種類を補う has run.
            Dim kind As PaperKind = CType(currentSetting.印刷_杭一覧_印刷サイズ, PaperKind)
            For Each size As PaperSize In m_printDialog.PrinterSettings.PaperSizes
                ' The first matching entry wins, so if the list holds several sizes with the same
                ' kind (for instance several Custom ones), later ones are never chosen.
                If size.Kind.Equals(kind) Then
                    ' This writes through m_printDialog.PrinterSettings, the same object held in
                    ' settings, so the returned value carries this paper size.
                    m_printDialog.PrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next

            ' Callers that need two categories at once must use or copy this result before reading
            ' the next PageSettings_ property, because that read overwrites the same object.
            Return settings
        End Get
        Set(ByVal value As PrinterSettings)
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)
            currentSetting.印刷_杭一覧_マージン_左 = value.DefaultPageSettings.Margins.Left
            currentSetting.印刷_杭一覧_マージン_右 = value.DefaultPageSettings.Margins.Right
            currentSetting.印刷_杭一覧_マージン_上 = value.DefaultPageSettings.Margins.Top
            currentSetting.印刷_杭一覧_マージン_下 = value.DefaultPageSettings.Margins.Bottom
            currentSetting.印刷_杭一覧_横向き = value.DefaultPageSettings.Landscape
            ' Only the kind of the paper is stored, not its name or dimensions. A custom size is
            ' saved as Custom and comes back as the first Custom entry of whichever printer is
            ' selected.
            currentSetting.印刷_杭一覧_印刷サイズ = CInt(value.DefaultPageSettings.PaperSize.Kind)
        End Set
    End Property

    Public Property PageSettings_データ() As PrinterSettings
        Get
            Dim settings As PrinterSettings = m_printDialog.PrinterSettings
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)

            settings.DefaultPageSettings.Margins = New Margins(currentSetting.印刷_データ_マージン_左, currentSetting.印刷_データ_マージン_右, currentSetting.印刷_データ_マージン_上, currentSetting.印刷_データ_マージン_下)
            settings.DefaultPageSettings.Landscape = currentSetting.印刷_データ_横向き
            Dim kind As PaperKind = CType(currentSetting.印刷_データ_印刷サイズ, PaperKind)
            For Each size As PaperSize In m_printDialog.PrinterSettings.PaperSizes
                If size.Kind.Equals(kind) Then
                    m_printDialog.PrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next

            Return settings
        End Get
        Set(ByVal value As PrinterSettings)
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)
            currentSetting.印刷_データ_マージン_左 = value.DefaultPageSettings.Margins.Left
            currentSetting.印刷_データ_マージン_右 = value.DefaultPageSettings.Margins.Right
            currentSetting.印刷_データ_マージン_上 = value.DefaultPageSettings.Margins.Top
            currentSetting.印刷_データ_マージン_下 = value.DefaultPageSettings.Margins.Bottom
            currentSetting.印刷_データ_横向き = value.DefaultPageSettings.Landscape
            currentSetting.印刷_データ_印刷サイズ = CInt(value.DefaultPageSettings.PaperSize.Kind)
        End Set
    End Property

    Public Property PageSettings_グラフ() As PrinterSettings
        Get
            Dim settings As PrinterSettings = m_printDialog.PrinterSettings
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)

            settings.DefaultPageSettings.Margins = New Margins(currentSetting.印刷_グラフ_マージン_左, currentSetting.印刷_グラフ_マージン_右, currentSetting.印刷_グラフ_マージン_上, currentSetting.印刷_グラフ_マージン_下)
            settings.DefaultPageSettings.Landscape = currentSetting.印刷_グラフ_横向き
            Dim kind As PaperKind = CType(currentSetting.印刷_グラフ_印刷サイズ, PaperKind)
            For Each size As PaperSize In m_printDialog.PrinterSettings.PaperSizes
                If size.Kind.Equals(kind) Then
                    m_printDialog.PrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next

            Return settings
        End Get
        Set(ByVal value As PrinterSettings)
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)
            currentSetting.印刷_グラフ_マージン_左 = value.DefaultPageSettings.Margins.Left
            currentSetting.印刷_グラフ_マージン_右 = value.DefaultPageSettings.Margins.Right
            currentSetting.印刷_グラフ_マージン_上 = value.DefaultPageSettings.Margins.Top
            currentSetting.印刷_グラフ_マージン_下 = value.DefaultPageSettings.Margins.Bottom
            currentSetting.印刷_グラフ_横向き = value.DefaultPageSettings.Landscape
            currentSetting.印刷_グラフ_印刷サイズ = CInt(value.DefaultPageSettings.PaperSize.Kind)
        End Set
    End Property

    Public Property PageSettings_区間() As PrinterSettings
        Get
            Dim settings As PrinterSettings = m_printDialog.PrinterSettings
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)

            settings.DefaultPageSettings.Margins = New Margins(currentSetting.印刷_区間_マージン_左, currentSetting.印刷_区間_マージン_右, currentSetting.印刷_区間_マージン_上, currentSetting.印刷_区間_マージン_下)
            settings.DefaultPageSettings.Landscape = currentSetting.印刷_区間_横向き
            ' For this category the paper kind is kept under the 区間_グラフ setting, while margins and
            ' orientation use the 区間 settings. The setter writes the same pair, so a read after a
            ' write returns what was written.
            Dim kind As PaperKind = CType(currentSetting.印刷_区間_グラフ_印刷サイズ, PaperKind)
            For Each size As PaperSize In m_printDialog.PrinterSettings.PaperSizes
                If size.Kind.Equals(kind) Then
                    m_printDialog.PrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next

            Return settings
        End Get
        Set(ByVal value As PrinterSettings)
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)
            currentSetting.印刷_区間_マージン_左 = value.DefaultPageSettings.Margins.Left
            currentSetting.印刷_区間_マージン_右 = value.DefaultPageSettings.Margins.Right
            currentSetting.印刷_区間_マージン_上 = value.DefaultPageSettings.Margins.Top
            currentSetting.印刷_区間_マージン_下 = value.DefaultPageSettings.Margins.Bottom
            currentSetting.印刷_区間_横向き = value.DefaultPageSettings.Landscape
            currentSetting.印刷_区間_グラフ_印刷サイズ = CInt(value.DefaultPageSettings.PaperSize.Kind)
        End Set
    End Property

    Public Property PageSettings_階層_グラフ() As PrinterSettings
        Get
            Dim settings As PrinterSettings = m_printDialog.PrinterSettings
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)

            settings.DefaultPageSettings.Margins = New Margins(currentSetting.印刷_階層_グラフ_マージン_左, currentSetting.印刷_階層_グラフ_マージン_右, currentSetting.印刷_階層_グラフ_マージン_上, currentSetting.印刷_階層_グラフ_マージン_下)
            settings.DefaultPageSettings.Landscape = currentSetting.印刷_階層_グラフ_横向き
            Dim kind As PaperKind = CType(currentSetting.印刷_階層_グラフ_印刷サイズ, PaperKind)
            For Each size As PaperSize In m_printDialog.PrinterSettings.PaperSizes
                If size.Kind.Equals(kind) Then
                    m_printDialog.PrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next

            Return settings
        End Get
        Set(ByVal value As PrinterSettings)
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)
            currentSetting.印刷_階層_グラフ_マージン_左 = value.DefaultPageSettings.Margins.Left
            currentSetting.印刷_階層_グラフ_マージン_右 = value.DefaultPageSettings.Margins.Right
            currentSetting.印刷_階層_グラフ_マージン_上 = value.DefaultPageSettings.Margins.Top
            currentSetting.印刷_階層_グラフ_マージン_下 = value.DefaultPageSettings.Margins.Bottom
            currentSetting.印刷_階層_グラフ_横向き = value.DefaultPageSettings.Landscape
            currentSetting.印刷_階層_グラフ_印刷サイズ = CInt(value.DefaultPageSettings.PaperSize.Kind)
        End Set
    End Property

    Public Property PageSettings_多層_グラフ() As PrinterSettings
        Get
            Dim settings As PrinterSettings = m_printDialog.PrinterSettings
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)

            settings.DefaultPageSettings.Margins = New Margins(currentSetting.印刷_多層_グラフ_マージン_左, currentSetting.印刷_多層_グラフ_マージン_右, currentSetting.印刷_多層_グラフ_マージン_上, currentSetting.印刷_多層_グラフ_マージン_下)
            settings.DefaultPageSettings.Landscape = currentSetting.印刷_多層_グラフ_横向き
            Dim kind As PaperKind = CType(currentSetting.印刷_多層_グラフ_印刷サイズ, PaperKind)
            For Each size As PaperSize In m_printDialog.PrinterSettings.PaperSizes
                If size.Kind.Equals(kind) Then
                    m_printDialog.PrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next

            Return settings
        End Get
        Set(ByVal value As PrinterSettings)
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)
            currentSetting.印刷_多層_グラフ_マージン_左 = value.DefaultPageSettings.Margins.Left
            currentSetting.印刷_多層_グラフ_マージン_右 = value.DefaultPageSettings.Margins.Right
            currentSetting.印刷_多層_グラフ_マージン_上 = value.DefaultPageSettings.Margins.Top
            currentSetting.印刷_多層_グラフ_マージン_下 = value.DefaultPageSettings.Margins.Bottom
            currentSetting.印刷_多層_グラフ_横向き = value.DefaultPageSettings.Landscape
            currentSetting.印刷_多層_グラフ_印刷サイズ = CInt(value.DefaultPageSettings.PaperSize.Kind)
        End Set
    End Property

    Public Property PageSettings_多層日報_グラフ() As PrinterSettings
        Get
            Dim settings As PrinterSettings = m_printDialog.PrinterSettings
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)

            settings.DefaultPageSettings.Margins = New Margins(currentSetting.印刷_多層日報_グラフ_マージン_左, currentSetting.印刷_多層日報_グラフ_マージン_右, currentSetting.印刷_多層日報_グラフ_マージン_上, currentSetting.印刷_多層日報_グラフ_マージン_下)
            settings.DefaultPageSettings.Landscape = currentSetting.印刷_多層日報_グラフ_横向き
            Dim kind As PaperKind = CType(currentSetting.印刷_多層日報_グラフ_印刷サイズ, PaperKind)
            For Each size As PaperSize In m_printDialog.PrinterSettings.PaperSizes
                If size.Kind.Equals(kind) Then
                    m_printDialog.PrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next

            Return settings
        End Get
        Set(ByVal value As PrinterSettings)
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)
            currentSetting.印刷_多層日報_グラフ_マージン_左 = value.DefaultPageSettings.Margins.Left
            currentSetting.印刷_多層日報_グラフ_マージン_右 = value.DefaultPageSettings.Margins.Right
            currentSetting.印刷_多層日報_グラフ_マージン_上 = value.DefaultPageSettings.Margins.Top
            currentSetting.印刷_多層日報_グラフ_マージン_下 = value.DefaultPageSettings.Margins.Bottom
            currentSetting.印刷_多層日報_グラフ_横向き = value.DefaultPageSettings.Landscape
            currentSetting.印刷_多層日報_グラフ_印刷サイズ = CInt(value.DefaultPageSettings.PaperSize.Kind)
        End Set
    End Property

    Public Property PageSettings_総括表_グラフ() As PrinterSettings
        Get
            Dim settings As PrinterSettings = m_printDialog.PrinterSettings
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)

            settings.DefaultPageSettings.Margins = New Margins(currentSetting.印刷_総括表_グラフ_マージン_左, currentSetting.印刷_総括表_グラフ_マージン_右, currentSetting.印刷_総括表_グラフ_マージン_上, currentSetting.印刷_総括表_グラフ_マージン_下)
            settings.DefaultPageSettings.Landscape = currentSetting.印刷_総括表_グラフ_横向き
            Dim kind As PaperKind = CType(currentSetting.印刷_総括表_グラフ_印刷サイズ, PaperKind)
            For Each size As PaperSize In m_printDialog.PrinterSettings.PaperSizes
                If size.Kind.Equals(kind) Then
                    m_printDialog.PrinterSettings.DefaultPageSettings.PaperSize = size
                    Exit For
                End If
            Next

            Return settings
        End Get
        Set(ByVal value As PrinterSettings)
            Dim currentSetting As UserSetting = UserSetting.GetObject(True)
            currentSetting.印刷_総括表_グラフ_マージン_左 = value.DefaultPageSettings.Margins.Left
            currentSetting.印刷_総括表_グラフ_マージン_右 = value.DefaultPageSettings.Margins.Right
            currentSetting.印刷_総括表_グラフ_マージン_上 = value.DefaultPageSettings.Margins.Top
            currentSetting.印刷_総括表_グラフ_マージン_下 = value.DefaultPageSettings.Margins.Bottom
            currentSetting.印刷_総括表_グラフ_横向き = value.DefaultPageSettings.Landscape
            currentSetting.印刷_総括表_グラフ_印刷サイズ = CInt(value.DefaultPageSettings.PaperSize.Kind)
        End Set
    End Property

    Public Sub New(ByVal openMode As OpenModeT)
        ' Must run first because it creates the combos, check boxes and tab pages used below.
        Me.InitializeComponent()

        Dim currentSetting As UserSetting = UserSetting.GetObject(True)

        Me.m_openMode = openMode

        ' The saved printer name is applied only if it matches an installed printer exactly.
        ' Otherwise the dialog keeps its default printer. 用紙の種類を補う must run after this choice,
        ' because the paper list belongs to the chosen printer. It must also run before any
        ' PageSettings_ getter searches by kind.
        For i As Integer = 0 To PrinterSettings.InstalledPrinters.Count - 1
            If PrinterSettings.InstalledPrinters(i) = currentSetting.印刷_プリンタ名 Then
                m_printDialog.PrinterSettings.PrinterName = currentSetting.印刷_プリンタ名
                Exit For
            End If
        Next
        用紙の種類を補う()
        ' These let the user pick "current page" and a page range in the dialog. Acting on that
        ' choice happens wherever printing is done, not here.
        m_printDialog.AllowCurrentPage = True
        m_printDialog.AllowSomePages = True

        ' The combos are cleared before filling, so items added in the designer do not remain
        ' alongside these.
        Me.cbo_杭一覧_リスト位置.Items.Clear()
        Me.cbo_データ_リスト位置.Items.Clear()
        ' Instance field initializers run before this part of the constructor body, so the item
        ' arrays are already filled here. The same item objects are added to both list-position
        ' combos.
        For Each item As ComboBoxItem(Of Integer) In Me.m_comboItem_リスト位置
            Me.cbo_杭一覧_リスト位置.Items.Add(item)
            Me.cbo_データ_リスト位置.Items.Add(item)
        Next

        Me.cbo_杭一覧_色ライン項目.Items.Clear()
        For Each item As ComboBoxItem(Of UserSettingPileListColorLineColumn) In Me.m_comboItem_杭一覧色ライン
            Me.cbo_杭一覧_色ライン項目.Items.Add(item)
        Next


        ' The 区間 and 階層 graph tabs are shown only when the matching data feature is enabled in the
        ' user settings.
        If Not currentSetting.SectionDataEnabled Then
            Me.tbc_Main.TabPages.Remove(Me.tab_区間グラフ)
        End If
        If Not currentSetting.ClassDataEnabled Then
            Me.tbc_Main.TabPages.Remove(Me.tab_階層グラフ)
        End If

        ' For パイル画面データ the pile-list, daily-report and summary tabs are removed. The print boxes
        ' for the data, graph, section, class-graph and multi-layer categories start checked.
        ' Other modes keep every tab that the feature flags allowed.
        If m_openMode = OpenModeT.パイル画面データ Then
            Me.tbc_Main.TabPages.Remove(Me.tab_杭一覧)
            Me.tbc_Main.TabPages.Remove(Me.tab_杭打設日報)
            Me.tbc_Main.TabPages.Remove(Me.tab_杭打設総括表)
            Me.chk_データ_印刷する.Checked = True
            Me.chk_グラフ_印刷する.Checked = True
            Me.chk_区間_印刷する.Checked = True
            Me.chk_階層_グラフ_印刷する.Checked = True
            Me.chk_多層_グラフ_印刷する.Checked = True
        End If


    End Sub

    ''' <summary>
    ''' Mono は CUPS のプリンタの用紙（A3, A4 など）の Kind を Custom にして返すため、名前が PaperKind の名前と同じ用紙にその Kind を付ける。
    ''' PageSettings_ の読み書きと用紙設定画面は Kind で用紙を探す。用紙の一覧は PrinterSettings が持ち続けるので、プリンタを選ぶたびに一度でよい。
    ''' </summary>
    Private Sub 用紙の種類を補う()
        ' Example: a CUPS size named A4 arrives with Kind Custom. TryParse maps the name to
        ' PaperKind.A4, and RawKind is set to that value, so a later search for PaperKind.A4 finds
        ' it. A name that matches no member exactly (TryParse is case-sensitive in this form)
        ' stays Custom. A size whose kind is already something other than Custom is left
        ' untouched.
        For Each size As PaperSize In m_printDialog.PrinterSettings.PaperSizes
            Dim kind As PaperKind
            If size.Kind = PaperKind.Custom AndAlso [Enum].TryParse(size.PaperName, kind) Then
                size.RawKind = CInt(kind)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Set to True for each new form instance.
    ''' </summary>
    Private m_nowLoading As Boolean = True
    ''' <summary>
    ''' Pairs each label with the integer stored as the list position: 0 for left-aligned (the
    ''' default), 1 for centered, 2 for right-aligned. Array order is the order shown in both
    ''' combos.
    ''' </summary>
    Private m_comboItem_リスト位置() As ComboBoxItem(Of Integer) = _
        New ComboBoxItem(Of Integer)() { _
            New ComboBoxItem(Of Integer)("左寄せ(デフォルト)", 0), _
            New ComboBoxItem(Of Integer)("中央", 1), _
            New ComboBoxItem(Of Integer)("右寄せ", 2) _
        }
    ''' <summary>
    ''' Pairs each label with the UserSettingPileListColorLineColumn value it selects. The order
    ''' here is the order the items appear in the 杭一覧 color-line combo.
    ''' </summary>
    Private m_comboItem_杭一覧色ライン() As ComboBoxItem(Of UserSettingPileListColorLineColumn) = _
        New ComboBoxItem(Of UserSettingPileListColorLineColumn)() { _
            New ComboBoxItem(Of UserSettingPileListColorLineColumn)("日付", UserSettingPileListColorLineColumn.日付), _
            New ComboBoxItem(Of UserSettingPileListColorLineColumn)("号棟", UserSettingPileListColorLineColumn.号棟), _
            New ComboBoxItem(Of UserSettingPileListColorLineColumn)("杭番", UserSettingPileListColorLineColumn.杭番) _
        }

    ''' <summary>
    ''' Starts empty for each form instance.
    ''' </summary>
    Private m_号棟杭番候補 As New List(Of 号棟杭番)

    ''' <summary>
    ''' One flag for each print category except 杭一覧, matching the PageSettings_ properties other
    ''' than PageSettings_杭一覧. All start False.
    ''' </summary>
    Private m_now_changing_condition_of_piles_date_データ As Boolean = False
    Private m_now_changing_condition_of_piles_date_グラフ As Boolean = False
    Private m_now_changing_condition_of_piles_date_区間 As Boolean = False
    Private m_now_changing_condition_of_piles_date_階層_グラフ As Boolean = False
    Private m_now_changing_condition_of_piles_date_多層_グラフ As Boolean = False
    Private m_now_changing_condition_of_piles_date_多層日報_グラフ As Boolean = False
    Private m_now_changing_condition_of_piles_date_総括表_グラフ As Boolean = False

End Class
