' Sets up the main window from user settings and moves data rows between a read sheet and a save
' sheet before storing the save sheet's piles to the database. initializeMainFrame uses
' UserSetting, the language and the profile count to decide which tab pages, ribbon groups and
' buttons remain. The add and delete routines send selected or all rows through the moveRow
' helpers. Those helpers append a copy of the row to the destination sheet and remove it from the
' source, so every caller walks row indices from high to low. save_柱状_新規 turns each save-sheet
' row, its row Tag and its file cell Tags into pile entries and passes them to
' DataMediator.StoreToDatabase.
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices
Imports EMData

Imports GrapeCity.Win.ElTabelleSheet

Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control

Imports ExecutionManager2013.MainForm

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm


#Region "メンバー変数"


#End Region

#Region "IniFile 情報"

#End Region

#Region "初期処理"

    ''' <summary>
    ''' Title, profile name and date are set first, and then the user settings are applied. Tab
    ''' pages are removed rather than hidden, so they leave the tab control entirely.
    ''' </summary>
    Private Sub initializeMainFrame()
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim resMsg As ResMessage = ResMessage.GetObject

        '' フレームウィンドウのタイトル表示
        setApplicationTitle()
        '' プロファイル名を表示
        setProfileNameRep()
        '' 日時を表示
        setDateTimeRep()

        ' Any positive 文字の大きさ switches the form to 9-point Meiryo UI before WindowUtil.SetUIFont
        ' runs. Zero or a negative value keeps the designer font.
        If us.文字の大きさ > 0 Then
            Me.Font = New Font("Meiryo UI", 9.0F, FontStyle.Regular, GraphicsUnit.Point)
        End If
        WindowUtil.SetUIFont(Me)

        ' Without the new USB format, only the GI touch-panel tab is dropped and both CF card tabs
        ' stay whatever the CF setting is. With it, the CF card tabs go only when CF cards are
        ' turned off.
        If us.新USBフォーマット利用 = False Then
            ' 工事タブのタブページ(GIタッチパネル)を削除
            dtbc_Main.TabPages.Remove(dtab_GIタッチパネルデータ読込)
        Else
            If us.CFカード利用 = False Then
                dtbc_Main.TabPages.Remove(dtbc_柱状_CFカード読込)
                dtbc_Main.TabPages.Remove(dtbc_鋼管_CFカード読込)
            End If

        End If

        ' The RS-232 memory card tabs for both pile types are removed when the language is not
        ' Japanese or when memory cards are turned off.
        If (Not App.IsJapanese OrElse us.メモリカード利用 = False) Then  ''日本以外かメモリカード利用外ならタブページを無効にする(バッドノイズ)
            dtbc_Main.TabPages.Remove(dtbc_柱状_RS232メモリーカード読込)
            dtbc_Main.TabPages.Remove(dtbc_鋼管_RS232メモリーカード読込)
        End If

        ' The check for the automatic operation tool file is made once, at startup. A file that
        ' appears later does not show the ribbon group until the next start.
        If System.IO.File.Exists(autoOperationToolPath()) Then
            rgrp_自動運転ツール.Visible = True
        Else
            rgrp_自動運転ツール.Visible = False
        End If

        ' Application.VisualStyleState applies to the whole application, not only to this form.
        If us.VisualStyle = False Then
            Application.VisualStyleState = Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled
        End If

        ' Outside Japanese mode these data-format controls keep their designer visibility. In
        ' Japanese mode all five are shown only when more than one profile exists.
        If App.IsJapanese Then
            'プロファイル（機械）が一つの場合はデータ形式を非表示にする
            If ProfileManager.GetObject.Profiles.Count > 1 Then
                rbtn_データ形式.Visible = True
                btn_CF柱状_データ形式.Visible = True
                btn_CF鋼管_データ形式.Visible = True
                btn_メモリ柱状_データ形式.Visible = True
                btn_メモリ鋼管_データ形式.Visible = True
            Else
                rbtn_データ形式.Visible = False
                btn_CF柱状_データ形式.Visible = False
                btn_CF鋼管_データ形式.Visible = False
                btn_メモリ柱状_データ形式.Visible = False
                btn_メモリ鋼管_データ形式.Visible = False
            End If
        End If

        '' メイン画面の色
        RibonForm_ColorSet()
        ' The old-format export button follows the ExportEM2000 setting directly.
        btn_エクスポート_旧形式.Visible = us.ExportEM2000

        ' The site-condition registration group appears only when Mrc100Enabled is set. The same
        ' flag controls the site-name autofill in the add routines.
        If us.Mrc100Enabled = True Then
            rgrp_施工条件登録.Visible = True
        Else
            rgrp_施工条件登録.Visible = False
        End If
    End Sub

#Region "表示設定(施工条件)"

    ''' <summary>
    ''' 担当者コンボボックスに値を表示します。
    ''' </summary>
    ''' <param name="cmb">コンボボックス</param>
    ''' <remarks></remarks>
    Private Sub represent_担当者名コンボ(ByVal cmb As System.Windows.Forms.ComboBox)
        ' Each item wraps a Charge with its name as the display text. save_柱状_新規 casts
        ' SelectedItem back to ComboBoxItem(Of Charge) to get the 担当者ID. When LoadCharges returns
        ' Nothing, the existing items are left as they are.
        Dim charges As List(Of Charge)

        charges = DataMediator.GetObject.LoadCharges()

        If (charges IsNot Nothing) Then
            cmb.Items.Clear()
            For Each c As Charge In charges
                Dim cbi As ComboBoxItem(Of Charge) = New ComboBoxItem(Of Charge)(c.名前, c)
                cmb.Items.Add(cbi)
            Next

            ' Clearing Text after the refill leaves no visible selection, so the user has to pick
            ' again.
            cmb.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' 機種コンボボックスに値を表示します。
    ''' </summary>
    ''' <param name="cmb">コンボボックス</param>
    ''' <remarks></remarks>
    Private Sub represent_機種名コンボ(ByVal cmb As System.Windows.Forms.ComboBox)
        ' Works like the charge combo, but wraps Model objects. save_柱状_新規 reads 機種ID from the
        ' selected item.
        Dim models As List(Of Model)

        models = DataMediator.GetObject.LoadModels()

        If (models IsNot Nothing) Then
            cmb.Items.Clear()
            For Each m As Model In models
                Dim cbi As ComboBoxItem(Of Model) = New ComboBoxItem(Of Model)(m.機種名, m)
                cmb.Items.Add(cbi)
            Next

            cmb.Text = ""
        End If
    End Sub

#End Region

#End Region

#Region "サブルーチン(移動)"

    ''' <summary>
    ''' Moves one row in the CF/memory layout: text in columns 0–16, a flag in column 17, and value
    ''' plus tag in columns 18–20. It returns False without changing anything when the row has no
    ''' Tag or column 17 holds 1. The add routines count that as a move error.
    ''' </summary>
    Private Function moveRow_読込シート(ByVal src As Sheet, ByVal srcRow As Integer, ByVal dst As Sheet) As Boolean
        If (src.Rows(srcRow).Tag Is Nothing) OrElse src(17, srcRow).Value = 1 Then
            Return False
        Else
            Dim dstRow As Integer

            '行追加
            dst.MaxRows += 1
            ' The row goes at the end of the destination. For example, with 3 rows MaxRows becomes
            ' 4 and dstRow is 3, so existing rows keep their indices until the sort that follows.
            dstRow = dst.MaxRows - 1
            dst.InsertRow(dstRow, 1)

            ' Columns 0–16 are copied as display text only. Column 17 is not copied, so the moved
            ' row keeps the destination's default there.
            dst(0, dstRow).Text = src(0, srcRow).Text
            dst(1, dstRow).Text = src(1, srcRow).Text
            dst(2, dstRow).Text = src(2, srcRow).Text
            dst(3, dstRow).Text = src(3, srcRow).Text
            dst(4, dstRow).Text = src(4, srcRow).Text
            dst(5, dstRow).Text = src(5, srcRow).Text
            dst(6, dstRow).Text = src(6, srcRow).Text
            dst(7, dstRow).Text = src(7, srcRow).Text
            dst(8, dstRow).Text = src(8, srcRow).Text
            dst(9, dstRow).Text = src(9, srcRow).Text
            dst(10, dstRow).Text = src(10, srcRow).Text
            dst(11, dstRow).Text = src(11, srcRow).Text
            dst(12, dstRow).Text = src(12, srcRow).Text
            dst(13, dstRow).Text = src(13, srcRow).Text
            dst(14, dstRow).Text = src(14, srcRow).Text
            dst(15, dstRow).Text = src(15, srcRow).Text
            dst(16, dstRow).Text = src(16, srcRow).Text

            'データセットTAG
            dst.Rows(dstRow).Tag = src.Rows(srcRow).Tag

            'SECTAG(ファイル)
            dst(18, dstRow).Value = src(18, srcRow).Value
            ' The Tags of columns 18 and 19 carry the CFSECFile and CFClassFile objects.
            ' save_柱状_新規 casts them back, so they must move together with the row's DataPair Tag.
            dst(18, dstRow).Tag = src(18, srcRow).Tag
            'CLSTAG(ファイル)
            dst(19, dstRow).Value = src(19, srcRow).Value
            dst(19, dstRow).Tag = src(19, srcRow).Tag

            dst(20, dstRow).Text = src(20, srcRow).Text
            dst(20, dstRow).Tag = src(20, srcRow).Tag

            ' Fore colours are copied for every source column, so a moved row keeps its colour
            ' coding.
            For i As Integer = 0 To src.Columns.Count - 1
                dst(i, dstRow).ForeColor = src(i, srcRow).ForeColor
                dst(i, dstRow).DisabledForeColor = src(i, srcRow).DisabledForeColor
            Next

            ' The source row is removed and the sheet shrinks by one, which shifts every later row
            ' up. Callers must therefore process rows from the highest index downward.
            src.RemoveRow(srcRow)
            src.MaxRows -= 1
            Return True
        End If
    End Function

    ''' <summary>
    ''' GI touch-panel variant of the same move. The flag sits in column 16, text is in columns
    ''' 0–15, value plus tag in columns 17–21, and text plus tag in column 22. Column 16 itself is
    ''' not copied.
    ''' </summary>
    Private Function moveRow_Giタッチパネル読込シート(ByVal src As Sheet, ByVal srcRow As Integer, ByVal dst As Sheet) As Boolean
        If (src.Rows(srcRow).Tag Is Nothing) OrElse src(16, srcRow).Value = 1 Then
            Return False
        Else
            Dim dstRow As Integer

            '行追加
            dst.MaxRows += 1
            dstRow = dst.MaxRows - 1
            dst.InsertRow(dstRow, 1)

            dst(0, dstRow).Text = src(0, srcRow).Text
            dst(1, dstRow).Text = src(1, srcRow).Text
            dst(2, dstRow).Text = src(2, srcRow).Text
            dst(3, dstRow).Text = src(3, srcRow).Text
            dst(4, dstRow).Text = src(4, srcRow).Text
            dst(5, dstRow).Text = src(5, srcRow).Text
            dst(6, dstRow).Text = src(6, srcRow).Text
            dst(7, dstRow).Text = src(7, srcRow).Text
            dst(8, dstRow).Text = src(8, srcRow).Text
            dst(9, dstRow).Text = src(9, srcRow).Text
            dst(10, dstRow).Text = src(10, srcRow).Text
            dst(11, dstRow).Text = src(11, srcRow).Text
            dst(12, dstRow).Text = src(12, srcRow).Text
            dst(13, dstRow).Text = src(13, srcRow).Text
            dst(14, dstRow).Text = src(14, srcRow).Text
            dst(15, dstRow).Text = src(15, srcRow).Text

            'データセットTAG
            dst.Rows(dstRow).Tag = src.Rows(srcRow).Tag

            'SECTAG(ファイル)
            dst(17, dstRow).Value = src(17, srcRow).Value
            dst(17, dstRow).Tag = src(17, srcRow).Tag

            dst(18, dstRow).Value = src(18, srcRow).Value
            dst(18, dstRow).Tag = src(18, srcRow).Tag

            'CLSTAG(ファイル)
            dst(20, dstRow).Value = src(20, srcRow).Value
            dst(20, dstRow).Tag = src(20, srcRow).Tag

            dst(19, dstRow).Value = src(19, srcRow).Value
            dst(19, dstRow).Tag = src(19, srcRow).Tag

            dst(21, dstRow).Value = src(21, srcRow).Value
            dst(21, dstRow).Tag = src(21, srcRow).Tag

            dst(22, dstRow).Text = src(22, srcRow).Text
            dst(22, dstRow).Tag = src(22, srcRow).Tag

            For i As Integer = 0 To src.Columns.Count - 1
                dst(i, dstRow).ForeColor = src(i, srcRow).ForeColor
                dst(i, dstRow).DisabledForeColor = src(i, srcRow).DisabledForeColor
            Next

            src.RemoveRow(srcRow)
            src.MaxRows -= 1
            Return True
        End If
    End Function

    ''' <summary>
    ''' Sorting depends on m_CF柱状.並替画面. When it is Nothing, no sort happens and rows stay in move
    ''' order. The same sort is used for both layouts and for both sheets.
    ''' </summary>
    Private Sub sort_読込シート(ByVal s As Sheet)
        If m_CF柱状.並替画面 IsNot Nothing Then
            m_CF柱状.並替画面.Sort(s)
        End If
    End Sub

    ''' <summary>
    ''' Blocks are taken last to first and rows bottom to top within each block. For a selection of
    ''' rows 2–4, rows 4, 3 and 2 are moved in that order, so each removal leaves the remaining
    ''' indices valid. Redraw is off during the moves.
    ''' </summary>
    Private Sub add_保存シート(ByVal sht読込 As Sheet, ByVal sht保存 As Sheet, ByVal gitp As Boolean)
        Dim rngs As Range() = sht読込.GetBlocks(BlocksType.Selection)
        If rngs.Length > 0 Then
            Me.Cursor = Cursors.WaitCursor
            sht読込.Redraw = False
            sht保存.Redraw = False

            Dim rv As Boolean = False
            Dim i1, i2UBound As Integer
            For i1 = rngs.Length - 1 To 0 Step -1
                i2UBound = rngs(i1).BottomRow
                For i2 As Integer = i2UBound To rngs(i1).TopRow Step -1
                    If gitp = True Then
                        ' Failures are ORed together rather than stopping the loop. Every movable
                        ' row still moves, and one message covers all refused rows.
                        rv = rv Or (moveRow_Giタッチパネル読込シート(sht読込, i2, sht保存) = False)
                    Else
                        rv = rv Or (moveRow_読込シート(sht読込, i2, sht保存) = False)
                    End If
                Next
            Next
            sort_読込シート(sht保存)
            ElCommon.AutoResize(sht読込)
            ElCommon.AutoResize(sht保存)

            sht読込.Redraw = True
            sht保存.Redraw = True

            ' When the save sheet has rows and Mrc100Enabled is set, empty site-name boxes on both
            ' the columnar and steel-pipe tabs get column 3 of the first save row. This happens
            ' whichever layout was moved.
            If sht保存.MaxRows >= 1 Then
                '施工条件取得
                Dim us As UserSetting = UserSetting.GetObject(True)
                If us.Mrc100Enabled = True Then
                    If txt_CF柱状_現場名.Text.Trim = "" Then
                        txt_CF柱状_現場名.Text = sht保存(3, 0).Text
                    End If

                    If txt_CF鋼管_現場名.Text.Trim = "" Then
                        txt_CF鋼管_現場名.Text = sht保存(3, 0).Text
                    End If

                End If
            End If
            '移動エラーが発生していたらエラーメッセージを表示
            If rv = True Then
                ExtMessageBox.Show(ResMessage.GetObject.GetMessage("読込_移動エラー"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Me.Cursor = Cursors.Default
        End If

    End Sub


    ''' <summary>
    ''' Same as add_保存シート but for every read row, walked from the last row down. An empty read sheet
    ''' returns before the cursor or redraw is touched.
    ''' </summary>
    Private Sub addAll_保存シート(ByVal sht読込 As Sheet, ByVal sht保存 As Sheet, ByVal gitp As Boolean)
        If sht読込.MaxRows = 0 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        sht読込.Redraw = False
        sht保存.Redraw = False

        Dim rv As Boolean = False
        Dim r1 As Integer
        For r1 = sht読込.MaxRows - 1 To 0 Step -1
            If gitp = True Then
                rv = rv Or (moveRow_Giタッチパネル読込シート(sht読込, r1, sht保存) = False)
            Else
                rv = rv Or (moveRow_読込シート(sht読込, r1, sht保存) = False)
            End If
        Next

        sort_読込シート(sht保存)
        ElCommon.AutoResize(sht読込)
        ElCommon.AutoResize(sht保存)

        sht読込.Redraw = True
        sht保存.Redraw = True

        If sht保存.MaxRows >= 1 Then
            '施工条件取得
            Dim us As UserSetting = UserSetting.GetObject(True)
            If us.Mrc100Enabled = True Then
                If txt_CF柱状_現場名.Text.Trim = "" Then
                    txt_CF柱状_現場名.Text = sht保存(3, 0).Text
                End If

                If txt_CF鋼管_現場名.Text.Trim = "" Then
                    txt_CF鋼管_現場名.Text = sht保存(3, 0).Text
                End If

            End If
        End If
        '移動エラーが発生していたらエラーメッセージを表示
        If rv = True Then
            ExtMessageBox.Show(ResMessage.GetObject.GetMessage("読込_移動エラー"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Moves selected save rows back to the read sheet, walking in reverse order like the add
    ''' routines. Return values are ignored, so a row that refuses to move simply stays, with no
    ''' message.
    ''' </summary>
    Private Sub del_保存シート(ByVal sht読込 As Sheet, ByVal sht保存 As Sheet, ByVal gitp As Boolean)
        Dim rngs As Range() = sht保存.GetBlocks(BlocksType.Selection)
        If rngs.Length > 0 Then
            Me.Cursor = Cursors.WaitCursor
            sht読込.Redraw = False
            sht保存.Redraw = False

            Dim i1, i2UBound As Integer
            For i1 = rngs.Length - 1 To 0 Step -1
                i2UBound = rngs(i1).BottomRow
                For i2 As Integer = i2UBound To rngs(i1).TopRow Step -1
                    If gitp = True Then
                        moveRow_Giタッチパネル読込シート(sht保存, i2, sht読込)
                    Else
                        moveRow_読込シート(sht保存, i2, sht読込)
                    End If
                Next
            Next
            sort_読込シート(sht読込)
            ElCommon.AutoResize(sht読込)
            ElCommon.AutoResize(sht保存)

            sht読込.Redraw = True
            sht保存.Redraw = True

            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Moves every save row back to the read sheet from the last row down. An empty save sheet
    ''' returns at once.
    ''' </summary>
    Private Sub delAll_保存シート(ByVal sht読込 As Sheet, ByVal sht保存 As Sheet, ByVal gitp As Boolean)
        If sht保存.MaxRows = 0 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        sht読込.Redraw = False
        sht保存.Redraw = False

        Dim r1 As Integer
        For r1 = sht保存.MaxRows - 1 To 0 Step -1
            If gitp = True Then
                moveRow_Giタッチパネル読込シート(sht保存, r1, sht読込)
            Else
                moveRow_読込シート(sht保存, r1, sht読込)
            End If
        Next
        sort_読込シート(sht読込)
        ElCommon.AutoResize(sht読込)
        ElCommon.AutoResize(sht保存)

        sht読込.Redraw = True
        sht保存.Redraw = True

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "サブルーチン(ソート)"

    ''' <summary>
    ''' Sorts ascending on columns 0, 1, 4 and 5, using the IComparer kept in each column's Tag.
    ''' </summary>
    Private Sub sort_読込シート_保存前_ZL(ByVal s As Sheet)
        Dim sortItems(3) As SortItem
        sortItems(0) = New SortItem(0, SortOrder.Asc, CType(s.Columns(0).Tag, IComparer))
        sortItems(1) = New SortItem(1, SortOrder.Asc, CType(s.Columns(1).Tag, IComparer))
        sortItems(2) = New SortItem(4, SortOrder.Asc, CType(s.Columns(4).Tag, IComparer))
        sortItems(3) = New SortItem(5, SortOrder.Asc, CType(s.Columns(5).Tag, IComparer))

        s.Sort(sortItems)
    End Sub

    ''' <summary>
    ''' Same kind of sort, but on columns 0 to 3.
    ''' </summary>
    Private Sub sort_読込シート_保存前_EMDAT(ByVal s As Sheet)
        Dim sortItems(3) As SortItem
        sortItems(0) = New SortItem(0, SortOrder.Asc, CType(s.Columns(0).Tag, IComparer))
        sortItems(1) = New SortItem(1, SortOrder.Asc, CType(s.Columns(1).Tag, IComparer))
        sortItems(2) = New SortItem(2, SortOrder.Asc, CType(s.Columns(2).Tag, IComparer))
        sortItems(3) = New SortItem(3, SortOrder.Asc, CType(s.Columns(3).Tag, IComparer))

        s.Sort(sortItems)
    End Sub

#End Region

#Region "サブルーチン(DB保存)"

    ''' <summary>
    ''' Returns True only when StoreToDatabase succeeds. A cancel or a store failure returns False.
    ''' The form stays disabled until the Finally block, which runs even if an exception is thrown.
    ''' </summary>
    Private Function save_柱状_新規(ByVal cbo担当者 As System.Windows.Forms.ComboBox, _
                                ByVal cbo機種 As System.Windows.Forms.ComboBox, _
                                ByVal txt現場No As System.Windows.Forms.TextBox, _
                                ByVal txt現場名 As System.Windows.Forms.TextBox, _
                                ByVal txt住所 As System.Windows.Forms.TextBox, _
                                ByVal txt施工開始日 As System.Windows.Forms.TextBox, _
                                ByVal txt施工終了日 As System.Windows.Forms.TextBox, _
                                ByVal pセメント比重 As Single, _
                                ByVal p配合比 As Single, _
                                ByVal p羽根枚数 As Integer, _
                                ByVal txt備考 As System.Windows.Forms.TextBox, _
                                ByVal sht保存 As Sheet, _
                                ByVal saveFromCFCard As Boolean) As Boolean


        Me.Enabled = False
        Dim saved As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            With Me.stprg_進捗
                .Visible = True
                .Minimum = 0
                .Value = 0
            End With

            Dim rm As ResMessage = ResMessage.GetObject
            Me.stlbl_メッセージ.Text = rm.GetMessage("柱状_保存中")

            sht保存.Redraw = False

            ' Rows are saved in the order of columns 0, 1, 4 and 5. The Finally block re-sorts
            ' with sort_読込シート for display.
            sort_読込シート_保存前_ZL(sht保存)



            Dim med As DataMediator = DataMediator.GetObject
            Dim sedata As New StoreDataEntry
            Dim fld As New Field

            Dim audited As Boolean = False

            Dim cbicharge As ComboBoxItem(Of Charge) = CType(cbo担当者.SelectedItem, ComboBoxItem(Of Charge))
            Dim cbimodel As ComboBoxItem(Of Model) = CType(cbo機種.SelectedItem, ComboBoxItem(Of Model))

            fld.現場No = txt現場No.Text.Trim
            fld.現場名 = txt現場名.Text.Trim
            fld.住所 = txt住所.Text.Trim
            fld.施工開始日 = txt施工開始日.Text.Trim
            fld.施工終了日 = txt施工終了日.Text.Trim
            ' When no charge or model is selected, 担当者ID and 機種ID keep the Field defaults.
            If cbicharge IsNot Nothing Then
                fld.担当者ID = cbicharge.Data.担当者ID
            End If
            fld.セメント比重 = pセメント比重
            fld.配合比 = p配合比
            fld.備考 = txt備考.Text.Trim
            ' The save source decides 最終保存区分: CF柱状 for a CF card, メモリ柱状 otherwise.
            If saveFromCFCard Then
                fld.最終保存区分 = Field_LastSaveType.CF柱状
            Else
                fld.最終保存区分 = Field_LastSaveType.メモリ柱状
            End If
            fld.羽根枚数 = p羽根枚数
            If cbimodel IsNot Nothing Then
                fld.機種ID = cbimodel.Data.機種ID
            End If

            sedata.Field = fld


            ' Each row yields two entries: Revision 1 from the original data and Revision 100 from
            ' the filtered data, or from the original when no filtered data exists.
            For r As Integer = 0 To sht保存.MaxRows - 1

                Dim newPile As Pile
                Dim newResults As List(Of ExecutionResult)

                Dim newSection As SectionData = Nothing
                Dim newClass As List(Of ClassData)

                '柱状の保存
                Dim dp As DataPair = CType(sht保存.Rows(r).Tag, DataPair)
                ' These Tags were set by the load/move code. The file objects may be Nothing, in
                ' which case the section and class data stay Nothing.
                Dim secFnm As CFSECFile = CType(sht保存(18, r).Tag, CFSECFile)
                Dim clsFnm As CFClassFile = CType(sht保存(19, r).Tag, CFClassFile)

                Dim us As UserSetting = UserSetting.GetObject(True)


                '原本区分の柱状を保存する。
                newPile = dp.Original.GenPile(Nothing)
                newPile.施工種別 = 0
                newPile.Revision = 1
                ' 号棟 and 杭番 come from sheet columns 0 and 1, not from the generated pile. Edits
                ' made in the sheet therefore reach the database.
                newPile.号棟 = sht保存(0, r).Text
                newPile.杭番 = sht保存(1, r).Text

                newPile.データ区分 = Pile.区分.通常

                'ユーザー編集 0:新データ 1:編集あり 
                newPile.ユーザー編集 = 0
                newResults = dp.Original.GenExecutionResults(Nothing)
                If secFnm IsNot Nothing Then newSection = secFnm.GenSectionData(Nothing) Else newSection = Nothing
                If clsFnm IsNot Nothing Then newClass = clsFnm.GenClassDatas(Nothing) Else newClass = Nothing

                Dim added As Boolean = True
                Dim skipped As Boolean = False
                ' A duplicate is an entry already in sedata with the same trimmed 号棟 and 杭番 and
                ' the same Revision. For example, two rows that are both "A"/"1" collide on the
                ' second row's Revision 1.
                For Each p As PileAndResults In sedata.PilesAndResults
                    If newPile.号棟.Trim = p.Pile.号棟.Trim And newPile.杭番.Trim = p.Pile.杭番.Trim And newPile.Revision = p.Pile.Revision Then

                        ' The message arguments are 号棟, 杭番, the existing start date and time, and
                        ' the new start date and time.
                        Dim res As DialogResult = ExtMessageBox.Show(String.Format(rm.GetMessage("柱状_上書き確認"), newPile.号棟.Trim, newPile.杭番.Trim, p.Pile.開始日 & " " & p.Pile.開始時間, newPile.開始日 & " " & newPile.開始時間), Nothing, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Select Case res
                            ' Yes replaces the entry in place and keeps its 杭ID. No skips the
                            ' whole row, including its Revision 100 entry. Cancel stops the loop,
                            ' and nothing is stored.
                            Case Windows.Forms.DialogResult.Yes
                                newPile.杭ID = p.Pile.杭ID
                                p.Pile = newPile
                                p.ExecutionResults = newResults
                                p.SectionData = newSection
                                p.ClassDatas = newClass
                                added = False
                                Exit For
                            Case Windows.Forms.DialogResult.No
                                skipped = True
                                Exit For
                            Case Windows.Forms.DialogResult.Cancel
                                audited = True
                                Exit For
                        End Select
                        ' Ends the search after the first match whatever the dialog returned, so
                        ' at most one existing entry is touched.
                        Exit For
                    End If
                Next
                If audited Then Exit For
                If skipped Then Continue For
                If added = True Then
                    Dim np As PileAndResults
                    np = New PileAndResults()
                    np.Pile = newPile
                    np.ExecutionResults = newResults
                    np.SectionData = newSection
                    np.ClassDatas = newClass
                    sedata.PilesAndResults.Add(np)
                End If


                ' Filtered data is marked フィルタリング. The fallback copy of the original is marked 通常
                ' but still gets Revision 100.
                If dp.Filtered IsNot Nothing Then

                    '' 残し/消し変更後の値が入っている。
                    newPile = dp.Filtered.GenPile(Nothing)

                    newPile.施工種別 = 0
                    newPile.Revision = 100
                    newPile.号棟 = sht保存(0, r).Text
                    newPile.杭番 = sht保存(1, r).Text

                    newPile.データ区分 = Pile.区分.フィルタリング

                    'ユーザー編集 0:新データ 1:編集あり 
                    newPile.ユーザー編集 = 0
                    newResults = dp.Filtered.GenExecutionResults(Nothing)
                Else 'dp.filtered is nothing
                    ''Filterdがなければ、Originalをコピーする。
                    newPile = dp.Original.GenPile(Nothing)

                    newPile.施工種別 = 0
                    newPile.Revision = 100
                    newPile.号棟 = sht保存(0, r).Text
                    newPile.杭番 = sht保存(1, r).Text

                    newPile.データ区分 = Pile.区分.通常

                    'ユーザー編集 0:新データ 1:編集あり 
                    newPile.ユーザー編集 = 0
                    newResults = dp.Original.GenExecutionResults(Nothing)

                End If 'dp.filtered is nothing
                ' Section and class data are generated again from the same files for the Revision
                ' 100 entry.
                If secFnm IsNot Nothing Then newSection = secFnm.GenSectionData(Nothing) Else newSection = Nothing
                If clsFnm IsNot Nothing Then newClass = clsFnm.GenClassDatas(Nothing) Else newClass = Nothing
                ' データの置き換えに使う
                newRecipe = Nothing

                ' A Revision 100 duplicate is replaced without asking. Reaching this point means
                ' the row was not skipped and the save was not cancelled.
                added = True
                For Each p As PileAndResults In sedata.PilesAndResults
                    If newPile.号棟.Trim = p.Pile.号棟.Trim And newPile.杭番.Trim = p.Pile.杭番.Trim And newPile.Revision = p.Pile.Revision Then
                        newPile.杭ID = p.Pile.杭ID
                        p.Pile = newPile
                        p.ExecutionResults = newResults
                        p.SectionData = newSection
                        p.ClassDatas = newClass
                        added = False
                        Exit For
                    End If
                Next
                If added = True Then
                    Dim np As PileAndResults
                    np = New PileAndResults()
                    np.Pile = newPile
                    np.ExecutionResults = newResults
                    np.SectionData = newSection
                    np.ClassDatas = newClass
                    sedata.PilesAndResults.Add(np)
                End If
            Next
            ' On success, the pile list tab is searched by the saved 現場No and brought to the
            ' front. A cancelled save shows the interruption message, and saved stays False.
            If Not audited Then
                If med.StoreToDatabase(sedata, AddressOf onSavingData) Then
                    ExtMessageBox.Show(rm.GetMessage("柱状_保存成功"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.txt_杭一覧_現場No.Text = sedata.Field.現場No
                    Me.btn_杭一覧_検索_Click(Nothing, Nothing)
                    Me.dtbc_Main.SelectedTab = Me.dtab_杭一覧
                    saved = True
                Else
                    ExtMessageBox.Show(rm.GetMessage("柱状_保存失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    saved = False
                End If
            Else
                ExtMessageBox.Show(rm.GetMessage("柱状_保存中断"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Finally
            ' Runs on every exit path. It restores the display sort, redraw, status bar, cursor
            ' and form enabled state.
            sort_読込シート(sht保存)
            sht保存.Redraw = True

            Me.stlbl_メッセージ.Text = ""
            Me.stprg_進捗.Visible = False
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try

        Return saved
    End Function


#End Region
End Class
