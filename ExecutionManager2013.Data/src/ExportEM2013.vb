' Exports fields to a folder as one tagged CSV-style text file per field, together with a version
' XML file describing the export. DoIt writes the version file first, then loads either every
' field or a range of field numbers through DataMediator. For each field it loads the piles and
' all their related data in bulk before writing the lines. The OnDoing callback reports progress
' per field and can cancel through its ByRef flag, which stops the export before the next file is
' started. Failures are shown to the user and return False.
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control

Public NotInheritable Class ExportEM2013
    Public Const Version = "1.1.0.0"

    ''' <summary>
    ''' First line of every exported file: format version, export time and application version,
    ''' CSV-encoded.
    ''' </summary>
    Private Class header_record
        Public Const Version = "1.1.0.0"
        ''' <summary>
        ''' Captured when the record is created, so each field file carries its own write time.
        ''' </summary>
        Public ExportDateTime As Date = Date.Now
        Public ApplicationVersion As String = My.Application.Info.Version.ToString()

        Public Function ToCSV() As String
            Dim enc As New CSVEncoderFast

            Dim csv() As String = {Version, ExportDateTime.ToString("yyyy/MM/dd HH:mm:ss"), ApplicationVersion}

            Return enc.Encode(csv)
        End Function
    End Class

    ''' <summary>
    ''' Export options: target folder and subfolder name, plus a range of field numbers used only
    ''' when 番号指定 is True.
    ''' </summary>
    Public Class Param
        Public 保存先 As String = ""
        Public フォルダ名 As String = ""

        Public 番号指定 As Boolean = False
        Public 現場No開始 As Integer = 0
        Public 現場No終了 As Integer = 0
    End Class

    ''' <summary>
    ''' cancel is ByRef so the callback can set it to True to stop the export.
    ''' </summary>
    Public Delegate Sub OnDoing(ByVal count As Integer, ByVal maxCount As Integer, ByVal desc As String, ByRef cancel As Boolean)

    Public Shared Function DoIt(ByVal param As Param, Optional ByVal onDoing As OnDoing = Nothing) As Boolean
        Dim res As Boolean = False

        Dim dm As DataMediator = DataMediator.GetObject()
        Dim resMsg As ResMessage = ResMessage.GetObject()

        Dim cancel As Boolean = False

        Dim processCount As Integer = 0
        Dim maxCount As Integer = 0

        Try
            Dim path As String = IO.Path.Combine(param.保存先, param.フォルダ名)

            ' Creates the folder and any missing parents; an existing folder is reused.
            IO.Directory.CreateDirectory(path)

            '2013バージョンでは履歴のバージョンは1.0.0.0として保存されているが
            'エクスポートされるデータ自身しバージョンは 1.1.0.0以降になる為、
            'エクスポート用のエクセプをEM2013から実行してインポートでバージョンを書き換えて
            'エクスポートしてもらう
            '
            'ExportEM2013
            'ExportEM2013_v1_0_0_0
            '
            Dim verFile As New EM2007VersionXml
            With verFile
                .バージョン = Version
                .出力日時 = Date.Now.ToString("yyyy/MM/dd HH:mm:ss")
                If (param.番号指定 = True) Then
                    ' 出力タイプ records whether the export was limited to a number range (1) or covers
                    ' all fields (0).
                    .出力タイプ = "1"
                Else
                    .出力タイプ = "0"
                End If
            End With
            verFile.Save(IO.Path.Combine(path, verFile.GetFileName()))

            '
            ' 2013バージョンは履歴に現場が登録されているため、全てをエクスポートする。
            '
            Dim fields As List(Of Field)
            If (param.番号指定 = True) Then
                fields = dm.LoadFields_現場No範囲(param.現場No開始, param.現場No終了)
            Else
                fields = dm.LoadFields("", True)
            End If

            ' Nothing means the load failed; the method returns False without writing field files,
            ' though the version file is already written.
            If (fields Is Nothing) Then
                Return res
            End If

            ' An empty result is reported to the user and also returns False.
            If (fields.Count = 0) Then
                ExtMessageBox.Show(resMsg.GetMessage("ExportEM2007_データなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)

                Return res
            End If

            If (fields IsNot Nothing) Then
                processCount = 0
                maxCount = fields.Count

                Dim fcount As Integer = 0
                For Each f As Field In fields
                    fcount += 1

                    Dim desc As String = String.Format(resMsg.GetMessage("ExportEM2007_現場"), f.現場名)
                    ' Progress text ends with the position, e.g. the second of three fields gets
                    ' (2/3).
                    desc += "(" + fcount.ToString() + "/" + fields.Count.ToString() + ")"

                    processCount += 1
                    If (onDoing IsNot Nothing) Then
                        onDoing(processCount, maxCount, desc, cancel)
                    End If
                    If (cancel = True) Then
                        ' Cancelling jumps past res = True, so the method returns False; field
                        ' files already written stay on disk.
                        GoTo InterruptOK
                    End If

                    ' One file per field, named by its ID with no extension, e.g. Field_12; an
                    ' existing file of that name is overwritten.
                    Dim fileName As String = IO.Path.Combine(path, "Field_" + f.現場ID.ToString())
                    Using sw As New IO.StreamWriter(fileName, False, ConstantValue.DefaultOutputEncoding)
                        Dim header As New header_record
                        sw.WriteLine("H," + header.ToCSV())
                        sw.WriteLine("F," + f.ToCSV())

                        ' If LoadPiles returns Nothing, the file holds only the H and F lines.
                        Dim piles As List(Of Pile) = dm.LoadPiles(f)
                        If (piles IsNot Nothing) Then
                            Dim prs As New List(Of PileAndResults)
                            For Each pl As Pile In piles
                                Dim pr As New PileAndResults
                                pr.Pile = pl
                                prs.Add(pr)
                            Next

                            ' Each loader fills its part of every PileAndResults in the list in
                            ' one call, rather than querying pile by pile.
                            dm.LoadExecutionResults2(prs)
                            dm.LoadSectionData2(prs)
                            dm.LoadClassData2(prs)
                            dm.LoadClassSetting2(prs)
                            dm.LoadAutoOperationColumnar2(prs)
                            dm.LoadMultilayerData2(prs)

                            For Each item As PileAndResults In prs
                                ' Lets pending window messages be processed during long writes.
                                Application.DoEvents()

                                Dim target As Pile = item.Pile
                                ' Each pile line is followed in this fixed order by its W
                                ' multilayer, T class setting, A auto operation, S section, C
                                ' class data and R execution result lines.
                                sw.WriteLine("P," + target.ToCSV())

                                If (item.MultilayerDatas IsNot Nothing) Then
                                    For Each md As MultilayerData In item.MultilayerDatas
                                        Application.DoEvents()
                                        sw.WriteLine("W," + md.ToCSV())
                                    Next
                                End If

                                If (item.ClassSettings IsNot Nothing) Then
                                    For Each cs As ClassSetting In item.ClassSettings
                                        Application.DoEvents()
                                        sw.WriteLine("T," + cs.ToCSV())
                                    Next
                                End If

                                If (item.AutoOperationColumnar IsNot Nothing) Then
                                    sw.WriteLine("A," + item.AutoOperationColumnar.ToCSV())
                                End If

                                If (item.SectionData IsNot Nothing) Then
                                    sw.WriteLine("S," + item.SectionData.ToCSV())
                                End If

                                If (item.ClassDatas IsNot Nothing) Then
                                    For Each cd As ClassData In item.ClassDatas
                                        Application.DoEvents()
                                        sw.WriteLine("C," + cd.ToCSV())
                                    Next
                                End If

                                If (item.ExecutionResults IsNot Nothing) Then
                                    For Each er As ExecutionResult In item.ExecutionResults
                                        Application.DoEvents()
                                        sw.WriteLine("R," + er.ToCSV())
                                    Next
                                End If
                            Next
                        End If
                    End Using
                Next
            End If

            res = True

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' Errors, including I/O failures, show a message and return False; the Using block
            ' still disposes a partly written file.
            Return False

        End Try

        '
        '中断した場合の処理
        '
InterruptOK:
        ' Reached normally with res True, or by the cancel jump with res False.
        Return res
    End Function


End Class
