' Startup, search and editing handlers for the main ribbon window, shared across several partial
' files of the same form. Load runs a fixed chain of checks (duplicate launch, license, database
' server, system settings, database version) and exits the UI thread on the first failure, then
' builds every tab, restores window size and opens a file passed on the command line. The site
' search, pile list and CF columnar handlers read and write shared per-tab state in m_杭一覧 and
' m_CF柱状. They reach data through the DataMediator and ResMessage singletons. The pile form calls
' back into the up/down, close and save-done handlers to move through the pile list.
#Region " Imports "

Imports TelvotorCommon = TELVOTOR.LanriVik.Common
Imports TelvotorControl = TELVOTOR.LanriVik.Control
Imports TelvotorPrinting = TELVOTOR.LanriVik.Printing

Imports System
Imports System.IO
Imports System.Threading

Imports C1.Win.C1Command
Imports C1.Win.C1Ribbon
Imports GrapeCity.Win.ElTabelleSheet

Imports System.ComponentModel

#End Region

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " コントロール "

#End Region

#Region " メンバー定数 "

#End Region

#Region " メンバー変数 "

#End Region

#Region " メインフォーム関連 "

    Private Sub frm_メイン_Load( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs _
            ) Handles MyBase.Load
        ' Messages, data access and user settings are fetched once here and reused by every check
        ' and step below.
        Dim mess As ResMessage = ResMessage.GetObject
        Dim dm As DataMediator = DataMediator.GetObject
        Dim us As UserSetting = UserSetting.GetObject(True)

#Region " 起動チェック "
        '多重起動
        If us.多重起動チェック Then
            ' Each startup step first posts its own progress text to the splash screen and then
            ' runs its check.
            SplashForm.SetMessage(mess.GetMessage("起動_多重チェック"))
            If Not App.GetObject.DuplicateCheck() Then
                Application.ExitThread()
                Return
            End If
        End If
        'ライセンスチェック
        SplashForm.SetMessage(mess.GetMessage("起動_ライセンスチェック"))
        ' A license failure shows an error and ends the thread; unlike the database failures
        ' below, it does not open the settings dialog.
        If Not App.GetObject.License.Check() Then
            ExtMessageBox.Show(mess.GetMessage("ライセンスエラー"), , MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.ExitThread()
            Return
        End If
        'データベース
        SplashForm.SetMessage(mess.GetMessage("起動_データベースチェック"))
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        ' If the server cannot be reached, the settings dialog opens so the connection can be
        ' corrected, and the application then exits rather than continuing.
        If Not vds.IsServerOk Then
            rbtn_設定_Click(sender, e)
            Application.ExitThread()
            Return
        End If
        ' Runs only after IsServerOk has passed, so setup never runs against an unreachable
        ' server.
        vds.SetupServer()
        'システム設定ロード
        SplashForm.SetMessage(mess.GetMessage("起動_システム設定ロード"))
        If Not dm.LoadSysSetting Then
            rbtn_設定_Click(sender, e)
            Application.ExitThread()
            Return
        End If
        'DBバージョンチェック
        SplashForm.SetMessage(mess.GetMessage("起動_DBバージョンチェック"))
        Dim verApp As String = My.Application.Info.Version.ToString
        If dm.SysSetting.DBVersion Is Nothing Then
            ExtMessageBox.Show(mess.GetMessage("DBバージョンエラー"), , MessageBoxButtons.OK, MessageBoxIcon.Error)
            rbtn_設定_Click(sender, e)
            Application.ExitThread()
            Exit Sub
        End If
        If (dm.SysSetting.DBVersion.Substring(2, dm.SysSetting.DBVersion.IndexOf("."))) < (verApp.Substring(2, verApp.IndexOf("."))) Then
            'DB更新
            Dim mes As String = "DBバージョンアップ処理エラー"
            ' An older database is upgraded in place; onDBUpdate is passed as the progress
            ' callback, and on failure the settings dialog opens before exit.
            If Not DBUpdate.Update("", AddressOf onDBUpdate) Then
                ExtMessageBox.Show(mess.GetMessage(mes), , MessageBoxButtons.OK, MessageBoxIcon.Error)
                rbtn_設定_Click(sender, e)
                Application.ExitThread()
                Exit Sub
            End If
            ' Settings are reloaded so that the version check below sees the value written by the
            ' upgrade.
            dm.LoadSysSetting()
            If (dm.SysSetting.DBVersion.Substring(2, dm.SysSetting.DBVersion.IndexOf("."))) < (verApp.Substring(2, verApp.IndexOf("."))) Then
                Trace.Fail("想定外のエラー。データベースバージョンアップに失敗している可能性があります。再度、起動しなおしてください。")
            Else
                ExtMessageBox.Show(mess.GetMessage("DB_更新完了"), , MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' After an upgrade the application always exits, whether or not the re-check passed,
            ' so the next launch starts against the upgraded database.
            Application.ExitThread()
            Exit Sub
        End If
        ' A database newer than the application stops startup; the message shows the first five
        ' characters of the stored version followed by ".0".
        If (dm.SysSetting.DBVersion.Substring(2, dm.SysSetting.DBVersion.IndexOf("."))) > (verApp.Substring(2, verApp.IndexOf("."))) Then
            ExtMessageBox.Show( _
                        String.Format(mess.GetMessage("DBバージョン新しすぎ"), dm.SysSetting.DBVersion.Substring(0, 5) & ".0"), _
                        , _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error _
            )
            ' Opening the support page is best effort; any failure to start it is ignored so the
            ' exit still happens.
            Try
                Process.Start(mess.GetMessage("URL_サポートホームページ"))
            Catch ex As Exception
            End Try
            Application.ExitThread()
            Return
        End If

#End Region

        'UI初期化
        SplashForm.SetMessage(mess.GetMessage("起動_UI初期化"))
        initializeMainFrame()
        ' The ribbon stays minimized while the tabs are built and is set to the user's saved
        ' preference once they are done.
        rbn_Main.Minimized = True

        initializeTab_現場検索()
        initializeTab_杭一覧()
        initializeTab_CFカード読込柱状()
        initializeTab_CFカード読込鋼管()
        initializeTab_メモリカード読込柱状()
        initializeTab_メモリカード読込鋼管()
        initializeTab_担当者M()
        initializeTab_機種M()
        initializeTab_新タッチパネル読込柱状()

        rbn_Main.Minimized = us.リボン最小化

        If App.GetObject.HiddenFunctionOpen Then
            enableHiddenFunction()
        End If

        ' The site search tab is always the first one shown, unless a command-line file below
        ' switches the tab.
        dtbc_Main.SelectedTab = dtab_現場検索
        Me.Focus()

        ' The splash screen is asked to close only after all tabs exist, and before the update
        ' check and window sizing.
        SplashForm.AskToClose()

        'バージョンチェック
        If us.更新通知 Then
            Dim today As DateTime = Date.Now
            Dim d As DateTime
            ' If the stored date cannot be parsed, d stays at DateTime.MinValue, so the difference
            ' is huge and the notification timer is always started.
            DateTime.TryParse(us.更新最終確認日, d)
            Dim diff As TimeSpan = today.Subtract(d)
            ' For example, with an interval of 7 and a last check 10 days ago, 10 > 7, so the
            ' timer is enabled and today is stored as the new check date.
            If diff.Days > us.更新通知間隔 Then
                tim_更新通知.Enabled = True
                us.更新最終確認日 = today.ToString("yyyy/MM/dd")
            End If
        End If

        ' Marks startup as finished before the window size and state are applied and before any
        ' file or listing is loaded.
        m_loadingApp = False

        'ウィンドウサイズ
        Dim clientArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' The saved width and height are each clamped to the primary screen's working area, so a
        ' size saved on a larger monitor still fits.
        If us.Width > clientArea.Width Then
            Me.Width = clientArea.Width
        Else
            Me.Width = us.Width
        End If
        If us.Height > clientArea.Height Then
            Me.Height = clientArea.Height
        Else
            Me.Height = us.Height
        End If
        ' Only Normal and Maximized are restored; a saved Minimized state is ignored and the form
        ' keeps its current state.
        If us.WindowState = FormWindowState.Normal Then
            Me.WindowState = us.WindowState
        ElseIf us.WindowState = FormWindowState.Maximized Then
            Me.WindowState = us.WindowState
        End If


        '初起動時はマニュアル開く
        If App.IsFirstBoot Then
            rbtn_チュートリアル_Click(Nothing, Nothing)
        End If

        memoryMarginCheck()

        ' The arguments are joined with single spaces, so an unquoted path split at its spaces is
        ' rebuilt; for example "C:\My" and "Data\a.ext" become "C:\My Data\a.ext".
        If My.Application.CommandLineArgs.Count > 0 Then
            Dim filePath As String = ""
            For Each s As String In My.Application.CommandLineArgs
                If filePath.Trim <> "" Then filePath &= " "
                filePath &= s
            Next

            Dim fileNameNoExt As String = Path.GetFileNameWithoutExtension(filePath)

            ' Path.GetExtension includes the leading dot, so FileExtensionEMDAT is matched
            ' together with its dot; any other extension falls through to the optional startup
            ' listing.
            Select Case Path.GetExtension(filePath)
                Case FileExtensionEMDAT
                    scanAndRep_CF新タッチパネルデータ(sht_新タッチパネル_読込, sht_新タッチパネル_保存, filePath, fileNameNoExt)
                    ' After the file is scanned into the new touch panel sheets, the tab at index
                    ' 2 is shown, and Exit Sub skips the startup search listing.
                    dtbc_Main.SelectedIndex = 2
                    Exit Sub
            End Select
        End If
        ' When enabled, startup runs the site search with the current filter controls, just as a
        ' click on the search button would.
        If us.起動時にリストアップ Then
            btn_現場検索_検索_Click(sender, e)
        End If

    End Sub

    Private Sub timer_Watch_Tick( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs _
            ) Handles timer_Watch.Tick
        ' One Date.Now value feeds both labels, so the date and time shown always come from the
        ' same moment.
        Dim d As DateTime = Date.Now
        stlbl_日付.Text = d.ToShortDateString
        stlbl_時刻.Text = d.ToShortTimeString
    End Sub

#End Region

#Region " 現場検索 "

    Private Sub btn_現場検索_住所_Click( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs _
            ) Handles btn_現場検索_住所.Click
        ' The button's right-top corner is given in the panel's client coordinates and converted
        ' to screen coordinates, so the address picker opens beside the button.
        Dim p As Point = New Point(btn_現場検索_住所.Right, btn_現場検索_住所.Top)
        p = pnl_現場検索.PointToScreen(p)
        AddressForm.StartPosition = FormStartPosition.Manual
        AddressForm.Left = p.X
        AddressForm.Top = p.Y
        If AddressForm.ShowDialog() = DialogResult.OK Then
            txt_現場検索_住所.Text = AddressForm.SelectedText
        End If
    End Sub

    Private Sub btn_現場検索_検索_Click( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs _
            ) Handles btn_現場検索_検索.Click
        ' The form is disabled and shows a wait cursor while the query runs, which blocks a second
        ' search from starting before the first ends.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim mess As ResMessage = ResMessage.GetObject
        Dim dm As DataMediator = DataMediator.GetObject

        ' Every filter starts as an empty string, which is what the loader receives when "all" is
        ' checked; the folder number is never filled here.
        Dim paramFolderNo As String = ""
        Dim paramFieldName As String = ""
        Dim paramAddress As String = ""
        Dim paramStartDate As String = ""
        Dim paramEndDate As String = ""
        Dim paramAssignee As String = ""
        Dim paramCategory As String = ""
        Dim paramRemark As String = ""

        If Not rdo_現場検索_全て.Checked Then
            ' A date is sent as a "yyyy/MM/dd" filter only if it is later than App.InvalidateDate;
            ' otherwise that bound stays empty.
            If txt_現場検索_施工開始日.Date > App.InvalidateDate Then
                paramStartDate = txt_現場検索_施工開始日.Date.ToString("yyyy/MM/dd")
            End If
            If txt_現場検索_施工終了日.Date > App.InvalidateDate Then
                paramEndDate = txt_現場検索_施工終了日.Date.ToString("yyyy/MM/dd")
            End If
            paramFieldName = txt_現場検索_現場名.Text.Trim
            paramAddress = txt_現場検索_住所.Text.Trim
            paramAssignee = cbo_現場検索_担当者名.Text.Trim
            paramCategory = cbo_現場検索_機種名.Text.Trim
            paramRemark = txt_現場検索_備考.Text.Trim
        End If

        Dim fields As List(Of Field) = dm.LoadFields_AnyPattern(-1, paramFolderNo, _
                                                                paramFieldName, paramAddress, _
                                                                paramStartDate, paramEndDate, _
                                                                paramAssignee, paramCategory, paramRemark)
        ' If the loader returns Nothing, the list and the status message stay as they were; an
        ' empty list still redraws and reports a count of 0.
        If Not fields Is Nothing Then
            represent_現場一覧(fields)
            stlbl_メッセージ.Text = String.Format(mess.GetMessage("現場検索_結果"), fields.Count)
        End If

        Me.Cursor = Cursors.Default
        Me.Enabled = True

        ' Runs after the form is enabled again, on the freshly filled site list sheet.
        ElCommon.EscapeScrollbarBug(sht_現場一覧)
    End Sub

#End Region

#Region " 施工データメイン連携（杭一覧シート） "

    ''' <summary>
    ''' Moves the pile list to the next visible row after the first selected block and loads that
    ''' pile into the open pile form; past the last row it wraps to row 0 after a message.
    ''' </summary>
    Private Sub onDownButtonDown_施工データメイン(ByVal f As PileForm)
        Dim blocks() As Range = sht_杭一覧.GetBlocks()
        If blocks.Length > 0 Then
            Dim mess As ResMessage = ResMessage.GetObject
            Dim dm As DataMediator = DataMediator.GetObject

            Dim seekRow As Integer = -1
            ' Hidden rows are skipped; if no visible row follows, the loop ends with seekRow equal
            ' to MaxRows, which selects the wrap-around branch.
            For seekRow = blocks(0).TopRow + 1 To sht_杭一覧.MaxRows - 1
                If sht_杭一覧.Rows(seekRow).Hidden = False Then Exit For
            Next seekRow
            If seekRow <= sht_杭一覧.MaxRows - 1 Then
                sht_杭一覧.ActivePosition = New Position(0, seekRow)
                ' Each row's Tag holds its Pile, which is the key for every load call below.
                Dim selPile As Pile = sht_杭一覧.Rows(sht_杭一覧.ActivePosition.Row).Tag
                Dim lExRes As List(Of ExecutionResult) = dm.LoadExecutionResults(selPile)
                Dim lSecDat As List(Of SectionData) = dm.LoadSectionData(selPile)
                Dim lClsDat As List(Of ClassData) = dm.LoadClassData(selPile)
                Dim lClsSet As List(Of ClassSetting) = dm.LoadClassSetting(selPile)
                Dim lAutoCol As List(Of AutoOperationColumnar) = dm.LoadAutoOperationColumnar(selPile)
                Dim lstMultilayer As List(Of MultilayerData) = dm.LoadMultilayerData(selPile)
                ' The form is updated only when the pile has at least one execution result;
                ' otherwise the selection moves but the form keeps its previous data.
                If Not lExRes Is Nothing AndAlso lExRes.Count > 0 Then
                    Dim secDat As New SectionData
                    ' Only the first section data and the first auto operation record are passed
                    ' on; an empty or missing list passes Nothing instead.
                    If lSecDat Is Nothing OrElse lSecDat.Count = 0 Then
                        secDat = Nothing
                    Else
                        secDat = lSecDat(0)
                    End If
                    Dim autCol As New AutoOperationColumnar
                    If lAutoCol Is Nothing OrElse lAutoCol.Count = 0 Then
                        autCol = Nothing
                    Else
                        autCol = lAutoCol(0)
                    End If
                    f.AttachData(selPile, lExRes, secDat, lClsDat, lClsSet, autCol, lstMultilayer)
                End If
            Else
                ExtMessageBox.Show(mess.GetMessage("グラフ_次データなし"), , MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Wrapping selects row 0 whether or not that row is hidden, then loads it the same
                ' way as the branch above.
                sht_杭一覧.ActivePosition = New Position(0, 0)
                Dim selPile As Pile = sht_杭一覧.Rows(sht_杭一覧.ActivePosition.Row).Tag
                Dim lExRes As List(Of ExecutionResult) = dm.LoadExecutionResults(selPile)
                Dim lSecDat As List(Of SectionData) = dm.LoadSectionData(selPile)
                Dim lClsDat As List(Of ClassData) = dm.LoadClassData(selPile)
                Dim lClsSet As List(Of ClassSetting) = dm.LoadClassSetting(selPile)
                Dim lAutoCol As List(Of AutoOperationColumnar) = dm.LoadAutoOperationColumnar(selPile)
                Dim lstMultilayer As List(Of MultilayerData) = dm.LoadMultilayerData(selPile)
                If Not lExRes Is Nothing AndAlso lExRes.Count > 0 Then
                    Dim secDat As New SectionData
                    If lSecDat Is Nothing OrElse lSecDat.Count = 0 Then
                        secDat = Nothing
                    Else
                        secDat = lSecDat(0)
                    End If
                    Dim autCol As New AutoOperationColumnar
                    If lAutoCol Is Nothing OrElse lAutoCol.Count = 0 Then
                        autCol = Nothing
                    Else
                        autCol = lAutoCol(0)
                    End If
                    f.AttachData(selPile, lExRes, secDat, lClsDat, lClsSet, autCol, lstMultilayer)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the down handler: it searches upward from the row above the first selected block
    ''' and wraps to the last row after a message.
    ''' </summary>
    Private Sub onUpButtonDown_施工データメイン(ByVal f As PileForm)
        Dim blocks() As Range = sht_杭一覧.GetBlocks()
        If blocks.Length > 0 Then
            Dim mess As ResMessage = ResMessage.GetObject
            Dim dm As DataMediator = DataMediator.GetObject

            Dim seekRow As Integer = -1
            ' If no visible row lies above, the loop ends with seekRow at -1, which selects the
            ' wrap-around branch.
            For seekRow = blocks(0).TopRow - 1 To 0 Step -1
                If sht_杭一覧.Rows(seekRow).Hidden = False Then Exit For
            Next seekRow
            If seekRow >= 0 Then
                sht_杭一覧.ActivePosition = New Position(0, seekRow)
                Dim selPile As Pile = sht_杭一覧.Rows(sht_杭一覧.ActivePosition.Row).Tag
                Dim lExRes As List(Of ExecutionResult) = dm.LoadExecutionResults(selPile)
                Dim lSecDat As List(Of SectionData) = dm.LoadSectionData(selPile)
                Dim lClsDat As List(Of ClassData) = dm.LoadClassData(selPile)
                Dim lClsSet As List(Of ClassSetting) = dm.LoadClassSetting(selPile)
                Dim lAutoCol As List(Of AutoOperationColumnar) = dm.LoadAutoOperationColumnar(selPile)
                Dim lstMultilayer As List(Of MultilayerData) = dm.LoadMultilayerData(selPile)
                If Not lExRes Is Nothing AndAlso lExRes.Count > 0 Then
                    Dim secDat As New SectionData
                    If lSecDat Is Nothing OrElse lSecDat.Count = 0 Then
                        secDat = Nothing
                    Else
                        secDat = lSecDat(0)
                    End If
                    Dim autCol As New AutoOperationColumnar
                    If lAutoCol Is Nothing OrElse lAutoCol.Count = 0 Then
                        autCol = Nothing
                    Else
                        autCol = lAutoCol(0)
                    End If
                    f.AttachData(selPile, lExRes, secDat, lClsDat, lClsSet, autCol, lstMultilayer)
                End If
            Else
                TELVOTOR.LanriVik.Control.ExtMessageBox.Show(mess.GetMessage("グラフ_前データなし"), , MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Wrapping selects the last row, MaxRows - 1, and loads its pile the same way as
                ' above.
                sht_杭一覧.ActivePosition = New Position(0, sht_杭一覧.MaxRows - 1)
                Dim selPile As Pile = sht_杭一覧.Rows(sht_杭一覧.ActivePosition.Row).Tag
                Dim lExRes As List(Of ExecutionResult) = dm.LoadExecutionResults(selPile)
                Dim lSecDat As List(Of SectionData) = dm.LoadSectionData(selPile)
                Dim lClsDat As List(Of ClassData) = dm.LoadClassData(selPile)
                Dim lClsSet As List(Of ClassSetting) = dm.LoadClassSetting(selPile)
                Dim lAutoCol As List(Of AutoOperationColumnar) = dm.LoadAutoOperationColumnar(selPile)
                Dim lstMultilayer As List(Of MultilayerData) = dm.LoadMultilayerData(selPile)
                If Not lExRes Is Nothing AndAlso lExRes.Count > 0 Then
                    Dim secDat As New SectionData
                    If lSecDat Is Nothing OrElse lSecDat.Count = 0 Then
                        secDat = Nothing
                    Else
                        secDat = lSecDat(0)
                    End If
                    Dim autCol As New AutoOperationColumnar
                    If lAutoCol Is Nothing OrElse lAutoCol.Count = 0 Then
                        autCol = Nothing
                    Else
                        autCol = lAutoCol(0)
                    End If
                    f.AttachData(selPile, lExRes, secDat, lClsDat, lClsSet, autCol, lstMultilayer)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the pile form closes, the pile list is searched again only if a save happened while it
    ''' was open.
    ''' </summary>
    Private Sub onCloseWindow_施工データメイン(ByVal frm As PileForm)
        If m_杭一覧.更新必要 Then
            btn_杭一覧_検索_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub onSaveDone_施工データメイン()
        ' Sets the flag that the close handler checks, so that several saves lead to one refresh
        ' when the window closes.
        m_杭一覧.更新必要 = True
    End Sub

#End Region

#Region " 杭一覧 "

    Private Sub btn_杭一覧_現場データ削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_現場データ削除.Click
        ' Works only when the pile list tab has a site loaded; otherwise the click does nothing.
        If Not m_杭一覧.現場 Is Nothing Then
            Dim mess As ResMessage = ResMessage.GetObject
            Dim dm As DataMediator = DataMediator.GetObject

            If ExtMessageBox.Show(mess.GetMessage("杭一覧_現場データ削除確認"), , MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim ls As New List(Of Field)
                ls.Add(m_杭一覧.現場)
                ' The site is deleted through the mediator first; the sheets change only if that
                ' delete reports success.
                If dm.DeleteFields(ls, Nothing) Then
                    ' The matching row is found by 現場ID rather than by object identity, and only
                    ' the first match is removed.
                    For i As Integer = 0 To sht_現場一覧.MaxRows - 1
                        Dim rowField As Field = sht_現場一覧.Rows(i).Tag
                        If rowField.現場ID = m_杭一覧.現場.現場ID Then
                            sht_現場一覧.RemoveRow(i, 1)
                            ' RemoveRow is paired with a manual MaxRows decrement, so the row
                            ' count keeps matching the rows that remain.
                            sht_現場一覧.MaxRows -= 1
                            Exit For
                        End If
                    Next i

                    ' The pile list tab is reset, since its site no longer exists, and the view
                    ' returns to site search.
                    initializeTab_杭一覧()
                    dtbc_Main.SelectedTab = dtab_現場検索
                End If
            End If

        End If
    End Sub

    Private Sub btn_杭一覧_杭一覧行削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_杭一覧行削除.Click, btn_杭一覧_杭一覧行削除2.Click
        ' Row -1 means nothing is active, in which case no confirmation is shown.
        If sht_杭一覧.ActivePosition.Row <> -1 Then
            If ExtMessageBox.Show(ResMessage.GetObject().GetMessage("杭一覧_杭データ削除確認"), , MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim blocks() As Range = sht_杭一覧.GetBlocks()
                If blocks.Length > 0 Then
                    ' Redraw is off during the bulk removal and turned back on once both passes
                    ' are done.
                    sht_杭一覧.Redraw = False

                    Dim ls As New List(Of Pile)

                    ' Blocks are walked from last to first and rows from bottom to top, so
                    ' removing a row never shifts the indices of rows still to be removed.
                    For idx As Integer = blocks.Length - 1 To 0 Step -1
                        For i As Integer = blocks(idx).BottomRow To blocks(idx).TopRow Step -1
                            Dim delPile As Pile = sht_杭一覧.Rows(i).Tag
                            ' Deletion is only recorded here; each removed pile goes into 削除した杭,
                            ' and the database changes only when the list is saved.
                            m_杭一覧.削除した杭.Add(delPile)
                            ls.Add(delPile)
                            sht_杭一覧.RemoveRow(i, 1)
                            sht_杭一覧.MaxRows -= 1
                        Next i
                    Next

                    ' The second pass also removes any row whose pile is the PileLinked of a
                    ' deleted pile, compared by reference, so a pile and its linked partner are
                    ' removed together.
                    For i As Integer = sht_杭一覧.MaxRows - 1 To 0 Step -1
                        For Each deleted As Pile In ls
                            Dim src As Pile = sht_杭一覧.Rows(i).Tag
                            If src Is deleted.PileLinked Then
                                m_杭一覧.削除した杭.Add(src)
                                sht_杭一覧.RemoveRow(i, 1)
                                sht_杭一覧.MaxRows -= 1
                                ' After one match the row is gone, so the inner loop stops rather
                                ' than reading the Tag of a row that has moved.
                                Exit For
                            End If
                        Next
                    Next

                    sht_杭一覧.Redraw = True

                    ' Saving and undo become available because the sheet now differs from the
                    ' database.
                    btn_杭一覧_保存.Enabled = True
                    btn_杭一覧_元に戻す.Enabled = True
                    showHelpInWhatYouNeedToSave_杭一覧()

                End If
            End If
        End If
    End Sub

#End Region

#Region " CF柱状"

    Private Sub btn_CF柱状_住所_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_住所.Click
        Me.Cursor = Cursors.WaitCursor
        ' Same placement rule as the site search address button, measured from the CF columnar
        ' panel, with a wait cursor while the dialog is open.
        Dim p As Point = New Point(btn_CF柱状_住所.Right, btn_CF柱状_住所.Top)
        p = pnl_CF柱状.PointToScreen(p)
        AddressForm.StartPosition = FormStartPosition.Manual
        AddressForm.Left = p.X
        AddressForm.Top = p.Y
        If AddressForm.ShowDialog() = DialogResult.OK Then
            txt_CF柱状_住所.Text = AddressForm.SelectedText
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_CF柱状_読込先_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_読込先.Click
        Dim f As New CFSelectSourceForm
        ' Once a new source is confirmed, the display button handler reloads the sheet from it.
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            btn_CF柱状_表示_Click(Nothing, Nothing)
        End If
    End Sub

#Region " 保存 "
    ''' <summary>
    ''' Validates before the DB save: the site number is required, the save sheet must have rows,
    ''' and a new site may not reuse an existing site number.
    ''' </summary>
    Private Function saveCheck_CF柱状() As Boolean
        Dim mess As ResMessage = ResMessage.GetObject()

        If txt_CF柱状_現場No.Text.Trim.Length = 0 Then
            ExtMessageBox.Show(mess.GetMessage("柱状_現場Noなし"), , MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_CF柱状_現場No.Select()
            Return False
        End If

        If sht_CF柱状_保存.MaxRows = 0 Then
            ExtMessageBox.Show(mess.GetMessage("柱状_保存データなし"), , MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim lstFields As List(Of Field)
        ' The duplicate check runs only for a new site; when a site is already attached, rows are
        ' appended to it under its existing number.
        If m_CF柱状.現場 Is Nothing Then
            If txt_CF柱状_現場No.Text.Trim.Length > 0 Then
                'データあり＝追記のとき、現場No重複チェックをスキップ
                lstFields = DataMediator.GetObject.LoadFields_現場No(txt_CF柱状_現場No.Text.Trim)
                ' A duplicate number returns False with an information message and moves focus
                ' back to the number field.
                If Not lstFields Is Nothing AndAlso lstFields.Count > 0 Then
                    ExtMessageBox.Show(mess.GetMessage("柱状_同一現場No"), , MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txt_CF柱状_現場No.Select()
                    Return False
                End If
            End If
        End If

        Return True
    End Function

    Private Sub btn_CF柱状_DB保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_DB保存.Click
        ' Stops here if validation fails; the check has already shown its message.
        If Not saveCheck_CF柱状() Then Return

        Dim mess As ResMessage = ResMessage.GetObject()

        ' A missing site means a new site is created from the form fields; otherwise rows are
        ' appended to m_CF柱状.現場.
        If m_CF柱状.現場 Is Nothing Then
            ' Button2 makes No the default, so pressing Enter does not save by mistake.
            If ExtMessageBox.Show( _
                        mess.GetMessage("柱状_保存確認_新規"), _
                        , _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2 _
                    ) = Windows.Forms.DialogResult.No Then Return

            If save_柱状_新規( _
                        cbo_CF柱状_担当者名, cbo_CF柱状_機種名, txt_CF柱状_現場No, txt_CF柱状_現場名, txt_CF柱状_住所, txt_CF柱状_施工開始日, txt_CF柱状_施工終了日, _
                        txt_CF柱状_セメント比重.Value, txt_CF柱状_配合比.Value, nud_CF柱状_羽根枚数.Value, txt_CF柱状_備考, _
                        sht_CF柱状_保存, True _
                    ) Then
                ' The CF columnar tab is reset only after a successful save; on failure the
                ' entered values are kept.
                initializeTab_CFカード読込柱状()
            End If
        Else
            If ExtMessageBox.Show( _
                        mess.GetMessage("柱状_保存確認_追記"), _
                        , _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2 _
                    ) = Windows.Forms.DialogResult.No Then Return

            ' Appending passes only the existing site and the save sheet; the header fields on the
            ' tab are not used.
            If save_柱状_追記(m_CF柱状.現場, sht_CF柱状_保存, True) Then
                initializeTab_CFカード読込柱状()
            End If
        End If
    End Sub

#End Region

#End Region

#Region " 新タッチパネル"

#End Region

End Class
