' Reads pile data from a memory card over the serial port named in UserSetting into a 読込 sheet and
' a 保存 sheet, then stores the 保存 rows in the database as a new 現場 or appended to an existing one.
' For 柱状, 表示 checks the port and the card, then calls scanAndRep_メモリ; it fills both sheets and
' returns an error list kept in m_メモリ柱状.エラー. The add and delete buttons move rows between the
' sheets. DB保存 then runs saveCheck_メモリ柱状, asks for confirmation, calls loadRest_メモリ to read any
' card records not yet loaded, and saves. Whether m_メモリ柱状.現場 is set decides between creating and
' appending. Several handlers are also wired to the 鋼管 buttons, and the 鋼管 region repeats the 柱状
' flow with its own sheets and state in m_メモリ鋼管.
Option Strict On
Option Explicit On

Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Control.ExtControl

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "メモリカード読込_柱状"

    ''' <summary>
    ''' With no serial port configured, the settings dialog opens on its media tab and nothing is
    ''' read, so the user has to press the button again after choosing a port.
    ''' </summary>
    Private Sub btn_メモリ柱状_表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_表示.Click
        Dim resMsg As ResMessage = ResMessage.GetObject()
        Dim usrSetting As UserSetting = UserSetting.GetObject(True)
        If usrSetting.SerialPort Is Nothing OrElse usrSetting.SerialPort.Trim.Length = 0 Then
            ExtMessageBox.Show(resMsg.GetMessage("メモリ_シリアルポートエラー"), , , MessageBoxIcon.Error)
            SettingsForm.tbc_Main.SelectedTab = SettingsForm.tab_使用メディア
            SettingsForm.ShowDialog()
            Return
        End If
        ' The toolbar is disabled while the card is scanned and re-enabled on both the card and
        ' no-card paths.
        tol_メモリ柱状.Enabled = False
        Dim dev As New NC2DeviceExt(usrSetting.SerialPort)
        Dim nc2 As New NC2MemoryCard(dev)
        If nc2.CheckCardInserted Then
            ' The returned error collection replaces the previous one, so the error list shows
            ' only this scan's errors.
            m_メモリ柱状.エラー = scanAndRep_メモリ(sht_メモリ柱状_読込, sht_メモリ柱状_保存)
            If m_メモリ柱状.エラー.Count > 0 Then
                ExtMessageBox.Show(resMsg.GetMessage("柱状_エラー有り"), , , MessageBoxIcon.Error)
                ' The error-list handler is called directly with Nothing arguments, so the list
                ' opens automatically; that handler does not use its arguments.
                btn_メモリ柱状_エラー一覧_Click(Nothing, Nothing)
            End If
        Else
            ExtMessageBox.Show(resMsg.GetMessage("メモリ_カードなし"), , , MessageBoxIcon.Error)
        End If
        tol_メモリ柱状.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and, for 現場No
    ''' problems, focuses the text box. The order is: an empty 現場No, then an empty 保存 sheet, then a
    ''' duplicate 現場No. For example, " A1 " is trimmed to "A1" and rejected if LoadFields_現場No
    ''' returns any field for it.
    ''' </summary>
    Private Function saveCheck_メモリ柱状() As Boolean
        Dim resMsg As ResMessage = ResMessage.GetObject()
        If txt_メモリ柱状_現場No.Text.Trim.Length = 0 Then
            ExtMessageBox.Show(resMsg.GetMessage("柱状_現場Noなし"), , , MessageBoxIcon.Error)
            txt_メモリ柱状_現場No.Select()
            Return False
        ElseIf sht_メモリ柱状_保存.MaxRows = 0 Then
            ExtMessageBox.Show(resMsg.GetMessage("柱状_保存データなし"), , , MessageBoxIcon.Error)
            Return False
        Else
            ' The duplicate check runs only when no 現場 is loaded, that is, when a new 現場 will be
            ' created; when appending, the number is allowed to exist already.
            If m_メモリ柱状.現場 Is Nothing AndAlso txt_メモリ柱状_現場No.Text.Trim.Length > 0 Then
                Dim med As DataMediator = DataMediator.GetObject()
                Dim flds As List(Of Field) = med.LoadFields_現場No(txt_メモリ柱状_現場No.Text.Trim)
                ' A Nothing result is treated like an empty list, so the save goes ahead.
                If Not flds Is Nothing AndAlso flds.Count > 0 Then
                    ExtMessageBox.Show(resMsg.GetMessage("柱状_同一現場No"), , , MessageBoxIcon.Information)
                    txt_メモリ柱状_現場No.Select()
                    Return False
                End If
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Each 保存 row's Tag holds a DataPair whose Original is an NC2DataReader, and a reader with
    ''' zero Records has not yet been read from the card. Returns True when no reader is pending or
    ''' when every pending row was handled. Returns False when the card is missing, the port was
    ''' already open, a power-on or lock step fails, the user cancels, an abnormal read occurs
    ''' without IgnoreError, or an exception is thrown.
    ''' </summary>
    Private Function loadRest_メモリ(ByVal sht保存 As GrapeCity.Win.ElTabelleSheet.Sheet) As Boolean
        Dim usrSetting As UserSetting = UserSetting.GetObject(True)
        Dim resMsg As ResMessage = ResMessage.GetObject()

        Dim needLoad As Boolean = False
        Dim result As Boolean = False
        ' This first pass only decides whether the card is needed at all; it stops at the first
        ' pending reader.
        For i As Integer = 0 To sht保存.MaxRows - 1
            Dim p As DataPair = DirectCast(sht保存.Rows(i).Tag, DataPair)
            If Not p Is Nothing AndAlso Not p.Original Is Nothing Then
                Dim r As NC2DataReader = DirectCast(p.Original, NC2DataReader)
                If r.Records.Count = 0 Then
                    needLoad = True
                    Exit For
                End If
            End If
        Next
        If needLoad Then

            Dim dev As New NC2DeviceExt(usrSetting.SerialPort)
            Dim nc2 As New NC2MemoryCard(dev)
            If nc2.CheckCardInserted Then

                ' The form stays disabled with a wait cursor until the lines after the Try block,
                ' which also run after an exception because the Catch handles it.
                Me.Enabled = False
                Me.Cursor = Cursors.WaitCursor

                stprg_進捗.Visible = True
                stprg_進捗.Minimum = 0
                ' The maximum is the total row count, but the value advances only for rows read in
                ' this pass. With 10 rows of which 3 were already loaded, the bar ends at 7 of 10.
                stprg_進捗.Maximum = sht保存.MaxRows
                stprg_進捗.Value = 0
                stlbl_メッセージ.Text = resMsg.GetMessage("メモリ_データ読み込み中")
                ' Records whether CardLock succeeded, so the Catch knows whether the LED, power
                ' and lock have to be undone.
                Dim cardLocked As Boolean = False
                Try

                    ' The commands run only on a port that was closed beforehand; if it is already
                    ' open, nothing is read and the result stays False.
                    If Not dev.IsOpen Then
                        dev.Open()
                        ' Each step runs only if the previous one succeeded. CardPowerOff and
                        ' CardUnlock run once power-on has succeeded, even when the lock fails.
                        If NC2IO.NC2Command.CheckCardInserted(dev) Then
                            If NC2IO.NC2Command.CardPowerOn(dev) Then
                                If NC2IO.NC2Command.CardLock(dev) Then
                                    cardLocked = True

                                    ' A low battery only produces a notice; reading continues.
                                    If NC2IO.NC2Command.CheckBattery(dev) = False Then
                                        ExtMessageBox.Show(resMsg.GetMessage("メモリ_電池電圧低い"), , , MessageBoxIcon.Information)
                                    End If
                                    NC2IO.NC2Command.LEDGreen(dev)

                                    For i As Integer = 0 To sht保存.MaxRows - 1
                                        Dim p As DataPair = DirectCast(sht保存.Rows(i).Tag, DataPair)
                                        If Not p Is Nothing AndAlso Not p.Original Is Nothing Then
                                            Dim r As NC2DataReader = DirectCast(p.Original, NC2DataReader)
                                            If r.Records.Count = 0 Then
                                                ' Any read result other than 問題なし counts as
                                                ' abnormal.
                                                If r.Read(dev) <> NC2DataReader.ReadResult.問題なし Then
                                                    ' With IgnoreError the user decides for each
                                                    ' abnormal row. Yes, the Case Else branch, filters
                                                    ' and keeps the data. No leaves p.Filtered as it was
                                                    ' and moves on. Cancel stops the remaining reads.
                                                    ' Without IgnoreError, the first abnormal row stops
                                                    ' everything.
                                                    If usrSetting.IgnoreError Then
                                                        Dim msg As String = ""
                                                        ' When the card's 号棟 and 杭番 match the sheet's
                                                        ' columns 0 and 1 for this row, the short message
                                                        ' names that pair. Otherwise the second message
                                                        ' shows both, so a sheet row "1"/"12" read as
                                                        ' "1"/"13" from the card shows all four values.
                                                        If r.号棟.Trim = sht保存(0, i).Text.Trim AndAlso r.杭番.Trim = sht保存(1, i).Text.Trim Then
                                                            msg = String.Format(resMsg.GetMessage("メモリ_異常データ有り無視"), r.号棟.Trim, r.杭番.Trim)
                                                        Else
                                                            msg = String.Format(resMsg.GetMessage("メモリ_異常データ有り無視1"), sht保存(0, i).Text.Trim, sht保存(1, i).Text.Trim, r.号棟.Trim, r.杭番.Trim)
                                                        End If
                                                        Select Case ExtMessageBox.Show(msg, , MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                                                            Case Windows.Forms.DialogResult.Cancel
                                                                ' After ReadCancel the jump skips result = True, so
                                                                ' the function returns False, but the LED, power and
                                                                ' lock are still undone below.
                                                                r.ReadCancel()
                                                                GoTo LABEL2
                                                            Case Windows.Forms.DialogResult.No
                                                            Case Else
                                                                Dim flt As New Filter()
                                                                p.Filtered = flt.PassMemData(r)
                                                        End Select
                                                    Else
                                                        ExtMessageBox.Show(resMsg.GetMessage("メモリ_異常データ有り"), , , MessageBoxIcon.Error)
                                                        GoTo LABEL2
                                                    End If
                                                Else
                                                    Dim flt As New Filter()
                                                    ' p.Filtered is replaced with the filter's output
                                                    ' for this reader.
                                                    p.Filtered = flt.PassMemData(r)
                                                End If
                                                ' The count also advances for rows the user answered
                                                ' No to.
                                                stprg_進捗.Value += 1
                                            End If
                                        End If
                                    Next
                                    ' Reached only when the loop finishes without a jump.
                                    result = True
LABEL2:
                                    ' Both the normal end of the loop and every abort jump land
                                    ' here, so the 200 ms pause, LED off, power off and unlock run
                                    ' on each path once the card was locked.
                                    Threading.Thread.Sleep(200)
                                    NC2IO.NC2Command.LEDOff(dev)
                                End If
                                NC2IO.NC2Command.CardPowerOff(dev)
                                NC2IO.NC2Command.CardUnlock(dev)
                            End If
                        End If
                    End If
                    dev.Close()
                Catch ex As Exception
                    ' The error is shown and result stays False. The card is cleaned up only while
                    ' the port is still open, and the LED, power and lock only if the lock had
                    ' succeeded; errors from those commands are swallowed so the port still gets
                    ' closed.
                    ExtMessageBox.Show(ex.Message, , , MessageBoxIcon.Error)
                    If dev.IsOpen Then
                        If cardLocked Then
                            Try
                                NC2IO.NC2Command.LEDOff(dev)
                                NC2IO.NC2Command.CardPowerOff(dev)
                                NC2IO.NC2Command.CardUnlock(dev)
                            Catch
                            End Try
                        End If
                        dev.Close()
                    End If
                End Try
                stlbl_メッセージ.Text = ""
                stprg_進捗.Visible = False
                Me.Cursor = Cursors.Default
                Me.Enabled = True
            Else
                ExtMessageBox.Show(resMsg.GetMessage("メモリ_カードなし"), , , MessageBoxIcon.Error)
            End If
        Else
            ' Nothing pending means nothing to read, so saving may continue without touching the
            ' port.
            result = True
        End If
        Return result
    End Function

    ''' <summary>
    ''' After validation, the confirmation text differs for a new 現場 and for appending, and the
    ''' default button is the second one, No. The database save happens only if loadRest_メモリ returns
    ''' True. The tab is reinitialized only after a successful save, so after a failure the sheets
    ''' keep their rows and the user can retry.
    ''' </summary>
    Private Sub btn_メモリ柱状_DB保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_DB保存.Click
        If saveCheck_メモリ柱状() Then
            Dim usrSetting As UserSetting = UserSetting.GetObject(True)
            Dim resMsg As ResMessage = ResMessage.GetObject()
            If m_メモリ柱状.現場 Is Nothing Then
                If ExtMessageBox.Show(resMsg.GetMessage("柱状_保存確認_新規"), , MessageBoxButtons.YesNo, MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Return
                End If
            Else
                If ExtMessageBox.Show(resMsg.GetMessage("柱状_保存確認_追記"), , MessageBoxButtons.YesNo, MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Return
                End If
            End If
            If loadRest_メモリ(sht_メモリ柱状_保存) Then
                If m_メモリ柱状.現場 Is Nothing Then
                    ' The numeric header fields are converted from the controls' Value: セメント比重 and
                    ' 配合比 to Single, 羽根枚数 to Int32.
                    If save_柱状_新規(cbo_メモリ柱状_担当者名, cbo_メモリ柱状_機種名, _
                                             txt_メモリ柱状_現場No, txt_メモリ柱状_現場名, txt_メモリ柱状_住所, txt_メモリ柱状_施工開始日, txt_メモリ柱状_施工終了日, Convert.ToSingle(txt_メモリ柱状_セメント比重.Value), _
                                            Convert.ToSingle(txt_メモリ柱状_配合比.Value), Convert.ToInt32(nud_メモリ柱状_羽根枚数.Value), txt_メモリ柱状_備考, _
                                            sht_メモリ柱状_保存, False) Then
                        Call initializeTab_メモリカード読込柱状()
                    End If
                ElseIf save_柱状_追記(m_メモリ柱状.現場, _
                                    sht_メモリ柱状_保存, False) Then
                    Call initializeTab_メモリカード読込柱状()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Confirmation is asked only when either sheet has rows; empty sheets are reset without a
    ''' prompt. The tab's Enter handler is then called directly to repeat its setup.
    ''' </summary>
    Private Sub btn_メモリ柱状_クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_クリア.Click
        If sht_メモリ柱状_読込.MaxRows > 0 Or sht_メモリ柱状_保存.MaxRows > 0 Then
            If ExtMessageBox.Show(ResMessage.GetObject.GetMessage("柱状_クリア確認"), , MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If
        initializeTab_メモリカード読込柱状()
        dtbc_柱状_RS232メモリーカード読込_Enter(Nothing, Nothing)
    End Sub

    Private Sub btn_メモリ柱状_並べ替え_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_並べ替え.Click
        ' Both sheets are sorted with the same keys so their rows keep a matching order, and the
        ' chosen keys and ascending flags are copied into UserSetting. Nothing happens unless the
        ' dialog returns OK.
        If m_メモリ柱状.並替画面.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_メモリ柱状.並替画面.Sort(sht_メモリ柱状_読込)
            m_メモリ柱状.並替画面.Sort(sht_メモリ柱状_保存)

            Dim usrSetting As UserSetting = UserSetting.GetObject(True)
            usrSetting.並び_メモリ柱状1 = m_メモリ柱状.並替画面.cbo_キー1.Text
            usrSetting.並び_メモリ柱状2 = m_メモリ柱状.並替画面.cbo_キー2.Text
            usrSetting.並び_メモリ柱状3 = m_メモリ柱状.並替画面.cbo_キー3.Text
            usrSetting.昇降_メモリ柱状1 = m_メモリ柱状.並替画面.rdo_昇順1.Checked
            usrSetting.昇降_メモリ柱状2 = m_メモリ柱状.並替画面.rdo_昇順2.Checked
            usrSetting.昇降_メモリ柱状3 = m_メモリ柱状.並替画面.rdo_昇順3.Checked
        End If
    End Sub

    ''' <summary>
    ''' Shared with the 鋼管 tab; it only opens the settings dialog on its media tab.
    ''' </summary>
    Private Sub btn_メモリ柱状_読込先_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_読込先.Click, btn_メモリ鋼管_読込先.Click
        SettingsForm.tbc_Main.SelectedTab = SettingsForm.tab_使用メディア
        SettingsForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shared with the 鋼管 tab; after the same port check, the info form is given the configured
    ''' port name.
    ''' </summary>
    Private Sub btn_メモリ柱状_カード情報_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_カード情報.Click, btn_メモリ鋼管_カード情報.Click
        Dim resMsg As ResMessage = ResMessage.GetObject()
        Dim usrSetting As UserSetting = UserSetting.GetObject(True)
        If usrSetting.SerialPort Is Nothing OrElse usrSetting.SerialPort.Trim.Length = 0 Then
            ExtMessageBox.Show(resMsg.GetMessage("メモリ_シリアルポートエラー"), , , MessageBoxIcon.Error)
            SettingsForm.tbc_Main.SelectedTab = SettingsForm.tab_使用メディア
            SettingsForm.ShowDialog()
            Return
        End If
        Dim info As New RS232MemCardInfoForm(usrSetting.SerialPort)
        info.ShowDialog()
    End Sub

    Private Sub btn_メモリ柱状_エラー一覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_エラー一覧.Click
        ' Shows the errors held from the last 柱状 scan.
        Dim errList As New NC2ErrorsList(m_メモリ柱状.エラー)
        errList.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses the same port check as the other card handlers; the toolbar is disabled only for the
    ''' duration of the Eject call.
    ''' </summary>
    Private Sub btn_メモリ柱状_取り出し_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_取り出し.Click
        Dim resMsg As ResMessage = ResMessage.GetObject()
        Dim usrSetting As UserSetting = UserSetting.GetObject(True)
        If usrSetting.SerialPort Is Nothing OrElse usrSetting.SerialPort.Trim.Length = 0 Then
            ExtMessageBox.Show(resMsg.GetMessage("メモリ_シリアルポートエラー"), , , MessageBoxIcon.Error)
            SettingsForm.tbc_Main.SelectedTab = SettingsForm.tab_使用メディア
            SettingsForm.ShowDialog()
            Return
        End If
        Dim dev As New NC2DeviceExt(usrSetting.SerialPort)
        Dim nc2 As New NC2MemoryCard(dev)
        tol_メモリ柱状.Enabled = False
        nc2.Eject()
        tol_メモリ柱状.Enabled = True
    End Sub

    Private Sub btn_メモリ柱状_追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_追加.Click
        ' After each add or delete, DB保存 is enabled exactly when the 保存 sheet has rows; the three
        ' handlers below follow the same rule.
        add_保存シート(sht_メモリ柱状_読込, sht_メモリ柱状_保存, False)
        btn_メモリ柱状_DB保存.Enabled = sht_メモリ柱状_保存.MaxRows > 0
    End Sub

    Private Sub btn_メモリ柱状_全追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_全追加.Click
        addAll_保存シート(sht_メモリ柱状_読込, sht_メモリ柱状_保存, False)
        btn_メモリ柱状_DB保存.Enabled = sht_メモリ柱状_保存.MaxRows > 0
    End Sub

    Private Sub btn_メモリ柱状_削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_削除.Click
        del_保存シート(sht_メモリ柱状_読込, sht_メモリ柱状_保存, False)
        btn_メモリ柱状_DB保存.Enabled = sht_メモリ柱状_保存.MaxRows > 0
    End Sub

    Private Sub btn_メモリ柱状_全削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_全削除.Click
        delAll_保存シート(sht_メモリ柱状_読込, sht_メモリ柱状_保存, False)
        btn_メモリ柱状_DB保存.Enabled = sht_メモリ柱状_保存.MaxRows > 0
    End Sub

    ''' <summary>
    ''' Nothing happens for an empty 現場No. Only the first returned field is displayed, and a Nothing
    ''' result shows no message.
    ''' </summary>
    Private Sub btn_メモリ柱状_検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_検索.Click

        If txt_メモリ柱状_現場No.Text.Trim.Length > 0 Then
            Dim resMsg As ResMessage = ResMessage.GetObject()
            Dim med As DataMediator = DataMediator.GetObject()
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Dim flds As List(Of Field) = med.LoadFields_現場No(txt_メモリ柱状_現場No.Text.Trim)
            If Not flds Is Nothing Then
                If flds.Count > 0 Then
                    represent_メモリ柱状(flds(0))
                Else
                    ExtMessageBox.Show(resMsg.GetMessage("柱状_未登録"), , , MessageBoxIcon.Information)
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End If
    End Sub

    Private Sub btn_メモリ柱状_住所_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_住所.Click
        Me.Cursor = Cursors.WaitCursor
        ' The dialog opens at the button's top-right corner; the point is converted to screen
        ' coordinates through pnl_メモリ柱状.
        Dim p As New Point(btn_メモリ柱状_住所.Right, btn_メモリ柱状_住所.Top)
        p = pnl_メモリ柱状.PointToScreen(p)

        AddressForm.StartPosition = FormStartPosition.Manual
        AddressForm.Left = p.X
        AddressForm.Top = p.Y
        If AddressForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txt_メモリ柱状_住所.Text = AddressForm.SelectedText
        End If
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "RS232メモリカードフォーマット"

    ''' <summary>
    ''' Shared by the 柱状 and 鋼管 tabs; after the same port check it only opens the format dialog.
    ''' </summary>
    Private Sub btn_メモリ柱状_フォーマット_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_フォーマット.Click, btn_メモリ鋼管_フォーマット.Click
        Dim resMsg As ResMessage = ResMessage.GetObject()
        Dim usrSetting As UserSetting = UserSetting.GetObject(True)
        If usrSetting.SerialPort Is Nothing OrElse usrSetting.SerialPort.Trim.Length = 0 Then
            ExtMessageBox.Show(resMsg.GetMessage("メモリ_シリアルポートエラー"), , , MessageBoxIcon.Error)
            SettingsForm.tbc_Main.SelectedTab = SettingsForm.tab_使用メディア
            SettingsForm.ShowDialog()
            Return
        End If
        NC2FormatForm.ShowDialog()

    End Sub

#End Region

#Region "メモリカード読込_鋼管"

    ''' <summary>
    ''' Repeats the 柱状 display flow with the 鋼管 sheets, toolbar, messages and error list stored in
    ''' m_メモリ鋼管.
    ''' </summary>
    Private Sub btn_メモリ鋼管_表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ鋼管_表示.Click
        Dim resMsg As ResMessage = ResMessage.GetObject()
        Dim usrSetting As UserSetting = UserSetting.GetObject(True)
        If usrSetting.SerialPort Is Nothing OrElse usrSetting.SerialPort.Trim.Length = 0 Then
            ExtMessageBox.Show(resMsg.GetMessage("メモリ_シリアルポートエラー"), , , MessageBoxIcon.Error)
            SettingsForm.tbc_Main.SelectedTab = SettingsForm.tab_使用メディア
            SettingsForm.ShowDialog()
            Return
        End If
        tol_メモリ鋼管.Enabled = False
        Dim dev As New NC2DeviceExt(usrSetting.SerialPort)
        Dim nc2 As New NC2MemoryCard(dev)
        If nc2.CheckCardInserted Then
            m_メモリ鋼管.エラー = scanAndRep_メモリ(sht_メモリ鋼管_読込, sht_メモリ鋼管_保存)
            If m_メモリ鋼管.エラー.Count > 0 Then
                ExtMessageBox.Show(resMsg.GetMessage("鋼管_エラー有り"), , , MessageBoxIcon.Error)
                btn_メモリ鋼管_エラー一覧_Click(Nothing, Nothing)
            End If
        Else
            ExtMessageBox.Show(resMsg.GetMessage("メモリ_カードなし"), , , MessageBoxIcon.Error)
        End If
        tol_メモリ鋼管.Enabled = True
    End Sub

    ''' <summary>
    ''' Same checks, in the same order, as saveCheck_メモリ柱状, using the 鋼管 controls, messages and
    ''' m_メモリ鋼管.現場.
    ''' </summary>
    Private Function saveCheck_メモリ鋼管() As Boolean
        Dim resMsg As ResMessage = ResMessage.GetObject()
        If txt_メモリ鋼管_現場No.Text.Trim.Length = 0 Then
            ExtMessageBox.Show(resMsg.GetMessage("鋼管_現場Noなし"), , , MessageBoxIcon.Error)
            txt_メモリ鋼管_現場No.Select()
            Return False
        ElseIf sht_メモリ鋼管_保存.MaxRows = 0 Then
            ExtMessageBox.Show(resMsg.GetMessage("鋼管_保存データなし"), , , MessageBoxIcon.Error)
            Return False
        Else
            If m_メモリ鋼管.現場 Is Nothing AndAlso txt_メモリ鋼管_現場No.Text.Trim.Length > 0 Then
                Dim med As DataMediator = DataMediator.GetObject()
                Dim flds As List(Of Field) = med.LoadFields_現場No(txt_メモリ鋼管_現場No.Text.Trim)
                If Not flds Is Nothing AndAlso flds.Count > 0 Then
                    ExtMessageBox.Show(resMsg.GetMessage("鋼管_同一現場No"), , , MessageBoxIcon.Information)
                    txt_メモリ鋼管_現場No.Select()
                    Return False
                End If
            End If
            Return True
        End If
    End Function

#End Region

End Class
