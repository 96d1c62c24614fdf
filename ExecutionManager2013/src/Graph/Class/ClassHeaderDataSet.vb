Namespace Graph.Class

''' <summary>
''' 階層グラフのヘッダー。階層_グラフ_ヘッダー_* で無効な項目は空文字。
''' </summary>
Public Class ClassHeaderDataSet
    ''' <summary>
    ''' All fields start as "", so an item whose 階層_グラフ_ヘッダー_* switch is off prints nothing.
    ''' </summary>
    Public 現場 As String = ""
    Public 担当 As String = ""
    Public 号棟 As String = ""
    Public 杭番 As String = ""
    Public 改良径 As String = ""
    Public WC As String = ""
    Public 羽根枚数 As String = ""
    Public セメント比重 As String = ""
    Public 施工日時 As String = ""
    Public 施工時間 As String = ""

    Public Shared Function CreateFromMemory(ByVal pile As Pile, _
                                            ByVal exers As List(Of ExecutionResult), _
                                            ByVal for_print As Boolean) As ClassHeaderDataSet
        Dim rep As New ClassHeaderDataSet
        Dim res As ResMessage = ResMessage.GetObject()
        Dim uset As UserSetting = UserSetting.GetObject(True)

        ' Without a 現場 object both 現場 and 担当 stay blank even when enabled.
        If uset.階層_グラフ_ヘッダー_現場 AndAlso pile.現場 IsNot Nothing Then rep.現場 = res.GetMessage("グラフ_現場名") + pile.現場.現場名
        If uset.階層_グラフ_ヘッダー_担当 AndAlso pile.現場 IsNot Nothing Then rep.担当 = res.GetMessage("グラフ_担当者名") + pile.現場.担当者名

        ' Values are trimmed before the zero-fill step, so surrounding spaces do not count toward
        ' the width of 3.
        Dim 号棟 As String = pile.号棟.Trim()
        Dim 杭番 As String = pile.杭番.Trim()
        If uset.階層_グラフ_ヘッダー_ゼロフィル Then
            号棟 = StringProcessor.FillChar(号棟, 3, "0"c, True)
            杭番 = StringProcessor.FillChar(杭番, 3, "0"c, True)
        End If
        ' With MRC用_号棟杭番別名表記 on, the label is the configured alias plus ":" instead of the
        ' resource message.
        If uset.階層_グラフ_ヘッダー_号棟 Then rep.号棟 = If(uset.MRC用_号棟杭番別名表記, uset.MRC用_号棟 & ":", res.GetMessage("グラフ_号棟")) + 号棟
        If uset.階層_グラフ_ヘッダー_杭番 Then rep.杭番 = If(uset.MRC用_号棟杭番別名表記, uset.MRC用_杭番 & ":", res.GetMessage("グラフ_杭番")) + 杭番

        If uset.階層_グラフ_ヘッダー_改良径 Then rep.改良径 = res.GetMessage("グラフ_改良径") + RenderUtil.repDecimal(pile.杭径)
        If uset.階層_グラフ_ヘッダー_WC Then rep.WC = res.GetMessage("グラフ_配合比") + RenderUtil.repFix2Decimal(pile.配合比)
        If uset.階層_グラフ_ヘッダー_羽根枚数 Then rep.羽根枚数 = res.GetMessage("グラフ_羽根枚数") + RenderUtil.repDecimal(pile.羽根枚数)
        If uset.階層_グラフ_ヘッダー_セメント比重 Then rep.セメント比重 = res.GetMessage("グラフ_セメント比重") + RenderUtil.repFix2Decimal(pile.セメント比重)

        If uset.階層_グラフ_ヘッダー_施工日時 Then
            Dim dt As Date
            ' A 開始日 that parses is re-formatted with the "グラフ_日付" pattern in the current culture;
            ' one that does not parse is shown as stored.
            rep.施工日時 = res.GetMessage("グラフ_施工日時") + If(Date.TryParse(pile.開始日, dt), dt.ToString(res.GetMessage("グラフ_日付"), System.Globalization.CultureInfo.CurrentCulture), pile.開始日)
            ' Only the 時間も kind appends 開始時間, after a single space.
            If uset.階層_グラフ_ヘッダー_施工日時種類 = UserSetting.グラフ施工日時t.時間も Then
                rep.施工日時 &= " " & pile.開始時間
            End If
        End If
        ' 施工時間 is the 差分時間 of the last result; with no results it stays blank.
        If uset.階層_グラフ_ヘッダー_施工時間 AndAlso exers.Count > 0 Then
            rep.施工時間 = res.GetMessage("グラフ_施工時間") + exers(exers.Count - 1).差分時間
        End If
        Return rep
    End Function
End Class

End Namespace
