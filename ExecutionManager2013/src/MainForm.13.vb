Option Strict On
Option Explicit On
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR
Imports ExecutionManager
Imports TELVOTOR.Constants
Imports TELVOTOR.My.Resources
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Printing
Imports TELVOTOR.LanriVik.Common.ElTabelle

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "メモリーカード読込(鋼管) - ナビゲーション"
    ''' <summary>
    ''' Saves the rows on the save sheet to the database. Validation runs first, then a Yes/No
    ''' confirmation, then loadRest_メモリ, and only then the write. Whether m_メモリ鋼管.現場 is Nothing
    ''' decides two things together: which confirmation text is shown, and whether save_鋼管_新規 or
    ''' save_鋼管_追記 runs. The two branches must therefore stay consistent.
    ''' </summary>
    Private Sub btn_メモリ鋼管_DB保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_メモリ鋼管_DB保存.Click

        ' When saveCheck_メモリ鋼管 reports a problem, the handler stops before any dialog appears and
        ' nothing is written.
        If Not saveCheck_メモリ鋼管() Then
            Return
        End If

        UserSetting.GetObject(True)
        Dim res_msg As ResMessage = ResMessage.GetObject
        ' With no site loaded the data goes to a new site; otherwise it is appended to the loaded
        ' one. Button2 is the default, so pressing Enter on either prompt answers No and cancels
        ' the save.
        If m_メモリ鋼管.現場 Is Nothing Then
            If ExtMessageBox.Show(res_msg.GetMessage("鋼管_保存確認_新規"), vbNullString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Return
            End If
        Else
            If ExtMessageBox.Show(res_msg.GetMessage("鋼管_保存確認_追記"), vbNullString, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        ' loadRest_メモリ works on the save sheet and must succeed before either save call. A False
        ' result aborts the whole save, so the database is left untouched.
        If Not loadRest_メモリ(Me.sht_メモリ鋼管_保存) Then
            Return
        Else
            If m_メモリ鋼管.現場 Is Nothing Then
                ' The header values come straight from the form controls. The cement gravity and
                ' mix ratio are converted with CSng and the blade count with CInt. The tab is
                ' reinitialized only when the save reports success, so a failed save leaves the
                ' sheets as they were for another attempt.
                If save_鋼管_新規(Me.cbo_メモリ鋼管_担当者名, Me.cbo_メモリ鋼管_機種名, Me.txt_メモリ鋼管_現場No, Me.txt_メモリ鋼管_現場名, Me.txt_メモリ鋼管_住所, Me.txt_メモリ鋼管_施工開始日, Me.txt_メモリ鋼管_施工終了日, _
                                  CSng(Me.txt_メモリ鋼管_セメント比重.Value), CSng(Me.txt_メモリ鋼管_配合比.Value), CInt(Me.nud_メモリ鋼管_羽根枚数.Value), Me.txt_メモリ鋼管_備考, Me.sht_メモリ鋼管_保存, False) Then
                    initializeTab_メモリカード読込鋼管()
                End If
            Else
                ' The append path needs only the already loaded site and the save sheet, because
                ' the header fields belong to that existing site.
                If save_鋼管_追記(m_メモリ鋼管.現場, Me.sht_メモリ鋼管_保存, False) Then
                    initializeTab_メモリカード読込鋼管()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A confirmation is asked only when either the read sheet or the save sheet holds rows. With
    ''' both empty, the tab is reset without a prompt.
    ''' </summary>
    Private Sub btn_メモリ鋼管_クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_メモリ鋼管_クリア.Click
        If Me.sht_メモリ鋼管_読込.MaxRows > 0 Or Me.sht_メモリ鋼管_保存.MaxRows > 0 Then
            If ExtMessageBox.Show(ResMessage.GetObject.GetMessage("鋼管_クリア確認"), vbNullString, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Return
            End If
        End If
        ' Calling the tab Enter handler directly refills the site number with the next free one
        ' after the reset. It does nothing if the site number box is disabled.
        initializeTab_メモリカード読込鋼管()

        '新しいデータの追加を行う
        dtbc_鋼管_RS232メモリーカード読込_Enter(Nothing, Nothing)

    End Sub

    Private Sub btn_メモリ鋼管_並べ替え_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_メモリ鋼管_並べ替え.Click
        ' Cancelling the sort dialog leaves both sheets and the stored settings unchanged.
        If m_メモリ鋼管.並替画面.ShowDialog() <> DialogResult.OK Then Return

        ' Both sheets are sorted with the same keys, so rows moved between them keep a matching
        ' order.
        m_メモリ鋼管.並替画面.Sort(Me.sht_メモリ鋼管_読込)
        m_メモリ鋼管.並替画面.Sort(Me.sht_メモリ鋼管_保存)
        ' The three key names and their ascending flags are written into the user settings after
        ' sorting, so the same order can be restored later.
        Dim setting As UserSetting = UserSetting.GetObject(True)
        setting.並び_メモリ鋼管1 = m_メモリ鋼管.並替画面.cbo_キー1.Text
        setting.並び_メモリ鋼管2 = m_メモリ鋼管.並替画面.cbo_キー2.Text
        setting.並び_メモリ鋼管3 = m_メモリ鋼管.並替画面.cbo_キー3.Text
        setting.昇降_メモリ鋼管1 = m_メモリ鋼管.並替画面.rdo_昇順1.Checked
        setting.昇降_メモリ鋼管2 = m_メモリ鋼管.並替画面.rdo_昇順2.Checked
        setting.昇降_メモリ鋼管3 = m_メモリ鋼管.並替画面.rdo_昇順3.Checked
    End Sub

    Private Sub btn_メモリ鋼管_検索_Click(sender As System.Object, e As System.EventArgs) Handles btn_メモリ鋼管_検索.Click

        ' A blank or whitespace-only site number does nothing; the search uses the trimmed text.
        If Me.txt_メモリ鋼管_現場No.Text.Trim.Length <= 0 Then Exit Sub
        Dim res_msg As ResMessage = ResMessage.GetObject
        Dim data_mediator As DataMediator = DataMediator.GetObject
        ' The form is disabled and shows a wait cursor during the lookup. It is re-enabled after
        ' either result.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Dim fields As List(Of Field) = data_mediator.LoadFields_現場No(Me.txt_メモリ鋼管_現場No.Text.Trim)
        ' A Nothing result shows no message. An empty list shows the 柱状_未登録 message. When several
        ' sites match, only the first one in the list is shown.
        If (Not fields Is Nothing) Then
            If fields.Count > 0 Then
                Me.represent_メモリ鋼管(fields.Item(0))
            Else
                ExtMessageBox.Show(res_msg.GetMessage("柱状_未登録"))
            End If
        End If
        Me.Cursor = Cursors.Default
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Each of the four row-moving handlers delegates to a shared helper with the read and save
    ''' sheets and False. Afterwards it enables the database save button only while the save sheet
    ''' has at least one row.
    ''' </summary>
    Private Sub btn_メモリ鋼管_追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_メモリ鋼管_追加.Click

        add_保存シート(Me.sht_メモリ鋼管_読込, Me.sht_メモリ鋼管_保存, False)
        btn_メモリ鋼管_DB保存.Enabled = sht_メモリ鋼管_保存.MaxRows > 0

    End Sub

    Private Sub btn_メモリ鋼管_全追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_メモリ鋼管_全追加.Click

        ' Moves every row instead of only the selected ones; the save button rule is the same as
        ' above.
        addAll_保存シート(Me.sht_メモリ鋼管_読込, Me.sht_メモリ鋼管_保存, False)
        btn_メモリ鋼管_DB保存.Enabled = sht_メモリ鋼管_保存.MaxRows > 0

    End Sub

    Private Sub btn_メモリ鋼管_削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_メモリ鋼管_削除.Click

        ' Removes the selected rows from the save sheet through del_保存シート; if the save sheet ends
        ' up empty, saving is disabled.
        del_保存シート(Me.sht_メモリ鋼管_読込, Me.sht_メモリ鋼管_保存, False)
        btn_メモリ鋼管_DB保存.Enabled = sht_メモリ鋼管_保存.MaxRows > 0

    End Sub

    Private Sub btn_メモリ鋼管_全削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_メモリ鋼管_全削除.Click

        ' Clearing everything from the save sheet always leaves MaxRows at 0 here, so the save
        ' button ends up disabled.
        delAll_保存シート(Me.sht_メモリ鋼管_読込, Me.sht_メモリ鋼管_保存, False)
        btn_メモリ鋼管_DB保存.Enabled = sht_メモリ鋼管_保存.MaxRows > 0

    End Sub
#End Region


#Region "メモリーカード読込タブ - コントロール"
#Region "柱状"
    Private Sub dtbc_柱状_RS232メモリーカード読込_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtbc_柱状_RS232メモリーカード読込.Enter
        ' The next site number is filled in only while the site number box is enabled. When it is
        ' disabled, the current text is kept untouched.
        If Not Me.txt_メモリ柱状_現場No.Enabled Then
            Return
        End If

        Dim data_mediator As DataMediator = DataMediator.GetObject
        ' GetNextFieldNo supplies the number written into the site number box each time the tab is
        ' entered with the box enabled.
        Me.txt_メモリ柱状_現場No.Text = data_mediator.GetNextFieldNo

    End Sub
#End Region

#Region "鋼管"
    Private Sub dtbc_鋼管_RS232メモリーカード読込_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtbc_鋼管_RS232メモリーカード読込.Enter
        If Not Me.txt_メモリ鋼管_現場No.Enabled Then
            Return
        End If
        Dim data_mediator As DataMediator = DataMediator.GetObject
        Me.txt_メモリ鋼管_現場No.Text = data_mediator.GetNextFieldNo

    End Sub
#End Region
#End Region

#Region "コンテキストメニュー"
    ''' <summary>
    ''' When the selection is exactly one block of whole rows, the copy-option dialog decides
    ''' whether the header is included. The checkbox value is inverted before it is passed to Copy.
    ''' Any other selection copies with True and no dialog. Exceptions are shown as an error box, so
    ''' the cursor reset after the Try always runs.
    ''' </summary>
    Private Sub mnu_メモリ柱状_保存先_コピー_Click(sender As System.Object, e As System.EventArgs) Handles mnu_メモリ柱状_保存先_コピー.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim aBk_nc2() As Range = sht_メモリ柱状_保存.GetBlocks(BlocksType.Selection)
            If aBk_nc2.Length = 1 AndAlso aBk_nc2(0).RangeStyle = RangeStyle.RowRange Then
                If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    SpreadEmulate.Copy(sht_メモリ柱状_保存, Not CopyOptionForm.chk_withHeader.Checked, False)
                End If
            Else
                SpreadEmulate.Copy(sht_メモリ柱状_保存, True, False)
            End If
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same copy logic as the other three copy handlers, applied to the 鋼管 read sheet.
    ''' </summary>
    Private Sub mnu_メモリ鋼管_読込先_コピー_Click(sender As System.Object, e As System.EventArgs) Handles mnu_メモリ鋼管_読込先_コピー.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim aBk_nc2() As Range = sht_メモリ鋼管_読込.GetBlocks(BlocksType.Selection)
            If aBk_nc2.Length = 1 AndAlso aBk_nc2(0).RangeStyle = RangeStyle.RowRange Then
                If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    SpreadEmulate.Copy(sht_メモリ鋼管_読込, Not CopyOptionForm.chk_withHeader.Checked, False)
                End If
            Else
                SpreadEmulate.Copy(sht_メモリ鋼管_読込, True, False)
            End If
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same copy logic, applied to the 柱状 read sheet.
    ''' </summary>
    Private Sub mnu_メモリ柱状_読込先_コピー_Click(sender As System.Object, e As System.EventArgs) Handles mnu_メモリ柱状_読込先_コピー.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim aBk_nc2() As Range = sht_メモリ柱状_読込.GetBlocks(BlocksType.Selection)
            If aBk_nc2.Length = 1 AndAlso aBk_nc2(0).RangeStyle = RangeStyle.RowRange Then
                If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    SpreadEmulate.Copy(sht_メモリ柱状_読込, Not CopyOptionForm.chk_withHeader.Checked, False)
                End If
            Else
                SpreadEmulate.Copy(sht_メモリ柱状_読込, True, False)
            End If
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same copy logic, applied to the 鋼管 save sheet.
    ''' </summary>
    Private Sub mnu_メモリ鋼管_保存先_コピー_Click(sender As System.Object, e As System.EventArgs) Handles mnu_メモリ鋼管_保存先_コピー.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim aBk_nc2() As Range = sht_メモリ鋼管_保存.GetBlocks(BlocksType.Selection)
            If aBk_nc2.Length = 1 AndAlso aBk_nc2(0).RangeStyle = RangeStyle.RowRange Then
                If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    SpreadEmulate.Copy(sht_メモリ鋼管_保存, Not CopyOptionForm.chk_withHeader.Checked, False)
                End If
            Else
                SpreadEmulate.Copy(sht_メモリ鋼管_保存, True, False)
            End If
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub
#End Region

#Region "制御ボタン類"

    Private Sub txt_メモリ柱状_現場No_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txt_メモリ柱状_現場No.KeyDown
        ' The Down and Up arrows move focus forward or backward through m_focusManager. Marking
        ' the key handled stops the text box from processing it as well.
        If e.KeyCode = Keys.Down Then
            m_focusManager.ProcessTabKey(DirectCast(sender, Control), True)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            m_focusManager.ProcessTabKey(DirectCast(sender, Control), False)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            btn_メモリ柱状_検索_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txt_メモリ鋼管_現場No_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txt_メモリ鋼管_現場No.KeyDown
        If e.KeyCode = Keys.Down Then
            m_focusManager.ProcessTabKey(DirectCast(sender, Control), True)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            m_focusManager.ProcessTabKey(DirectCast(sender, Control), False)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            btn_メモリ鋼管_検索_Click(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "住所ボタン"
    Private Sub btn_メモリ鋼管_住所_Click(sender As Object, e As System.EventArgs) Handles btn_メモリ鋼管_住所.Click
        Me.Cursor = Cursors.WaitCursor
        ' The dialog's top-left corner is placed at the button's top-right corner. The Right/Top
        ' values are converted to screen coordinates through pnl_メモリ鋼管 because the dialog is
        ' positioned in screen coordinates.
        Dim pos As Point = New Point(Me.btn_メモリ鋼管_住所.Right, Me.btn_メモリ鋼管_住所.Top)
        pos = Me.pnl_メモリ鋼管.PointToScreen(pos)
        AddressForm.StartPosition = FormStartPosition.Manual
        AddressForm.Left = pos.X
        AddressForm.Top = pos.Y
        ' The address text box changes only when the dialog returns OK.
        If AddressForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.txt_メモリ鋼管_住所.Text = AddressForm.SelectedText
        End If
        Me.Cursor = Cursors.Default
    End Sub
#End Region

    Private Sub btn_メモリ鋼管_エラー一覧_Click(sender As Object, e As System.EventArgs) Handles btn_メモリ鋼管_エラー一覧.Click
        ' Shows the errors held in m_メモリ鋼管.エラー in a modal list.
        Dim frm As New NC2ErrorsList(m_メモリ鋼管.エラー)
        frm.ShowDialog()
    End Sub

    Private Sub btn_杭一覧_XL_Click(sender As System.Object, e As System.EventArgs) Handles btn_杭一覧_XL.Click
        ' Nothing happens until a site is loaded into the pile list. The site also supplies the
        ' default file name, built by GenFilePath with a .txt extension.
        If m_杭一覧.現場 Is Nothing Then Return

        Dim sfd As SaveFileDialog = WindowUtil.CreateTXTSaveDialog
        sfd.FileName = m_杭一覧.現場.GenFilePath("", ".txt")
        If sfd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            ' Each pile is wrapped in a PileAndResults. The three Load…2 calls then fill that same
            ' list in order: execution results, section data, class data.
            Dim pnrs As New List(Of PileAndResults)
            Dim data_mediator As DataMediator = DataMediator.GetObject
            Dim res_msg As ResMessage = ResMessage.GetObject
            Dim piles As List(Of Pile) = data_mediator.LoadPiles(m_杭一覧.現場)
            If (Not piles Is Nothing) Then
                ' The progress form tracks these four stages; its third argument goes from 0 to 3
                ' as each stage is reached. DoEvents lets it repaint while the main form is
                ' disabled.
                ProgressForm.SetValue(0, 4, 0)
                ProgressForm.Show()
                Dim cnt As Integer = 0
                For Each each_pile As Pile In piles
                    cnt += 1
                    Dim pnr As New PileAndResults
                    pnr.Pile = each_pile
                    pnrs.Add(pnr)
                Next
                ProgressForm.SetValue(0, 4, 1)
                Application.DoEvents()
                data_mediator.LoadExecutionResults2(pnrs)
                ProgressForm.SetValue(0, 4, 2)
                Application.DoEvents()
                data_mediator.LoadSectionData2(pnrs)
                ProgressForm.SetValue(0, 4, 3)
                Application.DoEvents()
                data_mediator.LoadClassData2(pnrs)

                ' The progress form is closed and the main form reactivated only when piles were
                ' loaded, because only that branch showed it.
                ProgressForm.Close()
                Me.Activate()
            End If

            ' The file is written once the dialog returns OK. When LoadPiles gave Nothing, the
            ' list passed here is empty. The cement gravity, mix ratio and blade count come from
            ' the pile list controls.
            XL.SaveToFile(sfd.FileName, m_杭一覧.現場, pnrs, txt_杭一覧_セメント比重.Value, txt_杭一覧_配合比.Value, CInt(nud_杭一覧_羽根枚数.Value))

            Me.Cursor = Cursors.Default
            Me.Enabled = True
            ExtMessageBox.Show(res_msg.GetMessage("杭一覧_XL完了"))
        End If
    End Sub

#Region "コンテキストメニュー - 貼り付け"
    Private Sub mnu_メモリ柱状_読込先_貼り付け_Click(sender As System.Object, e As System.EventArgs) Handles mnu_メモリ柱状_読込先_貼り付け.Click
        ' Every paste handler passes its own sheet to SpreadEmulate.Paste with the same two False
        ' flags; only the target sheet differs.
        SpreadEmulate.Paste(sht_メモリ柱状_読込, False, False)
    End Sub
    Private Sub mnu_CF柱状_読込先_貼り付け_Click(sender As System.Object, e As System.EventArgs) Handles mnu_CF柱状_読込先_貼り付け.Click
        SpreadEmulate.Paste(sht_CF柱状_読込, False, False)
    End Sub
    Private Sub mnu_CF鋼管_保存先_貼り付け_Click(sender As System.Object, e As System.EventArgs) Handles mnu_CF鋼管_保存先_貼り付け.Click
        SpreadEmulate.Paste(sht_CF鋼管_保存, False, False)
    End Sub
    Private Sub mnu_メモリ柱状_保存先_貼り付け_Click(sender As System.Object, e As System.EventArgs) Handles mnu_メモリ柱状_保存先_貼り付け.Click
        SpreadEmulate.Paste(sht_メモリ柱状_保存, False, False)
    End Sub
    Private Sub mnu_メモリ鋼管_読込先_貼り付け_Click(sender As System.Object, e As System.EventArgs) Handles mnu_メモリ鋼管_読込先_貼り付け.Click
        SpreadEmulate.Paste(sht_メモリ鋼管_読込, False, False)
    End Sub
    Private Sub mnu_メモリ鋼管_保存先_貼り付け_Click(sender As System.Object, e As System.EventArgs) Handles mnu_メモリ鋼管_保存先_貼り付け.Click
        SpreadEmulate.Paste(sht_メモリ鋼管_保存, False, False)
    End Sub
    Private Sub mnu_CF柱状_保存先_貼り付け_Click(sender As System.Object, e As System.EventArgs) Handles mnu_CF柱状_保存先_貼り付け.Click
        SpreadEmulate.Paste(sht_CF柱状_保存, False, False)
    End Sub
    Private Sub mnu_CF鋼管_読込先_貼り付け_Click(sender As System.Object, e As System.EventArgs) Handles mnu_CF鋼管_読込先_貼り付け.Click
        SpreadEmulate.Paste(sht_CF鋼管_読込, False, False)
    End Sub
#End Region

#Region "担当者マスタ・現場検索"
    Private Sub btn_担当者M_クリア_Click(sender As System.Object, e As System.EventArgs) Handles btn_担当者M_クリア.Click
        Dim res_msg As ResMessage = ResMessage.GetObject
        ' The save button's enabled state decides whether a confirmation is needed. When it is
        ' disabled, represent_担当者M runs at once; otherwise only an explicit Yes continues.
        If btn_担当者M_保存.Enabled Then
            If ExtMessageBox.Show(res_msg.GetMessage("担当者M_初期化確認"), vbNullString, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> System.Windows.Forms.DialogResult.Yes Then
                Return
            End If
        End If
        represent_担当者M()
    End Sub

    Private Sub btn_現場検索_削除_Click(sender As System.Object, e As System.EventArgs) Handles btn_現場検索_削除.Click
        ' With no selection the handler returns without any message.
        Dim blocks() As Range = sht_現場一覧.GetBlocks(BlocksType.Selection)
        If blocks.Length <= 0 Then Return

        Dim res_msg As ResMessage = ResMessage.GetObject
        Dim data_mediator As DataMediator = DataMediator.GetObject
        Dim row_count As Integer = 0
        Dim fields As List(Of Field)
        ' Adds up the rows across all selected blocks. For example, blocks of 15 and 6 rows give
        ' 21, which exceeds the limit of 20 and is refused before any confirmation.
        For i As Integer = blocks.Length - 1 To 0 Step -1
            row_count += blocks(i).RowCount
        Next
        If row_count > 20 Then
            ExtMessageBox.Show(res_msg.GetMessage("現場検索_削除不能"), vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If ExtMessageBox.Show(res_msg.GetMessage("現場検索_削除確認"), vbNullString, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            stprg_進捗.Visible = True
            stprg_進捗.Minimum = 0
            stprg_進捗.Value = 0
            fields = New List(Of Field)
            ' Blocks are walked from last to first and rows from bottom to top, so the list is
            ' built in reverse order. Each row's Tag must hold a Field, or DirectCast throws.
            For i As Integer = blocks.Length - 1 To 0 Step -1
                For row As Integer = blocks(i).BottomRow To blocks(i).TopRow Step -1
                    Dim selected_field As Field = DirectCast(sht_現場一覧.Rows(row).Tag, Field)
                    fields.Add(selected_field)
                Next
            Next
            ' onSavingData is passed as the progress callback for the deletion. On success the
            ' search is re-run so the site list reflects the removed rows.
            If data_mediator.DeleteFields(fields, AddressOf onSavingData) Then
                ExtMessageBox.Show(res_msg.GetMessage("現場検索_削除成功"))
                btn_現場検索_検索_Click(Nothing, Nothing)
            Else
                ExtMessageBox.Show(res_msg.GetMessage("現場検索_削除失敗"), vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' The progress bar is hidden and the form re-enabled on both the success and failure
            ' paths.
            stprg_進捗.Visible = False
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End If
    End Sub
#End Region

#Region "メインフォーム - イベント"
    Private Sub mnu_全消去_Click(sender As Object, e As System.EventArgs) Handles rbnt_全現場消去.Click
        Dim res_msg As ResMessage = ResMessage.GetObject
        ' Any answer other than Yes leaves the database untouched.
        If ExtMessageBox.Show(res_msg.GetMessage("DB_データ全削除確認"), vbNullString, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        stprg_進捗.Visible = True
        stprg_進捗.Minimum = 0
        stprg_進捗.Value = 0
        Dim data_mediator As DataMediator = DataMediator.GetObject
        ' The progress bar is reset to 0 before DeleteAllDatas starts, and onSavingData reports
        ' progress during the deletion.
        If data_mediator.DeleteAllDatas(AddressOf onSavingData) Then
            ExtMessageBox.Show(res_msg.GetMessage("DB_データ削除完了"))
        Else
            ExtMessageBox.Show(res_msg.GetMessage("DB_データ削除失敗"), vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        stprg_進捗.Visible = False
        Me.Cursor = Cursors.Default
        Me.Enabled = True

    End Sub

    Private Sub mnu_圧縮_Click(sender As Object, e As System.EventArgs) Handles rbtn_圧縮.Click
        Dim res_msg As ResMessage = ResMessage.GetObject
        Dim result As System.Windows.Forms.DialogResult = ExtMessageBox.Show(res_msg.GetMessage("DB_データ圧縮確認"), vbNullString, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = System.Windows.Forms.DialogResult.Yes Then
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            ' CompressData runs synchronously while the form is disabled. The success message
            ' appears only after it returns.
            VirtualDatabaseServer.GetObject.CompressData()
            ExtMessageBox.Show(res_msg.GetMessage("DB_データ圧縮成功"))
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Checks for a newer version and optionally installs it. The published version string is
    ''' downloaded and compared with the running assembly version. If it is newer and the user
    ''' agrees, update.exe is downloaded into the user folder and started, and the application
    ''' exits. showMsg controls only the message shown when no update is needed.
    ''' </summary>
    Private Sub checkLatestVersion(showMsg As Boolean)
        Dim res_msg As ResMessage = ResMessage.GetObject
        Dim setting As UserSetting = UserSetting.GetObject(True)
        stlbl_メッセージ.Text = res_msg.GetMessage("バージョンアップ_確認中")
        Application.DoEvents()

        Try
            Dim cl As New WebClient()
            Try
                ' Assigning the TLS 1.2/1.1 flags can throw where the runtime does not support
                ' them. In that case the catch falls back to Ssl3 or Tls, so the download can
                ' still be attempted.
                ServicePointManager.SecurityProtocol = _
                    SecurityProtocolType.Tls12 Or _
                    SecurityProtocolType.Tls11 Or _
                    SecurityProtocolType.Tls
            Catch ex As Exception
                ServicePointManager.SecurityProtocol = _
                    SecurityProtocolType.Ssl3 Or _
                    SecurityProtocolType.Tls
            End Try

            Dim latestVersionString As String = cl.DownloadString(res_msg.GetMessage("URL_バージョンチェック"))
            Dim currentVersion As New VersionNumber()
            ' Both versions go through TryParse and its result is not checked, so CompareTo works
            ' with whatever each VersionNumber holds afterwards.
            VersionNumber.TryParse(My.Application.Info.Version.ToString, currentVersion)
            Dim latestVersion As New VersionNumber()
            VersionNumber.TryParse(latestVersionString.Trim, latestVersion)
            If latestVersion.CompareTo(currentVersion) > 0 Then
                If ExtMessageBox.Show(res_msg.GetMessage("バージョンアップ_ダウンロード確認"), vbNullString, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' The installer is stored as update.exe in the user folder given by
                    ' AppFolder.GetUserPath, replacing any earlier file of that name.
                    Dim localFilePath As String = Path.Combine(AppFolder.GetUserPath, "update.exe")
                    Dim dwldFrm As New DownloaderForm(res_msg.GetMessage("URL_バージョンアップファイル"), localFilePath)
                    If dwldFrm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        ExtMessageBox.Show(res_msg.GetMessage("バージョンアップ_開始確認"))
                        ' ExitThread ends this thread's message loop once the handler returns, and
                        ' the downloaded file is launched right after.
                        Application.ExitThread()
                        System.Diagnostics.Process.Start(localFilePath)
                        ' 終わるので、下の DoEvents で終了の知らせを読み捨てない（Mono ではループが終わらなくなる）
                        Return
                    Else
                        ExtMessageBox.Show(res_msg.GetMessage("バージョンアップ_開始失敗"))
                    End If
                End If
            ElseIf showMsg Then
                ExtMessageBox.Show(res_msg.GetMessage("バージョンアップ_必要なし"))
            End If
        Catch ex As Exception
            ' Any failure in the block, such as a network error or a failed download, ends up
            ' here. The failure dialog is shown unless the user setting IgnoreVersionupFail is
            ' set.
            If Not setting.IgnoreVersionupFail Then
                VersionupCheckFailForm.ShowDialog()
            End If
        End Try

        ' The status text is cleared after a normal check or a handled failure. The update-launch
        ' branch skips this because it has already returned.
        stlbl_メッセージ.Text = ""
        Application.DoEvents()
    End Sub
#End Region

#Region "杭一覧 - イベント"
    Private Sub txt_杭一覧_セメント比重_Leave2(sender As Object, e As LanriVik.Control.SuperTextBox.Leave2EventArgs) Handles txt_杭一覧_セメント比重.Leave2
        ' Recalculates only when the value actually changed and a site is loaded. Both handlers
        ' pass the current values of both fields, so editing either one uses the other's latest
        ' value.
        If e.isChange AndAlso Not m_杭一覧.現場 Is Nothing Then
            calc_固化材使用量(Me.txt_杭一覧_セメント比重.Value, Me.txt_杭一覧_配合比.Value)
        End If
    End Sub

    Private Sub txt_杭一覧_配合比_Leave2(sender As Object, e As LanriVik.Control.SuperTextBox.Leave2EventArgs) Handles txt_杭一覧_配合比.Leave2
        If e.isChange AndAlso Not m_杭一覧.現場 Is Nothing Then
            calc_固化材使用量(Me.txt_杭一覧_セメント比重.Value, Me.txt_杭一覧_配合比.Value)
        End If
    End Sub
#End Region

    '''鋼管メモリーカード取り出し
    Private Sub btn_メモリ鋼管_取り出し_Click(sender As Object, e As System.EventArgs) Handles btn_メモリ鋼管_取り出し.Click
        ' Without a configured serial port, an error is shown and the settings dialog opens on the
        ' media tab; no eject is attempted.
        Dim res_msg As ResMessage = ResMessage.GetObject
        Dim setting As UserSetting = UserSetting.GetObject(True)
        If setting.SerialPort Is Nothing OrElse setting.SerialPort.Trim.Length = 0 Then
            ExtMessageBox.Show(res_msg.GetMessage("メモリ_シリアルポートエラー"), vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            SettingsForm.tbc_Main.SelectedTab = SettingsForm.tab_使用メディア
            SettingsForm.ShowDialog()
            Return
        End If
        ' A new device object is built from the stored port name for each eject.
        Dim device As New NC2DeviceExt(setting.SerialPort)

        Dim nc2_memory As New NC2MemoryCard(device)
        ' The toolbar is disabled while Eject runs, so the user cannot start another card
        ' operation at the same time.
        tol_メモリ鋼管.Enabled = False
        nc2_memory.Eject()
        tol_メモリ鋼管.Enabled = True
    End Sub


    Private Sub tim_更新通知_Tick(sender As System.Object, e As System.EventArgs) Handles tim_更新通知.Tick
        ' Disabling the timer first makes it fire only once. Passing False keeps the check silent
        ' when no update is needed.
        Me.tim_更新通知.Enabled = False
        checkLatestVersion(False)
    End Sub

    Private Sub txt_現場検索_現場No_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _
        txt_現場検索_住所.KeyDown,
        txt_現場検索_備考.KeyDown,
        txt_現場検索_施工終了日.KeyDown, txt_現場検索_施工開始日.KeyDown,
        txt_現場検索_現場名.KeyDown,
        cbo_現場検索_機種名.KeyDown,
        cbo_現場検索_担当者名.KeyDown,
        txt_CF柱状_備考.KeyDown,
        cbo_CF柱状_機種名.KeyDown,
        cbo_CF柱状_担当者名.KeyDown,
        txt_CF柱状_住所.KeyDown, txt_CF柱状_現場名.KeyDown,
        txt_CF鋼管_住所.KeyDown, txt_CF鋼管_備考.KeyDown,
        txt_CF鋼管_現場名.KeyDown, cbo_CF鋼管_担当者名.KeyDown, cbo_CF鋼管_機種名.KeyDown,
        txt_メモリ柱状_住所.KeyDown, txt_メモリ柱状_備考.KeyDown, txt_メモリ柱状_現場名.KeyDown, cbo_メモリ柱状_機種名.KeyDown, cbo_メモリ柱状_担当者名.KeyDown,
        txt_メモリ鋼管_住所.KeyDown, txt_メモリ鋼管_備考.KeyDown, txt_メモリ鋼管_現場名.KeyDown, cbo_メモリ鋼管_機種名.KeyDown, cbo_メモリ鋼管_担当者名.KeyDown,
        txt_新タッチパネル_住所.KeyDown, txt_新タッチパネル_配合比.KeyDown,
        txt_新タッチパネル_備考.KeyDown, txt_新タッチパネル_セメント比重.KeyDown,
        txt_新タッチパネル_現場名.KeyDown, cbo_新タッチパネル_機種名.KeyDown, cbo_新タッチパネル_担当者名.KeyDown,
        cbo_杭一覧_機種名.KeyDown, txt_杭一覧_住所.KeyDown, txt_杭一覧_配合比.KeyDown, txt_杭一覧_備考.KeyDown, txt_杭一覧_セメント比重.KeyDown, txt_杭一覧_現場名.KeyDown, cbo_杭一覧_担当者名.KeyDown,
        txt_CF柱状_配合比.KeyDown, txt_CF柱状_セメント比重.KeyDown,
        txt_メモリ柱状_配合比.KeyDown, txt_メモリ柱状_セメント比重.KeyDown,
        txt_メモリ鋼管_配合比.KeyDown, txt_メモリ鋼管_セメント比重.KeyDown,
        txt_CF鋼管_配合比.KeyDown, txt_CF鋼管_セメント比重.KeyDown

        ' In all the listed fields, Enter and Down both move focus forward and Up moves it back.
        ' Marking the key handled stops the control's default Enter or arrow behaviour.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            m_focusManager.ProcessTabKey(DirectCast(sender, Control), True)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            m_focusManager.ProcessTabKey(DirectCast(sender, Control), False)
            e.Handled = True
        End If
    End Sub

    Private Sub sht_杭一覧_Click(sender As Object, e As System.EventArgs) Handles sht_杭一覧.Click
        ' The copy-down menu item is enabled only when the active cell is in columns 10 to 12 or
        ' 20 to 21. For example, column 11 enables it and column 13 disables it.
        Dim col As Integer = sht_杭一覧.ActivePosition.Column
        Select Case col
            Case 10 To 12, 20 To 21
                mnu_杭一覧_下セル連続コピー.Enabled = True
            Case Else
                mnu_杭一覧_下セル連続コピー.Enabled = False
        End Select
    End Sub

End Class
