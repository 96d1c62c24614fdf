' Handles the pile list: copying the sheet to the clipboard, looking up a 現場 by number for the
' CF柱状 tab, and printing every checked pile. Printing walks the visible rows, collects 号棟/杭番
' pairs, data flags and the distinct dates, then opens the shared print dialog. That dialog gets
' onPrintDocument_現場一括 as its document callback. The CF柱状 number box maps Up and Down to focus
' moves and Enter to the search.
Option Explicit On

Imports TELVOTOR.LanriVik.Common.Printing
Imports TELVOTOR.LanriVik.Common.ElTabelle
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Control.ExtControl

Partial Public Class MainForm
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub mnu_杭一覧_コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_杭一覧_コピー.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A selection that is exactly one block of whole rows lets the user choose whether the
            ' header is copied, and Copy gets the negation of that checkbox. Any other selection
            ' calls Copy with True, the same as leaving the header unchecked.
            Dim rngs() As GrapeCity.Win.ElTabelleSheet.Range = sht_杭一覧.GetBlocks(GrapeCity.Win.ElTabelleSheet.BlocksType.Cell)
            If rngs.Length = 1 AndAlso rngs(0).RangeStyle = GrapeCity.Win.ElTabelleSheet.RangeStyle.Row Then
                If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    SpreadEmulate.Copy(sht_杭一覧, Not CopyOptionForm.chk_withHeader.Checked, False)
                End If
            Else
                SpreadEmulate.Copy(sht_杭一覧, True, False)
            End If
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, , , MessageBoxIcon.Error)
        End Try
        ' Runs even when copying throws, because the Catch above handles the exception.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same lookup as the memory-card search, but the first returned field goes to represent_CF柱状.
    ''' </summary>
    Private Sub btn_CF柱状_検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_検索.Click
        If txt_CF柱状_現場No.Text.Trim.Length > 0 Then
            Dim resMsg As ResMessage = ResMessage.GetObject()
            Dim med As DataMediator = DataMediator.GetObject()
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Dim flds As List(Of Field) = med.LoadFields_現場No(txt_CF柱状_現場No.Text.Trim)
            If Not flds Is Nothing Then
                If flds.Count > 0 Then
                    represent_CF柱状(flds(0))
                Else
                    ExtMessageBox.Show(resMsg.GetMessage("柱状_未登録"), , , MessageBoxIcon.Information)
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End If
    End Sub

    Private Sub txt_CF柱状_現場No_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_CF柱状_現場No.KeyDown
        ' Up and Down move focus back and forward through m_focusManager and are marked handled so
        ' the text box ignores them. Enter runs the search without being marked handled.
        If e.KeyCode = Keys.Down Then
            m_focusManager.ProcessTabKey(DirectCast(sender, Control), True)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            m_focusManager.ProcessTabKey(DirectCast(sender, Control), False)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            btn_CF柱状_検索_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btn_杭一覧_印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_印刷.Click
        ' Printing needs a loaded 現場. If the save button is still enabled, the user must confirm
        ' printing unsaved data; answering No ends the handler.
        If Not m_杭一覧.現場 Is Nothing Then
            Me.Cursor = Cursors.WaitCursor
            ' Ends any cell editing before values are read from the sheet.
            sht_杭一覧.EditState = False
            Dim resMsg As ResMessage = ResMessage.GetObject()
            If Not btn_杭一覧_保存.Enabled OrElse ExtMessageBox.Show(resMsg.GetMessage("杭一覧_印刷_保存してない"), , MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim prtForm As PrintForm = App.GetObject().PrintDialogAll
                prtForm.OnPrintDocument = AddressOf onPrintDocument_現場一括

                Dim hangs As New List(Of PrintForm.号棟杭番)
                Dim hasSection As Boolean = False
                Dim hasTier As Boolean = False
                Dim hasTierSetting As Boolean = False
                Dim hasMultiLayers As Boolean = False
                Dim dates As New List(Of Date)
                For i As Integer = 0 To sht_杭一覧.MaxRows - 1
                    ' A row is printed when it is visible and its column 1 value is 1. A flag is
                    ' set as soon as any such row has a Tag on cell 25, 26, 29 or 27.
                    If Not sht_杭一覧.Rows(i).Hidden AndAlso sht_杭一覧(1, i).Value = 1 Then
                        Dim p As Pile = DirectCast(sht_杭一覧.Rows(i).Tag, Pile)
                        Dim c As New PrintForm.号棟杭番
                        c.号棟 = p.号棟.ToString
                        c.杭番 = p.杭番.ToString
                        hangs.Add(c)
                        If Not sht_杭一覧.Item(25, i).Tag Is Nothing Then hasSection = True
                        If Not sht_杭一覧.Item(26, i).Tag Is Nothing Then hasTier = True
                        If Not sht_杭一覧.Item(29, i).Tag Is Nothing Then hasTierSetting = True
                        If Not sht_杭一覧.Item(27, i).Tag Is Nothing Then hasMultiLayers = True
                        ' IndexOf keeps each date once, so one pile running from day A to day B
                        ' and another from B to C give A, B and C.
                        If dates.IndexOf(CDate(p.開始日)) < 0 Then dates.Add(CDate(p.開始日))
                        If dates.IndexOf(CDate(p.終了日)) < 0 Then dates.Add(CDate(p.終了日))
                    End If
                Next
                prtForm.SetConditionList(hangs)

                Dim p_param As New PrintForm.OpenParamT
                ' Whether the print is 柱状 is decided only from the sheet's first row, hidden or
                ' not: 施工種別 1 gives False and anything else True. With no rows or no Tag the field
                ' keeps its default.
                If sht_杭一覧.MaxRows > 0 Then
                    Dim p As Pile = DirectCast(sht_杭一覧.Rows(0).Tag, Pile)
                    If Not p Is Nothing Then
                        If p.施工種別 = 1 Then
                            p_param.柱状 = False
                        Else
                            p_param.柱状 = True
                        End If
                    End If
                End If
                p_param.区間データ有り = hasSection
                p_param.階層データ有り = hasTier
                p_param.電流データ有り = m_杭一覧.電流データ有り
                p_param.階層設定データ有り = hasTierSetting
                p_param.多層データ有り = hasMultiLayers
                p_param.ss = sht_杭一覧
                p_param.tan = False
                p_param.owner = Me

                ' Both combo dates are passed even when range mode is off; 日付範囲指定 tells the dialog
                ' whether to use them.
                Dim d1 As ComboBoxItem(Of Date) = DirectCast(cbo_杭一覧_日付開始.SelectedItem, ComboBoxItem(Of Date))
                Dim d2 As ComboBoxItem(Of Date) = DirectCast(cbo_杭一覧_日付終了.SelectedItem, ComboBoxItem(Of Date))
                p_param.日付範囲指定 = rdo_杭一覧_日付_範囲指定.Checked
                p_param.日付リスト = dates
                p_param.日付開始 = d1.Data
                p_param.日付終了 = d2.Data
                prtForm.ShowDialog(p_param)
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
