' Handles the events and queries of the print options form. Radio buttons switch which selection
' panel is enabled. Font, checkbox, numeric and combo controls write their values into the object
' returned by UserSetting.GetObject(True). The preview and print buttons pass the form to a print
' delegate with a flag that tells the two apart. The public CheckValidation_ functions decide
' whether one pile belongs to an output; each routes through CheckPileValidation with the control
' set of one tab, and range selection walks the candidate list stored by SetConditionList.
' GetERRepParam and the GetGraphPattern functions turn the current control state into drawing
' parameters.
Imports TELVOTOR
Imports TELVOTOR.Printing
Imports TELVOTOR.Pile
Imports TELVOTOR.Constants
Imports TELVOTOR.Win32API

Imports TELVOTOR.Parameters.Setting
Imports TELVOTOR.Control
Imports TELVOTOR.LanriVik.Control

Partial Public Class PrintForm

    ''' <summary>
    ''' One handler serves all three graph-tab radio buttons, so whichever one changes, each panel
    ''' is recomputed and only the panel of the checked option stays enabled.
    ''' </summary>
    Private Sub rdo_グラフ_範囲指定_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_グラフ_範囲指定.CheckedChanged, rdo_グラフ_個別指定.CheckedChanged, rdo_グラフ_日付範囲指定.CheckedChanged
        ' グループ有効無効設定
        pnl_グラフ_範囲指定.Enabled = rdo_グラフ_範囲指定.Checked
        pnl_グラフ_個別指定.Enabled = rdo_グラフ_個別指定.Checked
        pnl_グラフ_日付範囲指定.Enabled = rdo_グラフ_日付範囲指定.Checked


    End Sub

    ''' <summary>
    ''' Same scheme as the graph tab: each of the three data-tab radio buttons re-evaluates all
    ''' three panels, leaving only the checked option's inputs editable.
    ''' </summary>
    Private Sub rdo_データ_範囲指定_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_データ_範囲指定.CheckedChanged, rdo_データ_個別指定.CheckedChanged, rdo_データ_日付範囲指定.CheckedChanged
        ' グループ有効無効設定
        pnl_データ_範囲指定.Enabled = rdo_データ_範囲指定.Checked
        pnl_データ_個別指定.Enabled = rdo_データ_個別指定.Checked
        pnl_データ_日付範囲指定.Enabled = rdo_データ_日付範囲指定.Checked

    End Sub

    Private Sub btn_プレビュー_Click(sender As System.Object, e As System.EventArgs) Handles btn_プレビュー.Click
        ' With no delegate assigned, the click does nothing and the form is never disabled.
        If m_printDocumentDelegate Is Nothing Then Return
        ' The form stays disabled while the delegate runs, which blocks a second click or any
        ' option change during preview generation.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' False asks the delegate for a preview, while the print button passes True for the
            ' same delegate.
            m_printDocumentDelegate(Me, False)
        Catch ex As Exception
            ' Any exception from the delegate is only shown as a message, so control always
            ' reaches the lines that restore the cursor and re-enable the form.
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
        Me.Enabled = True

    End Sub

    Private Sub btn_印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_印刷.Click
        ' Mirrors the preview handler, but passes True so the delegate prints instead of
        ' previewing.
        If m_printDocumentDelegate Is Nothing Then Return
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            m_printDocumentDelegate(Me, True)
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Decides whether the pile identified by 号棟 and 杭番, whose work spans 日付開始 to 日付終了, belongs to
    ''' the output described by one tab's controls. Each CheckValidation_ wrapper passes its own
    ''' tab's radio buttons and combo boxes, so the rules are identical for every report kind.
    ''' </summary>
    Private Function CheckPileValidation(号棟 As String, 杭番 As String, 日付開始 As Date, 日付終了 As Date, _
                                         rdo全て As RadioButton, _
                                         ByVal rdo範囲指定 As RadioButton, _
                                         ByVal cbo範囲指定_号棟杭番_開始 As ComboBox, _
                                         ByVal cbo範囲指定_号棟杭番_終了 As ComboBox, _
                                         ByVal rdo個別指定 As RadioButton, _
                                         ByVal cbo個別指定_号棟杭番1 As ComboBox, _
                                         ByVal cbo個別指定_号棟杭番2 As ComboBox, _
                                         ByVal cbo個別指定_号棟杭番3 As ComboBox, _
                                         ByVal cbo個別指定_号棟杭番4 As ComboBox, _
                                         rdo日付範囲指定 As RadioButton, _
                                         cbo日付開始 As ComboBox, _
                                         cbo日付終了 As ComboBox) As Boolean

        ' The "all" button only seeds the result. If range, individual or date mode is checked,
        ' that branch decides; if none is checked, the result is simply whether "all" is checked.
        Dim check As Boolean = rdo全て.Checked
        Dim be_OK As Boolean
        If rdo範囲指定.Checked = True Then
            ' When both range boxes are blank, the range mode accepts every pile.
            If cbo範囲指定_号棟杭番_開始.Text.Length = 0 And cbo範囲指定_号棟杭番_終了.Text.Length = 0 Then
                check = True
            Else
                check = False
                Dim 開始条件 As New List(Of 号棟杭番)
                be_OK = False
                ' A blank start box means the range is open at the front, so matching starts at
                ' the first candidate.
                If cbo範囲指定_号棟杭番_開始.Text.Length = 0 Then
                    be_OK = True
                End If

                ' Candidates are walked in list order, so the range means a stretch of the list,
                ' not a comparison of 号棟 or 杭番 values. For candidates whose ToString values run
                ' P1, P2, P3, P4, a start of P2 and an end of P3 accept P2 and P3. P1 is passed
                ' before the flag turns on, and P4 is never reached because the loop exits at P3.
                For Each 号棟杭番 As 号棟杭番 In m_号棟杭番候補
                    ' The start candidate is recognised by its ToString text matching the box, and
                    ' it is itself included because the flag is set before the match test below.
                    If cbo範囲指定_号棟杭番_開始.Text.Length > 0 AndAlso 号棟杭番.ToString() = cbo範囲指定_号棟杭番_開始.Text Then
                        be_OK = True
                    End If

                    If be_OK Then
                        ' Inside the range, the pile is matched by its 号棟 and 杭番 fields rather
                        ' than by text.
                        If 号棟杭番.号棟 = 号棟 AndAlso 号棟杭番.杭番 = 杭番 Then
                            check = True
                            Exit For
                        End If
                    End If

                    ' The end test runs after the match test, so the end candidate is still
                    ' accepted. Leaving the loop here keeps later candidates out. A start text
                    ' that never matches any candidate leaves the flag off, so every pile is
                    ' rejected.
                    If cbo範囲指定_号棟杭番_終了.Text.Length > 0 AndAlso 号棟杭番.ToString() = cbo範囲指定_号棟杭番_終了.Text Then
                        be_OK = False
                        Exit For
                    End If
                Next
            End If
        ElseIf rdo個別指定.Checked = True Then
            ' In individual mode a pile passes only if it equals one of the up to four non-blank
            ' boxes; blank boxes are ignored, and all four blank rejects every pile.
            check = False
            If cbo個別指定_号棟杭番1.Text.Length > 0 Then
                ' The pile is rebuilt as a 号棟杭番 so that its ToString text can be compared with the
                ' combo box text.
                Dim 比較対象 As New 号棟杭番
                比較対象.号棟 = 号棟
                比較対象.杭番 = 杭番
                If 比較対象.ToString = cbo個別指定_号棟杭番1.Text Then
                    check = True
                End If
            End If
            If cbo個別指定_号棟杭番2.Text.Length > 0 Then
                Dim 比較対象 As New 号棟杭番
                比較対象.号棟 = 号棟
                比較対象.杭番 = 杭番
                If 比較対象.ToString = cbo個別指定_号棟杭番2.Text Then
                    check = True
                End If
            End If
            If cbo個別指定_号棟杭番3.Text.Length > 0 Then
                Dim 比較対象 As New 号棟杭番
                比較対象.号棟 = 号棟
                比較対象.杭番 = 杭番
                If 比較対象.ToString = cbo個別指定_号棟杭番3.Text Then
                    check = True
                End If
            End If
            If cbo個別指定_号棟杭番4.Text.Length > 0 Then
                Dim 比較対象 As New 号棟杭番
                比較対象.号棟 = 号棟
                比較対象.杭番 = 杭番
                If 比較対象.ToString = cbo個別指定_号棟杭番4.Text Then
                    check = True
                End If
            End If
        ElseIf rdo日付範囲指定.Checked = True Then
            ' In date-range mode the result comes straight from the two selected combo items'
            ' DateTime data.
            Dim sCbo As ComboBoxItem(Of System.DateTime)

            sCbo = cbo日付開始.SelectedItem
            Dim eCbo As ComboBoxItem(Of System.DateTime)
            eCbo = cbo日付終了.SelectedItem
            ' This is an overlap test: the pile is rejected only when its span ends before the
            ' selected start or begins after the selected end. For example, a pile spanning day 5
            ' to day 7 passes a selection of day 6 to day 10, because 7 is not before 6 and 5 is
            ' not after 10.
            If (日付終了 < sCbo.Data) OrElse (日付開始 > eCbo.Data) Then
                Return False
            Else
                Return True
            End If

        End If

        Return check
    End Function

    ''' <summary>
    ''' Construction data output uses the data tab's controls.
    ''' </summary>
    Public Function CheckValidation_施工データ(ByVal 号棟 As String, ByVal 杭番 As String, ByVal 日付開始 As Date, ByVal 日付終了 As Date) As Boolean
        Return CheckPileValidation(号棟, 杭番, 日付開始, 日付終了, _
                                   rdo_データ_全て, rdo_データ_範囲指定, cbo_データ_範囲指定_号棟杭番_開始, cbo_データ_範囲指定_号棟杭番_終了, _
                                   rdo_データ_個別指定, cbo_データ_個別指定_号棟杭番1, cbo_データ_個別指定_号棟杭番2, cbo_データ_個別指定_号棟杭番3, _
                                   cbo_データ_個別指定_号棟杭番4, rdo_データ_日付範囲指定, cbo_データ_日付開始, cbo_データ_日付終了)
    End Function

    ''' <summary>
    ''' Construction graph output uses the graph tab's controls.
    ''' </summary>
    Public Function CheckValidation_施工グラフ(ByVal 号棟 As String, ByVal 杭番 As String, ByVal 日付開始 As Date, ByVal 日付終了 As Date) As Boolean
        Return CheckPileValidation(号棟, 杭番, 日付開始, 日付終了, _
                                   rdo_グラフ_全て, rdo_グラフ_範囲指定, cbo_グラフ_範囲指定_号棟杭番_開始, cbo_グラフ_範囲指定_号棟杭番_終了, _
                                   rdo_グラフ_個別指定, cbo_グラフ_個別指定_号棟杭番1, cbo_グラフ_個別指定_号棟杭番2, cbo_グラフ_個別指定_号棟杭番3, _
                                   cbo_グラフ_個別指定_号棟杭番4, rdo_グラフ_日付範囲指定, cbo_グラフ_日付開始, cbo_グラフ_日付終了)
    End Function

    ''' <summary>
    ''' Section graph output uses the section tab's controls.
    ''' </summary>
    Public Function CheckValidation_区間グラフ(ByVal 号棟 As String, ByVal 杭番 As String, ByVal 日付開始 As Date, ByVal 日付終了 As Date) As Boolean
        Return CheckPileValidation(号棟, 杭番, 日付開始, 日付終了, _
                                   rdo_区間_全て, rdo_区間_範囲指定, cbo_区間_範囲指定_号棟杭番_開始, cbo_区間_範囲指定_号棟杭番_終了, _
                                   rdo_区間_個別指定, cbo_区間_個別指定_号棟杭番1, cbo_区間_個別指定_号棟杭番2, cbo_区間_個別指定_号棟杭番3, _
                                   cbo_区間_個別指定_号棟杭番4, rdo_区間_日付範囲指定, cbo_区間_日付開始, cbo_区間_日付終了)
    End Function

    ''' <summary>
    ''' Layer graph output uses the 階層 graph tab's controls.
    ''' </summary>
    Public Function CheckValidation_階層グラフ(ByVal 号棟 As String, ByVal 杭番 As String, ByVal 日付開始 As Date, ByVal 日付終了 As Date) As Boolean
        Return CheckPileValidation(号棟, 杭番, 日付開始, 日付終了, _
                                   rdo_階層_グラフ_全て, rdo_階層_グラフ_範囲指定, cbo_階層_グラフ_範囲指定_号棟杭番_開始, cbo_階層_グラフ_範囲指定_号棟杭番_終了, _
                                   rdo_階層_グラフ_個別指定, cbo_階層_グラフ_個別指定_号棟杭番1, cbo_階層_グラフ_個別指定_号棟杭番2, cbo_階層_グラフ_個別指定_号棟杭番3, _
                                   cbo_階層_グラフ_個別指定_号棟杭番4, rdo_階層_グラフ_日付範囲指定, cbo_階層_グラフ_日付開始, cbo_階層_グラフ_日付終了)
    End Function

    ''' <summary>
    ''' This result sheet is filtered by the 多層 graph tab's controls.
    ''' </summary>
    Public Function CheckValidation_杭打設結果表(ByVal 号棟 As String, ByVal 杭番 As String, ByVal 日付開始 As Date, ByVal 日付終了 As Date) As Boolean
        Return CheckPileValidation(号棟, 杭番, 日付開始, 日付終了, _
                                   rdo_多層_グラフ_全て, rdo_多層_グラフ_範囲指定, cbo_多層_グラフ_範囲指定_号棟杭番_開始, cbo_多層_グラフ_範囲指定_号棟杭番_終了, _
                                   rdo_多層_グラフ_個別指定, cbo_多層_グラフ_個別指定_号棟杭番1, cbo_多層_グラフ_個別指定_号棟杭番2, cbo_多層_グラフ_個別指定_号棟杭番3, _
                                   cbo_多層_グラフ_個別指定_号棟杭番4, rdo_多層_グラフ_日付範囲指定, cbo_多層_グラフ_日付開始, cbo_多層_グラフ_日付終了)
    End Function

    ''' <summary>
    ''' 杭打設日報チェック関数
    ''' </summary>
    Public Function CheckValidation_杭打設日報(ByVal 号棟 As String, ByVal 杭番 As String, ByVal 日付開始 As Date, ByVal 日付終了 As Date) As Boolean
        ' The daily report is filtered by the 多層日報 tab's controls.
        Return CheckPileValidation(号棟, 杭番, 日付開始, 日付終了, _
                                   rdo_多層日報_グラフ_全て, rdo_多層日報_グラフ_範囲指定, cbo_多層日報_グラフ_範囲指定_号棟杭番_開始, cbo_多層日報_グラフ_範囲指定_号棟杭番_終了, _
                                   rdo_多層日報_グラフ_個別指定, cbo_多層日報_グラフ_個別指定_号棟杭番1, cbo_多層日報_グラフ_個別指定_号棟杭番2, cbo_多層日報_グラフ_個別指定_号棟杭番3, _
                                   cbo_多層日報_グラフ_個別指定_号棟杭番4, rdo_多層日報_グラフ_日付範囲指定, cbo_多層日報_グラフ_日付開始, cbo_多層日報_グラフ_日付終了)
    End Function

    ''' <summary>
    ''' 杭打設総括表チェック関数
    ''' </summary>
    Public Function CheckValidation_杭打設総括表(ByVal 号棟 As String, ByVal 杭番 As String, ByVal 日付開始 As Date, ByVal 日付終了 As Date) As Boolean
        '日付範囲指定も無いので"全て"が選択されていれば出力可
        Return rdo_多層日報_グラフ_全て.Checked
    End Function

    ''' <summary>
    ''' Collects the depth-interval options of the data tab into one parameter object. Every value
    ''' except the vertex threshold is read live from the controls; the threshold comes from
    ''' UserSetting, where the vertex settings dialog stores it.
    ''' </summary>
    Public Function GetERRepParam() As ERRepInterval.Param
        Dim usrData As UserSetting = UserSetting.GetObject(True)
        ' 全深度表示 is the inverse of the interval checkbox: with interval display off, every depth is
        ' shown.
        Return New ERRepInterval.Param With { _
            .開始位置基準 = rdo_データ_開始位置基準.Checked, _
            .間隔 = num_データ_表示深度間隔.Value, _
            .全深度表示 = Not chk_データ_表示深度間隔.Checked, _
            .柱状 = rdo_データ_柱状.Checked, _
            .頂点表示 = chk_データ_深度頂点.Checked, _
            .頂点表示閾値 = usrData.深度間隔_頂点表示閾値, _
            .対象外 = chk_施工_データ_深度間隔_対象外.Checked, _
            .対象外_cm = num_施工_データ_深度間隔_対象外_cm.Value, _
            .任意データ表示 = chk_施工_任意データ.Checked _
        }
    End Function

    ''' <summary>
    ''' Keeps the list reference that CheckPileValidation walks in range mode. Its order defines
    ''' what a start to end range covers, so it must be set before any range check runs.
    ''' </summary>
    Public Sub SetConditionList(ByVal 号棟杭番候補 As List(Of 号棟杭番))
        m_号棟杭番候補 = 号棟杭番候補
    End Sub

    ''' <summary>
    ''' The picture's border doubles as the selection marker that GetGraphPatternER reads back, and
    ''' the choice is also stored in the user settings.
    ''' </summary>
    Private Sub pic_グラフ_方法1_Click(sender As System.Object, e As System.EventArgs) Handles pic_グラフ_方法1.Click
        UserSetting.GetObject(True).印刷方法_グラフ = GraphPattern.一ページ一グラフ
        pic_グラフ_方法1.BorderStyle = BorderStyle.FixedSingle
        pic_グラフ_方法2.BorderStyle = BorderStyle.None
    End Sub

    Private Sub pic_グラフ_方法2_Click(sender As System.Object, e As System.EventArgs) Handles pic_グラフ_方法2.Click
        UserSetting.GetObject(True).印刷方法_グラフ = GraphPattern.一ページ多グラフ
        pic_グラフ_方法1.BorderStyle = BorderStyle.None
        pic_グラフ_方法2.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Reads the layout from whichever graph picture has the single border. If neither has it, the
    ''' enum's default value is returned.
    ''' </summary>
    Public Function GetGraphPatternER() As GraphPattern
        Dim ret As GraphPattern
        If (pic_グラフ_方法1.BorderStyle = BorderStyle.FixedSingle) Then
            ret = GraphPattern.一ページ一グラフ
        ElseIf (pic_グラフ_方法2.BorderStyle = BorderStyle.FixedSingle) Then
            ret = GraphPattern.一ページ多グラフ
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Same as GetGraphPatternER, but for the pictures on the section tab.
    ''' </summary>
    Public Function GetGraphPatternSection() As GraphPattern
        Dim ret As GraphPattern
        If (pic_区間_方法1.BorderStyle = BorderStyle.FixedSingle) Then
            ret = GraphPattern.一ページ一グラフ
        ElseIf (pic_区間_方法2.BorderStyle = BorderStyle.FixedSingle) Then
            ret = GraphPattern.一ページ多グラフ
        End If

        Return ret
    End Function

    ''' <summary>
    ''' The shared font dialog is seeded with the button's current font so it opens on that choice.
    ''' On OK the button shows the new font and the setting is saved; on cancel nothing changes.
    ''' </summary>
    Private Sub btn_杭一覧_タイトル_Click(sender As System.Object, e As System.EventArgs) Handles btn_杭一覧_タイトル.Click
        fnd_Main.Font = btn_杭一覧_タイトル.Font
        If fnd_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_杭一覧_タイトル.Font = fnd_Main.Font
            UserSetting.GetObject(True).印刷_杭一覧_フォント_タイトル = fnd_Main.Font
        End If
    End Sub

    ''' <summary>
    ''' Same font pattern as the title button, for the pile list page number font.
    ''' </summary>
    Private Sub btn_杭一覧_ページ番号_Click(sender As System.Object, e As System.EventArgs) Handles btn_杭一覧_ページ番号.Click
        fnd_Main.Font = btn_杭一覧_ページ番号.Font
        If fnd_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_杭一覧_ページ番号.Font = fnd_Main.Font
            UserSetting.GetObject(True).印刷_杭一覧_フォント_ページ番号 = fnd_Main.Font
        End If
    End Sub

    ''' <summary>
    ''' Same font pattern, for the pile list header font.
    ''' </summary>
    Private Sub btn_杭一覧_ヘッダー_Click(sender As System.Object, e As System.EventArgs) Handles btn_杭一覧_ヘッダー.Click
        fnd_Main.Font = btn_杭一覧_ヘッダー.Font
        If fnd_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_杭一覧_ヘッダー.Font = fnd_Main.Font
            UserSetting.GetObject(True).印刷_杭一覧_フォント_ヘッダー = fnd_Main.Font
        End If
    End Sub

    ''' <summary>
    ''' Same font pattern, for the pile list column font.
    ''' </summary>
    Private Sub btn_杭一覧_カラム_Click(sender As System.Object, e As System.EventArgs) Handles btn_杭一覧_カラム.Click
        fnd_Main.Font = btn_杭一覧_カラム.Font
        If fnd_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_杭一覧_カラム.Font = fnd_Main.Font
            UserSetting.GetObject(True).印刷_杭一覧_フォント_カラム = fnd_Main.Font
        End If
    End Sub

    ''' <summary>
    ''' Same font pattern, for the pile list body font.
    ''' </summary>
    Private Sub btn_杭一覧_リスト_Click(sender As System.Object, e As System.EventArgs) Handles btn_杭一覧_リスト.Click
        fnd_Main.Font = btn_杭一覧_リスト.Font
        If fnd_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_杭一覧_リスト.Font = fnd_Main.Font
            UserSetting.GetObject(True).印刷_杭一覧_フォント_リスト = fnd_Main.Font
        End If
    End Sub

    ''' <summary>
    ''' Same font pattern, applied to the data tab's title font.
    ''' </summary>
    Private Sub btn_データ_タイトル_Click(sender As System.Object, e As System.EventArgs) Handles btn_データ_タイトル.Click
        fnd_Main.Font = btn_データ_タイトル.Font
        If fnd_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_データ_タイトル.Font = fnd_Main.Font
            UserSetting.GetObject(True).印刷_データ_フォント_タイトル = fnd_Main.Font
        End If
    End Sub

    ''' <summary>
    ''' Same font pattern, for the data tab's page number font.
    ''' </summary>
    Private Sub btn_データ_ページ番号_Click(sender As System.Object, e As System.EventArgs) Handles btn_データ_ページ番号.Click
        fnd_Main.Font = btn_データ_ページ番号.Font
        If fnd_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_データ_ページ番号.Font = fnd_Main.Font
            UserSetting.GetObject(True).印刷_データ_フォント_ページ番号 = fnd_Main.Font
        End If
    End Sub

    ''' <summary>
    ''' Same font pattern, for the data tab's header font.
    ''' </summary>
    Private Sub btn_データ_ヘッダー_Click(sender As System.Object, e As System.EventArgs) Handles btn_データ_ヘッダー.Click
        fnd_Main.Font = btn_データ_ヘッダー.Font
        If fnd_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_データ_ヘッダー.Font = fnd_Main.Font
            UserSetting.GetObject(True).印刷_データ_フォント_ヘッダー = fnd_Main.Font
        End If
    End Sub

    ''' <summary>
    ''' Same font pattern, for the data tab's column font.
    ''' </summary>
    Private Sub btn_データ_カラム_Click(sender As System.Object, e As System.EventArgs) Handles btn_データ_カラム.Click
        fnd_Main.Font = btn_データ_カラム.Font
        If fnd_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_データ_カラム.Font = fnd_Main.Font
            UserSetting.GetObject(True).印刷_データ_フォント_カラム = fnd_Main.Font
        End If
    End Sub

    ''' <summary>
    ''' Same font pattern, for the data tab's list font.
    ''' </summary>
    Private Sub btn_データ_リスト_Click(sender As System.Object, e As System.EventArgs) Handles btn_データ_リスト.Click
        fnd_Main.Font = btn_データ_リスト.Font
        If fnd_Main.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_データ_リスト.Font = fnd_Main.Font
            UserSetting.GetObject(True).印刷_データ_フォント_リスト = fnd_Main.Font
        End If
    End Sub

    Private Sub chk_杭一覧_自動フォントサイズ_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_杭一覧_自動フォントサイズ.CheckedChanged
        ' The Visible guard means only changes made while the form is shown are written back;
        ' changes made to the control before the form appears are not saved.
        If Me.Visible Then
            UserSetting.GetObject(True).印刷_杭一覧_フォント自動 = chk_杭一覧_自動フォントサイズ.Checked
        End If
    End Sub

    Private Sub chk_データ_自動フォントサイズ_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_データ_自動フォントサイズ.CheckedChanged
        ' Same guard: only changes while the form is visible reach the setting.
        If Me.Visible Then
            UserSetting.GetObject(True).印刷_データ_フォント自動 = chk_データ_自動フォントサイズ.Checked
        End If
    End Sub

    Private Sub chk_杭一覧_現場名_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_杭一覧_現場名.CheckedChanged

        ' This handler has no Visible guard, so it writes the setting on every change of the
        ' checkbox.
        UserSetting.GetObject(True).印刷_杭一覧_ヘッダー_現場名 = chk_杭一覧_現場名.Checked
    End Sub

    Private Sub chk_杭一覧_住所_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_杭一覧_住所.CheckedChanged
        ' Visible-guarded write of the address header option.
        If Me.Visible Then
            UserSetting.GetObject(True).印刷_杭一覧_ヘッダー_住所 = chk_杭一覧_住所.Checked
        End If
    End Sub

    Private Sub chk_杭一覧_担当者_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_杭一覧_担当者.CheckedChanged
        ' Visible-guarded write of the person-in-charge header option.
        If Me.Visible Then
            UserSetting.GetObject(True).印刷_杭一覧_ヘッダー_担当者 = chk_杭一覧_担当者.Checked
        End If
    End Sub

    Private Sub chk_杭一覧_施工期間_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_杭一覧_施工期間.CheckedChanged
        ' Visible-guarded write of the construction period header option.
        If Me.Visible Then
            UserSetting.GetObject(True).印刷_杭一覧_ヘッダー_施工期間 = chk_杭一覧_施工期間.Checked
        End If
    End Sub

    Private Sub chk_杭一覧_備考_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_杭一覧_備考.CheckedChanged
        ' Visible-guarded write of the remarks header option.
        If Me.Visible Then
            UserSetting.GetObject(True).印刷_杭一覧_ヘッダー_備考 = chk_杭一覧_備考.Checked
        End If
    End Sub

    Private Sub chk_杭一覧_トータル流量_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_杭一覧_トータル流量.CheckedChanged
        ' Visible-guarded write of the total flow header option.
        If Me.Visible Then
            UserSetting.GetObject(True).印刷_杭一覧_ヘッダー_トータル流量 = chk_杭一覧_トータル流量.Checked
        End If
    End Sub

    Private Sub num_データ_表示深度間隔_ValueChanged(sender As System.Object, e As System.EventArgs) Handles num_データ_表示深度間隔.ValueChanged
        If Me.Visible Then
            ' A value of 15 is replaced by 10 before it is stored. Assigning Value raises
            ' ValueChanged again, and that inner call stores 10; the outer call then stores the
            ' same 10.
            If (num_データ_表示深度間隔.Value = 15) Then
                num_データ_表示深度間隔.Value = CType(10, Decimal)
            End If
            UserSetting.GetObject(True).深度間隔 = num_データ_表示深度間隔.Value
        End If
    End Sub

    Private Sub num_データ_区間指定間隔_ValueChanged(sender As System.Object, e As System.EventArgs) Handles num_データ_区間指定間隔.ValueChanged
        If Me.Visible Then
            ' Visible-guarded write of the section interval.
            UserSetting.GetObject(True).区間指定間隔 = num_データ_区間指定間隔.Value
        End If
    End Sub

    Private Sub rdo_データ_0m基準_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdo_データ_0m基準.CheckedChanged
        If Me.Visible Then
            ' The stored start position is true when the 0 m basis is chosen; GetERRepParam
            ' instead reads the other radio button, 開始位置基準.
            UserSetting.GetObject(True).深度間隔_開始位置 = rdo_データ_0m基準.Checked
        End If
    End Sub

    ''' <summary>
    ''' Turns every control that only matters with interval display on or off together, so they
    ''' cannot be edited while interval display is off.
    ''' </summary>
    Private Sub Change_表示深度間隔有効(ByVal enabled As Boolean)
        rdo_データ_開始位置基準.Enabled = enabled
        rdo_データ_0m基準.Enabled = enabled

        num_データ_表示深度間隔.Enabled = enabled

        chk_データ_深度頂点.Enabled = enabled
        btn_データ_頂点表示設定.Enabled = enabled

        chk_施工_データ_深度間隔_対象外.Enabled = enabled
        num_施工_データ_深度間隔_対象外_cm.Enabled = enabled
    End Sub

    Private Sub chk_データ_表示深度間隔_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_データ_表示深度間隔.CheckedChanged
        If Me.Visible Then
            ' Enabling happens only while visible, so the dependent controls' initial enabled
            ' state is not set by this handler.
            Change_表示深度間隔有効(chk_データ_表示深度間隔.Checked)
            UserSetting.GetObject(True).深度間隔_有効 = chk_データ_表示深度間隔.Checked
        End If
    End Sub

    Private Sub btn_プリンタ設定_Click(sender As System.Object, e As System.EventArgs) Handles btn_プリンタ設定.Click
        If m_printDialog.ShowDialog() = DialogResult.OK Then
            ' Only the printer name is stored, and only when the dialog is confirmed.
            UserSetting.GetObject(True).印刷_プリンタ名 = m_printDialog.PrinterSettings.PrinterName
            用紙の種類を補う()
        End If
    End Sub

    Private Sub cbo_杭一覧_リスト位置_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbo_杭一覧_リスト位置.SelectedIndexChanged
        ' A null selection is replaced by the first entry. Setting SelectedIndex raises this
        ' handler again, and that call stores the first item's value, so the outer call just
        ' exits.
        Dim usrdata As UserSetting = UserSetting.GetObject(True)
        Dim cb As ComboBoxItem(Of Int32) = cbo_杭一覧_リスト位置.SelectedItem
        If cb Is Nothing Then
            cbo_杭一覧_リスト位置.SelectedIndex = 0
            Exit Sub
        End If
        usrdata.印刷_杭一覧_リスト位置 = cb.Data
    End Sub

    Private Sub cbo_データ_リスト位置_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbo_データ_リスト位置.SelectedIndexChanged
        ' Same null-selection handling as the pile list position combo.
        Dim usrdata As UserSetting = UserSetting.GetObject(True)
        Dim cb As ComboBoxItem(Of Int32) = cbo_データ_リスト位置.SelectedItem
        If cb Is Nothing Then
            cbo_データ_リスト位置.SelectedIndex = 0
            Exit Sub
        End If
        usrdata.印刷_データ_リスト位置 = cb.Data
    End Sub

    Private Sub chk_杭一覧_杭総延長_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_杭一覧_杭総延長.CheckedChanged
        ' Visible-guarded write of the total pile length header option.
        If Me.Visible Then
            UserSetting.GetObject(True).印刷_杭一覧_ヘッダー_杭総延長 = chk_杭一覧_杭総延長.Checked
        End If
    End Sub

    Private Sub chk_杭一覧_ページ番号を描画_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_杭一覧_ページ番号を描画.CheckedChanged
        ' Written on every change, with no Visible guard.
        UserSetting.GetObject(True).印刷_杭一覧_ページ番号描画 = chk_杭一覧_ページ番号を描画.Checked
    End Sub

    Private Sub chk_データ_ページ番号を描画_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_データ_ページ番号を描画.CheckedChanged
        UserSetting.GetObject(True).印刷_データ_ページ番号描画 = chk_データ_ページ番号を描画.Checked
    End Sub

    Private Sub chk_グラフ_ページ番号を描画_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_グラフ_ページ番号を描画.CheckedChanged
        UserSetting.GetObject(True).印刷_グラフ_ページ番号描画 = chk_グラフ_ページ番号を描画.Checked
    End Sub

    Private Sub chk_データ_均等割り_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_データ_均等割り.CheckedChanged
        ' Equal division and a fixed list position exclude each other, so the position combo is
        ' disabled while equal division is on.
        cbo_データ_リスト位置.Enabled = Not chk_データ_均等割り.Checked
        UserSetting.GetObject(True).印刷_データ_均等割り = chk_データ_均等割り.Checked
    End Sub

    Private Sub chk_杭一覧_均等割り_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_杭一覧_均等割り.CheckedChanged
        ' Same exclusion for the pile list tab.
        cbo_杭一覧_リスト位置.Enabled = Not chk_杭一覧_均等割り.Checked
        UserSetting.GetObject(True).印刷_杭一覧_均等割り = chk_杭一覧_均等割り.Checked
    End Sub

    Private Sub btn_区間_項目設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_区間_項目設定.Click
        ' Opens the item settings in section graph mode and passes whether current data exists,
        ' taken from the open parameters.
        PileRepSettingsForm.ShowDialog(PileRepSettingsForm.OpenMode.区間グラフ, m_openParam.電流データ有り)
    End Sub

    ''' <summary>
    ''' Preview and print stay enabled while at least one of the eight output kinds is ticked, and
    ''' are disabled when none is.
    ''' </summary>
    Private Sub print_and_preview_button_state_update()
        If chk_杭一覧_印刷する.Checked OrElse _
            chk_グラフ_印刷する.Checked OrElse _
            chk_データ_印刷する.Checked OrElse _
            chk_区間_印刷する.Checked OrElse _
            chk_階層_グラフ_印刷する.Checked OrElse _
            chk_多層_グラフ_印刷する.Checked OrElse _
            chk_多層日報_グラフ_印刷する.Checked OrElse _
            chk_総括表_グラフ_印刷する.Checked Then
            btn_プレビュー.Enabled = True
            btn_印刷.Enabled = True
        Else
            btn_プレビュー.Enabled = False
            btn_印刷.Enabled = False
        End If
    End Sub

    Private Sub chk_区間_印刷する_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_区間_印刷する.CheckedChanged
        ' Ticking the section output enables its panel and then re-evaluates the print and preview
        ' buttons.
        pnl_区間グラフ.Enabled = chk_区間_印刷する.Checked
        print_and_preview_button_state_update()
    End Sub

    ''' <summary>
    ''' One handler serves the section tab's three selection modes and leaves only the checked
    ''' mode's panel enabled.
    ''' </summary>
    Private Sub rdo_区間_範囲指定_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_区間_範囲指定.CheckedChanged, rdo_区間_個別指定.CheckedChanged, rdo_区間_日付範囲指定.CheckedChanged
        pnl_区間_範囲指定.Enabled = rdo_区間_範囲指定.Checked
        pnl_区間_個別指定.Enabled = rdo_区間_個別指定.Checked
        pnl_区間_日付範囲指定.Enabled = rdo_区間_日付範囲指定.Checked
    End Sub

    Private Sub btn_区間_ページ設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_区間_ページ設定.Click
        ' The page settings dialog gets both the default page settings and the settings object for
        ' the section graph.
        Dim form As New PrintPreviewFormSetting( _
        PageSettings_区間.DefaultPageSettings, _
        PageSettings_区間, _
        True, _
        True)
        ' On OK the field is replaced with the shared print dialog's PrinterSettings.
        If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PageSettings_区間 = m_printDialog.PrinterSettings
        End If
    End Sub

    Private Sub pic_区間_方法1_Click(sender As System.Object, e As System.EventArgs) Handles pic_区間_方法1.Click
        ' The border again marks the choice that GetGraphPatternSection reads.
        UserSetting.GetObject(True).印刷方法_区間グラフ = GraphPattern.一ページ一グラフ
        pic_区間_方法1.BorderStyle = BorderStyle.FixedSingle
        pic_区間_方法2.BorderStyle = BorderStyle.None
    End Sub

    Private Sub pic_区間_方法2_Click(sender As System.Object, e As System.EventArgs) Handles pic_区間_方法2.Click
        UserSetting.GetObject(True).印刷方法_区間グラフ = GraphPattern.一ページ多グラフ
        pic_区間_方法1.BorderStyle = BorderStyle.None
        pic_区間_方法2.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub chk_区間_ページ番号を描画_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_区間_ページ番号を描画.CheckedChanged
        ' Written on every change, with no Visible guard.
        UserSetting.GetObject(True).印刷_区間_ページ番号描画 = chk_区間_ページ番号を描画.Checked
    End Sub

    Private Sub btn_杭一覧_杭一覧設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_杭一覧設定.Click
        Me.Cursor = Cursors.WaitCursor

        ' Whether current data exists is passed on to the column settings dialog.
        Dim res As DialogResult = PileListsColumnsForm.ShowDialog(m_openParam.電流データ有り)
        If res = Windows.Forms.DialogResult.OK Then
            ' Only the default MainForm instance as owner gets notified; any other owner is left
            ' alone.
            If m_openParam.owner Is MainForm Then
                'メインフォームに設定変更を通知する
                Dim parent As MainForm = m_openParam.owner
                parent.SetPileListsColumnsVisible()
                parent.initializeTab_杭一覧_総量() '杭一覧設定を変更した場合に、総量タブの表示が崩れるため再構築する
            End If
        End If
        ' The wait cursor set at the start is reset here after the dialog and any main form
        ' refresh.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub chk_データ_深度頂点_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_データ_深度頂点.CheckedChanged
        If Me.Visible Then
            ' Visible-guarded write of the vertex display flag.
            UserSetting.GetObject(True).深度間隔_頂点表示 = chk_データ_深度頂点.Checked
        End If
    End Sub

    Private Sub btn_データ_頂点表示設定_Click(sender As System.Object, e As System.EventArgs) Handles btn_データ_頂点表示設定.Click
        ' PointToScreen converts the button's location, which is relative to the group box, into
        ' screen coordinates. The dialog is then opened at the button.
        Dim pos As Point = grp_データ_表示深度間隔.PointToScreen(btn_データ_頂点表示設定.Location)
        PileDepthRepForm.Left = pos.X
        PileDepthRepForm.Top = pos.Y
        ' Manual start position is needed for the Left and Top values above to be honoured.
        PileDepthRepForm.StartPosition = FormStartPosition.Manual
        If PileDepthRepForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The stored threshold is what GetERRepParam later passes as 頂点表示閾値.
            UserSetting.GetObject(True).深度間隔_頂点表示閾値 = PileDepthRepForm.txt_深度差分.Value
        End If
    End Sub

    Private Sub btn_杭一覧_表記_設定_Click(sender As System.Object, e As System.EventArgs) Handles btn_杭一覧_表記_設定.Click
        ' Opens the dialog for the pile list column header wording.
        PrintPileListColHeaderForm.ShowDialog()
    End Sub

    Private Sub chk_杭一覧_表記_変更_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_杭一覧_表記_変更.CheckedChanged
        If Me.Visible Then
            ' The wording settings button is usable only while conversion is on.
            With UserSetting.GetObject(True)
                .印刷_杭一覧_表記_変換 = chk_杭一覧_表記_変更.Checked
            End With
            btn_杭一覧_表記_設定.Enabled = chk_杭一覧_表記_変更.Checked
        End If
    End Sub


    Private Sub chk_データ_表記_変更_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_データ_表記_変更.CheckedChanged
        If Me.Visible Then
            ' Same pairing for the data tab: the conversion flag is saved and the settings button
            ' follows it.
            UserSetting.GetObject(True).印刷_データ_表記_変換 = chk_データ_表記_変更.Checked
            btn_データ_表記_設定.Enabled = chk_データ_表記_変更.Checked
        End If
    End Sub

    Private Sub btn_データ_表記_設定_Click(sender As System.Object, e As System.EventArgs) Handles btn_データ_表記_設定.Click
        ' Opens the dialog for the data header wording.
        PrintERDataHeaderForm.ShowDialog()
    End Sub


End Class
