' Builds the display model for the multilayer construction report from a pile, its execution
' records, the multilayer data and the class settings. MultilayerDataSet.CreateFromMemory drives
' the build. It creates the header, the column titles and one part per multilayer entry, then a
' line graph, and finally the footer, which takes the line graph and the parts as input, so those
' must exist first. Each part turns 150 fixed rows into penetration records and
' doubling/withdrawal records, and checks slurry output and blade rotation against the first class
' setting to give OK or NG. The shared UserSetting is switched to the depth graph parameter during
' the build and then put back.
Imports System.Globalization
Imports ExecutionManager2013.Graph.RenderUtil

Namespace Graph.Multilayer
Public Class MultilayerDataSet

    Public Header As MultilayerHeaderDataSet
    Public Footer As MultilayerFooterDataSet
    Public ColumnHeader As MultilayerColumnHeaderDataSet
    ''' <summary>
    ''' One entry per MultilayerData passed in, in the same order as the input list.
    ''' </summary>
    Public Parts As List(Of MultilayerDataSetPart)

    '右下折れ線グラフ表示のためのデータ
    Public LineGraph As ExecutionManager2013.Graph.Old2.LinePartDataPart




    ''' <summary>
    ''' The pieces are built in a fixed order because the footer reads the line graph and the parts
    ''' that were built before it; classset is passed only to the parts builder.
    ''' </summary>
    Public Shared Function CreateFromMemory(ByVal pile As Pile, _
                                        ByVal exers As List(Of ExecutionResult), _
                                        ByVal multilayerds As List(Of MultilayerData), _
                                        ByVal classset As List(Of ClassSetting), _
                                        ByVal for_print As Boolean _
                                        ) As MultilayerDataSet
        'MultilayerFooterDataSet.CreateFromMemory() で別の設定として UserSetting を参照し直しているため
        '本クラスが参照するのは、temp_setting の方
        Dim res_msg As ResMessage = ResMessage.GetObject()
        Dim setting As UserSetting = UserSetting.GetObject(True)
        ' The clone is taken before the graph parameter changes, so it keeps the caller's value
        ' and can be installed as the instance again when the build ends.
        Dim temp_setting As UserSetting = setting.Clone()
        ' This changes the shared instance itself, so any code called below that reads
        ' UserSetting.GetObject sees the depth parameter until the clone replaces it.
        setting.グラフ_パラメータ = UserSetting.グラフパラメータt.深度
        'データオブジェクト
        Dim rep As New MultilayerDataSet()
        rep.Header = MultilayerHeaderDataSet.CreateFromMemory(pile, _
                                                              exers, _
                                                              multilayerds, _
                                                              for_print)
        rep.ColumnHeader = MultilayerColumnHeaderDataSet.CreateFromMemory(pile, _
                                                                          exers, _
                                                                          multilayerds, _
                                                                          for_print)
        rep.Parts = MultilayerDataSetPart.CreateFromMemory(pile, _
                                                           exers, _
                                                           multilayerds, _
                                                           classset, _
                                                           for_print)
        'Graph2用
        rep.LineGraph = New ExecutionManager2013.Graph.Old2.LinePartDataPart()

        Dim target_形状 As ExecutionManager2013.Graph.Old2.LinePartDataPart.ColumnT
        ' The graph is loaded from the execution records with a zero decimal argument and is then
        ' handed to the footer builder.
        rep.LineGraph.LoadFromMemory(exers, target_形状, 0D, for_print)
        rep.Footer = MultilayerFooterDataSet.CreateFromMemory(pile, _
                                                              exers, _
                                                              multilayerds, _
                                                              rep.LineGraph, _
                                                              rep.Parts, _
                                                              for_print)
        'PDFの場合システム設定を参照するので、これ以降はグラフパラメータを戻しておく
        UserSetting.ReplaceInstance(temp_setting)
        Return rep
    End Function
End Class


''' <summary>
''' One row of the layer settings table, held as text. The combined speed, flow and rotation fields
''' hold the sum of that layer's penetration and withdrawal values.
''' </summary>
Public Class MultilayerDataSetPartRecord_階層設定
    Public Data_改良長 As String
    Public Data_目標深度 As String
    Public Data_速度 As String
    Public Data_貫入速度 As String
    Public Data_引抜速度 As String
    Public Data_流量 As String
    Public Data_貫入流量 As String
    Public Data_引抜流量 As String
    Public Data_回転 As String
    Public Data_貫入回転 As String
    Public Data_引抜回転 As String
    Public Data_添加量 As String
End Class

''' <summary>
''' One row of the penetration table, taken from a row whose 工程 is "0". The depth text may start
''' with a four-character mark.
''' </summary>
Public Class MultilayerDataSetPartRecord_貫入
    Public Data_工程 As String
    Public Data_深度 As String
    Public Data_貫入速度 As String
    Public Data_スラリー吐出量 As String
    Public Data_羽根切回転 As String
    Public Data_回転トルク As String
    Public Data_圧入力 As String
End Class

''' <summary>
''' Has the same columns as the penetration record and is used for every row whose 工程 is not "0".
''' Data_貫入速度 holds that row's 昇降速度 whatever the direction.
''' </summary>
Public Class MultilayerDataSetPartRecord_ダブリング_引抜
    Public Data_工程 As String
    Public Data_深度 As String
    Public Data_貫入速度 As String
    Public Data_スラリー吐出量 As String
    Public Data_羽根切回転 As String
    Public Data_回転トルク As String
    Public Data_圧入力 As String
End Class

''' <summary>
''' Report data built from one MultilayerData entry: its flags, the reference and tip-treatment
''' rotation figures, the layer, penetration and doubling/withdrawal tables, and the OK/NG
''' judgements.
''' </summary>
Public Class MultilayerDataSetPart
    Public Data_FLAG_空掘の有無 As String
    Public Data_FLAG_ダブリングの有無 As String

    Public Data_基準軸回転数_計算結果 As String
    Public Data_基準軸回転数_羽根回数 As String
    Public Data_基準軸回転数_羽根枚数 As String

    Public Data_先端処理_基準軸回転数_計算結果 As String
    Public Data_先端処理_基準軸回転数_羽根回数 As String
    Public Data_先端処理_基準軸回転数_羽根枚数 As String

    Public Data_先端処理_実績軸回転数_計算結果 As String
    Public Data_先端処理_実績軸回転数_羽根回数 As String
    Public Data_先端処理_実績軸回転数_羽根枚数 As String

    Public Data_貫入開始時間 As String
    Public Data_貫入終了時間 As String
    Public Data_造成終了時間 As String


    '階層設定
    Public Records_階層設定 As List(Of MultilayerDataSetPartRecord_階層設定)

    '貫入
    Public Records_貫入 As List(Of MultilayerDataSetPartRecord_貫入)

    'ダブリング・引抜
    Public Records_ダブリング_引抜 As List(Of MultilayerDataSetPartRecord_ダブリング_引抜)

    Public Data_合計_スラリー吐出量 As String

    ''' <summary>
    ''' These strings start empty and are filled by CreateFromMemory, which always sets Data_判定_貫入速度
    ''' to "-".
    ''' </summary>
    Public Data_判定_貫入速度 As String = ""
    Public Data_判定_スラリー吐出量 As String = ""
    Public Data_判定_羽根切回転 As String = ""

    '2012.10.30
    Public Shared Function 判定_スラリー吐出量(ByVal classsd As ClassSetting, ByVal 深度 As Decimal, ByVal 工程 As Integer, ByVal スラリー As Decimal) As Boolean
        '2013.4.19 訂正(CONO_19-12)
        If 工程 = 0 Then
            ' For penetration, the first of layers 0 to 4 whose cumulative length reaches the
            ' depth supplies the required flow. With boundaries 2.0, 5.0, 8.0 and a depth of 4.0
            ' this is layer 1, and the row passes when 貫入流量(1) is at most the slurry value. A
            ' depth past every boundary, or any 工程 outside 0 to 3, reaches the end without a
            ' Return, so VB returns False.
            For i As Integer = 0 To 4
                If classsd.改良長累計(i) >= 深度 Then
                    Return classsd.貫入流量(i) <= スラリー
                End If
            Next
        ElseIf 工程 = 1 Then
            ' Process codes 1 and 2 compare against index 7 of the withdrawal or penetration flow,
            ' whatever the depth.
            Return classsd.引抜流量(7) <= スラリー
        ElseIf 工程 = 2 Then
            Return classsd.貫入流量(7) <= スラリー
        ElseIf 工程 = 3 Then
            ' Scans from layer 4 upward, skips layers with cumulative length 0, finds the
            ' first boundary shallower than the depth and uses the layer below it. With 2.0, 5.0,
            ' 8.0, 0, 0 at depth 6.0 that is layer 2. A depth not below any nonzero boundary falls back to layer 0.
            For i As Integer = 4 To 0 Step -1
                If classsd.改良長累計(i) > 0 AndAlso _
                    classsd.改良長累計(i) < 深度 Then
                    Return classsd.引抜流量(i + 1) <= スラリー
                End If
            Next
            Return classsd.引抜流量(0) <= スラリー
        End If
    End Function

    '2012.10.30
    Public Shared Function 判定_羽根切回転(ByVal classsd As ClassSetting, ByVal 深度 As Decimal, ByVal 工程 As Integer, ByVal 羽根切回転 As Decimal) As Boolean
        '2013.4.19 訂正(CONO_19-12)
        If 工程 = 0 Then
            ' Blade rotation is not checked for process codes 0 and 2, so those rows always pass.
            Return True
        ElseIf 工程 = 1 Then
            Return classsd.引抜回転(7) <= 羽根切回転
        ElseIf 工程 = 2 Then
            Return True
        ElseIf 工程 = 3 Then
            ' Uses the same layer search as the slurry check, but the required value is the sum of
            ' withdrawal and penetration rotation for the layer below the found boundary. At depth
            ' 1.0 with boundaries 2.0, 5.0, 8.0, no nonzero boundary is shallower, so index 0 is
            ' used. Process codes outside 0 to 3 return False.
            For i As Integer = 4 To 0 Step -1
                If classsd.改良長累計(i) > 0 AndAlso _
                    classsd.改良長累計(i) < 深度 Then
                    Return classsd.引抜回転(i + 1) + classsd.貫入回転(i + 1) <= 羽根切回転
                End If
            Next
            Return classsd.引抜回転(0) + classsd.貫入回転(0) <= 羽根切回転
        End If
    End Function

    ''' <summary>
    ''' Returns an empty list when multids is Nothing. classset(0) is read each time a row is
    ''' judged, so classset must hold at least one setting once any row reaches a check.
    ''' </summary>
    Public Shared Function CreateFromMemory(ByVal pile As Pile, _
                                        ByVal exers As List(Of ExecutionResult), _
                                        ByVal multids As List(Of MultilayerData), _
                                        ByVal classset As List(Of ClassSetting), _
                                        ByVal for_print As Boolean _
                                        ) As List(Of MultilayerDataSetPart)

        Dim res_msg As ResMessage = ResMessage.GetObject()
        Dim setting As UserSetting = UserSetting.GetObject(True)
        Dim reps As New List(Of MultilayerDataSetPart)
        Dim multid As MultilayerData
        ' Declared outside the part loop, so it holds the depth of the latest kept penetration row
        ' from any part processed so far, and 0 before the first one.
        Dim last_depth As Decimal = 0D
        ' These flags also live outside the loop and are reset at the start of each part. Once a
        ' row fails, the check is no longer called for the rest of that part.
        Dim tmp_tanto = True '貫入・・・ダブリング・引抜の単独担当
        Dim tmp_hane = True  '引抜・・・ダブリング・貫入の単独羽根
        If multids Is Nothing Then Return reps
        Dim pre_multid As New MultilayerData()   '1つ前の深度のデータ
        For Each multid In multids
            Dim temp As New MultilayerDataSetPart
            tmp_tanto = True
            tmp_hane = True

            ' Both flags are stored as their text form. Later tests compare them with "1" on the
            ' MultilayerData itself, not on these copies.
            temp.Data_FLAG_空掘の有無 = multid.FLAG_空掘の有無.ToString()
            temp.Data_FLAG_ダブリングの有無 = multid.FLAG_ダブリングの有無.ToString()

            temp.Data_基準軸回転数_計算結果 = multid.基準_計算結果
            temp.Data_基準軸回転数_羽根回数 = multid.基準_羽根回数
            temp.Data_基準軸回転数_羽根枚数 = multid.基準_羽根枚数

            temp.Data_先端処理_基準軸回転数_計算結果 = multid.先端処理_基準_計算結果
            temp.Data_先端処理_基準軸回転数_羽根回数 = multid.先端処理_基準_羽根回数
            temp.Data_先端処理_基準軸回転数_羽根枚数 = multid.先端処理_基準_羽根枚数

            temp.Data_先端処理_実績軸回転数_計算結果 = multid.先端処理_実績_計算結果
            temp.Data_先端処理_実績軸回転数_羽根回数 = multid.先端処理_実績_羽根回数
            temp.Data_先端処理_実績軸回転数_羽根枚数 = multid.先端処理_実績_羽根枚数

            temp.Records_階層設定 = New List(Of MultilayerDataSetPartRecord_階層設定)
            ' Each ClassSetting adds eight rows, for indices 0 to 7, so two settings give sixteen
            ' rows. Rotation columns go through repFix1Decimal, the other numeric columns through
            ' repFix2Decimal, and 添加量 is copied as it stands.
            For Each cs In classset
                For i As Integer = 0 To 7
                    Dim rec = New MultilayerDataSetPartRecord_階層設定()
                    rec.Data_改良長 = repFix2Decimal(cs.改良長(i))
                    rec.Data_目標深度 = repFix2Decimal(cs.改良長累計(i))
                    rec.Data_速度 = repFix2Decimal(cs.貫入速度(i) + cs.引抜速度(i))
                    rec.Data_貫入速度 = repFix2Decimal(cs.貫入速度(i))
                    rec.Data_引抜速度 = repFix2Decimal(cs.引抜速度(i))
                    rec.Data_流量 = repFix2Decimal(cs.貫入流量(i) + cs.引抜流量(i))
                    rec.Data_貫入流量 = repFix2Decimal(cs.貫入流量(i))
                    rec.Data_引抜流量 = repFix2Decimal(cs.引抜流量(i))
                    rec.Data_回転 = repFix1Decimal(cs.貫入回転(i) + cs.引抜回転(i))
                    rec.Data_貫入回転 = repFix1Decimal(cs.貫入回転(i))
                    rec.Data_引抜回転 = repFix1Decimal(cs.引抜回転(i))
                    rec.Data_添加量 = cs.添加量(i)
                    temp.Records_階層設定.Add(rec)
                Next
            Next

            temp.Records_貫入 = New List(Of MultilayerDataSetPartRecord_貫入)
            temp.Records_ダブリング_引抜 = New List(Of MultilayerDataSetPartRecord_ダブリング_引抜)
            ' Every MultilayerData is read as exactly 150 rows. A row goes to the penetration
            ' table when the trimmed text of its 工程 is "0", and to the doubling/withdrawal table
            ' otherwise.
            For row As Integer = 0 To 149
                If multid.工程(row).ToString().Trim() = "0" Then
                    '貫入
                    'TANTOGOLD:CONO_010:空白の行を出力しないように変更
                    If _
                        multid.工程(row) <> pre_multid.工程(row) OrElse _
                        multid.深度(row) <> pre_multid.深度(row) OrElse _
                        multid.昇降速度(row) <> pre_multid.昇降速度(row) OrElse _
                        multid.実施流量毎m(row) <> pre_multid.実施流量毎m(row) OrElse _
                        multid.実施羽切回数毎m(row) <> pre_multid.実施羽切回数毎m(row) OrElse _
                        multid.回転トルク(row) <> pre_multid.回転トルク(row) OrElse _
                        multid.圧入力(row) <> pre_multid.圧入力(row) Then
                        '↑のいずれかに値の変化が無い場合は無視する
                        Dim rec_貫入 = New MultilayerDataSetPartRecord_貫入
                        rec_貫入.Data_工程 = multid.工程(row).ToString()
                        Dim tag As String = ""
                        '空掘の場合は先頭に "*"
                        If multid.FLAG_空掘の有無 = "1" _
                            AndAlso pile.空掘深度 >= multid.深度(row) Then
                            ' Both marks are padded to four characters so the depth values line
                            ' up. The doubling mark is assigned second, so it replaces the
                            ' empty-digging mark when both apply. Penetration rows test 空掘深度 with
                            ' >=, so a row exactly at that depth is marked here but not in the
                            ' withdrawal table, which uses >.
                            tag = "*" & Space(3)
                        End If
                        'ダブリングの場合は先頭に "**"
                        If multid.FLAG_ダブリングの有無 = "1" _
                            AndAlso (multid.工程(row).ToString() = "1" Or multid.工程(row).ToString() = "2") Then
                            tag = "**" & Space(2)
                        End If
                        rec_貫入.Data_深度 = tag & repFix2Decimal(multid.深度(row))
                        rec_貫入.Data_貫入速度 = repFix2Decimal(multid.昇降速度(row))
                        '2012.8.24
                        rec_貫入.Data_スラリー吐出量 = repFix2Decimal(multid.実施流量毎m(row))
                        rec_貫入.Data_羽根切回転 = repFix2Decimal(multid.実施羽切回数毎m(row))
                        rec_貫入.Data_回転トルク = repFix2Decimal(multid.回転トルク(row))
                        rec_貫入.Data_圧入力 = repFix2Decimal(multid.圧入力(row))
                        temp.Records_貫入.Add(rec_貫入)

                        '最終貫入深度を記憶
                        last_depth = multid.深度(row)
                        ' Only penetration rows that pass the change test above are judged. A
                        ' penetration row that is filtered out neither lowers a flag nor moves
                        ' last_depth.
                        If tmp_tanto = True Then
                            tmp_tanto = 判定_スラリー吐出量(classset(0), multid.深度(row), multid.工程(row), multid.実施流量毎m(row))
                        End If
                        If tmp_hane = True Then
                            tmp_hane = 判定_羽根切回転(classset(0), multid.深度(row), multid.工程(row), multid.実施羽切回数毎m(row))
                        End If
                    End If
                Else
                    'ダブリング・引抜
                    Dim rec_引抜 = New MultilayerDataSetPartRecord_ダブリング_引抜
                    rec_引抜.Data_工程 = multid.工程(row).ToString()
                    '空掘の場合は先頭に "*"
                    Dim tag As String = ""
                    If multid.FLAG_空掘の有無 = "1" _
                        AndAlso pile.空掘深度 > multid.深度(row) Then
                        tag = "*" & Space(3)
                    End If
                    'ダブリングの場合は先頭に "**"
                    If multid.FLAG_ダブリングの有無 = "1" _
                        AndAlso (multid.工程(row).ToString() = "1" Or multid.工程(row).ToString() = "2") Then
                        tag = "**" & Space(2)
                    End If
                    rec_引抜.Data_深度 = tag & repFix2Decimal(multid.深度(row))
                    rec_引抜.Data_貫入速度 = repFix2Decimal(multid.昇降速度(row))
                    '2012.8.24
                    rec_引抜.Data_スラリー吐出量 = repFix2Decimal(multid.実施流量毎m(row))
                    rec_引抜.Data_羽根切回転 = repFix2Decimal(multid.実施羽切回数毎m(row))
                    rec_引抜.Data_回転トルク = repFix2Decimal(multid.回転トルク(row))
                    rec_引抜.Data_圧入力 = repFix2Decimal(multid.圧入力(row))
                    temp.Records_ダブリング_引抜.Add(rec_引抜)

                    ' Every doubling/withdrawal row is judged, because this branch has no change
                    ' filter.
                    If tmp_tanto = True Then
                        tmp_tanto = 判定_スラリー吐出量(classset(0), multid.深度(row), multid.工程(row), multid.実施流量毎m(row))
                    End If
                    If tmp_hane = True Then
                        tmp_hane = 判定_羽根切回転(classset(0), multid.深度(row), multid.工程(row), multid.実施羽切回数毎m(row))
                    End If
                End If
            Next

            '貫入開始・終了時刻
            '各深度の時刻それぞれ検索する
            '2012.8.30 修正(CONO_19-18)
            '貫入開始の時間は、深度、工程が空白行のデータから引っ張る
            temp.Data_貫入開始時間 = pile.開始時間
            '貫入終了の時間は、掘削の最終行から引っ張る
            temp.Data_造成終了時間 = pile.終了時間

            'last_depth = 最終貫入深さ。これに一致する深度を持つ、ある行のデータを探す
            For Each er In exers
                ' The first execution record whose depth equals the last penetration depth
                ' supplies the end time. If none matches, Data_貫入終了時間 stays Nothing.
                If last_depth = er.深度 Then
                    temp.Data_貫入終了時間 = er.時間
                    Exit For
                End If
            Next

            Dim fld = pile.MaxFields
            ' The cumulative flow is rounded down before formatting, so 123.7 becomes 123.
            temp.Data_合計_スラリー吐出量 = repFix2Decimal(Math.Floor(fld.積算流量))
            temp.Data_判定_貫入速度 = "-"

            ' OK means every judged row passed. A part with no judged rows also gets OK, because
            ' both flags start True for each part.
            If tmp_tanto = True Then
                temp.Data_判定_スラリー吐出量 = "OK"
            Else
                temp.Data_判定_スラリー吐出量 = "NG"
            End If
            If tmp_hane = True Then
                temp.Data_判定_羽根切回転 = "OK"
            Else
                temp.Data_判定_羽根切回転 = "NG"
            End If


            reps.Add(temp)
        Next


        Return reps
    End Function
End Class

Public Class MultilayerFooterDataSet

    Public Label_FOOTER_TITLE As String
    Public Label_深度 As String
    Public Label_速度 As String
    Public Label_回転トルク As String
    Public Label_深度_単位 As String
    Public Label_速度_単位 As String
    Public Label_回転トルク_単位 As String


    ''' <summary>
    ''' Each array has five elements, indices 0 to 4, because VB's (4) gives the upper bound. Each
    ''' element is filled from the same index of the multilayer data's 着底判定 arrays.
    ''' </summary>
    Public Data_着底判定_深度(4) As String
    Public Data_着底判定_速度(4) As String
    Public Data_着底判定_回転トルク(4) As String

    Public Label_空掘部_マーク As String
    Public Label_先端処理部_マーク As String

    Public Label_基準軸回転_Title As String
    Public Label_先端処理部_Title As String
    Public Label_先端処理部_基準軸回転_Title As String
    Public Label_先端処理部_実績軸回転_Title As String

    '空白セルにデータが入っていたらその前に表示する単位
    Public Label_計算結果_単位 As String
    Public Label_羽根回数_単位 As String
    Public Label_羽根枚数_単位 As String

    Public Data_基準軸回転_計算結果 As String
    Public Data_基準軸回転_羽根回数 As String
    Public Data_基準軸回転_羽根枚数 As String

    Public Data_先端処理部_基準軸回転_計算結果 As String
    Public Data_先端処理部_基準軸回転_羽根回数 As String
    Public Data_先端処理部_基準軸回転_羽根枚数 As String

    Public Data_先端処理部_実績軸回転_計算結果 As String
    Public Data_先端処理部_実績軸回転_羽根回数 As String
    Public Data_先端処理部_実績軸回転_羽根枚数 As String


    ''' <summary>
    ''' When multids is Nothing, every field stays Nothing. Otherwise the labels come from
    ''' ResMessage, and the data fields are overwritten on each pass of the loop, so the last
    ''' MultilayerData decides what is shown.
    ''' </summary>
    Public Shared Function CreateFromMemory(ByVal pile As Pile, _
                                        ByVal exers As List(Of ExecutionResult), _
                                        ByVal multids As List(Of MultilayerData), _
                                        ByVal line_part As Graph.Old2.LinePartDataPart, _
                                        ByVal data_set_part As List(Of MultilayerDataSetPart), _
                                        ByVal for_print As Boolean _
                                        ) As MultilayerFooterDataSet

        Dim rep As New MultilayerFooterDataSet()
        Dim res_msg As ResMessage = ResMessage.GetObject()
        Dim setting As UserSetting = UserSetting.GetObject(True)
        If Not multids Is Nothing Then
            With rep
                .Label_FOOTER_TITLE = res_msg.GetMessage("グラフ_多層_フッター_タイトル")
                .Label_深度 = res_msg.GetMessage("グラフ_多層_フッター_深度")
                .Label_速度 = res_msg.GetMessage("グラフ_多層_フッター_速度")
                .Label_回転トルク = res_msg.GetMessage("グラフ_多層_フッター_回転トルク")
                .Label_深度_単位 = res_msg.GetMessage("グラフ_多層_フッター_深度_単位")
                .Label_速度_単位 = res_msg.GetMessage("グラフ_多層_フッター_速度_単位")
                .Label_回転トルク_単位 = res_msg.GetMessage("グラフ_多層_フッター_回転トルク_単位")

                '値設定のため
                For Each multid In multids
                    .Data_基準軸回転_計算結果 = multid.基準_計算結果
                    .Data_基準軸回転_羽根回数 = multid.基準_羽根回数
                    .Data_基準軸回転_羽根枚数 = multid.基準_羽根枚数

                    .Data_先端処理部_基準軸回転_計算結果 = multid.先端処理_基準_計算結果
                    .Data_先端処理部_基準軸回転_羽根回数 = multid.先端処理_基準_羽根回数
                    .Data_先端処理部_基準軸回転_羽根枚数 = multid.先端処理_基準_羽根枚数

                    .Data_先端処理部_実績軸回転_計算結果 = multid.先端処理_実績_計算結果
                    .Data_先端処理部_実績軸回転_羽根回数 = multid.先端処理_実績_羽根回数
                    .Data_先端処理部_実績軸回転_羽根枚数 = multid.先端処理_実績_羽根枚数

                    ' Copies only the first five 着底判定 values, matching the five-element arrays
                    ' declared above.
                    For i As Integer = 0 To 4
                        .Data_着底判定_深度(i) = repFix2Decimal(multid.着底判定_実施深度(i))
                        .Data_着底判定_速度(i) = repFix2Decimal(multid.着底判定_実施速度(i))
                        .Data_着底判定_回転トルク(i) = repFix2Decimal(multid.着底判定_実施回転トルク(i))
                    Next
                Next
                .Label_空掘部_マーク = res_msg.GetMessage("グラフ_多層_フッター_空掘部")
                .Label_先端処理部_マーク = res_msg.GetMessage("グラフ_多層_フッター_先端処理部")

                .Label_基準軸回転_Title = res_msg.GetMessage("グラフ_多層_フッター_基準軸回転_タイトル")
                .Label_先端処理部_Title = res_msg.GetMessage("グラフ_多層_フッター_先端処理部_タイトル")
                .Label_先端処理部_基準軸回転_Title = res_msg.GetMessage("グラフ_多層_フッター_先端処理部_基準軸回転_タイトル")
                .Label_先端処理部_実績軸回転_Title = res_msg.GetMessage("グラフ_多層_フッター_先端処理部_実績軸回転_タイトル")

                .Label_計算結果_単位 = res_msg.GetMessage("グラフ_多層_フッター_計算結果")
                .Label_羽根回数_単位 = res_msg.GetMessage("グラフ_多層_フッター_羽根切回数")
                .Label_羽根枚数_単位 = res_msg.GetMessage("グラフ_多層_フッター_羽根枚数")

            End With
        End If

        Return rep
    End Function

End Class


Public Class MultilayerHeaderDataSet
    Public 現場 As String
    Public 杭No_号棟_杭番 As String
    Public 担当 As String
    Public 機械名 As String   '※Form上では"機種名"と表記されている
    Public 施工日時 As String
    Public 施工時間 As String

    ''' <summary>
    ''' If 開始日 does not parse, the stored text is returned as it is instead of a formatted date.
    ''' </summary>
    Private Shared Function GenDateTimeStr(ByVal p As Pile)
        Dim res_msg As ResMessage = ResMessage.GetObject()
        Dim setting As UserSetting = UserSetting.GetObject(True)
        Dim dt As Date
        If Not Date.TryParse(p.開始日, dt) Then Return p.開始日
        ' A date that parses is rewritten with the format text stored under the resource key
        ' グラフ_日付, using the current culture.
        Return dt.ToString(res_msg.GetMessage("グラフ_日付"), CultureInfo.CurrentCulture)
    End Function


    Public Shared Function CreateFromMemory(ByVal pile As Pile, _
                                        ByVal exers As List(Of ExecutionResult), _
                                        ByVal multids As List(Of MultilayerData), _
                                        ByVal for_print As Boolean _
                                        ) As MultilayerHeaderDataSet


        Dim rep As New MultilayerHeaderDataSet()
        Dim res_msg As ResMessage = ResMessage.GetObject()
        Dim setting As UserSetting = UserSetting.GetObject(True)

        ' Each header string is the localized label followed directly by the value, with no
        ' separator added here.
        rep.現場 = res_msg.GetMessage("グラフ_現場名") + pile.現場.現場名
        rep.担当 = res_msg.GetMessage("グラフ_担当者名") + pile.現場.担当者名
        rep.機械名 = res_msg.GetMessage("グラフ_機種名") + pile.現場.機種名

        '2013.3.7
        If setting.階層_グラフ_ヘッダー_ゼロフィル Then
            ' With zero fill on, 杭番 and 号棟 are trimmed and passed to StringProcessor.FillChar with
            ' width 3 and the character '0'. Otherwise they are only trimmed.
            rep.杭No_号棟_杭番 = res_msg.GetMessage("グラフ_杭no_杭番_号棟") + StringProcessor.FillChar(pile.杭番.Trim(), 3, "0"c, True) + _
                        "(号棟 " + StringProcessor.FillChar(pile.号棟.Trim(), 3, "0"c, True) + ")"
        Else
            rep.杭No_号棟_杭番 = res_msg.GetMessage("グラフ_杭no_杭番_号棟") + pile.杭番.Trim() + _
                        "(号棟 " + pile.号棟.Trim() + ")"
        End If
        rep.施工日時 = res_msg.GetMessage("グラフ_施工日時") + GenDateTimeStr(pile)
        ' exers must hold at least one record, because the last record's 差分時間 becomes the work
        ' time. An empty list makes the index -1, and the List indexer throws
        ' ArgumentOutOfRangeException.
        rep.施工時間 = res_msg.GetMessage("グラフ_施工時間") + exers(exers.Count - 1).差分時間
        Return rep
    End Function
End Class
End Namespace
