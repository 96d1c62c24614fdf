' Edits the stored profiles listed in a combo box. Each profile holds an ordered list of CF item
' codes and a list of memory (NC2) fields, where each field is a code plus a byte length. Profiles
' are loaded through DataMediator into the combo. Selecting one decodes both settings into sht_CF
' and sht_メモリ and keeps each row's item code in the row Tag; save() reads those Tags and the
' byte-length column back to rebuild the setting strings. The Enabled state of btn_保存 is the
' unsaved-changes flag: edits turn it on, and selecting a profile or a successful save turns it
' off. Save and delete both refuse to leave no enabled profile.
Option Explicit On

Imports ExecutionManager2013.DataMediator
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Control

Public Class frm_Main
    ''' <summary>
    ''' Column indices of sht_CF; 項目名 is column 0.
    ''' </summary>
    Private Enum sht_CF_Col
        項目名
    End Enum
    ''' <summary>
    ''' Column indices of sht_メモリ; バイト長 is column 1, which save() reads through the literal 1.
    ''' </summary>
    Private Enum sht_メモリ_Col
        項目名
        バイト長
    End Enum
    ''' <summary>
    ''' Item codes stored in a profile's CF設定 list, in the order the sheet lists them. Codes 18 and
    ''' 19 have no constant and are labelled from menu captions.
    ''' </summary>
    Const ITEM_CF_日付 As Integer = 0
    Const ITEM_CF_時刻 As Integer = 1
    Const ITEM_CF_号棟 As Integer = 2
    Const ITEM_CF_杭番 As Integer = 3
    Const ITEM_CF_年 As Integer = 4
    Const ITEM_CF_月日 As Integer = 5
    Const ITEM_CF_時 As Integer = 6
    Const ITEM_CF_分秒 As Integer = 7
    Const ITEM_CF_深度 As Integer = 8
    Const ITEM_CF_フィード速度 As Integer = 9
    Const ITEM_CF_瞬時流量 As Integer = 10
    Const ITEM_CF_積算流量 As Integer = 11
    Const ITEM_CF_回転数 As Integer = 12
    Const ITEM_CF_積算回転 As Integer = 13
    Const ITEM_CF_回転トルク As Integer = 14
    Const ITEM_CF_圧入力 As Integer = 15
    Const ITEM_CF_種別 As Integer = 16
    Const ITEM_CF_現場名 As Integer = 17

    ''' <summary>
    ''' Item codes stored as the Index of each NC2設定 field. They are numbered differently from the
    ''' CF codes: for example, 号棟 is 2 for CF but 0 here.
    ''' </summary>
    Const ITEM_メモリ_号棟 As Integer = 0
    Const ITEM_メモリ_杭番 As Integer = 1
    Const ITEM_メモリ_日付 As Integer = 2
    Const ITEM_メモリ_時刻 As Integer = 3
    Const ITEM_メモリ_深度 As Integer = 4
    Const ITEM_メモリ_フィード速度 As Integer = 5
    Const ITEM_メモリ_瞬時流量 As Integer = 6
    Const ITEM_メモリ_積算流量 As Integer = 7
    Const ITEM_メモリ_回転数 As Integer = 8
    Const ITEM_メモリ_積算回転数 As Integer = 9
    Const ITEM_メモリ_回転トルク As Integer = 10
    Const ITEM_メモリ_圧入力 As Integer = 11
    ''' <summary>
    ''' Reloads every profile from DataMediator into the combo, each entry wrapping its Profile with
    ''' the name as text. Clearing first drops stale entries, so a reload after save or delete shows
    ''' what was stored. Selecting index 0 raises SelectedIndexChanged, which fills both sheets;
    ''' with no profiles nothing is selected and the sheets keep what they showed.
    ''' </summary>
    Private Sub initializeMainFrame()
        Dim oDm As DataMediator = DataMediator.GetObject()
        cbo_プロファイル名.Items.Clear()
        Dim prfList As List(Of Profile) = oDm.LoadProfiles(True)
        If prfList IsNot Nothing Then
            For Each prf As Profile In prfList
                Dim cbItem As New ComboBoxItem(Of Profile)(prf.名前, prf)
                cbo_プロファイル名.Items.Add(cbItem)
            Next
        End If
        If cbo_プロファイル名.Items.Count > 0 Then cbo_プロファイル名.SelectedIndex = 0
    End Sub
    Private Sub initializeTab_CF設定()
        ' Rebuilds sht_CF from the selected profile's CF設定 string, one row per decoded code, in
        ' list order.
        Dim cbItem As ComboBoxItem(Of Profile) = CType(cbo_プロファイル名.SelectedItem, ComboBoxItem(Of Profile))
        If cbItem IsNot Nothing Then
            Dim cfSetting As New CFSetting(cbItem.Data.CF設定)
            With Me.sht_CF
                ' Setting MaxRows to 0 empties the sheet before refilling; with Redraw off, the
                ' sheet is not repainted until the loop ends.
                .MaxRows = 0
                .Redraw = False
                For iCnt As Integer = 0 To cfSetting.Items.Count - 1
                    .MaxRows += 1
                    .InsertRow(iCnt, 1)
                    ' A code with no matching Case still gets a row and a Tag, but its label stays
                    ' empty.
                    Select Case cfSetting.Items(iCnt)
                        Case ITEM_CF_日付
                            .Item(sht_CF_Col.項目名, iCnt).Text = "日付"
                        Case ITEM_CF_時刻
                            .Item(sht_CF_Col.項目名, iCnt).Text = "時刻"
                        Case ITEM_CF_号棟
                            .Item(sht_CF_Col.項目名, iCnt).Text = "号棟"
                        Case ITEM_CF_杭番
                            .Item(sht_CF_Col.項目名, iCnt).Text = "杭番"
                        Case ITEM_CF_年
                            .Item(sht_CF_Col.項目名, iCnt).Text = "年"
                        Case ITEM_CF_月日
                            .Item(sht_CF_Col.項目名, iCnt).Text = "月日"
                        Case ITEM_CF_時
                            .Item(sht_CF_Col.項目名, iCnt).Text = "時"
                        Case ITEM_CF_分秒
                            .Item(sht_CF_Col.項目名, iCnt).Text = "分秒"
                        Case ITEM_CF_深度
                            .Item(sht_CF_Col.項目名, iCnt).Text = "深度"
                        Case ITEM_CF_フィード速度
                            .Item(sht_CF_Col.項目名, iCnt).Text = "フィード速度"
                        Case ITEM_CF_瞬時流量
                            .Item(sht_CF_Col.項目名, iCnt).Text = "瞬時流量"
                        Case ITEM_CF_積算流量
                            .Item(sht_CF_Col.項目名, iCnt).Text = "積算流量"
                        Case ITEM_CF_回転数
                            .Item(sht_CF_Col.項目名, iCnt).Text = "回転数"
                        Case ITEM_CF_積算回転
                            .Item(sht_CF_Col.項目名, iCnt).Text = "積算回転"
                        Case ITEM_CF_回転トルク
                            .Item(sht_CF_Col.項目名, iCnt).Text = "回転トルク/電流"
                        Case ITEM_CF_圧入力
                            .Item(sht_CF_Col.項目名, iCnt).Text = "圧入力"
                        Case ITEM_CF_種別
                            .Item(sht_CF_Col.項目名, iCnt).Text = "種別"
                        Case ITEM_CF_現場名
                            .Item(sht_CF_Col.項目名, iCnt).Text = "現場名"
                        ' Codes 18 and 19 reuse the menu captions, so these rows read the same as
                        ' rows added through the menu.
                        Case 18
                            .Item(sht_CF_Col.項目名, iCnt).Text = mnu_CF_現場名2.Text
                        Case 19
                            .Item(sht_CF_Col.項目名, iCnt).Text = mnu_CF_現場名3.Text
                    End Select
                    ' save() writes back the Tag, not the label.
                    .Rows(iCnt).Tag = cfSetting.Items(iCnt)
                Next
                .Redraw = True
            End With
        End If
    End Sub
    ''' <summary>
    ''' Follows the CF tab's pattern for NC2設定, but each field also fills the byte-length column,
    ''' and the Tag holds only the field's Index.
    ''' </summary>
    Private Sub initializeTab_メモリ設定()
        Dim cbItem As ComboBoxItem(Of Profile) = CType(cbo_プロファイル名.SelectedItem, ComboBoxItem(Of Profile))
        If cbItem IsNot Nothing Then
            Dim nc2Setting As New NC2Setting(cbItem.Data.NC2設定)
            With Me.sht_メモリ
                .MaxRows = 0
                .Redraw = False
                For iCnt As Integer = 0 To nc2Setting.Items.Count - 1
                    .MaxRows += 1
                    .InsertRow(iCnt, 1)
                    ' An Index with no matching Case leaves both the label and the length empty,
                    ' though the Tag is still set.
                    Select Case nc2Setting.Items(iCnt).Index
                        Case ITEM_メモリ_号棟
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "号棟"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_杭番
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "杭番"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_日付
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "日付"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_時刻
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "時刻"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_深度
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "深度"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_フィード速度
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "フィード速度"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_瞬時流量
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "瞬時流量"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_積算流量
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "積算流量"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_回転数
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "回転数"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_積算回転数
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "積算回転数"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_回転トルク
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "回転トルク"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                        Case ITEM_メモリ_圧入力
                            .Item(sht_メモリ_Col.項目名, iCnt).Text = "圧入力"
                            .Item(sht_メモリ_Col.バイト長, iCnt).Value = nc2Setting.Items(iCnt).Length
                    End Select
                    .Rows(iCnt).Tag = nc2Setting.Items(iCnt).Index
                Next
                .Redraw = True
            End With
        End If
    End Sub
    ''' <summary>
    ''' Writes the selected profile, or a new one when nothing is selected, from the form's current
    ''' state.
    ''' </summary>
    Private Sub save()
        ' Counts enabled profiles as they would be after saving: the selected one by the checkbox,
        ' the others by their stored 有効 flag. Example: A stored enabled, B selected with the box
        ' unchecked gives 1, so the save goes ahead; if A were also disabled the count is 0 and
        ' the save is rejected.
        Dim iEnabledCnt As Integer = 0
        For iCnt As Integer = 0 To cbo_プロファイル名.Items.Count - 1
            Dim cbItem As ComboBoxItem(Of Profile) = cbo_プロファイル名.Items(iCnt)
            If cbItem Is cbo_プロファイル名.SelectedItem Then
                If chk_プロファイル使用.Checked Then
                    iEnabledCnt += 1
                End If
            Else
                If cbItem.Data.有効 Then iEnabledCnt += 1
            End If
        Next
        ' A new profile is not among the combo items, so the loop never sees it; its checkbox is
        ' counted here instead.
        If cbo_プロファイル名.SelectedItem Is Nothing AndAlso chk_プロファイル使用.Checked Then iEnabledCnt += 1
        If iEnabledCnt = 0 Then
            ExtMessageBox.Show("最低一個は有効なプロファイルが必要です。", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim cbItem2 As ComboBoxItem(Of Profile) = CType(cbo_プロファイル名.SelectedItem, ComboBoxItem(Of Profile))
        Dim prf As Profile = Nothing
        ' With an entry selected, the edits go onto the same Profile object that the combo item
        ' holds.
        If cbItem2 Is Nothing Then
            prf = New Profile()
        Else
            prf = cbItem2.Data
        End If
        ' The name comes from the combo's typed text, so renaming means editing that text before
        ' saving.
        prf.名前 = cbo_プロファイル名.Text
        prf.有効 = chk_プロファイル使用.Checked
        ' Starts from an empty setting and clears its items, so the string holds only the sheet's
        ' rows.
        Dim cfSetting As New CFSetting("")
        cfSetting.Items.Clear()
        For iCnt As Integer = 0 To sht_CF.MaxRows - 1
            ' Each row Tag must parse as an integer; Integer.Parse throws otherwise.
            cfSetting.Items.Add(Integer.Parse(CStr(sht_CF.Rows(iCnt).Tag)))
        Next
        prf.CF設定 = cfSetting.ToString()
        Dim nc2Setting As New NC2Setting("")
        nc2Setting.Items.Clear()
        For iCnt As Integer = 0 To sht_メモリ.MaxRows - 1
            Dim fld As New NC2Setting.Field()
            ' TryParse does not throw on a bad Tag; a Tag that fails to parse gives Index 0.
            Integer.TryParse(CStr(sht_メモリ.Rows(iCnt).Tag), fld.Index)
            ' Column 1 is the バイト長 column.
            fld.Length = CInt(sht_メモリ.Item(1, iCnt).Value)
            nc2Setting.Items.Add(fld)
        Next
        prf.NC2設定 = nc2Setting.ToString()
        Dim oDm As DataMediator = DataMediator.GetObject()
        ' Only this one profile is passed to SaveProfiles; the other profiles' stored data is not
        ' rewritten here.
        Dim prfList As New List(Of Profile)
        prfList.Add(prf)
        If oDm.SaveProfiles(prfList, Nothing) Then
            ExtMessageBox.Show("保存成功。", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            btn_保存.Enabled = False
        Else
            ExtMessageBox.Show("保存失敗。。", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Save is disabled only when storing succeeded. btn_保存_Click then reloads the
        ' list.
    End Sub
    Private Sub frm_Main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call initializeMainFrame()
    End Sub

    ''' <summary>
    ''' Clearing the selection switches to new-profile mode. The selection handler ignores a null
    ''' item, so the sheets and checkbox keep their contents, and the next save() creates a new
    ''' Profile from them.
    ''' </summary>
    Private Sub btn_新規_Click(sender As System.Object, e As System.EventArgs) Handles btn_新規.Click
        cbo_プロファイル名.SelectedItem = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the selected profile after confirmation. Enabled profiles are counted as in save(),
    ''' but at least two are required, so an enabled one remains. Example: A enabled and B selected
    ''' and checked gives 2, so deletion is allowed; with A disabled the count is 1 and deletion is
    ''' refused.
    ''' </summary>
    Private Sub btn_削除_Click(sender As System.Object, e As System.EventArgs) Handles btn_削除.Click
        Dim cbItem As ComboBoxItem(Of Profile) = CType(cbo_プロファイル名.SelectedItem, ComboBoxItem(Of Profile))
        If cbItem IsNot Nothing Then
            Dim iEnabledCnt As Integer = 0
            For iCnt As Integer = 0 To cbo_プロファイル名.Items.Count - 1
                Dim cbItem2 As ComboBoxItem(Of Profile) = cbo_プロファイル名.Items(iCnt)
                If cbItem2 Is cbo_プロファイル名.SelectedItem Then
                    If chk_プロファイル使用.Checked Then
                        iEnabledCnt += 1
                    End If
                Else
                    If cbItem2.Data.有効 Then iEnabledCnt += 1
                End If
            Next
            If iEnabledCnt <= 1 Then
                ExtMessageBox.Show("最低一個は有効なプロファイルが必要です。", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If ExtMessageBox.Show("削除してもいいですか?", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim oDm As DataMediator = DataMediator.GetObject()
                Dim prfList As New List(Of Profile)
                prfList.Add(cbItem.Data)
                If oDm.DeleteProfiles(prfList, Nothing) Then
                    ExtMessageBox.Show("削除成功。", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ExtMessageBox.Show("削除失敗。。", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                ' The list reloads whether or not the delete succeeded, so the combo reflects the
                ' store.
                Call initializeMainFrame()
            End If
        End If
    End Sub

    ''' <summary>
    ''' save() disables btn_保存 only when storing succeeds, so the reload runs only then; after a
    ''' rejected or failed save, the edits stay on screen.
    ''' </summary>
    Private Sub btn_保存_Click(sender As System.Object, e As System.EventArgs) Handles btn_保存.Click
        Call save()
        If Not btn_保存.Enabled Then Call initializeMainFrame()
    End Sub

    ''' <summary>
    ''' Unchecking disables the tabs, so the settings of a disabled profile cannot be edited.
    ''' SelectedIndexChanged also triggers this when it sets Checked, which is why that handler
    ''' turns btn_保存 off afterwards.
    ''' </summary>
    Private Sub chk_プロファイル使用_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_プロファイル使用.CheckedChanged
        tbc_Main.Enabled = chk_プロファイル使用.Checked
        btn_保存.Enabled = True
    End Sub

    ''' <summary>
    ''' Swaps the active row with the one above it; row 0 has nothing above it. The range spans
    ''' column 0, the 項目名 column, and the active cell follows the moved row.
    ''' </summary>
    Private Sub btn_CF_上_Click(sender As System.Object, e As System.EventArgs) Handles btn_CF_上.Click
        If sht_CF.ActivePosition.Row > 0 Then
            Dim srcRng As New Range(0, sht_CF.ActivePosition.Row, 0, sht_CF.ActivePosition.Row, RangeStyle.All)
            Dim destPos As New Position(0, sht_CF.ActivePosition.Row - 1)
            sht_CF.Swap(srcRng, destPos, DataTransferMode.All)
            sht_CF.ActivePosition = destPos
            btn_保存.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The row must exist and not be the last one. For example, with MaxRows 5, rows 0 to 3 can
    ''' move down.
    ''' </summary>
    Private Sub btn_CF_下_Click(sender As System.Object, e As System.EventArgs) Handles btn_CF_下.Click
        If sht_CF.ActivePosition.Row >= 0 And sht_CF.ActivePosition.Row < sht_CF.MaxRows - 1 Then
            Dim srcRng As New Range(0, sht_CF.ActivePosition.Row, 0, sht_CF.ActivePosition.Row, RangeStyle.All)
            Dim destPos As New Position(0, sht_CF.ActivePosition.Row + 1)
            sht_CF.Swap(srcRng, destPos, DataTransferMode.All)
            sht_CF.ActivePosition = destPos
            btn_保存.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The range spans columns 0 to 1, so the name and the byte length move together.
    ''' </summary>
    Private Sub btn_メモリ_上_Click(sender As System.Object, e As System.EventArgs) Handles btn_メモリ_上.Click
        If sht_メモリ.ActivePosition.Row > 0 Then
            Dim srcRng As New Range(0, sht_メモリ.ActivePosition.Row, 1, sht_メモリ.ActivePosition.Row, RangeStyle.All)
            Dim destPos As New Position(0, sht_メモリ.ActivePosition.Row - 1)
            sht_メモリ.Swap(srcRng, destPos, DataTransferMode.All)
            sht_メモリ.ActivePosition = destPos
            btn_保存.Enabled = True
        End If
    End Sub

    Private Sub btn_メモリ_下_Click(sender As System.Object, e As System.EventArgs) Handles btn_メモリ_下.Click
        If sht_メモリ.ActivePosition.Row >= 0 And sht_メモリ.ActivePosition.Row < sht_メモリ.MaxRows - 1 Then
            Dim srcRng As New Range(0, sht_メモリ.ActivePosition.Row, 1, sht_メモリ.ActivePosition.Row, RangeStyle.All)
            Dim destPos As New Position(0, sht_メモリ.ActivePosition.Row + 1)
            sht_メモリ.Swap(srcRng, destPos, DataTransferMode.All)
            sht_メモリ.ActivePosition = destPos
            btn_保存.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen profile into the checkbox and both sheets. btn_保存 is turned off last
    ''' because setting Checked raises CheckedChanged, which turns it on.
    ''' </summary>
    Private Sub cbo_プロファイル名_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo_プロファイル名.SelectedIndexChanged
        Dim cbItem As ComboBoxItem(Of Profile) = cbo_プロファイル名.SelectedItem
        If cbItem IsNot Nothing Then
            chk_プロファイル使用.Checked = cbItem.Data.有効
            Call initializeTab_CF設定()
            Call initializeTab_メモリ設定()
            btn_保存.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the add menu at the button; each menu item's Tag carries the item code to store.
    ''' </summary>
    Private Sub btn_CF_Add_Click(sender As System.Object, e As System.EventArgs) Handles btn_CF_Add.Click
        cmn_CF.Show(btn_CF_Add, btn_CF_Add.PointToClient(tbc_Main.PointToScreen(btn_CF_Add.Location)))
    End Sub

    Private Sub btn_メモリ_Add_Click(sender As System.Object, e As System.EventArgs) Handles btn_メモリ_Add.Click
        cmn_メモリ.Show(btn_メモリ_Add, btn_メモリ_Add.PointToClient(tbc_Main.PointToScreen(btn_メモリ_Add.Location)))
    End Sub

    ''' <summary>
    ''' Deletes every selected block of rows. Blocks are sorted by top row and removed from the last
    ''' block upward, each from its bottom row up, so rows still to be removed keep their indices.
    ''' Example: blocks covering rows 2–3 and 6 remove row 6, then row 3, then row 2.
    ''' </summary>
    Private Sub btn_CF_Del_Click(sender As System.Object, e As System.EventArgs) Handles btn_CF_Del.Click
        Dim rngList As Range() = sht_CF.GetBlocks(BlocksType.Normal)
        Array.Sort(rngList, Function(a As Range, b As Range) a.TopRow.CompareTo(b.TopRow))
        If rngList.Length > 0 Then
            With Me.sht_CF
                .Redraw = False
                For i As Integer = rngList.Length - 1 To 0 Step -1
                    Dim iMaxRow As Integer = rngList(i).BottomRow
                    For iCnt As Integer = iMaxRow To rngList(i).TopRow Step -1
                        .RemoveRow(iCnt, 1)
                        ' MaxRows is decremented once for each removed row.
                        .MaxRows -= 1
                    Next
                Next
                .Redraw = True
            End With
            btn_保存.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the CF delete, on sht_メモリ.
    ''' </summary>
    Private Sub btn_メモリ_Del_Click(sender As System.Object, e As System.EventArgs) Handles btn_メモリ_Del.Click
        Dim rngList As Range() = sht_メモリ.GetBlocks(BlocksType.Normal)
        Array.Sort(rngList, Function(a As Range, b As Range) a.TopRow.CompareTo(b.TopRow))
        If rngList.Length > 0 Then
            With Me.sht_メモリ
                .Redraw = False
                For i As Integer = rngList.Length - 1 To 0 Step -1
                    Dim iMaxRow As Integer = rngList(i).BottomRow
                    For iCnt As Integer = iMaxRow To rngList(i).TopRow Step -1
                        .RemoveRow(iCnt, 1)
                        .MaxRows -= 1
                    Next
                Next
                .Redraw = True
            End With
            btn_保存.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Any change to the combo text, including typing a new name, marks the form as changed.
    ''' </summary>
    Private Sub cbo_プロファイル名_TextChanged(sender As System.Object, e As System.EventArgs) Handles cbo_プロファイル名.TextChanged
        btn_保存.Enabled = True
    End Sub
    ''' <summary>
    ''' Shared handler for the CF add menu. It appends a row at the end, labels it with the menu
    ''' caption, and copies the item's Tag into the row Tag, which save() later parses as the item
    ''' code.
    ''' </summary>
    Private Sub mnu_CF_日付_Click(sender As System.Object, e As System.EventArgs) Handles mnu_CF_日付.Click, mnu_CF_時.Click, mnu_CF_時刻.Click, mnu_CF_杭番.Click, mnu_CF_号棟.Click, mnu_CF_瞬時流量.Click, mnu_CF_積算流量.Click, mnu_CF_回転数.Click, mnu_CF_積算回転数.Click, mnu_CF_回転トルク.Click, mnu_CF_圧入力.Click, mnu_CF_月日.Click, mnu_CF_深度.Click, mnu_CF_年.Click, mnu_CF_分秒.Click, mnu_CF_フィード速度.Click
        Dim itm As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        With Me.sht_CF
            .MaxRows += 1
            .InsertRow(.MaxRows - 1, 1)
            .Item(sht_CF_Col.項目名, .MaxRows - 1).Text = itm.Text
            Me.sht_CF.Rows(.MaxRows - 1).Tag = itm.Tag
        End With
        btn_保存.Enabled = True
    End Sub
    ''' <summary>
    ''' Handler for the memory add menu. Each item's Tag is text of the form "index,length": the
    ''' first part becomes the row Tag and the second the initial byte length. Example: "4,2" gives
    ''' Tag 4 (深度) and length 2. A Tag without a comma, or with a non-numeric part, throws.
    ''' </summary>
    Private Sub mnu_メモリ_杭番_Click(sender As System.Object, e As System.EventArgs) Handles mnu_メモリ_フィード速度.Click, mnu_メモリ_圧入力.Click, mnu_メモリ_回転トルク.Click, mnu_メモリ_積算回転数.Click, mnu_メモリ_回転数.Click, mnu_メモリ_積算流量.Click, mnu_メモリ_瞬時流量.Click, mnu_メモリ_深度.Click, mnu_メモリ_時刻.Click, mnu_メモリ_日付.Click, mnu_メモリ_号棟.Click, mnu_メモリ_杭番.Click
        Dim itm As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        With Me.sht_メモリ
            .MaxRows += 1
            .InsertRow(.MaxRows - 1, 1)
            .Item(sht_メモリ_Col.項目名, .MaxRows - 1).Text = itm.Text
            Dim itemList() As String = itm.Tag.ToString().Split(",")
            Me.sht_メモリ.Rows(.MaxRows - 1).Tag = Integer.Parse(itemList(0))
            Me.sht_メモリ.Item(sht_メモリ_Col.バイト長, .MaxRows - 1).Value = Integer.Parse(itemList(1))
        End With
        btn_保存.Enabled = True
    End Sub

    ''' <summary>
    ''' Appends a row in the same way as the shared CF handler, but is wired separately for 種別.
    ''' </summary>
    Private Sub mnu_CF_種別_Click(sender As System.Object, e As System.EventArgs) Handles mnu_CF_種別.Click
        Dim itm As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        With Me.sht_CF
            .MaxRows += 1
            .InsertRow(.MaxRows - 1, 1)
            .Item(sht_CF_Col.項目名, .MaxRows - 1).Text = itm.Text
            Me.sht_CF.Rows(.MaxRows - 1).Tag = itm.Tag
        End With
        btn_保存.Enabled = True
    End Sub

    Private Sub mnu_CF_現場名_Click(sender As System.Object, e As System.EventArgs) Handles mnu_CF_現場名.Click
        Dim itm As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        With Me.sht_CF
            .MaxRows += 1
            .InsertRow(.MaxRows - 1, 1)
            .Item(sht_CF_Col.項目名, .MaxRows - 1).Text = itm.Text
            Me.sht_CF.Rows(.MaxRows - 1).Tag = itm.Tag
        End With
        btn_保存.Enabled = True
    End Sub

    ''' <summary>
    ''' initializeTab_CF設定 labels code 18 with this menu item's caption, so the label after a reload
    ''' comes from here.
    ''' </summary>
    Private Sub mnu_CF_現場名2_Click(sender As System.Object, e As System.EventArgs) Handles mnu_CF_現場名2.Click
        Dim itm As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        With Me.sht_CF
            .MaxRows += 1
            .InsertRow(.MaxRows - 1, 1)
            .Item(sht_CF_Col.項目名, .MaxRows - 1).Text = itm.Text
            Me.sht_CF.Rows(.MaxRows - 1).Tag = itm.Tag
        End With
        btn_保存.Enabled = True
    End Sub

    ''' <summary>
    ''' Code 19 is labelled from this menu item's caption when a profile is reloaded.
    ''' </summary>
    Private Sub mnu_CF_現場名3_Click(sender As System.Object, e As System.EventArgs) Handles mnu_CF_現場名3.Click
        Dim itm As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        With Me.sht_CF
            .MaxRows += 1
            .InsertRow(.MaxRows - 1, 1)
            .Item(sht_CF_Col.項目名, .MaxRows - 1).Text = itm.Text
            Me.sht_CF.Rows(.MaxRows - 1).Tag = itm.Tag
        End With
        btn_保存.Enabled = True
    End Sub
End Class
