' Exports sites into a folder that holds a version XML and one text file per site, named Field_
' followed by the site ID. Each site file is a stream of tagged lines: an H header line, an F site
' line, then for each pile a P line followed by an optional S line and any C and R lines. A site's
' pile results, section data and class data are loaded in bulk through PileAndResults wrappers
' before any pile line is written. Progress and cancel go through the optional callback once per
' site, and an exception ends in a message box and a False result.
Imports TELVOTOR.LanriVik.Common
Imports System.Data.SQLite
Imports System.Text

''' <summary>
''' EM2007への出力処理
''' </summary>
Public NotInheritable Class ExportEM2007

    Public Class Param
        Public 保存先 As String = ""
        Public フォルダ名 As String = ""
        Public 番号指定 As Boolean = False
        Public 現場No開始 As Integer = 0
        Public 現場No終了 As Integer = 0
    End Class

#Region "header_record"

    ''' <summary>
    ''' Header line content: a version, the time this object was created and the running
    ''' application's version. DoIt builds a new object for each site file, so each file carries its
    ''' own time.
    ''' </summary>
    Private Class header_record
        ''' <summary>
        ''' Independent of the outer Version constant; changing one leaves the other as it is.
        ''' </summary>
        Public Const Version As String = "1.1.5.0"
        Public ExportDateTime As DateTime = DateTime.Now
        Public ApplicationVersion As String = My.Application.Info.Version.ToString()

        Sub New()

        End Sub
        Public Function ToCSV() As String
            ' CSVEncoderFast receives the fields in the order version, time, application version.
            Dim encoder As New CSVEncoderFast()
            Return encoder.Encode( _
                New String() _
            { _
                Version, _
                ExportDateTime.ToString("yyyy/MM/dd HH:mm:ss"), _
                ApplicationVersion _
            })
        End Function
    End Class
#End Region


    Public Const Version As String = "1.1.5.0"
    Public Delegate Sub OnDoing(ByVal count As Integer, ByVal maxCount As Integer, ByVal desc As String, ByRef cancel As Boolean)

    ''' <summary>
    ''' ファイルへ出力する
    ''' </summary>
    ''' <param name="param"></param>
    ''' <returns></returns>
    Public Shared Function DoIt(ByVal param As Param, Optional ByVal onDoing As OnDoing = Nothing) As Boolean
        Dim result As Boolean = False
        Dim mediator As DataMediator = DataMediator.GetObject()
        Dim resMsg As ResMessage = ResMessage.GetObject()
        Dim cancel As Boolean = False
        Dim count As Integer = 0
        Dim maxCount As Integer = 0

        Try
            Dim dir As String = IO.Path.Combine(param.保存先, param.フォルダ名)
            IO.Directory.CreateDirectory(dir)

            ' Written before any sites are loaded, so the XML exists even when the export then
            ' stops on an empty or missing site list. 出力タイプ records "1" for a number range and "0"
            ' for all sites.
            Dim version_xml As New EM2007VersionXml()
            With version_xml
                .バージョン = Version
                .出力日時 = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")
                If param.番号指定 Then
                    .出力タイプ = "1"
                Else
                    .出力タイプ = "0"
                End If
                version_xml.Save(IO.Path.Combine(dir, version_xml.GetFileName()))
            End With

            Dim fields As List(Of Field)
            If param.番号指定 Then
                fields = mediator.LoadFields_現場No範囲(CStr(param.現場No開始), CStr(param.現場No終了))
            Else
                fields = mediator.LoadFields("", True)
            End If
            If fields Is Nothing Then
                Return result
            End If
            If fields.Count = 0 Then
                TELVOTOR.LanriVik.Control.ExtMessageBox.Show(resMsg.GetMessage("ExportEM2007_データなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return result
            End If
            If Not fields Is Nothing Then
                count = 0
                ' One step per site; e.g. 4 sites report counts 1 to 4.
                maxCount = fields.Count
                Dim i As Integer = 0
                For Each fld As Field In fields
                    i += 1
                    Dim message As String = String.Format(resMsg.GetMessage("ExportEM2007_現場"), fld.現場名)
                    message &= ("(" & i.ToString() & "/" & fields.Count.ToString() & ")")
                    count += 1
                    If onDoing IsNot Nothing Then
                        onDoing(count, maxCount, message, cancel)
                    End If
                    ' Cancelling exits with the default False result, and site files finished
                    ' earlier remain.
                    If cancel Then
                        Exit Function
                    End If
                    ' The file name has no extension; there is one file per site ID.
                    Dim fieldFileName As String = IO.Path.Combine(dir, "Field_" + fld.現場ID.ToString())
                    ' Uses ConstantValue.DefaultOutputEncoding rather than a fixed code page;
                    ' append False overwrites an existing file.
                    Using sw As IO.StreamWriter = New IO.StreamWriter(fieldFileName, False, ConstantValue.DefaultOutputEncoding)
                        'ヘッダーレコード
                        Dim headerItem As New header_record()
                        sw.WriteLine("H," + headerItem.ToCSV())
                        ''１現場：１レコード出力
                        sw.WriteLine("F," + fld.ToCSV())
                        '２杭データ出力
                        Dim piles As List(Of Pile) = mediator.LoadPiles(fld)
                        ' With no pile list, the file holds only the H and F lines.
                        If Not piles Is Nothing Then
                            Dim pilssEx As New List(Of PileAndResults)
                            For Each pileItem As Pile In piles
                                Dim ex As New PileAndResults
                                ex.Pile = pileItem
                                pilssEx.Add(ex)
                            Next
                            ' After these three bulk loads, the loop below reads SectionData,
                            ' ClassDatas and ExecutionResults from each wrapper and treats Nothing
                            ' as none.
                            mediator.LoadExecutionResults2(pilssEx)
                            mediator.LoadSectionData2(pilssEx)
                            mediator.LoadClassData2(pilssEx)
                            For Each pileEx As PileAndResults In pilssEx
                                Application.DoEvents()
                                Dim pileItem As Pile = pileEx.Pile
                                ' A pile's lines always follow its P line in the order S, C, R, so
                                ' a reader can attach each of them to the most recent P line.
                                sw.WriteLine("P," + pileItem.ToCSV())
                                If Not pileEx.SectionData Is Nothing Then
                                    sw.WriteLine("S," + pileEx.SectionData.ToCSV())
                                End If
                                If Not pileEx.ClassDatas Is Nothing Then
                                    For Each cls As ClassData In pileEx.ClassDatas
                                        Application.DoEvents()
                                        sw.WriteLine("C," + cls.ToCSV())
                                    Next
                                End If
                                If Not pileEx.ExecutionResults Is Nothing Then
                                    For Each res As ExecutionResult In pileEx.ExecutionResults
                                        Application.DoEvents()
                                        sw.WriteLine("R," + res.ToCSV())
                                    Next
                                End If
                            Next
                        End If
                    End Using
                Next
            End If
            result = True
        Catch ex As Exception
            ' The error is shown and turned into a False result; the site file being written may
            ' remain with only part of its lines.
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return result
    End Function

End Class
