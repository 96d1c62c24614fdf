' Builds the display data for a daily multilayer summary of piles: a header taken from the first
' pile, fixed column labels, one row of formatted strings per pile, a line graph from the first
' pile's execution results, and a footer with day totals and cumulative totals.
' MultilayerDataSetDays.CreateFromMemory drives the other builders and builds the footer last,
' because the footer receives the finished line graph and rows. Day figures come from the piles
' passed as pars and cumulative figures from allPars. Every value ends up as text, and numbers are
' rounded through RenderUtil helpers before they are summed.
Imports System
Imports System.Collections.Generic
Namespace Graph.MultilayerDays
Public Class MultilayerColumnHeaderDataSetDays
    '号棟	
    Public Label_号棟 As String
    '杭番	
    Public Label_杭番 As String
    '貫入開始時間	
    Public Label_貫入開始時間 As String
    '造成終了時間	
    Public Label_造成終了時間 As String
    '打設長(m)	
    Public Label_打設長 As String
        '貫入長	
    Public Label_貫入長 As String
    '空掘長	
    Public Label_空掘長 As String
    '改良長	
    Public Label_改良長 As String
    'ｽﾗﾘｰ吐出量	
    Public Label_スラリー吐出量 As String
    '材料使用料(kg)	
    Public Label_材料使用料 As String
    'セメント	
    Public Label_セメント As String
    '添加材1	
    Public Label_添加材1 As String
    '添加材2	
    Public Label_添加材2 As String
    '配合比	
    Public Label_配合比 As String
    ''' <summary>
    ''' Fills every column label with fixed text; the two time labels hold a line break so each
    ''' renders on two lines.
    ''' </summary>
    Public Shared Function CreateFromMemory(pars As List(Of PileAndResults), ByVal for_print As Boolean) As MultilayerColumnHeaderDataSetDays
        Dim render_obj As New MultilayerColumnHeaderDataSetDays
        Dim r_mes As ResMessage = ResMessage.GetObject()
        Dim user As UserSetting = UserSetting.GetObject(True)

        '号棟
        render_obj.Label_号棟 = "号棟"
        '杭番
        render_obj.Label_杭番 = "杭番"
        '貫入開始時間
        render_obj.Label_貫入開始時間 = "貫入" & vbCrLf & "開始時間"
        '造成終了時間
        render_obj.Label_造成終了時間 = "造成" & vbCrLf & "終了時間"
        '打設長(m)
        render_obj.Label_打設長 = "打設長(m)"
        '貫入長
        render_obj.Label_貫入長 = "貫入長"
        '空掘長
        render_obj.Label_空掘長 = "空掘長"
        '改良長
        render_obj.Label_改良長 = "改良長"
        'ｽﾗﾘｰ吐出量
        render_obj.Label_スラリー吐出量 = "ｽﾗﾘｰ吐出量"
        '材料使用料(kg)
        render_obj.Label_材料使用料 = "材料使用料(kg)"
        'セメント
        render_obj.Label_セメント = "セメント"
        '添加材1
        render_obj.Label_添加材1 = "添加材1"
        '添加材2
        render_obj.Label_添加材2 = "添加材2"
        '配合比
        render_obj.Label_配合比 = "配合比"

        Return render_obj
    End Function
End Class
Public Class MultilayerDataSetDays
    Public Header As MultilayerHeaderDataSetDays
    Public Footer As MultilayerFooterDataSetDays
    Public ColumnHeader As MultilayerColumnHeaderDataSetDays
    Public Parts As List(Of MultilayerDataSetPartDays)
    Public LineGraph As Old2.LinePartDataPart


    ''' <summary>
    ''' Assembles the full report data set from its builders in a fixed order, with the graph
    ''' parameter setting forced to depth for the whole build.
    ''' </summary>
    Public Shared Function CreateFromMemory(pars As List(Of PileAndResults), ByVal allPars As List(Of PileAndResults), ByVal for_print As Boolean) As MultilayerDataSetDays
        Dim render_obj As New MultilayerDataSetDays

        Dim r_mes As ResMessage = ResMessage.GetObject()
        Dim user As UserSetting = UserSetting.GetObject(True)
        ' The shared settings instance is changed in place on the next line, so a clone is kept
        ' here and put back with ReplaceInstance once every part is built.
        Dim bk_user As UserSetting = user.Clone()
        user.グラフ_パラメータ = UserSetting.グラフパラメータt.深度

        ' pars must hold at least one pile, because the header and the line graph read pars(0); an
        ' empty list raises an index error.
        render_obj.Header = MultilayerHeaderDataSetDays.CreateFromMemory(pars, for_print)
        render_obj.ColumnHeader = MultilayerColumnHeaderDataSetDays.CreateFromMemory(pars, for_print)
        render_obj.Parts = MultilayerDataSetPartDays.CreateFromMemory(pars, allPars, for_print)
        render_obj.LineGraph = New Old2.LinePartDataPart
        ' The line graph is loaded from the first pile's ExecutionResults only, with Nothing and
        ' zero as the other arguments.
        render_obj.LineGraph.LoadFromMemory(pars.Item(0).ExecutionResults, Nothing, Decimal.Zero, for_print)
        ' The footer must come after Parts and LineGraph because it takes both as arguments.
        render_obj.Footer = MultilayerFooterDataSetDays.CreateFromMemory(pars, allPars, render_obj.LineGraph, render_obj.Parts, for_print)
        UserSetting.ReplaceInstance(bk_user)
        Return render_obj
    End Function
End Class

Public Class MultilayerDataSetPartDays
    '号棟	:枝番01
    Public Data_号棟 As String
    '杭番	:01
    Public Data_杭番 As String
    '貫入開始時間	:01:45
    Public Data_貫入開始時間 As String
    '造成終了時間	:02:50
    Public Data_造成終了時間 As String
    '貫入長	:01.00
    Public Data_貫入長 As String
    '空掘長	:01.00
    Public Data_空掘長 As String
    '改良長	:01.00
    Public Data_改良長 As String
    'スラリー吐出量	:0200
    Public Data_スラリー吐出量 As String
    'セメント	:0200
    Public Data_セメント As String
    '添加材1	:00.0
    Public Data_添加材1 As String
    '添加材2	:00.0
    Public Data_添加材2 As String
    '配合比	:00.0
    Public Data_配合比 As String
    ''' <summary>
    ''' Builds one row per pile in the order of pars; lengths are formatted to two decimals and
    ''' slurry and cement to one.
    ''' </summary>
    Public Shared Function CreateFromMemory(pars As List(Of PileAndResults), allPars As List(Of PileAndResults), ByVal for_print As Boolean) As List(Of MultilayerDataSetPartDays)
        Dim render_obj_set As New List(Of MultilayerDataSetPartDays)

        Dim r_mes As ResMessage = ResMessage.GetObject()
        Dim user As UserSetting = UserSetting.GetObject(True)

        ' For each pile the penetration length is the improved length plus the empty-drilling
        ' depth, e.g. 改良長 8.5 and 空掘深度 1.5 give 10.00 after two-decimal formatting.
        For Each par As PileAndResults In pars
            Dim render_obj As New MultilayerDataSetPartDays

            '号棟	
            render_obj.Data_号棟 = par.Pile.号棟
            '杭番	
            render_obj.Data_杭番 = par.Pile.杭番
            '貫入開始時間	
            render_obj.Data_貫入開始時間 = par.Pile.開始時間
            '造成終了時間	
            render_obj.Data_造成終了時間 = par.Pile.終了時間
            '貫入長	
            render_obj.Data_貫入長 = RenderUtil.repFix2Decimal(par.Pile.改良長 + par.Pile.空掘深度)
            '空掘長	
            render_obj.Data_空掘長 = RenderUtil.repFix2Decimal(par.Pile.空掘深度)
            '改良長	
            render_obj.Data_改良長 = RenderUtil.repFix2Decimal(par.Pile.改良長)
            'スラリー吐出量	
            For Each Multilayer As MultilayerData In par.MultilayerDatas
                ' Each MultilayerData adds 150 per-metre flow readings, indexes 0 to 149, so
                ' 実施流量毎m must hold at least 150 entries; readings from all of a pile's layers add
                ' into one total.
                For i = 0 To 149
                    ' The running total lives in the string field: it is read back with Val, the
                    ' reading rounded to one decimal is added, and the sum is stored again with
                    ' CStr, so each reading is rounded before it is summed. Cement is then
                    ' computed from this text with the pile's cement specific gravity and mix
                    ' ratio.
                    render_obj.Data_スラリー吐出量 = CStr(Val(render_obj.Data_スラリー吐出量) + RenderUtil.repFix1Decimal(Multilayer.実施流量毎m(i)))
                Next
            Next
            'セメント	
            render_obj.Data_セメント = RenderUtil.repFix1Decimal(Calculate.固化材使用量(render_obj.Data_スラリー吐出量, par.Pile.セメント比重, par.Pile.配合比))
            '添加材1	
            render_obj.Data_添加材1 = "0"
            '添加材2	
            render_obj.Data_添加材2 = "0"
            '配合比	
            render_obj.Data_配合比 = RenderUtil.repFix2Decimal(par.Pile.配合比)

            render_obj_set.Add(render_obj)

        Next

        Return render_obj_set
    End Function
End Class
Public Class MultilayerFooterDataSetDays
    '合計	
    Public Label_合計 As String
    '日計
    Public Label_日計 As String
    '累計
    Public Label_累計 As String
    '本数
    Public Label_本数 As String
    '貫入長	
    Public Label_貫入長 As String
    '改良長	
    Public Label_改良長 As String
    'スラリー吐出量	
    Public Label_スラリー吐出量 As String
    'セメント	
    Public Label_セメント As String
    '添加材1	
    Public Label_添加材1 As String
    '添加材2	
    Public Label_添加材2 As String
    '配合比	
    Public Label_配合比 As String

    '貫入開始時間	-
    Public Data_貫入開始時間_合計 As String = "-"
    '造成終了時間	-
    Public Data_造成終了時間_合計 As String = "-"
    '貫入長	
    Public Data_貫入長_合計 As String
    '空掘長	
    Public Data_空掘長_合計 As String
    '改良長	
    Public Data_改良長_合計 As String
    'スラリー吐出量	
    Public Data_スラリー吐出量_合計 As String
    'セメント	
    Public Data_セメント_合計 As String
    '添加材1	
    Public Data_添加材1_合計 As String
    '添加材2	
    Public Data_添加材2_合計 As String
    '配合比	-
    Public Data_配合比_合計 As String = "-"

    ''' <summary>
    ''' These 日計 and 累計 values sit beside the 合計 fields above: 本数_日計 and the 合計 fields come from
    ''' pars, and every 累計 field comes from allPars.
    ''' </summary>
    Public Data_本数_日計 As String
    Public Data_本数_累計 As String
    Public Data_貫入長_累計 As String
    Public Data_空掘長_累計 As String
    Public Data_改良長_累計 As String
    Public Data_スラリー吐出量_累計 As String
    Public Data_セメント_累計 As String
    Public Data_添加材1_累計 As String
    Public Data_添加材2_累計 As String

    ''' <summary>
    ''' After the fixed labels, two passes compute the same sums, first over pars for the day totals
    ''' and then over allPars for the cumulative totals. Each pile's lengths are rounded to two
    ''' decimals before adding, so a day total matches the sum of the values shown in the rows.
    ''' </summary>
    Public Shared Function CreateFromMemory(pars As List(Of PileAndResults), allPars As List(Of PileAndResults), line_part As Old2.LinePartDataPart, data_set_part As List(Of MultilayerDataSetPartDays), ByVal for_print As Boolean) As MultilayerFooterDataSetDays
        Dim render_obj As New MultilayerFooterDataSetDays
        Dim r_mes As ResMessage = ResMessage.GetObject()
        Dim user As UserSetting = UserSetting.GetObject(True)
        With render_obj
            '合計	
            .Label_合計 = "合計"
            '日計
            .Label_日計 = "日計"
            '累計
            .Label_累計 = "累計"
            '本数
            .Label_本数 = "本数"
            '貫入長	
            .Label_貫入長 = "貫入長(m)"
            '改良長	
            .Label_改良長 = "改良長(m)"
            'スラリー吐出量	
            .Label_スラリー吐出量 = "スラリー吐出量"
            'セメント	
            .Label_セメント = "セメント(kg)"
            '添加材1	
            .Label_添加材1 = "添加材1"
            '添加材2	
            .Label_添加材2 = "添加材2"
            '配合比	
            .Label_配合比 = "-"
            '貫入長	
            Dim 本数 As Integer = 0
            Dim 貫入長 As Decimal = 0
            Dim 空掘長 As Decimal = 0
            Dim 改良長 As Decimal = 0
            Dim 断面積 As Decimal = 0
            Dim スラリー吐出量 As Decimal = 0
            Dim セメント As Decimal = 0
            Dim 添加材1回数 As Integer = 0
            Dim 添加材2回数 As Integer = 0
            ' Day pass: one iteration per pile in pars, so 本数 ends as the count of that list.
            For Each par As PileAndResults In pars
                本数 += 1
                貫入長 += RenderUtil.repFix2Decimal(par.Pile.改良長 + par.Pile.空掘深度)
                空掘長 += RenderUtil.repFix2Decimal(par.Pile.空掘深度)
                改良長 += RenderUtil.repFix2Decimal(par.Pile.改良長)
                Dim radius As Decimal = par.Pile.杭径 / 1000
                Dim area As Decimal = 0
                If user.印刷_総括表_断面積_小数点桁数 = 3 Then
                    area = RenderUtil.repFix3Decimal((radius / 2) * (radius / 2) * 3.14, user.印刷_総括表_断面積_小数点処理)
                Else
                    area = RenderUtil.repFix4Decimal((radius / 2) * (radius / 2) * 3.14, user.印刷_総括表_断面積_小数点処理)
                End If
                断面積 += RenderUtil.repFix4Decimal(area * (par.Pile.改良長), 0)
                ' Snapshot of the running slurry total before this pile's readings are added; the
                ' difference after the loop is this pile's slurry alone. For example, 120.0 before
                ' and 320.0 after passes 200.0 to the cement calculation, whose result is rounded
                ' to one decimal before it joins the cement total.
                Dim 前スラリー吐出量 As Decimal = スラリー吐出量
                'スラリー吐出量	
                For Each Multilayer As MultilayerData In par.MultilayerDatas
                    ' The same 150 readings per layer as in the rows, each rounded to one decimal
                    ' before it is added.
                    For i = 0 To 149
                        スラリー吐出量 += RenderUtil.repFix1Decimal(Multilayer.実施流量毎m(i))
                    Next
                Next
                'セメント	
                セメント += RenderUtil.repFix1Decimal(Calculate.固化材使用量(スラリー吐出量 - 前スラリー吐出量, par.Pile.セメント比重, par.Pile.配合比))
                '添加材1	 
                添加材1回数 = 0
                '添加材2	
                添加材2回数 = 0
            Next
            .Data_本数_日計 = CStr(本数)
            .Data_貫入長_合計 = RenderUtil.repFix2Decimal(貫入長)
            .Data_空掘長_合計 = RenderUtil.repFix2Decimal(空掘長)
            .Data_改良長_合計 = RenderUtil.repFix2Decimal(改良長)
            ' Totals are formatted again after summing, lengths to two decimals and slurry and
            ' cement to one.
            .Data_スラリー吐出量_合計 = RenderUtil.repFix1Decimal(スラリー吐出量)
            .Data_セメント_合計 = RenderUtil.repFix1Decimal(セメント)
            .Data_添加材1_合計 = CStr(添加材1回数)
            .Data_添加材2_合計 = CStr(添加材2回数)

            Dim 本数1 As Integer = 0
            Dim 貫入長1 As Decimal = 0
            Dim 空掘長1 As Decimal = 0
            Dim 改良長1 As Decimal = 0
            Dim 断面積1 As Decimal = 0
            Dim スラリー吐出量1 As Decimal = 0
            Dim セメント1 As Decimal = 0
            Dim 添加材1回数1 As Integer = 0
            Dim 添加材2回数1 As Integer = 0
            ' Cumulative pass: the same steps as the day pass, repeated over allPars into separate
            ' accumulators.
            For Each par As PileAndResults In allPars
                本数1 += 1
                貫入長1 += RenderUtil.repFix2Decimal(par.Pile.改良長 + par.Pile.空掘深度)
                空掘長1 += RenderUtil.repFix2Decimal(par.Pile.空掘深度)
                改良長1 += RenderUtil.repFix2Decimal(par.Pile.改良長)
                Dim radius As Decimal = par.Pile.杭径 / 1000
                断面積1 += RenderUtil.repFix4Decimal((radius / 2) * (radius / 2) * 3.14 * par.Pile.改良長, 0)
                ' The same before-and-after difference as in the day pass isolates this pile's
                ' slurry for its cement figure.
                Dim 前スラリー吐出量1 As Decimal = スラリー吐出量1
                'スラリー吐出量	
                For Each Multilayer As MultilayerData In par.MultilayerDatas
                    For i = 0 To 149
                        スラリー吐出量1 += RenderUtil.repFix1Decimal(Multilayer.実施流量毎m(i))
                    Next
                Next
                'セメント	
                セメント1 += RenderUtil.repFix1Decimal(Calculate.固化材使用量(スラリー吐出量1 - 前スラリー吐出量1, par.Pile.セメント比重, par.Pile.配合比))
                '添加材1	
                添加材1回数1 = 0
                '添加材2	
                添加材2回数1 = 0
            Next
            ' The cumulative results are formatted with the same decimal places as the day totals.
            .Data_本数_累計 = CStr(本数1)
            .Data_貫入長_累計 = RenderUtil.repFix2Decimal(貫入長1)
            .Data_空掘長_累計 = RenderUtil.repFix2Decimal(空掘長1)
            .Data_改良長_累計 = RenderUtil.repFix2Decimal(改良長1)
            .Data_スラリー吐出量_累計 = RenderUtil.repFix1Decimal(スラリー吐出量1)
            .Data_セメント_累計 = RenderUtil.repFix1Decimal(セメント1)
            .Data_添加材1_累計 = CStr(添加材1回数1)
            .Data_添加材2_累計 = CStr(添加材2回数1)

        End With

        Return render_obj
    End Function

End Class
Public Class MultilayerHeaderDataSetDays
    '現場	
    Public 現場 As String
    '担当	
    Public 担当 As String
    '施工日時	
    Public 施工日時 As String
    ''' <summary>
    ''' Parses 開始日 and formats it with the date pattern read from the resource message グラフ_日付, using
    ''' the current culture.
    ''' </summary>
    Private Shared Function GenDateTimeStr(p As Pile)
        Dim r_mes As ResMessage = ResMessage.GetObject()
        Dim user As UserSetting = UserSetting.GetObject(True)
        Dim dt As DateTime
        ' If 開始日 does not parse, the stored text is returned as it is instead of a formatted
        ' date.
        If Not DateTime.TryParse(p.開始日, dt) Then
            Return p.開始日
        End If
        Return (dt.ToString(r_mes.GetMessage("グラフ_日付"), System.Globalization.CultureInfo.CurrentCulture))
    End Function
    ''' <summary>
    ''' The header comes from the first pile only: site name, person in charge and construction
    ''' date, each placed after its resource message label; the other piles in pars are not read.
    ''' </summary>
    Public Shared Function CreateFromMemory(pars As List(Of PileAndResults), ByVal for_print As Boolean) As MultilayerHeaderDataSetDays
        Dim render_obj As New MultilayerHeaderDataSetDays
        Dim r_mes As ResMessage = ResMessage.GetObject()
        Dim user As UserSetting = UserSetting.GetObject(True)

        render_obj.現場 = r_mes.GetMessage("グラフ_現場名") + pars(0).Pile.現場.現場名
        render_obj.担当 = r_mes.GetMessage("グラフ_担当者名") + pars(0).Pile.現場.担当者名
        render_obj.施工日時 = r_mes.GetMessage("グラフ_施工日時") + GenDateTimeStr(pars(0).Pile)
        Return render_obj
    End Function

End Class
End Namespace
