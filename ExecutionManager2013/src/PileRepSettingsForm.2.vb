' Keeps the report settings form's controls consistent and loads its values. Each graph-series
' checkbox switches its option group on or off. One shared handler lets the user pick a colour for
' any swatch label and can copy that colour to a partner label. Paired helpers fill, read and
' select the line-pattern, decimal-place, tension and maximum-value combos, and each set helper
' only selects among items its initialize helper already added, so the initialize helper must run
' first. initializeTab_データ copies the stored user settings into the data tab and shows either the
' torque controls or the current controls.
Partial Public Class PileRepSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The same pattern repeats for every series below: the group's Enabled follows the checkbox,
    ''' so unchecking a series greys out its settings without clearing any of their values.
    ''' </summary>
    Private Sub chk_深度_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_施工グラフ_深度.CheckedChanged
        grp_施工グラフ_深度.Enabled = chk_施工グラフ_深度.Checked
    End Sub

    Private Sub chk_フィード速度_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_施工グラフ_フィード速度.CheckedChanged
        grp_施工グラフ_フィード速度.Enabled = chk_施工グラフ_フィード速度.Checked
    End Sub

    Private Sub chk_瞬時流量_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_施工グラフ_瞬時流量.CheckedChanged
        grp_施工グラフ_瞬時流量.Enabled = chk_施工グラフ_瞬時流量.Checked
    End Sub

    Private Sub chk_積算流量_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_施工グラフ_積算流量.CheckedChanged
        grp_施工グラフ_積算流量.Enabled = chk_施工グラフ_積算流量.Checked
    End Sub

    Private Sub chk_回転数_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_施工グラフ_回転数.CheckedChanged
        grp_施工グラフ_回転数.Enabled = chk_施工グラフ_回転数.Checked
    End Sub

    Private Sub chk_積算回転数_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_施工グラフ_積算回転数.CheckedChanged
        grp_施工グラフ_積算回転数.Enabled = chk_施工グラフ_積算回転数.Checked
    End Sub

    Private Sub chk_回転トルク_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_施工グラフ_回転トルク.CheckedChanged
        grp_施工グラフ_回転トルク.Enabled = chk_施工グラフ_回転トルク.Checked
    End Sub

    Private Sub chk_圧入力_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_施工グラフ_圧入力.CheckedChanged
        grp_施工グラフ_圧入力.Enabled = chk_施工グラフ_圧入力.Checked
    End Sub

    Private Sub chk_施工グラフ_電流_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_施工グラフ_電流.CheckedChanged
        grp_施工グラフ_電流.Enabled = chk_施工グラフ_電流.Checked
    End Sub

#Region "色選択"

    ''' <summary>
    ''' One handler serves every colour swatch, both print and display colours as well as the
    ''' background, section and layer colours. sender is cast to Label, so it must only be wired to
    ''' Label clicks.
    ''' </summary>
    Private Sub ColorPickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        lbl_施工グラフ_印刷色_深度.Click,
        lbl_施工グラフ_印刷色_回転数.Click,
        lbl_施工グラフ_印刷色_フィード速度.Click,
        lbl_施工グラフ_印刷色_瞬時流量.Click,
        lbl_施工グラフ_印刷色_積算流量.Click,
        lbl_施工グラフ_印刷色_積算回転数.Click,
        lbl_施工グラフ_印刷色_回転トルク.Click,
        lbl_施工グラフ_印刷色_圧入力.Click,
        lbl_施工グラフ_表示色_深度.Click,
        lbl_施工グラフ_表示色_回転数.Click,
        lbl_施工グラフ_表示色_フィード速度.Click,
        lbl_施工グラフ_表示色_瞬時流量.Click,
        lbl_施工グラフ_表示色_積算流量.Click,
        lbl_施工グラフ_表示色_積算回転数.Click,
        lbl_施工グラフ_表示色_回転トルク.Click,
        lbl_施工グラフ_表示色_圧入力.Click,
        lbl_施工グラフ_背景色.Click,
        lbl_区間グラフ_区間羽根切色.Click,
        lbl_区間グラフ_区間流量色.Click,
        lbl_区間グラフ_深度一致線色.Click,
        lbl_階層_グラフ_羽根切判定OK色.Click,
        lbl_階層_グラフ_流量判定OK色.Click,
        lbl_階層_グラフ_空掘色.Click,
        lbl_階層_グラフ_ラベル枠色.Click,
        lbl_施工グラフ_印刷色_電流.Click,
        lbl_施工グラフ_表示色_電流.Click

        Dim obj As Label = CType(sender, Label)

        ' Seeding the shared dialog with the label's current colour makes it open on that colour,
        ' and cancelling leaves the swatch unchanged.
        m_colorDialog.Color = obj.BackColor

        ' Only OK changes anything; Cancel also skips the question about the partner label.
        If m_colorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            obj.BackColor = m_colorDialog.Color

            ' A non-empty Tag is treated as a partner Label and cast without a check, so a Tag
            ' holding anything else would throw here.
            If obj.Tag IsNot Nothing Then
                ' The prompt text comes from the message resource by key, and only a Yes answer
                ' copies the new colour to the partner label.
                If TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ResMessage.GetObject().GetMessage("印刷_グラフ色同一化確認"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    CType(obj.Tag, Label).BackColor = m_colorDialog.Color
                End If
            End If

        End If

    End Sub
#End Region

#Region "グラフタブ"

#Region "各コンボボックスの初期化"

    ''' <summary>
    ''' 線種
    ''' </summary>
    Private Sub initializeCombo_線種(ByVal c As ComboBox, ByVal itm As TELVOTOR.LanriVik.Control.SuperPen.Pattern)
        ' Clearing first keeps repeated initialization from duplicating items. After the clear
        ' nothing is selected, so if no item matches itm the combo stays unselected. If several
        ' items match, the last one wins.
        Call c.Items.Clear()

        For Each ptn In m_comboItems_線種
            Dim index As Integer = c.Items.Add(ptn)

            If ptn.Data = itm Then
                c.SelectedIndex = index
            End If
        Next
    End Sub

    ''' <summary>
    ''' Works the same way as the line-pattern combo but draws its items from m_comboItems_小数点桁数.
    ''' </summary>
    Private Sub initializeCombo_小数点桁数(ByVal c As ComboBox, ByVal itm As TELVOTOR.LanriVik.Control.SuperPen.Pattern)
        Call c.Items.Clear()

        For Each ptn In m_comboItems_小数点桁数
            Dim index As Integer = c.Items.Add(ptn)

            If ptn.Data = itm Then
                c.SelectedIndex = index
            End If
        Next
    End Sub

    ''' <summary>
    ''' With nothing selected this returns 0, the same value an item whose Data is 0 would give.
    ''' </summary>
    Private Function getValueCombo_線種(ByVal c As ComboBox) As TELVOTOR.LanriVik.Control.SuperPen.Pattern
        Dim itm As ComboBoxItem(Of TELVOTOR.LanriVik.Control.SuperPen.Pattern) =
            CType(c.SelectedItem, ComboBoxItem(Of TELVOTOR.LanriVik.Control.SuperPen.Pattern))

        If itm Is Nothing Then
            Return 0
        End If

        Return itm.Data
    End Function

    Private Function getValueCombo_小数点桁数(ByVal c As ComboBox) As TELVOTOR.LanriVik.Control.SuperPen.Pattern
        Dim itm As ComboBoxItem(Of TELVOTOR.LanriVik.Control.SuperPen.Pattern) =
            CType(c.SelectedItem, ComboBoxItem(Of TELVOTOR.LanriVik.Control.SuperPen.Pattern))

        If itm Is Nothing Then
            Return 0
        End If

        Return itm.Data
    End Function

    Private Sub setValueCombo_線種(ByVal c As ComboBox, ByVal itm As TELVOTOR.LanriVik.Control.SuperPen.Pattern)
        ' Only searches items that are already in the combo, so the initialize helper must have
        ' run first. If nothing matches, the previous selection is kept.
        For Each cbitm As ComboBoxItem(Of TELVOTOR.LanriVik.Control.SuperPen.Pattern) In c.Items
            If cbitm.Data = itm Then
                c.SelectedItem = cbitm
            End If
        Next
    End Sub

    Private Sub setValueCombo_小数点桁数(ByVal c As ComboBox, ByVal itm As TELVOTOR.LanriVik.Control.SuperPen.Pattern)
        For Each cbitm As ComboBoxItem(Of TELVOTOR.LanriVik.Control.SuperPen.Pattern) In c.Items
            If cbitm.Data = itm Then
                c.SelectedItem = cbitm
            End If
        Next
    End Sub


    ''' <summary>
    ''' 折れ線テンション
    ''' </summary>
    Private Sub initializeCombo_折れ線テンション(ByVal c As ComboBox, ByVal itm As Decimal)
        Call c.Items.Clear()

        ' Decimal equality ignores trailing zeros, so a stored 0.5 selects an item holding 0.50.
        For Each val As ComboBoxItem(Of Decimal) In m_comboItems_折れ線テンション
            Dim index As Integer = c.Items.Add(val)

            If val.Data = itm Then
                c.SelectedIndex = index
            End If
        Next
    End Sub

    Private Function getValueCombo_折れ線テンション(ByVal c As ComboBox) As Decimal
        Dim itm As ComboBoxItem(Of Decimal) =
            CType(c.SelectedItem, ComboBoxItem(Of Decimal))

        If itm Is Nothing Then
            Return 0
        End If

        Return itm.Data
    End Function

    Private Sub setValueCombo_折れ線テンション(ByVal c As ComboBox, ByVal itm As Decimal)
        For Each cbitm As ComboBoxItem(Of Decimal) In c.Items
            If cbitm.Data = itm Then
                c.SelectedItem = cbitm
            End If
        Next
    End Sub


    ''' <summary>
    ''' Only the whole string is trimmed, not each entry, so " 自動, 10" gives the items "自動" and "
    ''' 10". setValueCombo_最大値 selects by index 0 and 1, so the list must begin with "自動" and then
    ''' "5m区切自動".
    ''' </summary>
    Private Sub initializeValueCombo_最大値(ByVal c As ComboBox, ByVal valstr As String)
        Dim values() As String
        values = valstr.Trim.Split(","c)

        Call c.Items.Clear()

        For Each val As String In values
            c.Items.Add(val)
        Next

    End Sub

    Private Sub setValueCombo_最大値(ByVal c As ComboBox, ByVal valstr As String)
        ' The two keywords map to fixed positions rather than being looked up by text.
        If valstr.Trim = "自動".Trim Then
            c.SelectedIndex = 0
            Exit Sub
        End If
        If valstr.Trim = "5m区切自動".Trim Then
            c.SelectedIndex = 1
            Exit Sub
        End If

        Dim i As Integer
        ' Any integer string is shown as free text. The selection is cleared first so the typed
        ' text is not tied to a list item.
        If Integer.TryParse(valstr, i) = True Then
            c.SelectedItem = Nothing
            c.Text = valstr
            Exit Sub
        End If

        ' Anything else, such as "12.5" or "abc", falls back to the first item, which is "自動"
        ' under the list order above.
        c.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Reverses setValueCombo_最大値, so an unreadable or zero entry is saved as "自動".
    ''' </summary>
    Private Function getValueCombo_最大値(ByVal c As ComboBox) As String
        Dim Ret As String
        Ret = "自動"
        If c.Text.Trim = "自動".Trim Then
            Return Ret
        End If
        If c.Text.Trim = "5m区切自動".Trim Then
            Ret = "5m区切自動"
            Return Ret
        End If

        Dim i As Integer
        ' Val reads the leading number and CInt rounds it: "30m" gives 30, "12.7" gives 13, and
        ' "abc" gives 0, which becomes "自動". A negative value such as "-5" is kept as "-5".
        i = CInt(Val(c.Text))
        If i = 0 Then
            Ret = "自動"
        Else
            Ret = i.ToString
        End If
        Return Ret

    End Function

#End Region

#End Region

#Region "データタブ"

#Region "印刷・表示データタブ"

    ''' <summary>
    ''' Only copies the stored settings into the controls and saves nothing back. The True passed to
    ''' GetObject is used as given.
    ''' </summary>
    Private Sub initializeTab_データ()
        Dim usr As UserSetting = UserSetting.GetObject(True)

        With usr
            chk_施工データ_号棟.Checked = .データ_号棟
            chk_施工データ_杭番.Checked = .データ_杭番
            chk_施工データ_日付.Checked = .データ_日付
            chk_施工データ_時間.Checked = .データ_時間
            chk_施工データ_深度.Checked = .データ_深度
            chk_施工データ_フィード速度.Checked = .データ_フィード速度
            chk_施工データ_瞬時流量.Checked = .データ_瞬時流量
            chk_施工データ_積算流量.Checked = .データ_積算流量
            chk_施工データ_回転数.Checked = .データ_回転数
            chk_施工データ_積算回転数.Checked = .データ_積算回転数
            chk_施工データ_羽根切回転数.Checked = .データ_羽根切回転数
            chk_施工データ_羽根切回数.Checked = .データ_羽根切回数
            chk_施工データ_回転トルク.Checked = .データ_回転トルク
            chk_施工データ_電流.Checked = .データ_電流
            chk_施工データ_圧入力.Checked = .データ_圧入力
            chk_施工データ_換算積算流量.Checked = .データ_換算積算流量
            chk_施工データ_換算積算回転数.Checked = .データ_換算積算回転数
            chk_施工データ_指定範囲積算流量.Checked = .データ_指定範囲積算流量
            chk_施工データ_指定範囲積算回転数.Checked = .データ_指定範囲積算回転数
            chk_施工データ_区間指定積算流量.Checked = .データ_区間指定積算流量
            chk_施工データ_区間指定積算回転数.Checked = .データ_区間指定積算回転数

            ' Minimum values are loaded for every series, including whichever of torque or current
            ' is hidden further down.
            txt_施工データ_最小値_深度.Value = .最小値_深度
            txt_施工データ_最小値_フィード速度.Value = .最小値_フィード速度
            txt_施工データ_最小値_瞬時流量.Value = .最小値_瞬時流量
            txt_施工データ_最小値_積算流量.Value = .最小値_積算流量
            txt_施工データ_最小値_回転数.Value = .最小値_回転数
            txt_施工データ_最小値_積算回転数.Value = .最小値_積算回転数
            txt_施工データ_最小値_羽根切回転数.Value = .最小値_羽根切回転数
            txt_施工データ_最小値_羽根切回数.Value = .最小値_羽根切回数
            txt_施工データ_最小値_回転トルク.Value = .最小値_回転トルク
            txt_施工データ_最小値_電流.Value = .最小値_電流
            txt_施工データ_最小値_圧入力.Value = .最小値_圧入力

            chk_データ_最大値_深度.Checked = .データ_最大値_深度
            chk_データ_最大値_フィード速度.Checked = .データ_最大値_フィード速度
            chk_データ_最大値_瞬時流量.Checked = .データ_最大値_瞬時流量
            chk_データ_最大値_積算流量.Checked = .データ_最大値_積算流量
            chk_データ_最大値_回転数.Checked = .データ_最大値_回転数
            chk_データ_最大値_積算回転数.Checked = .データ_最大値_積算回転数
            chk_データ_最大値_羽根切回転数.Checked = .データ_最大値_羽根切回転数
            chk_データ_最大値_羽根切回数.Checked = .データ_最大値_羽根切回数
            chk_データ_最大値_回転トルク.Checked = .データ_最大値_回転トルク
            chk_データ_最大値_電流.Checked = .データ_最大値_電流
            chk_データ_最大値_圧入力.Checked = .データ_最大値_圧入力

            lbl_データ_最大値_色_深度.BackColor = .データ_最大値_色_深度
            lbl_データ_最大値_色_フィード速度.BackColor = .データ_最大値_色_フィード速度
            lbl_データ_最大値_色_瞬時流量.BackColor = .データ_最大値_色_瞬時流量
            lbl_データ_最大値_色_積算流量.BackColor = .データ_最大値_色_積算流量
            lbl_データ_最大値_色_回転数.BackColor = .データ_最大値_色_回転数
            lbl_データ_最大値_色_積算回転数.BackColor = .データ_最大値_色_積算回転数
            lbl_データ_最大値_色_羽根切回転数.BackColor = .データ_最大値_色_羽根切回転数
            lbl_データ_最大値_色_羽根切回数.BackColor = .データ_最大値_色_羽根切回数
            lbl_データ_最大値_色_回転トルク.BackColor = .データ_最大値_色_回転トルク
            lbl_データ_最大値_色_電流.BackColor = .データ_最大値_色_電流
            lbl_データ_最大値_色_圧入力.BackColor = .データ_最大値_色_圧入力

            chk_データ_最大値_太字_深度.Checked = .データ_最大値_太字_深度
            chk_データ_最大値_太字_フィード速度.Checked = .データ_最大値_太字_フィード速度
            chk_データ_最大値_太字_瞬時流量.Checked = .データ_最大値_太字_瞬時流量
            chk_データ_最大値_太字_積算流量.Checked = .データ_最大値_太字_積算流量
            chk_データ_最大値_太字_回転数.Checked = .データ_最大値_太字_回転数
            chk_データ_最大値_太字_積算回転数.Checked = .データ_最大値_太字_積算回転数
            chk_データ_最大値_太字_羽根切回転数.Checked = .データ_最大値_太字_羽根切回転数
            chk_データ_最大値_太字_羽根切回数.Checked = .データ_最大値_太字_羽根切回数
            chk_データ_最大値_太字_回転トルク.Checked = .データ_最大値_太字_回転トルク
            chk_データ_最大値_太字_電流.Checked = .データ_最大値_太字_電流
            chk_データ_最大値_太字_圧入力.Checked = .データ_最大値_太字_圧入力

            ' m_withElectricCurrent shows exactly one of the torque and current sets: the checkbox
            ' plus its minimum and maximum panels.
            chk_施工データ_回転トルク.Visible = Not m_withElectricCurrent
            pnl_データ_最小値_回転トルク.Visible = Not m_withElectricCurrent
            pnl_データ_最大値_回転トルク.Visible = Not m_withElectricCurrent

            chk_施工データ_電流.Visible = m_withElectricCurrent
            pnl_データ_最小値_電流.Visible = m_withElectricCurrent
            pnl_データ_最大値_電流.Visible = m_withElectricCurrent
            '号棟杭番
            If .MRC用_号棟杭番別名表記 = True Then
                chk_施工データ_号棟.Text = .MRC用_号棟
                chk_施工データ_杭番.Text = .MRC用_杭番
            Else
                chk_施工データ_号棟.Text = ("号棟")
                chk_施工データ_杭番.Text = ("杭番")
            End If

        End With
    End Sub


#End Region

#End Region

End Class
