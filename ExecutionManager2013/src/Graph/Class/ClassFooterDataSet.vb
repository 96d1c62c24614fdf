Namespace Graph.Class

''' <summary>
''' 階層グラフのフッター。階層_グラフ_フッター_* で無効な項目は空文字。
''' </summary>
Public Class ClassFooterDataSet
    ''' <summary>
    ''' Each field holds the finished text, a resource label followed by the formatted number, and
    ''' stays "" when its footer switch is off.
    ''' </summary>
    Public 最大深度 As String = ""
    Public 左グラフ As String = ""
    Public 積算流量 As String = ""
    Public 積算羽根切 As String = ""

    ''' <summary>
    ''' 左グラフは表示している項目の最大値。左グラフ_一致 のときは、表の回転トルク・圧入力と同じ値（区間ごとの最大値の最大）にする。
    ''' </summary>
    Public Shared Function CreateFromMemory(ByVal pile As Pile, _
                                            ByVal exers As List(Of ExecutionResult), _
                                            ByVal classds As List(Of ClassData), _
                                            ByVal column As Old2.LinePartDataPart.ColumnT, _
                                            ByVal parts As List(Of ClassDataSetPart), _
                                            ByVal for_print As Boolean) As ClassFooterDataSet
        Dim rep As New ClassFooterDataSet
        Dim res As ResMessage = ResMessage.GetObject()
        Dim uset As UserSetting = UserSetting.GetObject(True)

        If uset.階層_グラフ_フッター_最大深度 Then
            rep.最大深度 = res.GetMessage("グラフ_階層_フッター_最大深度") + RenderUtil.repFix2Decimal(pile.MaxFields.最大深度)
        End If

        If uset.階層_グラフ_フッター_左グラフ Then
            ' max starts at 0, so with no records or results, or only negative values, the footer
            ' shows 0.
            Dim max As Decimal = 0D
            ' Only 回転トルク and 圧入力 have matching table columns, so for any other column the 一致
            ' setting is ignored and the raw samples are used.
            If uset.階層_グラフ_フッター_左グラフ_一致 AndAlso _
               (column = Old2.LinePartDataPart.ColumnT.回転トルク OrElse column = Old2.LinePartDataPart.ColumnT.圧入力) Then
                For Each part As ClassDataSetPart In parts
                    For Each rcd As ClassDataSetPartRecord In part.Records
                        ' Record values are strings; CDec throws InvalidCastException on blank or
                        ' non-numeric text, so every record must carry a number here.
                        Dim v As String = If(column = Old2.LinePartDataPart.ColumnT.回転トルク, rcd.Data_回転トルク, rcd.Data_圧入力)
                        max = Math.Max(max, CDec(v))
                    Next
                Next
            Else
                ' The maximum is taken over every sample through columnValue, for example samples
                ' 3.2, 7.5, 4.1 give 7.50 after two-decimal formatting.
                For Each er As ExecutionResult In exers
                    max = Math.Max(max, columnValue(er, column))
                Next
            End If
            ' The message key is built from the enum name, so for 圧入力 the label is read from
            ' "グラフ_階層_フッター_圧入力"; each column name needs its own resource entry.
            rep.左グラフ = res.GetMessage("グラフ_階層_フッター_" & column.ToString()) + RenderUtil.repFix2Decimal(max)
        End If

        If uset.階層_グラフ_フッター_積算流量 Then
            rep.積算流量 = res.GetMessage("グラフ_階層_フッター2_積算流量") + RenderUtil.repFixClassDecimal(pile.MaxFields.積算流量)
        End If

        If uset.階層_グラフ_フッター_積算羽根切 Then
            Dim total As Decimal = 0D
            ' Either every ClassData's 羽根切回数 is summed, or the pile's own 羽根切回数 is used as the
            ' total.
            If uset.階層データ_積算羽根切_実施羽根切回数の和 Then
                For Each cd As ClassData In classds
                    ' VB's To is inclusive, so ITEMS_NUM2 + 1 entries are added for each
                    ' ClassData.
                    For k As Integer = 0 To ClassData.ITEMS_NUM2
                        total += cd.羽根切回数(k)
                    Next
                Next
            Else
                total = pile.羽根切回数
            End If
            rep.積算羽根切 = res.GetMessage("グラフ_階層_フッター2_積算羽根切") + RenderUtil.repFixClassDecimal(total)
        End If
        Return rep
    End Function

    ''' <summary>
    ''' 電流 is handled here even though ToColumn never produces it, and any column not listed, 深度
    ''' included, returns 深度.
    ''' </summary>
    Private Shared Function columnValue(ByVal er As ExecutionResult, ByVal column As Old2.LinePartDataPart.ColumnT) As Decimal
        Select Case column
            Case Old2.LinePartDataPart.ColumnT.フィード速度 : Return er.フィード速度
            Case Old2.LinePartDataPart.ColumnT.瞬時流量 : Return er.瞬時流量
            Case Old2.LinePartDataPart.ColumnT.積算流量 : Return er.積算流量
            Case Old2.LinePartDataPart.ColumnT.回転数 : Return er.回転数
            Case Old2.LinePartDataPart.ColumnT.積算回転数 : Return er.積算回転数
            Case Old2.LinePartDataPart.ColumnT.回転トルク : Return er.回転トルク
            Case Old2.LinePartDataPart.ColumnT.電流 : Return er.電流
            Case Old2.LinePartDataPart.ColumnT.圧入力 : Return er.圧入力
            Case Else : Return er.深度
        End Select
    End Function
End Class

End Namespace
