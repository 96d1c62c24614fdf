' Event handlers on MainForm that tie the site list (sht_現場一覧), the pile list (sht_杭一覧) and the CF
' card, memory card and touch panel read tabs together. Menu items copy a site's trimmed 現場No into
' a read tab's text box and then call that tab's search handler directly, passing Nothing for
' sender and e. Edits to the pile list set a row marker and enable save and undo, and
' btn_杭一覧_保存.Enabled then acts as the "unsaved changes" flag that other handlers check before they
' reload or open anything. The site loaded in the pile list is held in m_杭一覧.現場, and most
' pile-list commands do nothing while it is Nothing. Temporary files created for viewing data are
' recorded in a list and deleted when the form closes.
Option Strict Off
Imports System.IO

Imports GrapeCity.Win.ElTabelleSheet

Imports TELVOTOR
Imports TELVOTOR.LanriVik.Control
Imports NC2IO
Imports TELVOTOR.LanriVik.Printing
Imports TELVOTOR.LanriVik.Common


Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " フォーム共通イベント "

    ''' <summary>
    ''' Applies to every listed sheet. On a right click, the active cell moves to the cell under the
    ''' pointer, so that the context menu acts on that row. This happens only when every selection
    ''' block is a single cell. For example, if rows 2 to 4 are selected, allowed becomes False and
    ''' the active position stays put, so the multi-row selection is not lost.
    ''' </summary>
    Private Sub sht_現場一覧_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sht_CF柱状_読込.MouseDown, sht_CF柱状_保存.MouseDown, sht_担当者M.MouseDown, sht_CF鋼管_読込.MouseDown, sht_CF鋼管_保存.MouseDown, sht_メモリ柱状_読込.MouseDown, sht_メモリ柱状_保存.MouseDown, sht_メモリ鋼管_読込.MouseDown, sht_メモリ鋼管_保存.MouseDown, sht_現場一覧.MouseDown, sht_新タッチパネル_読込.MouseDown, sht_新タッチパネル_保存.MouseDown, sht_杭一覧.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim s As Sheet = CType(sender, Sheet)

            Dim ranges() As Range = s.GetBlocks(BlocksType.Selection)
            Dim allowed As Boolean = True
            For Each rng As Range In ranges
                If rng.ColumnCount > 1 OrElse rng.RowCount > 1 Then
                    allowed = False
                    Exit For
                End If
            Next
            If allowed Then
                Dim hit As Range
                ' HitTest fills hit through its ByRef argument. Only clicks in the cell area move
                ' the active cell, so clicks on headers or empty space leave it unchanged.
                If s.HitTest(New System.Drawing.Point(e.X, e.Y), hit) = SheetArea.CellRange Then
                    ' The Position constructor takes the column first and then the row, which is
                    ' why LeftColumn is passed before TopRow.
                    s.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(hit.LeftColumn, hit.TopRow)
                End If
            End If
        End If

    End Sub

#End Region

#Region " フィールド検索結果のメニュー "

    ''' <summary>
    ''' ActivePosition.Row is negative when no row is active, and then nothing happens. The row's
    ''' Tag must hold a Field. The three handlers after this one follow the same steps for the other
    ''' read tabs.
    ''' </summary>
    Private Sub mnu_現場検索_追記_CF柱状_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_現場検索_追記_CF柱状.Click
        If sht_現場一覧.ActivePosition.Row >= 0 Then
            Dim fld As Field = CType(sht_現場一覧.Rows(sht_現場一覧.ActivePosition.Row).Tag, Field)
            dtbc_Main.SelectedTab = dtbc_柱状_CFカード読込
            txt_CF柱状_現場No.Text = fld.現場No.Trim()
            ' The search handler is called with Nothing arguments, so it must not depend on sender
            ' or e.
            btn_CF柱状_検索_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub mnu_現場検索_追記_CF鋼管_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_現場検索_追記_CF鋼管.Click
        If sht_現場一覧.ActivePosition.Row >= 0 Then
            Dim fld As Field = CType(sht_現場一覧.Rows(sht_現場一覧.ActivePosition.Row).Tag, Field)
            dtbc_Main.SelectedTab = dtbc_鋼管_CFカード読込
            txt_CF鋼管_現場No.Text = fld.現場No.Trim()
            btn_CF鋼管_検索_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub mnu_現場検索_追記_メモリ柱状_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_現場検索_追記_メモリ柱状.Click
        If sht_現場一覧.ActivePosition.Row >= 0 Then
            Dim fld As Field = CType(sht_現場一覧.Rows(sht_現場一覧.ActivePosition.Row).Tag, Field)
            dtbc_Main.SelectedTab = dtbc_柱状_RS232メモリーカード読込
            txt_メモリ柱状_現場No.Text = fld.現場No.Trim()
            btn_メモリ柱状_検索_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub mnu_現場検索_追記_メモリ鋼管_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_現場検索_追記_メモリ鋼管.Click
        If sht_現場一覧.ActivePosition.Row >= 0 Then
            Dim fld As Field = CType(sht_現場一覧.Rows(sht_現場一覧.ActivePosition.Row).Tag, Field)
            dtbc_Main.SelectedTab = dtbc_鋼管_RS232メモリーカード読込
            txt_メモリ鋼管_現場No.Text = fld.現場No.Trim()
            btn_メモリ鋼管_検索_Click(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region " CFカード柱状読込 "
    Private Sub cmn_現場検索_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmn_現場検索.Opening
    End Sub

    ''' <summary>
    ''' FieldSearchForm is a single shared instance that is shown modally. The dialog can return OK
    ''' while SelectedItem is Nothing, which is why the null check follows. This handler only fills
    ''' in the number; it does not start a search. The next three handlers do the same for their own
    ''' text boxes.
    ''' </summary>
    Private Sub btn_CF柱状_現場no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_現場no.Click
        If FieldSearchForm.ShowDialog() = DialogResult.OK Then
            Dim fld As Field = FieldSearchForm.SelectedItem
            If Not fld Is Nothing Then
                txt_CF柱状_現場No.Text = fld.現場No.Trim()
            End If
        End If
    End Sub
#End Region

#Region " CFカード鋼管読込 "
    Private Sub btn_CF鋼管_現場no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_現場no.Click
        If FieldSearchForm.ShowDialog() = DialogResult.OK Then
            Dim fld As Field = FieldSearchForm.SelectedItem
            If Not fld Is Nothing Then
                txt_CF鋼管_現場No.Text = fld.現場No.Trim()
            End If
        End If
    End Sub
#End Region

#Region " メモリカード柱状読込 "
    Private Sub btn_メモリ柱状_現場no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_現場no.Click
        If FieldSearchForm.ShowDialog() = DialogResult.OK Then
            Dim fld As Field = FieldSearchForm.SelectedItem
            If Not fld Is Nothing Then
                txt_メモリ柱状_現場No.Text = fld.現場No.Trim()
            End If
        End If
    End Sub
#End Region

#Region " メモリカード鋼管読込 "
    Private Sub btn_メモリ鋼管_現場no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ鋼管_現場no.Click
        If FieldSearchForm.ShowDialog() = DialogResult.OK Then
            Dim fld As Field = FieldSearchForm.SelectedItem
            If Not fld Is Nothing Then
                txt_メモリ鋼管_現場No.Text = fld.現場No.Trim()
            End If
        End If
    End Sub
#End Region

#Region " 杭一覧 "

    ''' <summary>
    ''' Places the search dialog at the top-right corner of the button. PointToScreen is called on
    ''' pnl_杭一覧 because the button's Right and Top are measured relative to that panel.
    ''' </summary>
    Private Sub btn_杭一覧_現場no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_現場no.Click
        Dim p As Point = New Point(btn_杭一覧_現場no.Right, btn_杭一覧_現場no.Top)
        p = pnl_杭一覧.PointToScreen(p)

        ' The shared FieldSearchForm keeps StartPosition Manual and these Left and Top values
        ' after this call. Any later ShowDialog from the other 現場no buttons therefore opens at
        ' this same spot.
        FieldSearchForm.StartPosition = FormStartPosition.Manual
        FieldSearchForm.Left = p.X
        FieldSearchForm.Top = p.Y

        If FieldSearchForm.ShowDialog() = DialogResult.OK Then
            Dim fld As Field = FieldSearchForm.SelectedItem
            If Not fld Is Nothing Then
                txt_杭一覧_現場No.Text = fld.現場No.Trim()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the site currently loaded in the pile list, not a selected row. The read tab's search
    ''' runs first, and only afterwards does the explanatory message appear. The other 杭一覧_追記
    ''' handlers differ only in which tab, text box and search handler they use.
    ''' </summary>
    Private Sub mnu_杭一覧_追記_CF柱状_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_追記_CF柱状.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        Dim fld As Field = m_杭一覧.現場
        dtbc_Main.SelectedTab = dtbc_柱状_CFカード読込
        txt_CF柱状_現場No.Text = fld.現場No.Trim()
        btn_CF柱状_検索_Click(Nothing, Nothing)
        ExtMessageBox.Show(ResMessage.GetObject.GetMessage("杭一覧_杭追記説明"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnu_杭一覧_追記_CF鋼管_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_追記_CF鋼管.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        Dim fld As Field = m_杭一覧.現場
        dtbc_Main.SelectedTab = dtbc_鋼管_CFカード読込
        txt_CF鋼管_現場No.Text = fld.現場No.Trim()
        btn_CF鋼管_検索_Click(Nothing, Nothing)
        ExtMessageBox.Show(ResMessage.GetObject.GetMessage("杭一覧_杭追記説明"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnu_杭一覧_追記_メモリ柱状_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_追記_メモリ柱状.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        Dim fld As Field = m_杭一覧.現場
        dtbc_Main.SelectedTab = dtbc_柱状_RS232メモリーカード読込
        txt_メモリ柱状_現場No.Text = fld.現場No.Trim()
        btn_メモリ柱状_検索_Click(Nothing, Nothing)
        ExtMessageBox.Show(ResMessage.GetObject.GetMessage("杭一覧_杭追記説明"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The GI touch panel item writes to the 新タッチパネル controls and runs their search.
    ''' </summary>
    Private Sub mnu_杭一覧_追記_GIタッチパネル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_追記_GIタッチパネル.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        Dim fld As Field = m_杭一覧.現場
        dtbc_Main.SelectedTab = dtab_GIタッチパネルデータ読込
        txt_新タッチパネル_現場No.Text = fld.現場No.Trim()
        btn_新タッチパネル柱状_検索_Click(Nothing, Nothing)
        ExtMessageBox.Show(ResMessage.GetObject.GetMessage("杭一覧_杭追記説明"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnu_杭一覧_追記_メモリ鋼管_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_追記_メモリ鋼管.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        Dim fld As Field = m_杭一覧.現場
        dtbc_Main.SelectedTab = dtbc_鋼管_RS232メモリーカード読込
        txt_メモリ鋼管_現場No.Text = fld.現場No.Trim()
        btn_メモリ鋼管_検索_Click(Nothing, Nothing)
        ExtMessageBox.Show(ResMessage.GetObject.GetMessage("杭一覧_杭追記説明"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    ''' <summary>
    ''' Menu item visibility is worked out again each time the drop-down opens, so changes to the
    ''' user settings take effect without a restart. The GI touch panel item is never hidden here.
    ''' </summary>
    Private Sub btn_杭一覧_追記_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_追記.DropDownOpening
        Dim us As UserSetting = UserSetting.GetObject(True)

        If us.CFカード利用 Then
            mnu_杭一覧_追記_CF柱状.Visible = True
            mnu_杭一覧_追記_CF鋼管.Visible = True
        Else
            mnu_杭一覧_追記_CF柱状.Visible = False
            mnu_杭一覧_追記_CF鋼管.Visible = False
        End If

        If us.メモリカード利用 Then
            mnu_杭一覧_追記_メモリ柱状.Visible = True
            mnu_杭一覧_追記_メモリ鋼管.Visible = True
        Else
            mnu_杭一覧_追記_メモリ柱状.Visible = False
            mnu_杭一覧_追記_メモリ鋼管.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the main part of the split button repeats the action that matches the site's last
    ''' save type, using the same handler as the menu item. For 不明 it opens the drop-down so the
    ''' user can choose. This dispatch does not check the CF or memory card visibility settings.
    ''' </summary>
    Private Sub btn_杭一覧_追記_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_追記.ButtonClick
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        Select Case m_杭一覧.現場.最終保存区分
            Case Field_LastSaveType.CF柱状
                mnu_杭一覧_追記_CF柱状_Click(Nothing, Nothing)
            Case Field_LastSaveType.CF鋼管
                mnu_杭一覧_追記_CF鋼管_Click(Nothing, Nothing)
            Case Field_LastSaveType.メモリ柱状
                mnu_杭一覧_追記_メモリ柱状_Click(Nothing, Nothing)
            Case Field_LastSaveType.メモリ鋼管
                mnu_杭一覧_追記_メモリ鋼管_Click(Nothing, Nothing)
            Case Field_LastSaveType.新タッチパネル
                mnu_杭一覧_追記_GIタッチパネル_Click(Nothing, Nothing)
            Case Field_LastSaveType.不明
                btn_杭一覧_追記.ShowDropDown()
        End Select
    End Sub


    ''' <summary>
    ''' Cells written inside this handler raise ValueChanged again. The m_now_changing_pilelist flag
    ''' makes those nested calls return at once, so the fill-down does not run again for each row it
    ''' changes.
    ''' </summary>
    Private Sub sht_杭一覧_ValueChanged(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles sht_杭一覧.ValueChanged
        If Not sht_杭一覧.Enabled Then Exit Sub
        If m_now_changing_pilelist Then Exit Sub
        m_now_changing_pilelist = True

        If Not m_杭一覧.現場 Is Nothing Then
            ' 連番を振る
            If UserSetting.GetObject(True).AutoPileNo Then
                Dim rm As ResMessage = ResMessage.GetObject()
                ' Column 6 copies the edited text into every row below it. Column 7 numbers the
                ' rows below it from the edited value. For example, if row 3 is set to "12" and
                ' MaxRows is 6, rows 4 and 5 become "13" and "14". Both happen only when the user
                ' answers Yes.
                If e.Position.Column = 6 Then
                    If ExtMessageBox.Show(rm.GetMessage("柱状_号棟連番確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim v As String = sht_杭一覧(e.Position.Column, e.Position.Row).Text
                        For i As Integer = e.Position.Row + 1 To sht_杭一覧.MaxRows - 1
                            sht_杭一覧(e.Position.Column, i).Text = v
                        Next
                    End If
                ElseIf e.Position.Column = 7 Then
                    If ExtMessageBox.Show(rm.GetMessage("柱状_杭番連番確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim v As Integer
                        ' When the text is not an integer, TryParse leaves v at 0, so the rows
                        ' below are numbered 1, 2, 3 and so on.
                        Integer.TryParse(sht_杭一覧(e.Position.Column, e.Position.Row).Text, v)
                        For i As Integer = e.Position.Row + 1 To sht_杭一覧.MaxRows - 1
                            v += 1
                            sht_杭一覧(e.Position.Column, i).Text = CStr(v)
                        Next
                    End If
                End If
            End If

            ' Only these columns count as a real edit. Changes to them mark the row header with
            ' "*", enable save and undo, and disable the priority group until the list is saved or
            ' reverted.
            If e.Position.Column = 6 OrElse _
                    e.Position.Column = 7 OrElse _
                    e.Position.Column = 20 OrElse _
                    e.Position.Column = 21 OrElse _
                    e.Position.Column = 10 OrElse _
                    e.Position.Column = 11 OrElse _
                    e.Position.Column = 12 OrElse _
                    e.Position.Column = 30 _
            Then
                sht_杭一覧.RowHeaders(e.Position.Row).Caption = "*"

                btn_杭一覧_保存.Enabled = True
                btn_杭一覧_元に戻す.Enabled = True

                GroupBox杭一覧_優先順位.Enabled = False

                showHelpInWhatYouNeedToSave_杭一覧()
            End If
        End If
        m_now_changing_pilelist = False
    End Sub

    ''' <summary>
    ''' Double-clicking column 0 opens the row's Pile in a new PileForm. If there are unsaved edits,
    ''' the user must confirm first. Double-clicking column 32 deletes the row.
    ''' </summary>
    Private Sub sht_杭一覧_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles sht_杭一覧.CellNotify
        If e.Position.Column = 0 Then
            If e.Name = CellNotifyEvents.DoubleClick Then
                Dim dm As DataMediator = DataMediator.GetObject()
                Dim rm As ResMessage = ResMessage.GetObject()
                If btn_杭一覧_保存.Enabled Then
                    Dim ans As Windows.Forms.DialogResult = ExtMessageBox.Show(rm.GetMessage("杭一覧_表示_保存してない"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                    If ans <> Windows.Forms.DialogResult.Yes Then Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                stlbl_メッセージ.Text = rm.GetMessage("杭一覧_杭表示中")
                Application.DoEvents()
                Try
                    Dim targetPile As Pile = CType(sht_杭一覧.Rows(e.Position.Row).Tag, Pile)
                    Dim pf As New PileForm
                    pf.OnDownButtonDown = AddressOf onDownButtonDown_施工データメイン
                    pf.OnUpButtonDown = AddressOf onUpButtonDown_施工データメイン
                    pf.OnCloseWindow = AddressOf onCloseWindow_施工データメイン
                    pf.OnSaveDone = AddressOf onSaveDone_施工データメイン

                    ' The form is shown and given a chance to paint before the slower data loads
                    ' start. Its navigation, close and save callbacks point back to handlers on
                    ' MainForm.
                    pf.Show()
                    Application.DoEvents()

                    Dim execs As List(Of ExecutionResult) = dm.LoadExecutionResults(targetPile)
                    Dim sections As List(Of SectionData) = dm.LoadSectionData(targetPile) ' 施工区間保存用
                    Dim classes As List(Of ClassData) = dm.LoadClassData(targetPile)  ' 分類保存用
                    Dim classSettings As List(Of ClassSetting) = dm.LoadClassSetting(targetPile)
                    Dim ops As List(Of AutoOperationColumnar) = dm.LoadAutoOperationColumnar(targetPile)
                    Dim mls As List(Of MultilayerData) = dm.LoadMultilayerData(targetPile)

                    ' PileForm receives only the first SectionData and the first
                    ' AutoOperationColumnar. If a list is Nothing or empty, Nothing is passed in
                    ' its place.
                    Dim section As SectionData = New SectionData
                    If sections Is Nothing OrElse sections.Count = 0 Then
                        section = Nothing
                    Else
                        section = sections(0)
                    End If

                    Dim op As New AutoOperationColumnar
                    If ops Is Nothing OrElse ops.Count = 0 Then
                        op = Nothing
                    Else
                        op = ops(0)
                    End If
                    pf.AttachData(targetPile, execs, section, classes, classSettings, op, mls)

                Catch ex As Exception
                    ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                stlbl_メッセージ.Text = ""
                Me.Cursor = Cursors.Default
            End If
        ElseIf e.Position.Column = 32 Then
            If e.Name = CellNotifyEvents.DoubleClick Then
                btn_杭一覧_杭一覧行削除_Click(Nothing, Nothing)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Double-clicking column 0 reloads the site from the database by its 現場ID, and uses the row's
    ''' Field only for that ID. If the reload returns Nothing, nothing is shown. If it returns an
    ''' empty list, the "not registered" message appears. In every case the pile list tab is put
    ''' back at index 1 if it was removed, and then selected.
    ''' </summary>
    Private Sub sht_現場一覧_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles sht_現場一覧.CellNotify
        If e.Position.Column = 0 Then
            If e.Name = CellNotifyEvents.DoubleClick Then
                Dim fld As Field = CType(Me.sht_現場一覧.Rows(e.Position.Row).Tag, Field)
                Dim rm As ResMessage = ResMessage.GetObject()
                If btn_杭一覧_保存.Enabled Then
                    If ExtMessageBox.Show(rm.GetMessage("杭一覧_初期化確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                End If

                ' The whole form is disabled while the site loads so that no other command can run
                ' against a half-loaded list.
                Me.Enabled = False
                Me.Cursor = Cursors.WaitCursor

                Dim fields As List(Of Field) = DataMediator.GetObject().LoadFields_現場ID(fld.現場ID, True)

                If Not fields Is Nothing Then
                    If fields.Count > 0 Then
                        loadAndRepresent_杭一覧(fields(0))
                    Else
                        ExtMessageBox.Show(rm.GetMessage("現場検索_未登録"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
                Me.Cursor = Cursors.Default
                Me.Enabled = True
                ElCommon.EscapeScrollbarBug(sht_杭一覧)
                If Not dtbc_Main.TabPages.Contains(dtab_杭一覧) Then
                    dtbc_Main.TabPages.Insert(1, dtab_杭一覧)
                End If
                dtbc_Main.SelectedTab = dtab_杭一覧
            End If
        ElseIf e.Position.Column = 8 Then
            If e.Name = CellNotifyEvents.DoubleClick Then
                btn_現場検索_削除_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub pnl_現場検索_上_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnl_現場検索_上.Paint

    End Sub

#End Region

#Region " データをエディタで閲覧 "
    ''' <summary>
    ''' Paths of temporary files created for viewing. Each is deleted when the form closes.
    ''' </summary>
    Private m_閲覧用一時ファイル As New List(Of String)

    ''' <summary>
    ''' Deletion errors are ignored so that, for example, a file still open in an editor does not
    ''' stop the form from closing.
    ''' </summary>
    Private Sub deleteViewTempFiles(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        For Each f As String In m_閲覧用一時ファイル
            Try
                If File.Exists(f) Then File.Delete(f)
            Catch ex As Exception
            End Try
        Next
        m_閲覧用一時ファイル.Clear()
    End Sub

    ''' <summary>
    ''' Builds a Pile and its execution results from the active row's DataPair, writes them as an
    ''' XML file and opens that file. Nothing happens when there is no active row or the row has no
    ''' DataPair.
    ''' </summary>
    Private Sub viewExecutionResultsWithNotepad(ByVal s As Sheet)
        Dim pos As GrapeCity.Win.ElTabelleSheet.Position = s.ActivePosition
        If Not (pos.Row < 0) Then
            Me.Cursor = Cursors.WaitCursor
            Dim dp As MainForm.DataPair = CType(s.Rows(pos.Row).Tag, MainForm.DataPair)
            If Not dp Is Nothing Then
                ' GetTempFileName creates an empty file on disk. The ".xml" path is a different
                ' file, so both paths are recorded for deletion.
                Dim tempPath As String = Path.GetTempFileName()
                m_閲覧用一時ファイル.Add(tempPath)
                tempPath &= ".xml"
                m_閲覧用一時ファイル.Add(tempPath)
                Dim p As Pile = dp.Original.GenPile(Nothing)
                Dim execs As List(Of ExecutionResult) = dp.Original.GenExecutionResults(Nothing)
                If Not p Is Nothing AndAlso Not execs Is Nothing Then
                    Dim doc As New viewExecutionResults(execs, p.号棟, p.杭番)
                    doc.Save(tempPath)
                    If File.Exists(tempPath) Then
                        ' Opens the file with the program associated with .xml files first. If
                        ' that fails it falls back to Notepad, and only an error from Notepad is
                        ' shown to the user.
                        Try
                            Process.Start(tempPath)
                        Catch ex As Exception
                            Try
                                Process.Start("notepad.exe", tempPath)
                            Catch ex2 As Exception
                                ExtMessageBox.Show(ex2.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                        End Try
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub mnu_CF柱状_読込先_データをエディタで閲覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CF柱状_ファイルをメモ帳で開く.Click
        viewExecutionResultsWithNotepad(sht_CF柱状_読込)
    End Sub

    Private Sub mnu_メモリ柱状_保存先_データをエディタで閲覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        viewExecutionResultsWithNotepad(sht_メモリ柱状_保存)
    End Sub

    Private Sub mnu_CF鋼管_保存先_データをエディタで閲覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CF鋼管_保存先_ファイルをメモ帳で開く.Click
        viewExecutionResultsWithNotepad(sht_CF鋼管_保存)
    End Sub

    Private Sub mnu_メモリ鋼管_読込先_データをエディタで閲覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        viewExecutionResultsWithNotepad(sht_メモリ鋼管_読込)
    End Sub

    Private Sub mnu_メモリ柱状_読込先_データをエディタで閲覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        viewExecutionResultsWithNotepad(sht_メモリ柱状_読込)
    End Sub

    Private Sub mnu_メモリ鋼管_保存先_データをエディタで閲覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        viewExecutionResultsWithNotepad(sht_メモリ鋼管_保存)
    End Sub

    Private Sub mnu_CF柱状_保存先_データをエディタで閲覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CF柱状_保存先_ファイルをメモ帳で開く.Click
        viewExecutionResultsWithNotepad(sht_CF柱状_保存)
    End Sub

    Private Sub mnu_CF鋼管_読込先_データをエディタで閲覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CF鋼管_読込先_ファイルをメモ帳で開く.Click
        viewExecutionResultsWithNotepad(sht_CF鋼管_読込)
    End Sub
#End Region

    ''' <summary>
    ''' Both dump buttons open the same kind of modal dump form.
    ''' </summary>
    Private Sub btn_メモリ柱状_ダンプ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ柱状_ダンプ.Click
        Dim dumpForm As NC2DumpForm = New NC2DumpForm
        dumpForm.ShowDialog()
    End Sub

    Private Sub btn_メモリ鋼管_ダンプ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_メモリ鋼管_ダンプ.Click
        Dim dumpForm As NC2DumpForm = New NC2DumpForm
        dumpForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' After a successful merge, the pile list is reloaded using the merge target's number. The
    ''' save button is disabled first so that the list counts as having no pending edits when it
    ''' reloads.
    ''' </summary>
    Private Sub mnu_杭一覧_現場の結合_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_現場の結合.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim fm As FieldMergeForm = New FieldMergeForm(m_杭一覧.現場)

        If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If fm.Merged Then
                Me.txt_杭一覧_現場No.Text = fm.MergeTargetNo
                btn_杭一覧_保存.Enabled = False
                btn_杭一覧_検索_Click(Nothing, Nothing)
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The clone dialog's result is not checked, and the pile list is not reloaded afterwards.
    ''' </summary>
    Private Sub mnu_杭一覧_現場の複製_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_現場の複製.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim cm As FieldCloneForm = New FieldCloneForm(m_杭一覧.現場)

        cm.ShowDialog()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' When piles have been moved, the current site is reloaded so that the moved rows disappear
    ''' from the list.
    ''' </summary>
    Private Sub mnu_杭一覧_杭を別の現場へ移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_杭を別の現場へ移動.Click
        If m_杭一覧.現場 Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        Dim mm As FieldMovePileForm = New FieldMovePileForm(m_杭一覧.現場)

        If mm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If mm.Moved Then
                btn_杭一覧_保存.Enabled = False
                btn_杭一覧_検索_Click(Nothing, Nothing)
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs when editing of 号棟 (column 6) or 杭番 (column 7) ends. If the new pair is a duplicate,
    ''' both cells are restored from the row's Pile. Otherwise the new text is copied to every row
    ''' that belongs to the same original pile.
    ''' </summary>
    Private Sub sht_杭一覧_LeaveEdit(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.LeaveEditEventArgs) Handles sht_杭一覧.LeaveEdit
        Dim pos As GrapeCity.Win.ElTabelleSheet.Position = sht_杭一覧.ActivePosition
        Dim pileNo As String, 杭番 As String
        Dim count As Integer

        If pos.Column = 6 OrElse pos.Column = 7 Then
            sht_杭一覧.EditState = False    ' 編集を抜けてすぐにまたバリデーションが走ると困るので
            pileNo = sht_杭一覧(6, pos.Row).Text.Trim()
            杭番 = sht_杭一覧(7, pos.Row).Text.Trim()
            count = 0

            ' The current row is excluded from the count. The error appears only when two or more
            ' other rows have the same trimmed pair. One matching row is allowed; for example,
            ' with rows A, B and C, editing C to match A alone gives a count of 1 and no error.
            For i As Integer = 0 To sht_杭一覧.MaxRows - 1
                Application.DoEvents()
                If pos.Row <> i AndAlso pileNo = sht_杭一覧(6, i).Text.Trim() AndAlso 杭番 = sht_杭一覧(7, i).Text.Trim Then
                    count += 1
                End If
            Next
            If count >= 2 Then
                ExtMessageBox.Show(ResMessage.GetObject.GetMessage("杭一覧_号棟杭番重複"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim p As Pile = CType(sht_杭一覧.Rows(pos.Row).Tag, Pile)
                sht_杭一覧(6, pos.Row).Text = p.号棟.Trim()
                sht_杭一覧(7, pos.Row).Text = p.杭番.Trim()
                ' Puts the cursor back on the restored row's 杭番 cell so the user can enter a
                ' different value.
                sht_杭一覧.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(7, pos.Row)
                sht_杭一覧.Select()
            Else
                Dim editedPile As Pile = CType(sht_杭一覧.Rows(pos.Row).Tag, Pile)
                For i As Integer = 0 To sht_杭一覧.MaxRows - 1
                    Dim otherPile As Pile = CType(sht_杭一覧.Rows(i).Tag, Pile)
                    ' This compares the values stored on the Pile objects, not the edited cell
                    ' text. Every row whose pile had the same original 号棟 and 杭番 as the edited
                    ' row, including the edited row itself, gets the new text, and each write
                    ' raises ValueChanged for that row.
                    If editedPile.号棟 = otherPile.号棟 AndAlso editedPile.杭番 = otherPile.杭番 Then
                        sht_杭一覧(6, i).Text = sht_杭一覧(6, pos.Row).Text
                        sht_杭一覧(7, i).Text = sht_杭一覧(7, pos.Row).Text
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' For both split buttons, clicking the main part only opens the drop-down.
    ''' </summary>
    Private Sub btn_杭一覧_その他操作_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_高度な操作.ButtonClick, btn_杭一覧_その他操作.ButtonClick
        CType(sender, ToolStripSplitButton).ShowDropDown()
    End Sub

    Private Sub btn_現場検索_施工開始日_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場検索_施工開始日.Click
        txt_現場検索_施工開始日.DoShowDatePicker()
    End Sub

    Private Sub btn_現場検索_施工終了日_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場検索_施工終了日.Click
        txt_現場検索_施工終了日.DoShowDatePicker()
    End Sub

    Private Sub mnu_CF柱状_区間データ出力_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CF柱状_区間データ出力.Click
        test_ExportSectionData(sht_CF柱状_読込)
    End Sub

    ''' <summary>
    ''' All three radio buttons share this handler. The detailed-conditions group is enabled only
    ''' when 詳細条件 is checked, and the first layout row grows from 65 to 178 to make room for it.
    ''' </summary>
    Private Sub rdo_現場検索_全ての現場_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_現場検索_全て.CheckedChanged, rdo_現場検索_３か月以内.CheckedChanged, rdo_現場検索_詳細条件.CheckedChanged
        grp_現場検索_詳細条件.Enabled = rdo_現場検索_詳細条件.Checked
        If rdo_現場検索_詳細条件.Checked Then
            tlp_現場検索.RowStyles(0).Height = 178
        Else
            tlp_現場検索.RowStyles(0).Height = 65
        End If
    End Sub

    ''' <summary>
    ''' Adds the 号棟 and 杭番 of each visible row to two parallel lists, so entries at the same index
    ''' belong to the same row. The selected values are set only when there is an active row;
    ''' otherwise they keep the values the caller passed in.
    ''' </summary>
    Private Sub enumPileLoaded(ByRef p_号棟 As List(Of String), ByRef p_杭番 As List(Of String), ByRef p_selected号棟 As String, ByRef p_selected杭番 As String)
        For i As Integer = 0 To sht_杭一覧.MaxRows - 1
            Application.DoEvents()
            If Not sht_杭一覧.Rows(i).Hidden Then
                p_号棟.Add(sht_杭一覧(6, i).Text)
                p_杭番.Add(sht_杭一覧(7, i).Text)
            End If
        Next
        Dim pos As GrapeCity.Win.ElTabelleSheet.Position = sht_杭一覧.ActivePosition
        If pos.Row >= 0 Then
            p_selected号棟 = sht_杭一覧(6, pos.Row).Text
            p_selected杭番 = sht_杭一覧(7, pos.Row).Text
        End If
    End Sub

    ' データベース上に新しいデータを作る
    Private Sub mnu_杭一覧_空の杭を１本作成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_空の杭を１本作成.Click
        ' Stops with a message if any row has no Pile in its Tag, and re-enables the form before
        ' leaving. Otherwise it passes every row's Pile to the dialog, along with the active row's
        ' 号棟 and 杭番 as starting values.
        If m_杭一覧.現場 Is Nothing Then Exit Sub

        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim piles As List(Of Pile) = New List(Of Pile)

        For i As Integer = 0 To sht_杭一覧.MaxRows - 1
            Dim p As Pile = CType(sht_杭一覧.Rows(i).Tag, Pile)
            If p Is Nothing Then
                MsgBox("ソフトのバグ")
                Me.Cursor = Cursors.Default
                Me.Enabled = True
                Exit Sub
            End If
            piles.Add(p)
        Next

        Dim pileNo As String = ""
        Dim pilePileNo As String = ""
        Dim pos As GrapeCity.Win.ElTabelleSheet.Position = sht_杭一覧.ActivePosition
        If pos.Row >= 0 Then
            pileNo = sht_杭一覧(6, pos.Row).Text
            pilePileNo = sht_杭一覧(7, pos.Row).Text
        End If

        Dim npf As CreateNewPileForm = New CreateNewPileForm(m_杭一覧.現場, piles, pileNo, pilePileNo)
        ' On OK, the save button is disabled and the site is searched again by its number so that
        ' the new pile appears, and then the pile list tab is brought to the front.
        If npf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txt_杭一覧_現場No.Text = m_杭一覧.現場.現場No
            btn_杭一覧_保存.Enabled = False
            btn_杭一覧_検索_Click(Nothing, Nothing)
            Me.dtbc_Main.SelectedTab = Me.dtab_杭一覧
        End If

        Me.Cursor = Cursors.Default
        Me.Enabled = True


    End Sub


End Class
