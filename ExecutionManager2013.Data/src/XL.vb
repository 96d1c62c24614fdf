' Writes a field and its piles to a tab-separated text file in the shared output encoding, laid
' out for a spreadsheet. Row labels come from ResMessage by key, so header text follows the
' resource strings. The output is the field header, then for each pile its summary and maximum
' values, a section row if present, class rows if present, and the one-second execution rows. Any
' exception is shown in a message box and reported as a False return.
Imports TELVOTOR.LanriVik.Control

Public NotInheritable Class XL
    ''' <summary>
    ''' The cement specific gravity, mix ratio and blade count come from the caller rather than from
    ''' the Field, and appear only in the header block.
    ''' </summary>
    Public Shared Function SaveToFile(filename As String,
                                      f As Field,
                                      pars As List(Of PileAndResults),
                                      セメント比重 As Decimal,
                                      配合比 As Decimal,
                                      羽根枚数 As Integer) As Boolean
        ' Stays False unless every pile has been written.
        Dim ret As Boolean = False

        Dim rm As ResMessage = ResMessage.GetObject
        Try
            ' Passing False as the append flag overwrites an existing file.
            Using writer As New System.IO.StreamWriter(filename, False, ConstantValue.DefaultOutputEncoding)
                '現場データ
                writer.WriteLine(rm.GetMessage("XL_タイトル"))
                writer.WriteLine("")
                ' Each header value goes through ToString, so a Nothing value such as a missing 備考
                ' raises an exception that ends the write with False.
                writer.WriteLine(rm.GetMessage("XL_現場_現場No") + vbTab + f.現場No.ToString)
                writer.WriteLine(rm.GetMessage("XL_現場_現場名") + vbTab + f.現場名.ToString)
                writer.WriteLine(rm.GetMessage("XL_現場_住所") + vbTab + f.住所.ToString)
                writer.WriteLine(rm.GetMessage("XL_現場_施工開始日") + vbTab + f.施工開始日.ToString)
                writer.WriteLine(rm.GetMessage("XL_現場_施工終了日") + vbTab + f.施工終了日.ToString)
                writer.WriteLine(rm.GetMessage("XL_現場_担当者名") + vbTab + f.担当者名.ToString)
                writer.WriteLine(rm.GetMessage("XL_現場_セメント比重") + vbTab + セメント比重.ToString)
                writer.WriteLine(rm.GetMessage("XL_現場_配合比") + vbTab + 配合比.ToString)
                writer.WriteLine(rm.GetMessage("XL_現場_羽根枚数") + vbTab + 羽根枚数.ToString)
                writer.WriteLine(rm.GetMessage("XL_現場_備考") + vbTab + f.備考.ToString)

                ' A blank line separates each pile block from the one before it.
                For Each res As PileAndResults In pars
                    writer.WriteLine("")
                    '杭
                    writer.WriteLine(rm.GetMessage("XL_杭_号棟") + vbTab + res.Pile.号棟.ToString)
                    writer.WriteLine(rm.GetMessage("XL_杭_杭番") + vbTab + res.Pile.杭番.ToString)
                    writer.WriteLine(rm.GetMessage("XL_杭_開始日") + vbTab + res.Pile.開始日.ToString)
                    writer.WriteLine(rm.GetMessage("XL_杭_終了日") + vbTab + res.Pile.終了日.ToString)
                    writer.WriteLine(rm.GetMessage("XL_杭_開始時間") + vbTab + res.Pile.開始時間.ToString)
                    writer.WriteLine(rm.GetMessage("XL_杭_終了時間") + vbTab + res.Pile.終了時間.ToString)
                    ' MaxFields is read once per pile and reused for the six maximum-value lines.
                    Dim mf As _PileMaxFields = res.Pile.MaxFields
                    writer.WriteLine(rm.GetMessage("XL_杭_最大深度") + vbTab + mf.最大深度.ToString)
                    writer.WriteLine(rm.GetMessage("XL_杭_積算流量") + vbTab + mf.積算流量.ToString)
                    writer.WriteLine(rm.GetMessage("XL_杭_積算回転数") + vbTab + mf.積算回転数.ToString)
                    writer.WriteLine(rm.GetMessage("XL_杭_回転トルク") + vbTab + mf.回転トルク.ToString)
                    writer.WriteLine(rm.GetMessage("XL_杭_圧入力") + vbTab + mf.圧入力.ToString)
                    writer.WriteLine(rm.GetMessage("XL_杭_電流") + vbTab + mf.電流.ToString)

                    '区間データ
                    If res.SectionData IsNot Nothing Then
                        writer.WriteLine(rm.GetMessage("XL_区間データ"))
                        writer.Write(res.SectionData.日付.ToString)
                        writer.Write(vbTab)
                        writer.Write(res.SectionData.時間.ToString)
                        writer.Write(vbTab)
                        writer.Write(res.SectionData.号棟.ToString)
                        writer.Write(vbTab)
                        writer.Write(res.SectionData.杭番.ToString)
                        writer.Write(vbTab)
                        ' Indices 0 to 20 require each section array to have at least 21 elements.
                        For number As Integer = 0 To 20
                            writer.Write(res.SectionData.区間深度(number).ToString)
                            writer.Write(vbTab)
                            writer.Write(res.SectionData.区間流量(number).ToString)
                            writer.Write(vbTab)
                            writer.Write(res.SectionData.区間羽根切(number).ToString)
                            writer.Write(vbTab)
                        Next
                        writer.Write(res.SectionData.空掘長.ToString)
                        ' The row is built with Write, so the line break has to be added
                        ' explicitly.
                        writer.Write(Environment.NewLine)
                    End If

                    '階層データ
                    If res.ClassDatas IsNot Nothing Then
                        writer.WriteLine(rm.GetMessage("XL_階層データ"))
                        For Each cd In res.ClassDatas
                            writer.Write(cd.日付.ToString)
                            writer.Write(vbTab)
                            writer.Write(cd.時間.ToString)
                            writer.Write(vbTab)
                            writer.Write(cd.号棟.ToString)
                            writer.Write(vbTab)
                            writer.Write(cd.杭番.ToString)
                            writer.Write(vbTab)
                            writer.Write(cd.添加量.ToString)
                            writer.Write(vbTab)
                            writer.Write(cd.杭径.ToString)
                            writer.Write(vbTab)
                            writer.Write(cd.空掘深度.ToString)
                            writer.Write(vbTab)
                            writer.Write(cd.階層流量.ToString)
                            writer.Write(vbTab)
                            writer.Write(cd.階層羽根切.ToString)
                            writer.Write(vbTab)
                            ' Indices 0 to 26 require each of the eight class arrays to have at
                            ' least 27 elements.
                            For number As Integer = 0 To 26
                                writer.Write(cd.区間深度(number).ToString)
                                writer.Write(vbTab)
                                writer.Write(cd.区間流量(number).ToString)
                                writer.Write(vbTab)
                                writer.Write(cd.流量(number).ToString)
                                writer.Write(vbTab)
                                writer.Write(cd.区間羽根(number).ToString)
                                writer.Write(vbTab)
                                writer.Write(cd.羽根切回数(number).ToString)
                                writer.Write(vbTab)
                                writer.Write(cd.貫入速度(number).ToString)
                                writer.Write(vbTab)
                                writer.Write(cd.流量判定(number).ToString)
                                writer.Write(vbTab)
                                writer.Write(cd.羽根切判定(number).ToString)
                                writer.Write(vbTab)
                            Next
                            writer.Write(Environment.NewLine)
                        Next
                    End If

                    '１秒データ
                    writer.WriteLine(rm.GetMessage("XL_施工データ"))
                    ' Each record gives 11 tab-separated columns, with no tab after the last one.
                    For Each data As ExecutionResult In res.ExecutionResults
                        writer.Write(data.日付.ToString)
                        writer.Write(vbTab)
                        writer.Write(data.時間.ToString)
                        writer.Write(vbTab)
                        writer.Write(data.深度.ToString)
                        writer.Write(vbTab)
                        writer.Write(data.フィード速度.ToString)
                        writer.Write(vbTab)
                        writer.Write(data.瞬時流量.ToString)
                        writer.Write(vbTab)
                        writer.Write(data.積算流量.ToString)
                        writer.Write(vbTab)
                        writer.Write(data.回転数.ToString)
                        writer.Write(vbTab)
                        writer.Write(data.積算回転数.ToString)
                        writer.Write(vbTab)
                        writer.Write(data.回転トルク.ToString)
                        writer.Write(vbTab)
                        writer.Write(data.圧入力.ToString)
                        writer.Write(vbTab)
                        writer.Write(data.電流.ToString)
                        writer.Write(Environment.NewLine)
                    Next
                Next

                ' Set only after all piles are written; on an exception the partly written file
                ' stays on disk.
                ret = True
            End Using
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ret
    End Function
End Class
