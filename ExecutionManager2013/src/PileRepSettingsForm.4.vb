' Applies the user's display settings to the grid sheet of a pile's construction data, and copies
' those settings from this form's controls back into the settings object. set_施工データ writes column
' visibility flags, minimum thresholds, maximum-highlight flags, highlight colours and bold flags
' from the form into UserSetting. Apply_Tab_施工データ reads the same fields to hide columns and
' recolour cells. Values changed by set_施工データ take effect on a sheet only when Apply_Tab_施工データ is
' run on it afterwards.
Option Explicit On

Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Common
Imports ExecutionManager2013.Graph

Partial Public Class PileRepSettingsForm
    Inherits System.Windows.Forms.Form

#Region "データ設定"

    ''' <summary>
    ''' Hides or shows columns of sheet s, then recolours each data cell row by row. It is Shared
    ''' and keeps no state of its own, so it can restyle any sheet laid out with the same column
    ''' indices.
    ''' </summary>
    Public Shared Sub Apply_Tab_施工データ(ByVal s As Sheet, ByVal pile As Pile)
        ' Every visibility, threshold and highlight choice below is read from this settings
        ' object.
        Dim setting As UserSetting = UserSetting.GetObject(True)
        With s

            ' 表示項目の見出し表示
            '見出し
            .Columns(0).Hidden = Not setting.データ_号棟
            .Columns(1).Hidden = Not setting.データ_杭番
            .Columns(4).Hidden = Not setting.データ_日付
            .Columns(5).Hidden = Not setting.データ_時間
            'データ
            .Columns(6).Hidden = Not setting.データ_深度
            .Columns(7).Hidden = Not setting.データ_フィード速度
            .Columns(8).Hidden = Not setting.データ_瞬時流量
            .Columns(9).Hidden = Not setting.データ_積算流量
            .Columns(10).Hidden = Not setting.データ_回転数
            .Columns(11).Hidden = Not setting.データ_積算回転数
            .Columns(12).Hidden = Not setting.データ_羽根切回転数
            .Columns(13).Hidden = Not setting.データ_羽根切回数
            ' Columns 14 and 15 also depend on pile.電流データ有り, not only on the setting. Column 15
            ' stays visible only when the setting is on and the pile's value equals Pile.電流.あり.
            .Columns(14).Hidden = Not setting.データ_回転トルク OrElse pile.電流データ有り
            .Columns(15).Hidden = Not setting.データ_電流 OrElse pile.電流データ有り <> Pile.電流.あり
            .Columns(16).Hidden = Not setting.データ_圧入力
            .Columns(17).Hidden = Not setting.データ_換算積算流量
            .Columns(18).Hidden = Not setting.データ_換算積算回転数
            .Columns(19).Hidden = Not setting.データ_指定範囲積算流量
            .Columns(20).Hidden = Not setting.データ_指定範囲積算回転数
            .Columns(21).Hidden = Not setting.データ_区間指定積算流量
            .Columns(22).Hidden = Not setting.データ_区間指定積算回転数

            ' Depth, integrated flow, integrated rotation, torque, current and press-in force take
            ' their maxima from the pile's precomputed MaxFields. The sheet cells are not scanned
            ' for these.
            Dim max深度 As Decimal = pile.MaxFields.最大深度
            ' The five columns without a stored maximum start at Decimal.MinValue. The first
            ' Math.Max against a real cell value then replaces the seed.
            Dim maxフィード速度 As Decimal = Decimal.MinValue
            Dim max瞬時流量 As Decimal = Decimal.MinValue
            ' The integrated maxima pass through RenderUtil.repFix0Decimal and back through CDec
            ' before use. The equality tests on columns 9 and 11 compare cells against this
            ' converted value, not against the raw MaxFields value.
            Dim max積算流量 As Decimal = CDec(RenderUtil.repFix0Decimal(pile.MaxFields.積算流量))
            Dim max回転数 As Decimal = Decimal.MinValue
            Dim max積算回転数 As Decimal = CDec(RenderUtil.repFix0Decimal(pile.MaxFields.積算回転数))
            Dim max羽根切回転数 As Decimal = Decimal.MinValue
            Dim max羽根切回数 As Decimal = Decimal.MinValue
            Dim max回転トルク As Decimal = pile.MaxFields.回転トルク
            Dim max電流 As Decimal = pile.MaxFields.電流
            Dim max圧入力 As Decimal = pile.MaxFields.圧入力

            ' The sheet is scanned only when at least one of the five scanned columns has
            ' highlighting turned on. If any one is on, all five maxima are computed. If none is,
            ' they stay at MinValue, which is harmless because each highlight test checks its flag
            ' first with AndAlso.
            If setting.データ_最大値_フィード速度 OrElse setting.データ_最大値_瞬時流量 OrElse setting.データ_最大値_回転数 OrElse setting.データ_最大値_羽根切回転数 OrElse setting.データ_最大値_羽根切回数 Then
                ' With MaxRows of 0 the loop body never runs, and the colouring pass below also
                ' does nothing.
                For row As Integer = 0 To .MaxRows - 1
                    maxフィード速度 = Math.Max(maxフィード速度, .Item(7, row).Value)
                    max瞬時流量 = Math.Max(max瞬時流量, .Item(8, row).Value)
                    max回転数 = Math.Max(max回転数, .Item(10, row).Value)
                    max羽根切回転数 = Math.Max(max羽根切回転数, .Item(12, row).Value)
                    max羽根切回数 = Math.Max(max羽根切回数, .Item(13, row).Value)
                Next
            End If
            ' Each cell follows the same precedence. Below the minimum turns it red, and that wins
            ' even if the cell is also the maximum. Otherwise, if highlighting is on and the value
            ' equals the maximum, it gets the highlight colour and font. Otherwise it returns to
            ' black with the column's font.
            For row As Integer = 0 To .MaxRows - 1
                '深度
                If .Item(6, row).Value < setting.最小値_深度 Then
                    ' Only the depth column clears the cell font in its red branch. The other
                    ' columns leave the cell font as it was when they mark a value red.
                    .Item(6, row).ForeColor = Color.Red
                    .Item(6, row).Font = Nothing
                ElseIf setting.データ_最大値_深度 AndAlso .Item(6, row).Value = max深度 Then
                    ' Every row whose value equals the maximum is highlighted, not just the first.
                    ' For example, depths 3, 5, 5 with a maximum of 5 highlight rows 1 and 2
                    ' (zero-based).
                    .Item(6, row).ForeColor = setting.データ_最大値_色_深度
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_深度 Then style = FontStyle.Bold
                    ' The new font is built from the cell's current font and changes only the
                    ' style, Bold or Regular, so the face and size stay as they were.
                    .Item(6, row).Font = New Font(.Item(6, row).Font, style)
                Else
                    .Item(6, row).ForeColor = Color.Black
                    ' Reassigning the column font undoes any bold highlight left from an earlier
                    ' call. Calling this method again after the settings change therefore restyles
                    ' the cells correctly.
                    .Item(6, row).Font = .Columns(6).Font 'デフォルトフォントに戻す
                End If
                'フィード速度
                If .Item(7, row).Value < setting.最小値_フィード速度 Then
                    ' From here on, each column repeats the depth pattern with its own threshold,
                    ' highlight flag, colour and bold setting.
                    .Item(7, row).ForeColor = Color.Red
                ElseIf setting.データ_最大値_フィード速度 AndAlso .Item(7, row).Value = maxフィード速度 Then
                    .Item(7, row).ForeColor = setting.データ_最大値_色_フィード速度
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_フィード速度 Then style = FontStyle.Bold
                    .Item(7, row).Font = New Font(.Item(7, row).Font, style)
                Else
                    .Item(7, row).ForeColor = Color.Black
                    .Item(7, row).Font = .Columns(7).Font 'デフォルトフォントに戻す
                End If
                If .Item(8, row).Value < setting.最小値_瞬時流量 Then '瞬時流量
                    .Item(8, row).ForeColor = Color.Red
                ElseIf setting.データ_最大値_瞬時流量 AndAlso .Item(8, row).Value = max瞬時流量 Then
                    .Item(8, row).ForeColor = setting.データ_最大値_色_瞬時流量
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_瞬時流量 Then style = FontStyle.Bold
                    .Item(8, row).Font = New Font(.Item(8, row).Font, style)
                Else
                    .Item(8, row).ForeColor = Color.Black
                    .Item(8, row).Font = .Columns(8).Font 'デフォルトフォントに戻す
                End If
                If .Item(9, row).Value < setting.最小値_積算流量 Then '積算流量
                    .Item(9, row).ForeColor = Color.Red
                ElseIf setting.データ_最大値_積算流量 AndAlso .Item(9, row).Value = max積算流量 Then
                    ' A match here requires the cell to hold exactly the converted pile maximum.
                    ' If no cell equals it, no row in this column is highlighted.
                    .Item(9, row).ForeColor = setting.データ_最大値_色_積算流量
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_積算流量 Then style = FontStyle.Bold
                    .Item(9, row).Font = New Font(.Item(9, row).Font, style)
                Else
                    .Item(9, row).ForeColor = Color.Black
                    .Item(9, row).Font = .Columns(9).Font 'デフォルトフォントに戻す
                End If
                If .Item(10, row).Value < setting.最小値_回転数 Then '回転数
                    .Item(10, row).ForeColor = Color.Red
                ElseIf setting.データ_最大値_回転数 AndAlso .Item(10, row).Value = max回転数 Then
                    .Item(10, row).ForeColor = setting.データ_最大値_色_回転数
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_回転数 Then style = FontStyle.Bold
                    .Item(10, row).Font = New Font(.Item(10, row).Font, style)
                Else
                    .Item(10, row).ForeColor = Color.Black
                    .Item(10, row).Font = .Columns(10).Font 'デフォルトフォントに戻す
                End If
                If .Item(11, row).Value < setting.最小値_積算回転数 Then '積算回転数
                    .Item(11, row).ForeColor = Color.Red
                ElseIf setting.データ_最大値_積算回転数 AndAlso .Item(11, row).Value = max積算回転数 Then
                    .Item(11, row).ForeColor = setting.データ_最大値_色_積算回転数
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_積算回転数 Then style = FontStyle.Bold
                    .Item(11, row).Font = New Font(.Item(11, row).Font, style)
                Else
                    .Item(11, row).ForeColor = Color.Black
                    .Item(11, row).Font = .Columns(11).Font 'デフォルトフォントに戻す
                End If
                If .Item(13, row).Value < setting.最小値_羽根切回数 Then '羽根切回数
                    ' Column 13 is styled before column 12. The order does not matter because each
                    ' cell's style depends only on its own value and settings.
                    .Item(13, row).ForeColor = Color.Red
                ElseIf setting.データ_最大値_羽根切回数 AndAlso .Item(13, row).Value = max羽根切回数 Then
                    .Item(13, row).ForeColor = setting.データ_最大値_色_羽根切回数
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_羽根切回数 Then style = FontStyle.Bold
                    .Item(13, row).Font = New Font(.Item(13, row).Font, style)
                Else
                    .Item(13, row).ForeColor = Color.Black
                    .Item(13, row).Font = .Columns(13).Font 'デフォルトフォントに戻す
                End If
                '羽根切回転数
                If .Item(12, row).Value < setting.最小値_羽根切回転数 Then
                    .Item(12, row).ForeColor = Color.Red
                ElseIf setting.データ_最大値_羽根切回転数 AndAlso .Item(12, row).Value = max羽根切回転数 Then
                    .Item(12, row).ForeColor = setting.データ_最大値_色_羽根切回転数
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_羽根切回転数 Then style = FontStyle.Bold
                    .Item(12, row).Font = New Font(.Item(12, row).Font, style)
                Else
                    .Item(12, row).ForeColor = Color.Black
                    .Item(12, row).Font = .Columns(12).Font 'デフォルトフォントに戻す
                End If
                If .Item(14, row).Value < setting.最小値_回転トルク Then '回転トルク
                    ' Torque, current and press-in force are also compared against pile maxima
                    ' rather than against values scanned from the sheet.
                    .Item(14, row).ForeColor = Color.Red
                ElseIf setting.データ_最大値_回転トルク AndAlso .Item(14, row).Value = max回転トルク Then
                    .Item(14, row).ForeColor = setting.データ_最大値_色_回転トルク
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_回転トルク Then style = FontStyle.Bold
                    .Item(14, row).Font = New Font(.Item(14, row).Font, style)
                Else
                    .Item(14, row).ForeColor = Color.Black
                    .Item(14, row).Font = .Columns(14).Font 'デフォルトフォントに戻す
                End If
                ' Column 15 is recoloured even when the earlier step hid it, so its styling is
                ' already in place if it is shown later.
                If .Item(15, row).Value < setting.最小値_電流 Then '電流
                    .Item(15, row).ForeColor = Color.Red
                ElseIf setting.データ_最大値_電流 AndAlso .Item(15, row).Value = max電流 Then
                    .Item(15, row).ForeColor = setting.データ_最大値_色_電流
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_電流 Then style = FontStyle.Bold
                    .Item(15, row).Font = New Font(.Item(15, row).Font, style)
                Else
                    .Item(15, row).ForeColor = Color.Black
                    .Item(15, row).Font = .Columns(15).Font 'デフォルトフォントに戻す
                End If
                ' Columns 17 to 22 get no colouring; only their visibility is set above.
                If .Item(16, row).Value < setting.最小値_圧入力 Then '圧入力
                    .Item(16, row).ForeColor = Color.Red
                ElseIf setting.データ_最大値_圧入力 AndAlso .Item(16, row).Value = max圧入力 Then
                    .Item(16, row).ForeColor = setting.データ_最大値_色_圧入力
                    Dim style As FontStyle = System.Drawing.FontStyle.Regular
                    If setting.データ_最大値_太字_圧入力 Then style = FontStyle.Bold
                    .Item(16, row).Font = New Font(.Item(16, row).Font, style)
                Else
                    .Item(16, row).ForeColor = Color.Black
                    .Item(16, row).Font = .Columns(16).Font 'デフォルトフォントに戻す
                End If
            Next row

        End With
    End Sub

    ''' <summary>
    ''' Copies every control on the construction-data tab into UserSetting. It fills each field that
    ''' Apply_Tab_施工データ reads, so a new column option needs a matching line both here and there.
    ''' </summary>
    Private Sub set_施工データ()
        ' The settings object is changed in place. Nothing here re-applies the settings to a
        ' sheet.
        Dim setting As UserSetting = UserSetting.GetObject(True)
        '号棟ON/OFF
        setting.データ_号棟 = chk_施工データ_号棟.Checked
        setting.データ_杭番 = chk_施工データ_杭番.Checked
        setting.データ_日付 = chk_施工データ_日付.Checked
        setting.データ_時間 = chk_施工データ_時間.Checked
        setting.データ_深度 = chk_施工データ_深度.Checked
        setting.データ_フィード速度 = chk_施工データ_フィード速度.Checked
        setting.データ_瞬時流量 = chk_施工データ_瞬時流量.Checked
        setting.データ_積算流量 = chk_施工データ_積算流量.Checked
        setting.データ_回転数 = chk_施工データ_回転数.Checked
        setting.データ_積算回転数 = chk_施工データ_積算回転数.Checked
        setting.データ_羽根切回転数 = chk_施工データ_羽根切回転数.Checked
        setting.データ_羽根切回数 = chk_施工データ_羽根切回数.Checked
        setting.データ_回転トルク = chk_施工データ_回転トルク.Checked
        setting.データ_電流 = chk_施工データ_電流.Checked
        setting.データ_圧入力 = chk_施工データ_圧入力.Checked
        setting.データ_換算積算流量 = chk_施工データ_換算積算流量.Checked
        setting.データ_換算積算回転数 = chk_施工データ_換算積算回転数.Checked
        setting.データ_指定範囲積算流量 = chk_施工データ_指定範囲積算流量.Checked
        setting.データ_指定範囲積算回転数 = chk_施工データ_指定範囲積算回転数.Checked
        setting.データ_区間指定積算流量 = chk_施工データ_区間指定積算流量.Checked
        setting.データ_区間指定積算回転数 = chk_施工データ_区間指定積算回転数.Checked

        '最小値
        setting.最小値_深度 = txt_施工データ_最小値_深度.Value
        ' The minimum thresholds come from the text boxes' Value property. A cell below its
        ' threshold is drawn red regardless of the maximum-highlight settings.
        setting.最小値_フィード速度 = txt_施工データ_最小値_フィード速度.Value
        setting.最小値_瞬時流量 = txt_施工データ_最小値_瞬時流量.Value
        setting.最小値_積算流量 = txt_施工データ_最小値_積算流量.Value
        setting.最小値_回転数 = txt_施工データ_最小値_回転数.Value
        setting.最小値_積算回転数 = txt_施工データ_最小値_積算回転数.Value
        setting.最小値_羽根切回転数 = txt_施工データ_最小値_羽根切回転数.Value
        setting.最小値_羽根切回数 = txt_施工データ_最小値_羽根切回数.Value
        setting.最小値_回転トルク = txt_施工データ_最小値_回転トルク.Value
        setting.最小値_電流 = txt_施工データ_最小値_電流.Value
        setting.最小値_圧入力 = txt_施工データ_最小値_圧入力.Value

        '毎杭のチェックボックス
        setting.データ_最大値_深度 = chk_データ_最大値_深度.Checked
        ' These flags decide whether the maximum of each column is highlighted. They also decide
        ' whether the five scanned columns are read at all.
        setting.データ_最大値_フィード速度 = chk_データ_最大値_フィード速度.Checked
        setting.データ_最大値_瞬時流量 = chk_データ_最大値_瞬時流量.Checked
        setting.データ_最大値_積算流量 = chk_データ_最大値_積算流量.Checked
        setting.データ_最大値_回転数 = chk_データ_最大値_回転数.Checked
        setting.データ_最大値_積算回転数 = chk_データ_最大値_積算回転数.Checked
        setting.データ_最大値_羽根切回転数 = chk_データ_最大値_羽根切回転数.Checked
        setting.データ_最大値_羽根切回数 = chk_データ_最大値_羽根切回数.Checked
        setting.データ_最大値_回転トルク = chk_データ_最大値_回転トルク.Checked
        setting.データ_最大値_電流 = chk_データ_最大値_電流.Checked
        setting.データ_最大値_圧入力 = chk_データ_最大値_圧入力.Checked

        ' Each highlight colour is taken from a label's BackColor, so the labels act as colour
        ' swatches holding the chosen colour.
        setting.データ_最大値_色_深度 = lbl_データ_最大値_色_深度.BackColor
        setting.データ_最大値_色_フィード速度 = lbl_データ_最大値_色_フィード速度.BackColor
        setting.データ_最大値_色_瞬時流量 = lbl_データ_最大値_色_瞬時流量.BackColor
        setting.データ_最大値_色_積算流量 = lbl_データ_最大値_色_積算流量.BackColor
        setting.データ_最大値_色_回転数 = lbl_データ_最大値_色_回転数.BackColor
        setting.データ_最大値_色_積算回転数 = lbl_データ_最大値_色_積算回転数.BackColor
        setting.データ_最大値_色_羽根切回転数 = lbl_データ_最大値_色_羽根切回転数.BackColor
        setting.データ_最大値_色_羽根切回数 = lbl_データ_最大値_色_羽根切回数.BackColor
        setting.データ_最大値_色_回転トルク = lbl_データ_最大値_色_回転トルク.BackColor
        setting.データ_最大値_色_電流 = lbl_データ_最大値_色_電流.BackColor
        setting.データ_最大値_色_圧入力 = lbl_データ_最大値_色_圧入力.BackColor

        '太字On/Off
        setting.データ_最大値_太字_深度 = chk_データ_最大値_太字_深度.Checked
        ' Bold only changes the font style of a maximum cell. Its colour comes from the swatches
        ' above.
        setting.データ_最大値_太字_フィード速度 = chk_データ_最大値_太字_フィード速度.Checked
        setting.データ_最大値_太字_瞬時流量 = chk_データ_最大値_太字_瞬時流量.Checked
        setting.データ_最大値_太字_積算流量 = chk_データ_最大値_太字_積算流量.Checked
        setting.データ_最大値_太字_回転数 = chk_データ_最大値_太字_回転数.Checked
        setting.データ_最大値_太字_積算回転数 = chk_データ_最大値_太字_積算回転数.Checked
        setting.データ_最大値_太字_羽根切回転数 = chk_データ_最大値_太字_羽根切回転数.Checked
        setting.データ_最大値_太字_羽根切回数 = chk_データ_最大値_太字_羽根切回数.Checked
        setting.データ_最大値_太字_回転トルク = chk_データ_最大値_太字_回転トルク.Checked
        setting.データ_最大値_太字_電流 = chk_データ_最大値_太字_電流.Checked
        setting.データ_最大値_太字_圧入力 = chk_データ_最大値_太字_圧入力.Checked

    End Sub

#End Region

End Class
