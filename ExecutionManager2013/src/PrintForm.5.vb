' Part of PrintForm that defines the form's parameter and label types and handles the print option
' controls. Most handlers copy a control's state straight into the shared object from
' UserSetting.GetObject(True), so changes take effect without a separate save step. Checkbox and
' radio handlers enable only the panels that apply, and each report's "印刷する" box also calls
' print_and_preview_button_state_update. Page setup handlers store settings per report and force
' landscape. Each start/end date combo pair keeps start no later than end, guarded by m_nowLoading
' and its own reentrancy flag.
Imports NS = NC2IO.NamingString
Imports System.Drawing.Printing
Imports TELVOTOR.LanriVik.Control

Partial Public Class PrintForm
    Inherits System.Windows.Forms.Form

  '****************************************************************************
  '変数、定数
  '****************************************************************************

  Public Class OpenParamT
    ''' <summary>
    ''' Options the form is opened with: which kinds of data are present, whether a date range
    ''' applies, and the source objects. Only 柱状 defaults to True; 日付リスト, owner, m_Pile,
    ''' m_executionResults and ss stay Nothing until assigned.
    ''' </summary>
    Public 柱状 As Boolean = True
    Public 区間データ有り As Boolean = False
    Public 階層データ有り As Boolean = False
    Public 電流データ有り As Boolean = False
    Public 階層設定データ有り As Boolean = False
    Public 多層データ有り As Boolean = False
    Public 日付範囲指定 As Boolean = False
    Public 日付リスト As List(Of Date)
    Public 日付開始 As Date
    Public 日付終了 As Date

    Public owner As Form = Nothing
    Public m_Pile As Pile = Nothing
    Public m_executionResults As List(Of ExecutionResult) = Nothing
    Public ss As GrapeCity.Win.ElTabelleSheet.Sheet
    Public tan As Boolean = False
  End Class

  ''' <summary>
  ''' パイル画面データ has the same value, 0, as 施工データとグラフ, so the two compare equal and code cannot tell at
  ''' run time which name was used.
  ''' </summary>
  Public Enum OpenModeT
    施工データとグラフ = 0
    全部 = 1
    電流データのみ = 2
    'パイル画面から開いた一本分の印刷（施工データとグラフと同じ）
    パイル画面データ = 0
  End Enum

  Public Class 号棟杭番
    Public 号棟 As String
    Public 杭番 As String

    ''' <summary>
    ''' Reads the user setting on every call, so switching the alias option changes labels at once.
    ''' With the option off, 号棟 "A" and 杭番 "12" give "号棟:A,杭番:12"; with it on, the configured
    ''' aliases replace the fixed labels.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim us As UserSetting = UserSetting.GetObject(True)
      If us.MRC用_号棟杭番別名表記 = True Then
        Return us.MRC用_号棟 & ":" & 号棟 & "," & us.MRC用_杭番 & ":" & 杭番
      Else
        Return "号棟:" & 号棟 & ",杭番:" & 杭番
      End If
    End Function
  End Class
  Public Delegate Sub PrintDocumentDelegate(ByVal frm As PrintForm, ByVal print As Boolean)

#Region "グラフ 表記"
  Private Sub chk_グラフ_表記_変更_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_グラフ_表記_変更.CheckedChanged
    ' Returns while the form is hidden, so setting Checked during setup neither writes the user
    ' setting nor changes the button.
    If Me.Visible = False Then
      Exit Sub
    End If

    UserSetting.GetObject(True).印刷_グラフ_表記_変換 = chk_グラフ_表記_変更.Checked
    btn_グラフ_表記_設定.Enabled = chk_グラフ_表記_変更.Checked
  End Sub

  Private Sub btn_グラフ_表記_設定_Click(sender As Object, e As System.EventArgs) Handles btn_グラフ_表記_設定.Click
    PrintERGraphHeaderForm.ShowDialog()
  End Sub
#End Region

#Region "階層_グラフ"
  Private Sub btn_階層_グラフ_ページ設定_Click(sender As Object, e As EventArgs) Handles btn_階層_グラフ_ページ設定.Click
    ' Opens page setup on the stored settings for this report. After OK, the orientation check and
    ' the stored value both come from m_printDialog.PrinterSettings; portrait shows an error and
    ' is switched to landscape before it is stored.
    Dim ps As PrinterSettings = PageSettings_階層_グラフ
    Dim dlg As New PrintPreviewFormSetting(ps.DefaultPageSettings, ps, True, True)
    If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
      If m_printDialog.PrinterSettings.DefaultPageSettings.Landscape = False Then
        ExtMessageBox.Show(ResMessage.GetObject().GetMessage("印刷_階層_縦ダメ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        m_printDialog.PrinterSettings.DefaultPageSettings.Landscape = True
      End If
      PageSettings_階層_グラフ = m_printDialog.PrinterSettings
    End If
  End Sub

  Private Sub btn_階層_グラフ_項目設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_階層_グラフ_項目設定.Click
    ' Opens item settings in 階層グラフ mode and passes the open parameter flag for current data.
    PileRepSettingsForm.ShowDialog(PileRepSettingsForm.OpenMode.階層グラフ, m_openParam.電流データ有り)
  End Sub

  Private Sub chk_階層_グラフ_ページ番号を描画_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_階層_グラフ_ページ番号を描画.CheckedChanged
    Dim us As UserSetting = UserSetting.GetObject(True)
    us.印刷_階層_グラフ_ページ番号描画 = chk_階層_グラフ_ページ番号を描画.Checked
  End Sub

  Private Sub chk_階層_グラフ_印刷する_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_階層_グラフ_印刷する.CheckedChanged
    ' Disables the whole option panel when this report is not printed, then refreshes the print
    ' and preview buttons, since they depend on which reports are checked.
    pnl_階層_グラフ.Enabled = chk_階層_グラフ_印刷する.Checked
    print_and_preview_button_state_update()
  End Sub

  ''' <summary>
  ''' One handler serves all four radio buttons. Each sub-panel is enabled only while its own radio
  ''' is checked, so 全て leaves all three disabled.
  ''' </summary>
  Private Sub rdo_階層_グラフ_全て_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_階層_グラフ_全て.CheckedChanged, rdo_階層_グラフ_範囲指定.CheckedChanged, rdo_階層_グラフ_個別指定.CheckedChanged, rdo_階層_グラフ_日付範囲指定.CheckedChanged
    pnl_階層_グラフ_範囲指定.Enabled = Me.rdo_階層_グラフ_範囲指定.Checked
    pnl_階層_グラフ_個別指定.Enabled = Me.rdo_階層_グラフ_個別指定.Checked
    pnl_階層_グラフ_日付範囲指定.Enabled = Me.rdo_階層_グラフ_日付範囲指定.Checked
  End Sub

  Private Sub cbo_データ_日付開始_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_データ_日付開始.SelectedIndexChanged, cbo_データ_日付終了.SelectedIndexChanged
    ' Setup fills and selects these combos, so changes made while loading are ignored.
    If m_nowLoading = True Then
      Exit Sub
    End If
    ' Moving the start selection below raises this event again; the flag makes that nested call
    ' return at once.
    If m_now_changing_condition_of_piles_date_データ = True Then
      Exit Sub
    End If
    m_now_changing_condition_of_piles_date_データ = True
    ' Both combos must have a selected item when this runs after loading, because .Data is read
    ' from each.
    Dim s As ComboBoxItem(Of Date) = DirectCast(cbo_データ_日付開始.SelectedItem, ComboBoxItem(Of Date))
    Dim ed As ComboBoxItem(Of Date) = DirectCast(cbo_データ_日付終了.SelectedItem, ComboBoxItem(Of Date))
    ' Only the start combo is moved, even when the end combo changed. For example, start 10th and
    ' end 3rd set start to the 3rd item, giving a one-day range.
    If s.Data > ed.Data Then
      cbo_データ_日付開始.SelectedItem = ed
    End If
    m_now_changing_condition_of_piles_date_データ = False
  End Sub

  Private Sub cbo_グラフ_日付開始_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_グラフ_日付開始.SelectedIndexChanged, cbo_グラフ_日付終了.SelectedIndexChanged
    If m_nowLoading = True Then
      Exit Sub
    End If
    If m_now_changing_condition_of_piles_date_グラフ = True Then
      Exit Sub
    End If
    ' Each date pair has its own flag, so clamping one pair never blocks events from another.
    m_now_changing_condition_of_piles_date_グラフ = True
    Dim s As ComboBoxItem(Of Date) = DirectCast(cbo_グラフ_日付開始.SelectedItem, ComboBoxItem(Of Date))
    Dim ed As ComboBoxItem(Of Date) = DirectCast(cbo_グラフ_日付終了.SelectedItem, ComboBoxItem(Of Date))
    If s.Data > ed.Data Then
      cbo_グラフ_日付開始.SelectedItem = ed
    End If
    m_now_changing_condition_of_piles_date_グラフ = False
  End Sub

  Private Sub cbo_区間_日付開始_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_区間_日付開始.SelectedIndexChanged, cbo_区間_日付終了.SelectedIndexChanged
    If m_nowLoading = True Then
      Exit Sub
    End If
    If m_now_changing_condition_of_piles_date_区間 = True Then
      Exit Sub
    End If
    m_now_changing_condition_of_piles_date_区間 = True
    Dim s As ComboBoxItem(Of Date) = DirectCast(cbo_区間_日付開始.SelectedItem, ComboBoxItem(Of Date))
    Dim ed As ComboBoxItem(Of Date) = DirectCast(cbo_区間_日付終了.SelectedItem, ComboBoxItem(Of Date))
    If s.Data > ed.Data Then
      cbo_区間_日付開始.SelectedItem = ed
    End If
    m_now_changing_condition_of_piles_date_区間 = False
  End Sub

  Private Sub cbo_階層_グラフ_日付開始_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_階層_グラフ_日付開始.SelectedIndexChanged, cbo_階層_グラフ_日付終了.SelectedIndexChanged
    If m_nowLoading = True Then
      Exit Sub
    End If
    If m_now_changing_condition_of_piles_date_階層_グラフ = True Then
      Exit Sub
    End If
    m_now_changing_condition_of_piles_date_階層_グラフ = True
    Dim s As ComboBoxItem(Of Date) = DirectCast(cbo_階層_グラフ_日付開始.SelectedItem, ComboBoxItem(Of Date))
    Dim ed As ComboBoxItem(Of Date) = DirectCast(cbo_階層_グラフ_日付終了.SelectedItem, ComboBoxItem(Of Date))
    If s.Data > ed.Data Then
      cbo_階層_グラフ_日付開始.SelectedItem = ed
    End If
    m_now_changing_condition_of_piles_date_階層_グラフ = False
  End Sub

#End Region

  Private Sub lbl_杭一覧_色ライン色_Click(sender As System.Object, e As System.EventArgs) Handles lbl_杭一覧_色ライン色.Click
    ' Seeds the dialog with the current label colour, so Cancel changes nothing. On OK the label
    ' and the setting are updated together.
    cld_a.Color = lbl_杭一覧_色ライン色.BackColor
    If cld_a.ShowDialog = Windows.Forms.DialogResult.OK Then
      lbl_杭一覧_色ライン色.BackColor = cld_a.Color
      UserSetting.GetObject(True).印刷_杭一覧_色ライン色 = cld_a.Color
    End If
  End Sub

  Private Sub chk_杭一覧_色ライン_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_杭一覧_色ライン.CheckedChanged
    ' The line colour and column options apply only while this is checked, so their panel follows
    ' it.
    Me.pnl_杭一覧_色ライン.Enabled = chk_杭一覧_色ライン.Checked
    UserSetting.GetObject(True).印刷_杭一覧_色ライン = chk_杭一覧_色ライン.Checked
  End Sub

  Private Sub cbo_杭一覧_色ライン項目_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbo_杭一覧_色ライン項目.SelectedIndexChanged
    Dim cob As ComboBoxItem(Of UserSettingPileListColorLineColumn) = DirectCast(Me.cbo_杭一覧_色ライン項目.SelectedItem, ComboBoxItem(Of UserSettingPileListColorLineColumn))
    ' SelectedItem is Nothing when the combo has no selection; the stored column is then kept
    ' rather than overwritten.
    If cob Is Nothing Then
      Exit Sub
    End If
    UserSetting.GetObject(True).印刷_杭一覧_色ライン項目 = cob.Data
  End Sub

  Private Sub chk_施工_データ_深度間隔_対象外_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_施工_データ_深度間隔_対象外.CheckedChanged
    UserSetting.GetObject(True).深度間隔_対象外 = chk_施工_データ_深度間隔_対象外.Checked
  End Sub

  Private Sub num_施工_データ_深度間隔_対象外_cm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles num_施工_データ_深度間隔_対象外_cm.ValueChanged
    ' CInt rounds a fractional Decimal to the nearest integer, with ties going to even, so 2.5 is
    ' stored as 2.
    UserSetting.GetObject(True).深度間隔_対象外_cm = CInt(num_施工_データ_深度間隔_対象外_cm.Value)
  End Sub

#Region "杭打設結果表"
  ''' <summary>
  ''' Despite its name, this handler is wired to chk_多層_グラフ_印刷する, so the 杭打設結果表 panel follows the 多層
  ''' checkbox.
  ''' </summary>
  Private Sub chk_杭打設結果表_印刷する_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_多層_グラフ_印刷する.CheckedChanged
    pnl_杭打設結果表.Enabled = chk_多層_グラフ_印刷する.Checked
    print_and_preview_button_state_update()
  End Sub

  ''' <summary>
  ''' Same page setup flow as the 階層 graph, storing into PageSettings_多層_グラフ and reusing the
  ''' 印刷_階層_縦ダメ message for portrait.
  ''' </summary>
  Private Sub btn_杭打設結果表_ページ設定_Click(sender As System.Object, e As System.EventArgs) Handles btn_多層_グラフ_ページ設定.Click
    Dim ps As PrinterSettings = PageSettings_多層_グラフ
    Dim dlg As New PrintPreviewFormSetting(ps.DefaultPageSettings, ps, True, True)
    If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
      If m_printDialog.PrinterSettings.DefaultPageSettings.Landscape = False Then
        ExtMessageBox.Show(ResMessage.GetObject().GetMessage("印刷_階層_縦ダメ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        m_printDialog.PrinterSettings.DefaultPageSettings.Landscape = True
      End If
      PageSettings_多層_グラフ = m_printDialog.PrinterSettings
    End If
  End Sub

  ''' <summary>
  ''' Same panel switching as the 階層 radios, applied to the 多層 panels.
  ''' </summary>
  Private Sub rdo_多層_グラフ_全て_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdo_多層_グラフ_全て.CheckedChanged, rdo_多層_グラフ_範囲指定.CheckedChanged, rdo_多層_グラフ_個別指定.CheckedChanged, rdo_多層_グラフ_日付範囲指定.CheckedChanged
    pnl_多層_グラフ_範囲指定.Enabled = Me.rdo_多層_グラフ_範囲指定.Checked
    pnl_多層_グラフ_個別指定.Enabled = Me.rdo_多層_グラフ_個別指定.Checked
    pnl_多層_グラフ_日付範囲指定.Enabled = Me.rdo_多層_グラフ_日付範囲指定.Checked
  End Sub
#End Region

#Region "杭打設日報"
  ''' <summary>
  ''' Page setup for the daily report. It also checks m_printDialog and forces landscape before
  ''' storing into PageSettings_多層日報_グラフ.
  ''' </summary>
  Private Sub btn_多層日報_グラフ_ページ設定_Click(sender As Object, e As EventArgs) Handles btn_多層日報_グラフ_ページ設定.Click
    Dim ps As PrinterSettings = PageSettings_多層日報_グラフ
    Dim dlg As New PrintPreviewFormSetting(ps.DefaultPageSettings, ps, True, True)
    If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
      If m_printDialog.PrinterSettings.DefaultPageSettings.Landscape = False Then
        ExtMessageBox.Show(ResMessage.GetObject().GetMessage("印刷_階層_縦ダメ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        m_printDialog.PrinterSettings.DefaultPageSettings.Landscape = True
      End If
      PageSettings_多層日報_グラフ = m_printDialog.PrinterSettings
    End If
  End Sub

  Private Sub chk_多層日報_グラフ_印刷する_CheckedChanged(sender As Object, e As EventArgs) Handles chk_多層日報_グラフ_印刷する.CheckedChanged
    ' Toggles the whole 杭打設日報 panel and refreshes the print and preview buttons.
    pnl_杭打設日報.Enabled = chk_多層日報_グラフ_印刷する.Checked
    print_and_preview_button_state_update()
  End Sub

  ''' <summary>
  ''' This report has only 全て and date range, so only the date panel is switched.
  ''' </summary>
  Private Sub rdo_多層日報_グラフ_全て_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_多層日報_グラフ_全て.CheckedChanged, rdo_多層日報_グラフ_日付範囲指定.CheckedChanged
    pnl_多層日報_グラフ_日付範囲指定.Enabled = Me.rdo_多層日報_グラフ_日付範囲指定.Checked
  End Sub


#End Region

#Region "杭打設総括表"
  Private Sub chk_総括表_グラフ_印刷する_CheckedChanged(sender As Object, e As EventArgs) Handles chk_総括表_グラフ_印刷する.CheckedChanged
    ' Toggles the summary table panel and refreshes the print and preview buttons.
    pnl_杭打設総括表.Enabled = chk_総括表_グラフ_印刷する.Checked
    print_and_preview_button_state_update()
  End Sub

  Private Sub rdo_総括表_グラフ_全て_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_総括表_グラフ_全て.CheckedChanged, rdo_総括表_グラフ_日付範囲指定.CheckedChanged
    ' With 全て selected, the date range panel is disabled.
    pnl_総括表_グラフ_日付範囲指定.Enabled = Me.rdo_総括表_グラフ_日付範囲指定.Checked
  End Sub

#End Region

  ''' <summary>
  ''' Unlike the graph notation handler, this has no Visible guard, so setting Checked during setup
  ''' also writes the setting.
  ''' </summary>
  Private Sub chk_多層_グラフ_ページ番号を描画_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_多層_グラフ_ページ番号を描画.CheckedChanged
    Dim us As UserSetting = UserSetting.GetObject(True)
    us.印刷_多層_グラフ_ページ番号描画 = chk_多層_グラフ_ページ番号を描画.Checked
  End Sub

  Private Sub chk_多層日報_グラフ_ページ番号を描画_CheckedChanged(sender As Object, e As EventArgs) Handles chk_多層日報_グラフ_ページ番号を描画.CheckedChanged
    Dim us As UserSetting = UserSetting.GetObject(True)
    us.印刷_多層日報_グラフ_ページ番号描画 = chk_多層日報_グラフ_ページ番号を描画.Checked
  End Sub

  Private Sub chk_総括表_グラフ_ページ番号を描画_CheckedChanged(sender As Object, e As EventArgs) Handles chk_総括表_グラフ_ページ番号を描画.CheckedChanged
    Dim us As UserSetting = UserSetting.GetObject(True)
    us.印刷_総括表_グラフ_ページ番号描画 = chk_総括表_グラフ_ページ番号を描画.Checked
  End Sub

  ''' <summary>
  ''' Summary table page setup, with the same landscape enforcement, stored into
  ''' PageSettings_総括表_グラフ.
  ''' </summary>
  Private Sub btn_総括表_グラフ_ページ設定_Click(sender As Object, e As EventArgs) Handles btn_総括表_グラフ_ページ設定.Click
    Dim ps As PrinterSettings = PageSettings_総括表_グラフ
    Dim dlg As New PrintPreviewFormSetting(ps.DefaultPageSettings, ps, True, True)
    If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
      If m_printDialog.PrinterSettings.DefaultPageSettings.Landscape = False Then
        ExtMessageBox.Show(ResMessage.GetObject().GetMessage("印刷_階層_縦ダメ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        m_printDialog.PrinterSettings.DefaultPageSettings.Landscape = True
      End If
      PageSettings_総括表_グラフ = m_printDialog.PrinterSettings
    End If
  End Sub

  ''' <summary>
  ''' Same start/end clamp for the 多層 pair, with its own reentrancy flag.
  ''' </summary>
  Private Sub cbo_多層_グラフ_日付開始_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_多層_グラフ_日付開始.SelectedIndexChanged, cbo_多層_グラフ_日付終了.SelectedIndexChanged
    If m_nowLoading = True Then
      Exit Sub
    End If
    If m_now_changing_condition_of_piles_date_多層_グラフ = True Then
      Exit Sub
    End If
    m_now_changing_condition_of_piles_date_多層_グラフ = True
    Dim s As ComboBoxItem(Of Date) = DirectCast(cbo_多層_グラフ_日付開始.SelectedItem, ComboBoxItem(Of Date))
    Dim ed As ComboBoxItem(Of Date) = DirectCast(cbo_多層_グラフ_日付終了.SelectedItem, ComboBoxItem(Of Date))
    If s.Data > ed.Data Then
      cbo_多層_グラフ_日付開始.SelectedItem = ed
    End If
    m_now_changing_condition_of_piles_date_多層_グラフ = False
  End Sub

  ''' <summary>
  ''' Same start/end clamp for the daily report pair. Only the start combo is moved when start is
  ''' after end.
  ''' </summary>
  Private Sub cbo_多層日報_グラフ_日付開始_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_多層日報_グラフ_日付開始.SelectedIndexChanged, cbo_多層日報_グラフ_日付終了.SelectedIndexChanged
    If m_nowLoading = True Then
      Exit Sub
    End If
    If m_now_changing_condition_of_piles_date_多層日報_グラフ = True Then
      Exit Sub
    End If
    m_now_changing_condition_of_piles_date_多層日報_グラフ = True
    Dim s As ComboBoxItem(Of Date) = DirectCast(cbo_多層日報_グラフ_日付開始.SelectedItem, ComboBoxItem(Of Date))
    Dim ed As ComboBoxItem(Of Date) = DirectCast(cbo_多層日報_グラフ_日付終了.SelectedItem, ComboBoxItem(Of Date))
    If s.Data > ed.Data Then
      cbo_多層日報_グラフ_日付開始.SelectedItem = ed
    End If
    m_now_changing_condition_of_piles_date_多層日報_グラフ = False
  End Sub

  ''' <summary>
  ''' Same start/end clamp for the summary table pair. Both combos must already have a selection
  ''' once loading ends.
  ''' </summary>
  Private Sub cbo_総括表_グラフ_日付開始_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_総括表_グラフ_日付開始.SelectedIndexChanged, cbo_総括表_グラフ_日付終了.SelectedIndexChanged
    If m_nowLoading = True Then
      Exit Sub
    End If
    If m_now_changing_condition_of_piles_date_総括表_グラフ = True Then
      Exit Sub
    End If
    m_now_changing_condition_of_piles_date_総括表_グラフ = True
    Dim s As ComboBoxItem(Of Date) = DirectCast(cbo_総括表_グラフ_日付開始.SelectedItem, ComboBoxItem(Of Date))
    Dim ed As ComboBoxItem(Of Date) = DirectCast(cbo_総括表_グラフ_日付終了.SelectedItem, ComboBoxItem(Of Date))
    If s.Data > ed.Data Then
      cbo_総括表_グラフ_日付開始.SelectedItem = ed
    End If
    m_now_changing_condition_of_piles_date_総括表_グラフ = False
  End Sub

End Class
