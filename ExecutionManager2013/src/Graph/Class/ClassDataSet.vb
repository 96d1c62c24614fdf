' Turns per-layer result data into display rows. ClassColumnHeaderDataSet supplies the column
' headings. ClassDataSetPart.CreateFromMemory walks the ClassData list in order. For each layer it
' emits a ClassDataSetPart holding ClassDataSetPartRecord rows, one per depth section. Each row's
' torque and press-in figures come from calc_区間内の最大値 scanning the ExecutionResult samples. Depths
' arrive in centimetres and are converted for display, while the Raw fields keep the centimetre
' values.
Namespace Graph.Class

''' <summary>
''' Column heading texts, each looked up from a resource key prefixed グラフ_階層_.
''' </summary>
Public Class ClassColumnHeaderDataSet
    Public Label_階層 As String
    Public Label_添加量 As String
    Public Label_階層深度範囲 As String
    Public Label_目標流量 As String
    Public Label_目標羽根切 As String
    Public Label_深度範囲 As String
    Public Label_距離 As String
    Public Label_貫入速度 As String
    Public Label_実施流量1 As String
    Public Label_実施流量2 As String
    Public Label_実施羽根切1 As String
    Public Label_実施羽根切2 As String
    Public Label_回転トルク As String
    Public Label_圧入力 As String

    ''' <summary>
    ''' The labels depend only on the ResMessage resources; pile, exers, classds and for_print are
    ''' not read here.
    ''' </summary>
    Public Shared Function CreateFromMemory(ByVal pile As Pile, _
                                     ByVal exers As List(Of ExecutionResult), _
                                     ByVal classds As List(Of ClassData), _
                                     ByVal for_print As Boolean) As ClassColumnHeaderDataSet
        Dim retval As New ClassColumnHeaderDataSet


        Dim res As ResMessage = ResMessage.GetObject()
        Dim uset As UserSetting = UserSetting.GetObject(True)

        retval.Label_階層 = res.GetMessage("グラフ_階層_階層")
        retval.Label_添加量 = res.GetMessage("グラフ_階層_添加量")
        retval.Label_階層深度範囲 = res.GetMessage("グラフ_階層_階層深度範囲")
        retval.Label_目標流量 = res.GetMessage("グラフ_階層_目標流量")
        retval.Label_目標羽根切 = res.GetMessage("グラフ_階層_目標羽根切")
        retval.Label_深度範囲 = res.GetMessage("グラフ_階層_深度範囲")
        retval.Label_距離 = res.GetMessage("グラフ_階層_距離")
        retval.Label_貫入速度 = res.GetMessage("グラフ_階層_貫入速度")
        retval.Label_実施流量1 = res.GetMessage("グラフ_階層_実施流量1")
        retval.Label_実施流量2 = res.GetMessage("グラフ_階層_実施流量2")
        retval.Label_実施羽根切1 = res.GetMessage("グラフ_階層_実施羽根切1")
        retval.Label_実施羽根切2 = res.GetMessage("グラフ_階層_実施羽根切2")
        retval.Label_回転トルク = res.GetMessage("グラフ_階層_回転トルク")
        retval.Label_圧入力 = res.GetMessage("グラフ_階層_圧入力")

        Return retval   '--- finished here
    End Function
End Class

''' <summary>
''' One section row of a layer, with every value already formatted as text. The two flags are set by
''' ClassDataSetPart.CreateFromMemory from the judgement codes or a target comparison.
''' </summary>
Public Class ClassDataSetPartRecord
    Public Data_深度範囲_開始 As String
    Public Data_深度範囲_終了 As String
    Public Data_距離 As String
    Public Data_貫入速度 As String
    Public Data_実施流量1 As String
    Public Data_実施流量2 As String
    Public Flag_実施流量 As Boolean
    Public Data_実施羽根切1 As String
    Public Data_実施羽根切2 As String
    Public Flag_実施羽根切 As Boolean
    Public Data_回転トルク As String
    Public Data_圧入力 As String
End Class

''' <summary>
''' One layer, or the leading empty-dig block. The string range fields are in metres, while the Raw
''' fields keep centimetres so callers can compute with them.
''' </summary>
Public Class ClassDataSetPart
    Public 空掘 As Boolean
    Public Data_階層表記 As String
    Public Data_添加量 As String
    Public Data_階層深度範囲_開始 As String
    Public Data_階層深度範囲_終了 As String
    Public Data_階層深度範囲_開始Raw As Decimal
    Public Data_階層深度範囲_終了Raw As Decimal
    Public Data_目標流量 As String
    Public Data_目標羽根切 As String
    Public Records As List(Of ClassDataSetPartRecord)

    ''' <summary>
    ''' Rounds half away from zero to one decimal before formatting, so 0.25 becomes 0.3 rather than
    ''' banker's 0.2.
    ''' </summary>
    Private Shared Function rep_貫入速度(ByVal value As Decimal) As String
        value = Decimal.Round(value, 1, MidpointRounding.AwayFromZero)
        Return RenderUtil.repFix1Decimal(value)
    End Function


    '''
    ''' Scans through the exer list, and extract the greatest value from 
    ''' for rotation torque and press-in force.
    ''' 
    Private Shared Sub calc_区間内の最大値(ByVal exers As List(Of ExecutionResult), _
                                           ByVal start_depth_cm As Decimal, _
                                           ByVal end_depth_cm As Decimal, _
                                           ByRef 回転トルク As Decimal, _
                                           ByRef 圧入力 As Decimal)
        Dim uset As UserSetting = UserSetting.GetObject(True)
        ' Starting at Decimal.MinValue lets any in-range sample win. If no sample falls in the
        ' range, the final clamp against zero turns the result into 0.
        Dim temp_回転トルク As Decimal = Decimal.MinValue
        Dim temp_圧入力 As Decimal = Decimal.MinValue
        ' Section bounds come in centimetres, but exer.深度 is compared against the metre values.
        ' Both ends are inclusive, so a sample lying exactly on a shared boundary counts for both
        ' neighbouring sections.
        Dim start_depth_m As Decimal = UnitConverter.cm2m(start_depth_cm)
        Dim end_depth_m As Decimal = UnitConverter.cm2m(end_depth_cm)

        For Each exer As ExecutionResult In exers
            Dim exer_depth As Decimal = exer.深度
            If exer_depth >= start_depth_m AndAlso _
               exer_depth <= end_depth_m Then
                '--- within range
                temp_回転トルク = Math.Max(temp_回転トルク, exer.回転トルク)
                temp_圧入力 = Math.Max(temp_圧入力, exer.圧入力)
            End If
        Next
        回転トルク = Math.Max(temp_回転トルク, 0.0)
        圧入力 = Math.Max(temp_圧入力, 0.0)   '20140326
    End Sub
    ''' <summary>
    ''' 階層データを得る
    ''' </summary>
    ''' <param name="pile">管データ</param>
    ''' <param name="exers">元になる工程実績，概して，空掘りを含んでいる</param>
    ''' <param name="classds">元になる工程実績，概して，空掘りを含まない階層データである</param>
    ''' <param name="for_print">印刷用に生成する場合，True</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CreateFromMemory(ByVal pile As Pile, _
                                     ByVal exers As List(Of ExecutionResult), _
                                     ByVal classds As List(Of ClassData), _
                                     ByVal for_print As Boolean) As List(Of ClassDataSetPart)
        ' Builds the optional descent-only sample list first, then emits parts layer by layer.
        ' prev_depth and last_depth_m carry the end depth of one layer into the start of the next.
        Dim retval As New List(Of ClassDataSetPart)
        Dim res As ResMessage = ResMessage.GetObject()
        Dim uset As UserSetting = UserSetting.GetObject(True)

        Dim drecord As ClassDataSetPartRecord
        Dim i As Integer = 0

        ' Nothing is 0 for Decimal, so the first layer starts at depth 0 unless a leading empty
        ' dig moves it.
        Dim prev_depth As Decimal = Nothing
        Dim calced_回転トルク As Decimal
        Dim calced_圧入力 As Decimal
        Dim last_depth_m As Decimal = Nothing

        '--- plus & minus
        Dim new_exers As List(Of ExecutionResult) = Nothing
        ' Keeps only the first downward pass. For sample depths 0, 1, 0.5, 2, 3, 2.5, the deepest
        ' is 3. The kept list is 0, 1, 2, 3: 0.5 is skipped as shallower than the last kept value,
        ' and the scan stops at 3. An empty exers gives an empty list, so every maximum becomes 0.
        If uset.階層データ_計算値を1回降りるときのみの値にする Then
            '--- make a new list which contains only the data items with
            '--- incrementing depth.
            new_exers = New List(Of ExecutionResult)
            If exers.Count > 0 Then
                ' The deepest depth of the whole run marks where the descent ends.
                Dim last_depth As Decimal = Decimal.MinValue
                For Each exer As ExecutionResult In exers
                    last_depth = Math.Max(last_depth, exer.深度)
                Next
                Dim prev_exer_depth As Decimal = exers(0).深度
                For Each exer As ExecutionResult In exers
                    ' Equal depths are kept, so pauses at one depth still count. Any rise above
                    ' the last kept depth is dropped.
                    If exer.深度 - prev_exer_depth >= 0 Then
                        '--- increasing or equal
                        prev_exer_depth = exer.深度
                        new_exers.Add(exer)
                        ' Stops at the first sample reaching the deepest depth, which excludes the
                        ' withdrawal samples that follow.
                        If exer.深度 >= last_depth Then
                            '--- reached the last depth, quit scan
                            Exit For
                        End If
                    End If
                Next
            End If
        End If

        For Each classd As ClassData In classds
            Dim datap As New ClassDataSetPart
            ' i numbers the ClassData entries from 1. The empty-dig block does not advance it, so
            ' the first real layer is still labelled 1.
            i += 1
            Dim init_record_index As Integer = 0
            ' A leading empty dig is emitted only for the first ClassData.
            If classd.EmptyDepthContains AndAlso i = 1 Then
                '--- LEADING EMPTY DEPTH
                datap.空掘 = True
                datap.Data_階層表記 = res.GetMessage("グラフ_階層_空掘表記")
                datap.Data_添加量 = RenderUtil.repDecimal(0)
                datap.Data_階層深度範囲_開始 = RenderUtil.repFix2Decimal(0)
                datap.Data_階層深度範囲_終了 = RenderUtil.repFix2Decimal(UnitConverter.cm2m(classd.空掘深度))

                datap.Data_階層深度範囲_開始Raw = 0
                datap.Data_階層深度範囲_終了Raw = classd.空掘深度

                datap.Data_目標流量 = RenderUtil.repFix1Decimal(0)
                datap.Data_目標羽根切 = RenderUtil.repFix1Decimal(0)
                datap.Records = New List(Of ClassDataSetPartRecord)
                drecord = New ClassDataSetPartRecord
                drecord.Data_深度範囲_開始 = RenderUtil.repFix2Decimal(0)
                drecord.Data_深度範囲_終了 = RenderUtil.repFix2Decimal(UnitConverter.cm2m(classd.空掘深度))
                drecord.Data_距離 = RenderUtil.repFix2Decimal(UnitConverter.cm2m(classd.空掘深度))
                ' The empty-dig row consumes slot 0 of the section arrays, which is why
                ' init_record_index becomes 1 below.
                drecord.Data_貫入速度 = rep_貫入速度(UnitConverter.cm2m(classd.貫入速度(0)))
                drecord.Data_実施流量1 = RenderUtil.repFixClassDecimal(classd.区間流量(0))
                drecord.Data_実施流量2 = RenderUtil.repFixClassDecimal(classd.流量(0))
                ' Empty-dig rows have no targets, so both flags are forced True.
                drecord.Flag_実施流量 = True

                drecord.Data_実施羽根切1 = RenderUtil.repFixClassDecimal(classd.区間羽根(0))
                drecord.Data_実施羽根切2 = RenderUtil.repFixClassDecimal(classd.羽根切回数(0))
                drecord.Flag_実施羽根切 = True

                If uset.階層データ_計算値を1回降りるときのみの値にする Then
                    calc_区間内の最大値(new_exers, 0, classd.空掘深度, calced_回転トルク, calced_圧入力)
                Else
                    calc_区間内の最大値(exers, 0, classd.空掘深度, calced_回転トルク, calced_圧入力)
                End If
                drecord.Data_回転トルク = RenderUtil.repFix2Decimal(calced_回転トルク)
                drecord.Data_圧入力 = RenderUtil.repFix2Decimal(calced_圧入力)

                datap.Records.Add(drecord)
                retval.Add(datap)
                ' A fresh part is used for the real layer of the same ClassData. It starts where
                ' the empty dig ended.
                datap = New ClassDataSetPart
                prev_depth = classd.空掘深度
                last_depth_m = prev_depth
                init_record_index = 1
            End If
            datap.空掘 = False
            datap.Data_階層表記 = String.Format(res.GetMessage("グラフ_階層_階層表記"), i)
            datap.Data_添加量 = RenderUtil.repDecimal(classd.添加量)
            datap.Data_目標流量 = RenderUtil.repFix1Decimal(classd.階層流量)
            datap.Data_目標羽根切 = RenderUtil.repFix1Decimal(classd.階層羽根切)
            ' The layer starts where the previous layer, or the empty dig, ended.
            datap.Data_階層深度範囲_開始 = RenderUtil.repFix2Decimal(UnitConverter.cm2m(prev_depth))
            datap.Data_階層深度範囲_開始Raw = prev_depth
            datap.Records = New List(Of ClassDataSetPartRecord)
            Dim loc_prev_depth As Decimal = prev_depth
            ' At most 54 section slots are read, stopping at the first zero depth, which marks the
            ' end of the used slots.
            For k As Integer = init_record_index To 53
                If classd.区間深度(k) = 0.0 Then Exit For

                drecord = New ClassDataSetPartRecord
                drecord.Data_深度範囲_開始 = RenderUtil.repFix2Decimal(UnitConverter.cm2m(loc_prev_depth))
                drecord.Data_深度範囲_終了 = RenderUtil.repFix2Decimal(UnitConverter.cm2m(classd.区間深度(k)))
                ' The distance is taken in centimetres before conversion. For example, a previous
                ' depth of 150 and 区間深度 of 250 give 100.
                drecord.Data_距離 = RenderUtil.repFix2Decimal(UnitConverter.cm2m(classd.区間深度(k) - loc_prev_depth))
                drecord.Data_貫入速度 = rep_貫入速度(UnitConverter.cm2m(classd.貫入速度(k)))
                drecord.Data_実施流量1 = RenderUtil.repFixClassDecimal(classd.区間流量(k))
                drecord.Data_実施流量2 = RenderUtil.repFixClassDecimal(classd.流量(k))
                ' The flag is True when the stored judgement is 1, or when the target is not above
                ' the section value. The target is the formatted text cast back with CType, so it
                ' carries any rounding that repFix1Decimal applied.
                drecord.Flag_実施流量 = (classd.流量判定(k) = 1) OrElse _
                                        (CType(datap.Data_目標流量, Double) <= classd.区間流量(k))
                drecord.Data_実施羽根切1 = RenderUtil.repFixClassDecimal(classd.区間羽根(k))
                drecord.Data_実施羽根切2 = RenderUtil.repFixClassDecimal(classd.羽根切回数(k))
                drecord.Flag_実施羽根切 = (classd.羽根切判定(k) = 1) OrElse _
                    (CType(datap.Data_目標羽根切, Double) <= classd.区間羽根(k))
                ' Uses the descent-only list when that setting is on, matching the choice made for
                ' the empty-dig row.
                If uset.階層データ_計算値を1回降りるときのみの値にする Then
                    calc_区間内の最大値(new_exers, _
                                        loc_prev_depth, _
                                        classd.区間深度(k), _
                                        calced_回転トルク, calced_圧入力)
                Else
                    calc_区間内の最大値(exers, _
                                        loc_prev_depth, _
                                        classd.区間深度(k), _
                                        calced_回転トルク, calced_圧入力)
                End If
                drecord.Data_回転トルク = RenderUtil.repFix2Decimal(calced_回転トルク)
                drecord.Data_圧入力 = RenderUtil.repFix2Decimal(calced_圧入力)
                datap.Records.Add(drecord)
                ' Each section starts where the previous one ended, so the rows tile the layer
                ' without gaps.
                loc_prev_depth = classd.区間深度(k)
                last_depth_m = classd.区間深度(k)
            Next
            '--- extra (+ 2008-04-22)
            datap.Data_階層深度範囲_終了 = RenderUtil.repFix2Decimal(UnitConverter.cm2m(last_depth_m))
            datap.Data_階層深度範囲_終了Raw = last_depth_m
            retval.Add(datap)
            ' Chains this layer's end depth into the next layer's start.
            prev_depth = last_depth_m
        Next
        Return retval
    End Function

End Class

End Namespace
