Namespace Graph.MultilayerAll
    Public Class MultilayerDataSetPartAll

        Public Data_月日 As String
        Public Data_本数_日計 As String
        Public Data_本数_累計 As String
        Public Data_日計_打設長 As String
        Public Data_日計_改良長 As String
        Public Data_日計_改良土量 As String
        Public Data_累計_打設長 As String
        Public Data_累計_改良長 As String
        Public Data_累計_改良土量 As String
        Public Data_セメント_入荷 As String
        Public Data_セメント_使用 As String
        Public Data_セメント_入荷累計 As String
        Public Data_セメント_使用累計 As String
        Public Data_セメント_残 As String
        Public Data_添加材1_入荷 As String
        Public Data_添加材1_使用 As String
        Public Data_添加材1_入荷累計 As String
        Public Data_添加材1_使用累計 As String
        Public Data_添加材1_残 As String
        Public Data_添加材2_入荷 As String
        Public Data_添加材2_使用 As String
        Public Data_添加材2_入荷累計 As String
        Public Data_添加材2_使用累計 As String
        Public Data_添加材2_残 As String
        Public Data_備考 As String

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Returns one row for each date in 日付リスト, in list order. For each date it scans every pile
        ''' and counts only those whose start date equals that date. Daily totals start over at each
        ''' date, while running totals carry forward. A pile whose date is missing from the list is
        ''' never counted, and a date listed twice counts its piles twice in the running totals.
        ''' </summary>
        Public Shared Function CreateFromMemory(pars As List(Of PileAndResults), 日付リスト As List(Of Date), for_print As Boolean) As List(Of MultilayerDataSetPartAll)
            Dim dataset As New List(Of MultilayerDataSetPartAll)

            Dim gRm As ResMessage = ResMessage.GetObject()
            Dim gUs As UserSetting = UserSetting.GetObject(True)

            ' These daily accumulators are zeroed after each row is added.
            Dim ローカル_杭本数_日計 As Integer = 0
            Dim ローカル_日計_打設長 As Decimal = 0
            Dim ローカル_日計_空掘深度 As Decimal = 0
            Dim ローカル_日計_改良長 As Decimal = 0
            Dim ローカル_日計_改良土量 As Decimal = 0
            Dim ローカル_セメント使用量 As Decimal = 0
            Dim ローカル_固化材_kg As Decimal = 0

            ' These running accumulators are never reset, so each row's 累計 includes every earlier
            ' row in the list.
            Dim ローカル_杭本数_累計 As Integer = 0
            Dim ローカル_累計_打設長 As Decimal = 0
            Dim ローカル_累計_空掘深度 As Decimal = 0
            Dim ローカル_累計_改良長 As Decimal = 0
            Dim ローカル_累計_改良土量 As Decimal = 0
            Dim ローカル_セメント使用量_累計 As Decimal = 0
            Dim ローカル_固化材_kg_累計 As Decimal = 0

            For Each d In 日付リスト
                Dim data As New MultilayerDataSetPartAll

                For Each par In pars
                    ' Piles without ClassSettings or MultilayerDatas are skipped silently.
                    If par.ClassSettings Is Nothing Then

                    ElseIf par.MultilayerDatas Is Nothing Then

                    ElseIf Not d.ToString("yyyy/MM/dd") = par.Pile.開始日 Then

                    Else
                        ' Worked example: a 杭径 of 1200 gives 1.2, a radius of 0.6, and an area of
                        ' 0.36 × 3.14 = 1.1304 before rounding. The code uses 3.14 for pi.
                        Dim _杭直径_m As Decimal = par.Pile.杭径 / 1000
                        Dim _杭断面積 As Decimal = 0
                        ' Only a setting of exactly 3 selects repFix3Decimal. Any other value uses
                        ' repFix4Decimal, and the rounding mode comes from 小数点処理.
                        If gUs.印刷_総括表_断面積_小数点桁数 = 3 Then
                            _杭断面積 = RenderUtil.repFix3Decimal((_杭直径_m / 2) * (_杭直径_m / 2) * 3.14, gUs.印刷_総括表_断面積_小数点処理)
                        Else
                            _杭断面積 = RenderUtil.repFix4Decimal((_杭直径_m / 2) * (_杭直径_m / 2) * 3.14, gUs.印刷_総括表_断面積_小数点処理)
                        End If

                        '杭毎の日計サマリー作成
                        ローカル_杭本数_日計 += 1
                        ローカル_日計_打設長 += RenderUtil.repFix2Decimal(par.Pile.改良長 + par.Pile.空掘深度)
                        ローカル_日計_空掘深度 += RenderUtil.repFix2Decimal(par.Pile.空掘深度)
                        ローカル_日計_改良長 += RenderUtil.repFix2Decimal(par.Pile.改良長)
                        ローカル_日計_改良土量 += RenderUtil.repFix4Decimal(_杭断面積 * par.Pile.改良長, 0)
                        ' Taking a snapshot first lets the difference after the loop be this
                        ' pile's flow alone. 固化材使用量 can then convert it with this pile's own
                        ' セメント比重 and 配合比.
                        Dim 前セメント使用量 As Decimal = ローカル_セメント使用量
                        For Each md In par.MultilayerDatas
                            ' Each MultilayerData is read at indexes 0 to 149. A shorter 実施流量毎m
                            ' would throw.
                            For i = 0 To 149
                                ローカル_セメント使用量 += RenderUtil.repFix1Decimal(md.実施流量毎m(i))

                            Next
                        Next
                        ローカル_固化材_kg += RenderUtil.repFix1Decimal(Calculate.固化材使用量(ローカル_セメント使用量 - 前セメント使用量, par.Pile.セメント比重, par.Pile.配合比))

                        ローカル_杭本数_累計 += 1
                        ローカル_累計_打設長 += RenderUtil.repFix2Decimal(par.Pile.改良長 + par.Pile.空掘深度)
                        ローカル_累計_空掘深度 += RenderUtil.repFix2Decimal(par.Pile.空掘深度)
                        ローカル_累計_改良長 += RenderUtil.repFix2Decimal(par.Pile.改良長)
                        ローカル_累計_改良土量 += RenderUtil.repFix4Decimal(_杭断面積 * par.Pile.改良長, 0)
                        ' The running flow is summed again on its own instead of being taken from
                        ' the daily figure. Both loops produce the same per-pile difference.
                        Dim 前セメント使用量_累計 As Decimal = ローカル_セメント使用量_累計
                        For Each md In par.MultilayerDatas
                            For i = 0 To 149
                                ローカル_セメント使用量_累計 += RenderUtil.repFix1Decimal(md.実施流量毎m(i))

                            Next
                        Next
                        ローカル_固化材_kg_累計 += RenderUtil.repFix1Decimal(Calculate.固化材使用量(ローカル_セメント使用量_累計 - 前セメント使用量_累計, par.Pile.セメント比重, par.Pile.配合比))

                    End If

                Next

                ' Only the month and day are shown, so rows from different years get the same
                ' label.
                data.Data_月日 = d.ToString("MM/dd")
                ' The Integer counts are converted to text when they are assigned to these String
                ' fields.
                data.Data_本数_日計 = ローカル_杭本数_日計
                data.Data_日計_打設長 = RenderUtil.repFix2Decimal(ローカル_日計_打設長)
                data.Data_日計_改良長 = RenderUtil.repFix2Decimal(ローカル_日計_改良長)
                data.Data_日計_改良土量 = RenderUtil.repFix4Decimal(ローカル_日計_改良土量, 0)
                data.Data_本数_累計 = ローカル_杭本数_累計
                data.Data_累計_打設長 = RenderUtil.repFix2Decimal(ローカル_累計_打設長)
                data.Data_累計_改良長 = RenderUtil.repFix2Decimal(ローカル_累計_改良長)
                data.Data_累計_改良土量 = RenderUtil.repFix4Decimal(ローカル_累計_改良土量, 0)


                ' The cement-use columns show the sum of each pile's 固化材使用量, from its own flow and
                ' ratio, not the flow itself.
                data.Data_セメント_使用 = RenderUtil.repFix1Decimal(ローカル_固化材_kg)
                data.Data_セメント_使用累計 = RenderUtil.repFix1Decimal(ローカル_固化材_kg_累計)


                ' After the row is added, the 日計 length, depth, volume, count and cement use reset. The 累計
                ' values carry over into the next date.
                dataset.Add(data)
                ローカル_杭本数_日計 = 0
                ローカル_日計_打設長 = 0
                ローカル_日計_空掘深度 = 0
                ローカル_日計_改良長 = 0
                ローカル_日計_改良土量 = 0
                ローカル_セメント使用量 = 0
                ローカル_固化材_kg = 0

            Next

            ' An empty 日付リスト yields an empty list.
            Return dataset

        End Function

    End Class
End Namespace
