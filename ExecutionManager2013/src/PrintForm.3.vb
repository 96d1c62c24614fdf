' Fills the print settings form's report tabs from the stored user settings and the open
' parameters, and handles the tab checkboxes, the item-settings buttons and the page-setup
' buttons. On Load, the printer check runs first and closes the form if it fails; the tab
' initializers then run in a fixed order between raising and clearing m_nowLoading, and the first
' tab shown depends on m_openMode. The ShowDialog(op) overload stores m_openParam before Load
' runs, and most initializer branches read that field directly. Each report's 印刷する checkbox
' enables its option panel and refreshes the print and preview buttons.
Imports EMCommon
Imports EMData
Imports EMData.ExcavationData
Imports EMData.Graph
Imports GrapeCity.Win.ElTabelleSheet
Imports NativeCommon
Imports TELVOTOR
Imports TELVOTOR.Common
Imports TELVOTOR.Data
Imports TELVOTOR.LanriVik
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Common.ElTabelle
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Control.ElTabelle
Imports TELVOTOR.LanriVik.Printing


Partial Public Class PrintForm
    Inherits System.Windows.Forms.Form

#Region "メソッド"

    ''' <summary>表現_施工グラフ形式を更新します。</summary>
    Private Sub represent_施工グラフ形式()
        ' Settings are read fresh on each call, so this also reflects changes saved by the
        ' item-settings dialog.
        Dim setting As UserSetting = UserSetting.GetObject(True)

        Dim resMsg As ResMessage = ResMessage.GetObject

        ' Only the 集約 and 個別 kinds are handled; any other value leaves the pictures and labels as
        ' they were.
        Select Case setting.グラフ_種類

            Case UserSetting.グラフ種類t.集約
                If setting.SectionDataEnabled Then
                    ' The prt7/prt8 pair appears only when SectionDataEnabled, 印刷_グラフ_区間データも描画 and
                    ' m_openParam.区間データ有り are all True. For example, if section data is enabled
                    ' but 区間データ有り is False, the 集約 pair prt1/prt2 is shown. AndAlso means
                    ' m_openParam is read only when the print setting is True.
                    If setting.印刷_グラフ_区間データも描画 AndAlso m_openParam.区間データ有り Then '変更20200330
                        'グラフ種類が集約 且つ 区間データを使用し且つ区間データも出力する場合
                        pic_グラフ_方法1.Image = My.Resources.prt7
                        ' In this combined case both the images and the label texts switch to the
                        ' 集約区間 resource set.
                        pic_グラフ_方法2.Image = My.Resources.prt8
                        lbl_グラフ_方法1.Text = resMsg.GetMessage("印刷_グラフ_集約区間_方法1")
                        lbl_グラフ_方法2.Text = resMsg.GetMessage("印刷_グラフ_集約区間_方法2")
                    Else
                        'グラフ種類が集約 且つ 区間データを使用し、区間データを出力しない場合
                        pic_グラフ_方法1.Image = My.Resources.prt1
                        ' This branch produces the same images and messages as the outer Else
                        ' branch below.
                        pic_グラフ_方法2.Image = My.Resources.prt2
                        lbl_グラフ_方法1.Text = resMsg.GetMessage("印刷_グラフ_集約_方法1")
                        lbl_グラフ_方法2.Text = resMsg.GetMessage("印刷_グラフ_集約_方法2")
                    End If
                Else
                    'それ以外
                    pic_グラフ_方法1.Image = My.Resources.prt1
                    pic_グラフ_方法2.Image = My.Resources.prt2
                    lbl_グラフ_方法1.Text = resMsg.GetMessage("印刷_グラフ_集約_方法1")
                    lbl_グラフ_方法2.Text = resMsg.GetMessage("印刷_グラフ_集約_方法2")
                End If
            Case UserSetting.グラフ種類t.個別
                ' 個別 ignores the section-data settings and always uses prt3/prt4.
                pic_グラフ_方法1.Image = My.Resources.prt3
                pic_グラフ_方法2.Image = My.Resources.prt4
                lbl_グラフ_方法1.Text = resMsg.GetMessage("印刷_グラフ_個別_方法1")
                lbl_グラフ_方法2.Text = resMsg.GetMessage("印刷_グラフ_個別_方法2")
        End Select
    End Sub
    ''' <summary>区間グラフの現在の区間グラフ形式に基づいて、
    ''' 選択中の方法の説明文や画像を更新します。</summary>
    Private Sub represent_区間グラフ形式()
        Dim setting As UserSetting = UserSetting.GetObject(True)
        Dim resMsg As ResMessage = ResMessage.GetObject
        ' Both pictures are set to fixed images; nothing here depends on the settings or on
        ' m_openParam.
        pic_区間_方法1.Image = My.Resources.prt5
        pic_区間_方法2.Image = My.Resources.prt6
    End Sub


    ''' <summary>印刷ドキュメント作成処理を設定します。</summary>
    Public WriteOnly Property OnPrintDocument As PrintDocumentDelegate
        Set(ByVal value As PrintDocumentDelegate)
            ' The delegate is only stored here; this file never invokes it.
            m_printDocumentDelegate = value
        End Set
    End Property

    ''' <summary>杭一覧表の「印刷する」チェックボックス チェック状態が変わった時の処理</summary>
    ''' <remarks></remarks>
    Private Sub chk_杭一覧_印刷する_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_杭一覧_印刷する.CheckedChanged
        ' The panel follows the checkbox, so a report's options are greyed out while it is not
        ' selected for printing.
        pnl_杭一覧.Enabled = chk_杭一覧_印刷する.Checked
        ' This also runs when an initializer changes Checked during Load, because assigning a
        ' different value raises CheckedChanged.
        print_and_preview_button_state_update()
    End Sub


    ''' <summary>施工データ帳票の「印刷する」チェックボックス チェック状態が変わった時の処理</summary>
    ''' <remarks></remarks>
    Private Sub chk_施工データ_印刷する_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_データ_印刷する.CheckedChanged
        ' Same pattern as the pile list: the panel follows the checkbox, then the button state is
        ' refreshed.
        pnl_施工データ.Enabled = chk_データ_印刷する.Checked
        print_and_preview_button_state_update()
    End Sub

    ''' <summary>施工グラフ帳票の「印刷する」チェックボックス チェック状態が変わった時の処理</summary>
    ''' <remarks></remarks>
    Private Sub chk_施工グラフ_印刷する_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_グラフ_印刷する.CheckedChanged
        ' Same pattern for the construction graph tab.
        pnl_施工グラフ.Enabled = chk_グラフ_印刷する.Checked
        print_and_preview_button_state_update()
    End Sub

    ''' <summary>
    ''' Only 全部 mode lets the pile list be printed. In every other mode the checkbox is cleared and
    ''' locked, and the remaining controls keep their designer values.
    ''' </summary>
    Private Sub initializeTab_杭一覧()


        Dim setting As UserSetting = UserSetting.GetObject(True)

        If m_openMode = OpenModeT.全部 Then
            chk_杭一覧_印刷する.Checked = True
            chk_杭一覧_印刷する.Enabled = True

            ' Every control below is filled from the stored settings, so reopening the form
            ' restores the last saved choices.
            Me.chk_杭一覧_自動フォントサイズ.Checked = setting.印刷_杭一覧_フォント自動



            Me.btn_杭一覧_タイトル.Font = setting.印刷_杭一覧_フォント_タイトル
            Me.btn_杭一覧_ページ番号.Font = setting.印刷_杭一覧_フォント_ページ番号
            Me.btn_杭一覧_ヘッダー.Font = setting.印刷_杭一覧_フォント_ヘッダー
            Me.btn_杭一覧_カラム.Font = setting.印刷_杭一覧_フォント_カラム
            Me.btn_杭一覧_リスト.Font = setting.印刷_杭一覧_フォント_リスト

            Me.chk_杭一覧_現場名.Checked = setting.印刷_杭一覧_ヘッダー_現場名
            Me.chk_杭一覧_住所.Checked = setting.印刷_杭一覧_ヘッダー_住所
            Me.chk_杭一覧_担当者.Checked = setting.印刷_杭一覧_ヘッダー_担当者
            Me.chk_杭一覧_施工期間.Checked = setting.印刷_杭一覧_ヘッダー_施工期間
            Me.chk_杭一覧_備考.Checked = setting.印刷_杭一覧_ヘッダー_備考
            '変更20190829
            Me.chk_杭一覧_トータル流量.Checked = setting.印刷_杭一覧_ヘッダー_トータル流量
            Me.chk_杭一覧_杭総延長.Checked = setting.印刷_杭一覧_ヘッダー_杭総延長

            Me.chk_杭一覧_表記_変更.Checked = setting.印刷_杭一覧_表記_変換
            ' The notation settings button starts enabled only when the conversion checkbox is
            ' checked.
            Me.btn_杭一覧_表記_設定.Enabled = Me.chk_杭一覧_表記_変更.Checked

            ' Linear search for the item whose Data equals the stored list position; the first
            ' match is selected. If nothing matches, SelectedIndex is left unchanged. For example,
            ' with items holding Data 0, 1 and 2 and a stored value of 2, index 2 is selected.
            ' Every item must be a ComboBoxItem(Of Integer), or DirectCast throws.
            For i = 0 To Me.cbo_杭一覧_リスト位置.Items.Count - 1

                If (DirectCast(Me.cbo_杭一覧_リスト位置.Items(i), ComboBoxItem(Of Integer)).Data = setting.印刷_杭一覧_リスト位置) Then
                    Me.cbo_杭一覧_リスト位置.SelectedIndex = i
                    Exit For
                End If
            Next

            ' Same search, comparing the enum-typed Data against the stored color-line column.
            For i = 0 To Me.cbo_杭一覧_色ライン項目.Items.Count - 1
                If (DirectCast(Me.cbo_杭一覧_色ライン項目.Items(i), ComboBoxItem(Of UserSettingPileListColorLineColumn)).Data = setting.印刷_杭一覧_色ライン項目) Then
                    Me.cbo_杭一覧_色ライン項目.SelectedIndex = i
                    Exit For
                End If
            Next

            Me.lbl_杭一覧_色ライン色.BackColor = setting.印刷_杭一覧_色ライン色
            Me.chk_杭一覧_色ライン.Checked = setting.印刷_杭一覧_色ライン

            Me.chk_杭一覧_均等割り.Checked = setting.印刷_杭一覧_均等割り
            Me.chk_杭一覧_ページ番号を描画.Checked = setting.印刷_杭一覧_ページ番号描画

        Else
            chk_杭一覧_印刷する.Checked = False
            chk_杭一覧_印刷する.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' In 全部 mode, the print-target choices, pile-number pickers and date pickers are also filled.
    ''' The depth-interval, font, notation and list-position settings are applied in every mode.
    ''' </summary>
    Private Sub initializeTab_施工データ()
        Dim setting As UserSetting = UserSetting.GetObject(True)
        Dim resMsg As ResMessage = ResMessage.GetObject

        If m_openMode = OpenModeT.全部 Then
            chk_データ_印刷する.Enabled = True


            grp_データ_印刷対象.Visible = True
            Me.btn_データ_項目設定.Visible = True
            rdo_データ_全て.Checked = True

            ' All six pile-number combos are cleared and refilled with the same candidate strings,
            ' so running this again does not duplicate entries.
            For Each pickTarget As ComboBox In {cbo_データ_範囲指定_号棟杭番_開始, cbo_データ_範囲指定_号棟杭番_終了, cbo_データ_個別指定_号棟杭番1, cbo_データ_個別指定_号棟杭番2, cbo_データ_個別指定_号棟杭番3, cbo_データ_個別指定_号棟杭番4}
                pickTarget.Items.Clear()
                For Each 杭番 In m_号棟杭番候補
                    pickTarget.Items.Add(杭番.ToString)
                Next
            Next

            rdo_データ_日付範囲指定.Checked = m_openParam.日付範囲指定
            Me.cbo_データ_日付開始.Items.Clear()
            Me.cbo_データ_日付終了.Items.Clear()
            ' Each date becomes one ComboBoxItem shared by the start and end combos. In a custom
            ' format string, "/" is the culture's date separator, not a literal slash.
            For Each 日付 In m_openParam.日付リスト
                Dim itm As New ComboBoxItem(Of Date)(日付.ToString("yyyy/MM/dd"), 日付)
                Me.cbo_データ_日付開始.Items.Add(itm)
                Me.cbo_データ_日付終了.Items.Add(itm)
            Next
            ' The start and end dates are applied through Text rather than by choosing an item
            ' index.
            Me.cbo_データ_日付開始.Text = m_openParam.日付開始
            Me.cbo_データ_日付終了.Text = m_openParam.日付終了


        Else
            chk_データ_印刷する.Enabled = True
            grp_データ_印刷対象.Visible = False
            Me.btn_データ_項目設定.Visible = False
        End If

        chk_データ_表示深度間隔.Checked = setting.深度間隔_有効
        num_データ_表示深度間隔.Value = setting.深度間隔
        chk_施工_任意データ.Checked = setting.深度間隔_任意データ
        ' A stored True checks rdo_データ_0m基準, and False checks rdo_データ_開始位置基準.
        If setting.深度間隔_開始位置 Then
            Me.rdo_データ_0m基準.Checked = True
        Else
            Me.rdo_データ_開始位置基準.Checked = True
        End If


        Me.chk_データ_深度頂点.Checked = setting.深度間隔_頂点表示
        Me.chk_施工_データ_深度間隔_対象外.Checked = setting.深度間隔_対象外
        Me.num_施工_データ_深度間隔_対象外_cm.Value = setting.深度間隔_対象外_cm

        ' Called after all depth-interval controls are filled, and passed the stored setting
        ' rather than the checkbox's current state.
        Change_表示深度間隔有効(setting.深度間隔_有効)

        ' The interval group shows if either integrated flow or integrated rotation is on. For
        ' example, flow False and rotation True shows it. The same expression is evaluated again
        ' after the item-settings dialog returns OK.
        grp_区間指定.Visible = setting.データ_区間指定積算流量 Or setting.データ_区間指定積算回転数
        num_データ_区間指定間隔.Value = setting.区間指定間隔


        Me.chk_データ_自動フォントサイズ.Checked = setting.印刷_データ_フォント自動

        Me.btn_データ_タイトル.Font = setting.印刷_データ_フォント_タイトル
        Me.btn_データ_ページ番号.Font = setting.印刷_データ_フォント_ページ番号
        Me.btn_データ_ヘッダー.Font = setting.印刷_データ_フォント_ヘッダー
        Me.btn_データ_カラム.Font = setting.印刷_データ_フォント_カラム
        Me.btn_データ_リスト.Font = setting.印刷_データ_フォント_リスト


        Me.chk_データ_表記_変更.Checked = setting.印刷_データ_表記_変換
        Me.btn_データ_表記_設定.Enabled = Me.chk_データ_表記_変更.Checked

        For i = 0 To Me.cbo_データ_リスト位置.Items.Count - 1

            If (DirectCast(Me.cbo_データ_リスト位置.Items(i), ComboBoxItem(Of Integer)).Data = setting.印刷_データ_リスト位置) Then
                Me.cbo_データ_リスト位置.SelectedIndex = i
                Exit For
            End If
        Next


        ' This is the only null check on m_openParam in the initializers. When it is Nothing,
        ' neither radio button is forced and the designer default remains.
        If Not m_openParam Is Nothing Then
            If m_openParam.柱状 Then
                rdo_データ_柱状.Checked = True
            Else
                rdo_データ_鋼管.Checked = True
            End If
        End If

        Me.chk_データ_均等割り.Checked = setting.印刷_データ_均等割り
        Me.chk_データ_ページ番号を描画.Checked = setting.印刷_データ_ページ番号描画
    End Sub

    ''' <summary>施工グラフのタブを初期化します。</summary>
    Private Sub initializeTab_施工グラフ()
        ' Mirrors the construction data tab for print targets and date pickers, then applies the
        ' stored graph method and refreshes the format images.
        Dim setting As UserSetting = UserSetting.GetObject(True)
        Dim resMsg As ResMessage = ResMessage.GetObject

        If m_openMode = OpenModeT.全部 Then
            chk_グラフ_印刷する.Enabled = True

            grp_グラフ_印刷対象.Visible = True
            Me.btn_グラフ_項目設定.Visible = True
            rdo_グラフ_全て.Checked = True
            For Each pickTarget As ComboBox In {cbo_グラフ_範囲指定_号棟杭番_開始, cbo_グラフ_範囲指定_号棟杭番_終了, cbo_グラフ_個別指定_号棟杭番1, cbo_グラフ_個別指定_号棟杭番2, cbo_グラフ_個別指定_号棟杭番3, cbo_グラフ_個別指定_号棟杭番4}
                pickTarget.Items.Clear()
                For Each 杭番 In m_号棟杭番候補
                    pickTarget.Items.Add(杭番.ToString)
                Next
            Next
            rdo_グラフ_日付範囲指定.Checked = m_openParam.日付範囲指定
            Me.cbo_グラフ_日付開始.Items.Clear()
            Me.cbo_グラフ_日付終了.Items.Clear()
            For Each 日付 In m_openParam.日付リスト
                Dim itm As New ComboBoxItem(Of Date)(日付.ToString("yyyy/MM/dd"), 日付)
                Me.cbo_グラフ_日付開始.Items.Add(itm)
                Me.cbo_グラフ_日付終了.Items.Add(itm)
            Next
            Me.cbo_グラフ_日付開始.Text = m_openParam.日付開始
            Me.cbo_グラフ_日付終了.Text = m_openParam.日付終了


        Else
            chk_グラフ_印刷する.Enabled = True
            grp_グラフ_印刷対象.Visible = False
            Me.btn_グラフ_項目設定.Visible = False
        End If

        ' Stored values 0 and 1 replay a click on the matching method picture, passing Nothing as
        ' sender and e, so those handlers must not depend on their arguments. Any other value
        ' selects neither method.
        Select Case setting.印刷方法_グラフ
            Case 0
                pic_グラフ_方法1_Click(Nothing, Nothing)
            Case 1
                pic_グラフ_方法2_Click(Nothing, Nothing)
        End Select

        ' Run after the method selection so the images and labels match the current graph kind and
        ' section settings.
        represent_施工グラフ形式()

        Me.chk_グラフ_ページ番号を描画.Checked = setting.印刷_グラフ_ページ番号描画

        Me.chk_グラフ_表記_変更.Checked = setting.印刷_グラフ_表記_変換
        Me.btn_グラフ_表記_設定.Enabled = Me.chk_グラフ_表記_変更.Checked

    End Sub

    ''' <summary>区間グラフの共通UIの初期化を行います。</summary>
    Private Sub initializeTab_区間()
        ' This tab branches on 電流データのみ rather than 全部, so every other mode, including 施工データとグラフ,
        ' shows the target group and the pickers.
        Dim setting As UserSetting = UserSetting.GetObject(True)

        If m_openMode = OpenModeT.電流データのみ Then

            '電流データ時

            Me.grp_区間_印刷対象.Visible = False
            Me.btn_区間_項目設定.Visible = False

            ' In current-data-only mode, the checkbox keeps its state when section data exists and
            ' is forced off when there is none.
            Me.chk_区間_印刷する.Enabled = m_openParam.区間データ有り
            If Not m_openParam.区間データ有り Then Me.chk_区間_印刷する.Checked = False

        Else
            Me.grp_区間_印刷対象.Visible = True
            Me.btn_区間_項目設定.Visible = True
            Me.rdo_区間_全て.Checked = True
            ' In other modes the checkbox starts unchecked, and it can be enabled only when
            ' section data exists.
            Me.chk_区間_印刷する.Enabled = m_openParam.区間データ有り
            Me.chk_区間_印刷する.Checked = False

            For Each pickTarget As ComboBox In {Me.cbo_区間_範囲指定_号棟杭番_開始, Me.cbo_区間_範囲指定_号棟杭番_終了, Me.cbo_区間_個別指定_号棟杭番1, Me.cbo_区間_個別指定_号棟杭番2, Me.cbo_区間_個別指定_号棟杭番3, Me.cbo_区間_個別指定_号棟杭番4}
                pickTarget.Items.Clear()
                For Each 杭番 In m_号棟杭番候補
                    pickTarget.Items.Add(杭番.ToString)
                Next
            Next
            Me.rdo_区間_日付範囲指定.Checked = m_openParam.日付範囲指定
            Me.cbo_区間_日付開始.Items.Clear()
            Me.cbo_区間_日付終了.Items.Clear()
            For Each 日付 In m_openParam.日付リスト
                Dim itm As New ComboBoxItem(Of Date)(日付.ToString("yyyy/MM/dd"), 日付)
                Me.cbo_区間_日付開始.Items.Add(itm)
                Me.cbo_区間_日付終了.Items.Add(itm)
            Next
            Me.cbo_区間_日付開始.Text = m_openParam.日付開始
            Me.cbo_区間_日付終了.Text = m_openParam.日付終了
        End If

        ' As with the construction graph, stored values 0 and 1 replay the method picture click.
        Select Case setting.印刷方法_区間グラフ
            Case 0
                pic_区間_方法1_Click(Nothing, Nothing)
            Case 1
                pic_区間_方法2_Click(Nothing, Nothing)
        End Select

        represent_区間グラフ形式()
        Me.chk_区間_ページ番号を描画.Checked = setting.印刷_区間_ページ番号描画
    End Sub

    ''' <summary>階層グラフの共通UIの初期化を行います。</summary>
    Private Sub initializeTab_階層グラフ()
        Dim setting As UserSetting = UserSetting.GetObject(True)

        ' Same structure as the section tab, gated on 階層データ有り.
        If m_openMode = OpenModeT.電流データのみ Then
            '電流データ時
            Me.grp_階層_グラフ_印刷対象.Visible = False
            Me.btn_階層_グラフ_項目設定.Visible = False

            ' Without layer data the checkbox is disabled and cleared, so this report cannot be
            ' selected.
            Me.chk_階層_グラフ_印刷する.Enabled = m_openParam.階層データ有り
            If Not m_openParam.階層データ有り Then Me.chk_階層_グラフ_印刷する.Checked = False

        Else

            Me.grp_階層_グラフ_印刷対象.Visible = True
            Me.btn_階層_グラフ_項目設定.Visible = True
            Me.rdo_階層_グラフ_全て.Checked = True
            Me.chk_階層_グラフ_印刷する.Enabled = m_openParam.階層データ有り
            Me.chk_階層_グラフ_印刷する.Checked = False

            For Each pickTarget As ComboBox In {Me.cbo_階層_グラフ_範囲指定_号棟杭番_開始, Me.cbo_階層_グラフ_範囲指定_号棟杭番_終了, Me.cbo_階層_グラフ_個別指定_号棟杭番1, Me.cbo_階層_グラフ_個別指定_号棟杭番2, Me.cbo_階層_グラフ_個別指定_号棟杭番3, Me.cbo_階層_グラフ_個別指定_号棟杭番4}
                pickTarget.Items.Clear()
                For Each 杭番 In m_号棟杭番候補
                    pickTarget.Items.Add(杭番.ToString)
                Next
            Next
            Me.rdo_階層_グラフ_日付範囲指定.Checked = m_openParam.日付範囲指定
            Me.cbo_階層_グラフ_日付開始.Items.Clear()
            Me.cbo_階層_グラフ_日付終了.Items.Clear()
            For Each 日付 In m_openParam.日付リスト
                Dim itm As New ComboBoxItem(Of Date)(日付.ToString("yyyy/MM/dd"), 日付)
                Me.cbo_階層_グラフ_日付開始.Items.Add(itm)
                Me.cbo_階層_グラフ_日付終了.Items.Add(itm)
            Next
            Me.cbo_階層_グラフ_日付開始.Text = m_openParam.日付開始
            Me.cbo_階層_グラフ_日付終了.Text = m_openParam.日付終了
        End If

        Me.chk_階層_グラフ_ページ番号を描画.Checked = setting.印刷_階層_グラフ_ページ番号描画
    End Sub

    ''' <summary>多層杭打設結果表の共通UIの初期化を行います。</summary>
    Private Sub initializeTab_杭打設結果表()
        Dim setting As UserSetting = UserSetting.GetObject(True)

        ' Same structure again, gated on 多層データ有り.
        If m_openMode = OpenModeT.電流データのみ Then

            '電流データ時

            Me.grp_多層_グラフ_印刷対象.Visible = False
            Me.btn_多層_グラフ_項目設定.Visible = False

            Me.chk_多層_グラフ_印刷する.Enabled = m_openParam.多層データ有り
            If Not m_openParam.多層データ有り Then Me.chk_多層_グラフ_印刷する.Checked = False

        Else

            Me.grp_多層_グラフ_印刷対象.Visible = True
            Me.btn_多層_グラフ_項目設定.Visible = False
            Me.rdo_多層_グラフ_全て.Checked = True
            Me.chk_多層_グラフ_印刷する.Enabled = m_openParam.多層データ有り
            Me.chk_多層_グラフ_印刷する.Checked = False


            For Each pickTarget As ComboBox In {Me.cbo_多層_グラフ_範囲指定_号棟杭番_開始, Me.cbo_多層_グラフ_範囲指定_号棟杭番_終了, Me.cbo_多層_グラフ_個別指定_号棟杭番1, Me.cbo_多層_グラフ_個別指定_号棟杭番2, Me.cbo_多層_グラフ_個別指定_号棟杭番3, Me.cbo_多層_グラフ_個別指定_号棟杭番4}
                pickTarget.Items.Clear()
                For Each 杭番 In m_号棟杭番候補
                    pickTarget.Items.Add(杭番.ToString)
                Next
            Next
            Me.rdo_多層_グラフ_日付範囲指定.Checked = m_openParam.日付範囲指定
            Me.cbo_多層_グラフ_日付開始.Items.Clear()
            Me.cbo_多層_グラフ_日付終了.Items.Clear()
            For Each 日付 In m_openParam.日付リスト
                Dim itm As New ComboBoxItem(Of Date)(日付.ToString("yyyy/MM/dd"), 日付)
                Me.cbo_多層_グラフ_日付開始.Items.Add(itm)
                Me.cbo_多層_グラフ_日付終了.Items.Add(itm)
            Next
            Me.cbo_多層_グラフ_日付開始.Text = m_openParam.日付開始
            Me.cbo_多層_グラフ_日付終了.Text = m_openParam.日付終了
        End If
        Me.chk_多層_グラフ_ページ番号を描画.Checked = setting.印刷_多層_グラフ_ページ番号描画
    End Sub

    ''' <summary>杭打設日報の初期化を行います。</summary>
    Private Sub initializeTab_杭打設日報()
        ' Unlike the layer and multi-layer tabs, this one branches on 全部 and has no pile-number
        ' pickers; only the date range is offered.
        Dim setting As UserSetting = UserSetting.GetObject(True)

        If m_openMode = OpenModeT.全部 Then
            Me.btn_多層日報_グラフ_項目設定.Visible = False
            Me.rdo_多層日報_グラフ_全て.Checked = True
            ' Even in 全部 mode, printing is possible only when multi-layer data exists. The box
            ' always starts unchecked.
            Me.chk_多層日報_グラフ_印刷する.Enabled = m_openParam.多層データ有り

            Me.chk_多層日報_グラフ_印刷する.Checked = False
            Me.rdo_多層日報_グラフ_日付範囲指定.Checked = m_openParam.日付範囲指定
            Me.cbo_多層日報_グラフ_日付開始.Items.Clear()
            Me.cbo_多層日報_グラフ_日付終了.Items.Clear()
            For Each 日付 In m_openParam.日付リスト
                Dim itm As New ComboBoxItem(Of Date)(日付.ToString("yyyy/MM/dd"), 日付)
                Me.cbo_多層日報_グラフ_日付開始.Items.Add(itm)
                Me.cbo_多層日報_グラフ_日付終了.Items.Add(itm)
            Next
            Me.cbo_多層日報_グラフ_日付開始.Text = m_openParam.日付開始
            Me.cbo_多層日報_グラフ_日付終了.Text = m_openParam.日付終了
        Else
            Me.btn_多層日報_グラフ_項目設定.Visible = False
            ' Outside 全部 mode the report is locked off.
            Me.chk_多層日報_グラフ_印刷する.Enabled = False
            Me.chk_多層日報_グラフ_印刷する.Checked = False
        End If
        Me.chk_多層日報_グラフ_ページ番号を描画.Checked = setting.印刷_多層日報_グラフ_ページ番号描画
    End Sub


    ''' <summary>杭打設総括表の初期化を行います。</summary>
    Private Sub initializeTab_杭打設総括表()
        ' Same structure as the daily report, also gated on 多層データ有り.
        Dim setting As UserSetting = UserSetting.GetObject(True)

        If m_openMode = OpenModeT.全部 Then
            Me.btn_総括表_グラフ_項目設定.Visible = False
            Me.rdo_総括表_グラフ_全て.Checked = True
            Me.chk_総括表_グラフ_印刷する.Enabled = m_openParam.多層データ有り

            Me.chk_総括表_グラフ_印刷する.Checked = False
            Me.rdo_総括表_グラフ_日付範囲指定.Checked = m_openParam.日付範囲指定
            Me.cbo_総括表_グラフ_日付開始.Items.Clear()
            Me.cbo_総括表_グラフ_日付終了.Items.Clear()
            For Each 日付 In m_openParam.日付リスト
                Dim itm As New ComboBoxItem(Of Date)(日付.ToString("yyyy/MM/dd"), 日付)
                Me.cbo_総括表_グラフ_日付開始.Items.Add(itm)
                Me.cbo_総括表_グラフ_日付終了.Items.Add(itm)
            Next
            Me.cbo_総括表_グラフ_日付開始.Text = m_openParam.日付開始
            Me.cbo_総括表_グラフ_日付終了.Text = m_openParam.日付終了
        Else
            Me.btn_総括表_グラフ_項目設定.Visible = False
            Me.chk_総括表_グラフ_印刷する.Enabled = False
            Me.chk_総括表_グラフ_印刷する.Checked = False
        End If
        Me.chk_総括表_グラフ_ページ番号を描画.Checked = setting.印刷_総括表_グラフ_ページ番号描画
    End Sub

    ''' <summary>フォームロードの処理</summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks>
    ''' 杭一覧・施工データ・施工グラフ・区間データそれぞれの
    ''' 初期化処理を行う。
    ''' </remarks>
    Private Sub frm_印刷_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Raised for the whole initialization and cleared at the end. If the printer check fails,
        ' the method exits while it is still True.
        m_nowLoading = True

        Dim resMsg As ResMessage = ResMessage.GetObject
        Dim setting As UserSetting = UserSetting.GetObject(True)

        ' Checked before any tab is initialized. On failure the form closes from inside Load and
        ' nothing below runs.
        If Not App.GetObject.PrinterCheck() Then
            '最初にプリンタの存在を確認する
            ExtMessageBox.Show(resMsg.GetMessage("印刷_プリンタ無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If


        ' Each initializer reads m_openMode and m_openParam, so both must be set before the form
        ' loads.
        Me.initializeTab_杭一覧()
        Me.initializeTab_施工データ()
        Me.initializeTab_施工グラフ()

        '20200317追加
        Me.initializeTab_区間()
        Me.initializeTab_階層グラフ()
        Me.initializeTab_杭打設結果表()
        Me.initializeTab_杭打設日報()
        Me.initializeTab_杭打設総括表()

        ' Only these two modes pick a starting tab; other modes keep the tab selected in the
        ' designer.
        Select Case m_openMode
            Case OpenModeT.施工データとグラフ
                Me.tbc_Main.SelectedTab = Me.tab_施工データ
            Case OpenModeT.全部
                Me.tbc_Main.SelectedTab = Me.tab_杭一覧
        End Select

        m_nowLoading = False
    End Sub


    ''' <summary>
    ''' Stores the open parameters before the base ShowDialog raises Load, which is where the
    ''' initializers read them.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal op As OpenParamT) As DialogResult

        m_openParam = op
        Return MyBase.ShowDialog()

    End Function

    ''' <summary>施工データ 帳票 項目設定 メニューのクリック処理</summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks>印刷設定 帳票項目設定画面を開く</remarks>
    Private Sub btn_データ_項目設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_データ_項目設定.Click

        ' The wait cursor covers the modal settings dialog and is restored after it closes.
        Me.Cursor = Cursors.WaitCursor

        '杭情報を引き継いで印刷項目設定ダイアログを開く
        If My.Forms.PileRepSettingsForm.ShowDialog(PileRepSettingsForm.OpenMode.施工データ, Me.m_openParam.電流データ有り) = DialogResult.OK Then
            'OKで閉じられたときのみ、区間指定値を再計算

            Dim setting As UserSetting = UserSetting.GetObject(True)
            ' The settings are re-read because the dialog may have changed the integrated flow or
            ' rotation flags.
            Me.grp_区間指定.Visible = setting.データ_区間指定積算流量 Or setting.データ_区間指定積算回転数
        End If

        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>施工グラフ 帳票 項目設定 メニューのクリック処理</summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks>印刷設定 帳票項目設定画面を開く</remarks>
    Private Sub btn_グラフ_項目設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_グラフ_項目設定.Click

        Me.Cursor = Cursors.WaitCursor

        ' Same dialog in graph mode. On OK, the format images and labels are refreshed because the
        ' graph kind or section options may have changed.
        If My.Forms.PileRepSettingsForm.ShowDialog(PileRepSettingsForm.OpenMode.施工グラフ, Me.m_openParam.電流データ有り) = DialogResult.OK Then
            represent_施工グラフ形式()
        End If
        Me.Cursor = Cursors.Default

    End Sub


    Private Sub btn_杭一覧_ページ設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_ページ設定.Click

        ' The preview settings form gets both the stored printer settings and their default page
        ' settings.
        Dim psd As Drawing.Printing.PrinterSettings = Me.PageSettings_杭一覧
        Dim ppsf As New PrintPreviewFormSetting(psd.DefaultPageSettings, psd, True, True)

        Me.Cursor = Cursors.WaitCursor
        '変更20180903 前回選択したプリンタを選択されるようにする
        If ppsf.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only an OK result replaces PageSettings_杭一覧, and it takes the print dialog's
            ' PrinterSettings. On cancel the stored value is kept.
            Me.PageSettings_杭一覧 = Me.m_printDialog.PrinterSettings
        End If
        Me.Cursor = Cursors.Default


    End Sub

    Private Sub btn_データ_ページ設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_データ_ページ設定.Click

        ' Same flow as the pile list page setup, applied to PageSettings_データ.
        Dim psd As Drawing.Printing.PrinterSettings = Me.PageSettings_データ
        Dim ppsf As New PrintPreviewFormSetting(psd.DefaultPageSettings, psd, True, True)
        Me.Cursor = Cursors.WaitCursor
        '変更20180903 前回選択したプリンタを選択されるようにする
        If ppsf.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.PageSettings_データ = Me.m_printDialog.PrinterSettings
        End If
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btn_グラフ_ページ設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_グラフ_ページ設定.Click

        ' Same flow again, applied to PageSettings_グラフ.
        Dim psd As Drawing.Printing.PrinterSettings = Me.PageSettings_グラフ
        Dim ppsf As New PrintPreviewFormSetting(psd.DefaultPageSettings, psd, True, True)
        Me.Cursor = Cursors.WaitCursor
        '変更20180903 前回選択したプリンタを選択されるようにする
        If ppsf.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.PageSettings_グラフ = Me.m_printDialog.PrinterSettings
        End If
        Me.Cursor = Cursors.Default

    End Sub

#End Region
End Class
