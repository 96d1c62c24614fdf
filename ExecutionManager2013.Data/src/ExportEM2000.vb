' Exports stored site data into a tree of CSV files. DoIt creates the target folder and loads the
' sites, either within a site-number range or all at once. It then writes SceneName.csv,
' PileListItem.csv and ChargeName.csv at the top level, followed by one CSV per pile that has
' execution results. The three private builder classes each keep a list of row objects that starts
' with a header row, and each renders the list with CRLF after every row; DoIt fills them and
' writes their text with code page 932. Progress goes through the optional OnDoing callback, whose
' ByRef cancel flag is checked only inside the per-site loop, and any exception is shown in a
' message box and makes DoIt return False.
Imports System.IO
Imports TELVOTOR.LanriVik.Common
Imports System.Text
Imports System.Collections.Generic

Public Class ExportEM2000

    ''' <summary>
    ''' Builds the charge list rows; the list starts with the "Number","Name" header row, which is
    ''' added both by the constructor and by ClearEntry.
    ''' </summary>
    Private Class ChargeNameCSV

        Private Class entry_t
            Public number As String = ""
            Public name As String = ""

            Sub New(number As String, name As String)
                Me.number = number
                Me.name = name
            End Sub

            Public Overrides Function ToString() As String
                ' Wraps both values in double quotes, so number "2" and name "Crew" render as
                ' "2","Crew".
                Return """" & number & """,""" & name & """"
            End Function
        End Class

        Private m_entries As List(Of entry_t)

        ''' <summary>
        ''' Appends after the existing rows, so rows come out in call order below the header.
        ''' </summary>
        Sub AddEntry(number As String, name As String)
            Dim item As entry_t = New entry_t(number, name)
            m_entries.Add(item)
        End Sub

        ''' <summary>
        ''' Resets to the state the constructor leaves behind: only the header row.
        ''' </summary>
        Sub ClearEntry()
            m_entries.Clear()
            m_entries.Add(New entry_t("Number", "Name"))
        End Sub

        ''' <summary>
        ''' Adds CRLF after every row, including the last; with no AddEntry calls the result is the
        ''' header line plus CRLF.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim contents As String = ""
            For Each entry In m_entries
                contents &= entry.ToString() & vbCrLf
            Next
            Return contents
        End Function

        Public Sub New()
            m_entries = New List(Of entry_t)
            m_entries.Clear()
            m_entries.Add(New entry_t("Number", "Name"))
        End Sub
    End Class

    ''' <summary>
    ''' Fixed table written as it stands: a header row of PLISTD_ ids, then ten PLIST_ rows. Every
    ''' cell is double-quoted, and the second column holds parenthesised labels for some rows and
    ''' empty strings for others.
    ''' </summary>
    Private Class PileListItemCSV
        Private Class entry_t
            Public col1 As String = ""
            Public col2 As String = ""
            Public col3 As String = ""
            Public col4 As String = ""
            Sub New(col1 As String, col2 As String, col3 As String, col4 As String)
                Me.col1 = col1
                Me.col2 = col2
                Me.col3 = col3
                Me.col4 = col4
            End Sub

            Public Overrides Function ToString() As String
                Return """" & col1 & """,""" & col2 & """,""" & col3 & """,""" & col4 & """"
            End Function
        End Class

        Private m_entries As List(Of entry_t)

        Public Sub New()
            m_entries = New List(Of entry_t)
            ' Rows render in array order, so PLIST_00010 comes third; with its other three cells
            ' empty it renders as "PLIST_00010","","","".
            For Each item In New entry_t() {New entry_t("PLISTD_0001", "PLISTD_0002", "PLISTD_0003", "PLISTD_0004"), _
                                           New entry_t("PLIST_00001", "", "1", "ITEM_000003"), _
                                           New entry_t("PLIST_00002", "", "1", "ITEM_000004"), _
                                           New entry_t("PLIST_00010", "", "", ""), _
                                           New entry_t("PLIST_00003", "", "1", "ITEM_000001"), _
                                           New entry_t("PLIST_00004", "", "1", "ITEM_000002"), _
                                           New entry_t("PLIST_00005", "(m)", "1", "ITEM_000005"), _
                                           New entry_t("PLIST_00006", "(L)", "1", "ITEM_000008"), _
                                           New entry_t("PLIST_00007", "(Rev)", "1", "ITEM_000011"), _
                                           New entry_t("PLIST_00008", "(kN･m)", "1", "ITEM_000010"), _
                                           New entry_t("PLIST_00009", "(kN)", "1", "ITEM_000012")}
                m_entries.Add(item)
            Next
        End Sub

        Public Overrides Function ToString() As String
            Dim contents As String = ""
            For Each entry In m_entries
                contents &= entry.ToString() & vbCrLf
            Next
            Return contents
        End Function
    End Class

    Private Class SceneNameCSV
        Private Class entry_t
            Public SceneNumber As String = ""
            Public SceneName As String = ""
            Public SceneDateTime As String = ""

            Sub New(sceneNo As String, sceneTitle As String, sceneDate As String)
                Me.SceneNumber = sceneNo
                Me.SceneName = sceneTitle
                Me.SceneDateTime = sceneDate
            End Sub

            Public Overrides Function ToString() As String

                ' Unlike the other two builders, cells are joined with bare commas and no quotes,
                ' e.g. 1,North Yard followed by a comma and the start date text.
                Return SceneNumber & "," & SceneName & "," & SceneDateTime

            End Function
        End Class

        Private m_entries As List(Of entry_t)

        ''' <summary>
        ''' The scene number arrives as text; DoIt passes the 1-based list position, not a stored
        ''' id.
        ''' </summary>
        Sub AddEntry(sceneNumber As String, sceneName As String, sceneDateTime As String)
            Dim item As entry_t = New entry_t(sceneNumber, sceneName, sceneDateTime)
            m_entries.Add(item)
        End Sub

        ''' <summary>
        ''' Restores the header-only state.
        ''' </summary>
        Sub ClearEntry()
            m_entries.Clear()
            m_entries.Add(New entry_t("Scene Number", "Scene Name", "SceneDateTime"))
        End Sub

        Public Overrides Function ToString() As String
            Dim contents As String = ""
            For Each entry In m_entries
                contents &= entry.ToString() & vbCrLf
            Next
            Return contents
        End Function

        Public Sub New()
            m_entries = New List(Of entry_t)
            m_entries.Clear()
            m_entries.Add(New entry_t("Scene Number", "Scene Name", "SceneDateTime"))
        End Sub
    End Class

    ''' <summary>
    ''' Options for DoIt. 保存先 is the output folder that every file path is combined with. When 番号指定
    ''' is True, the two integer bounds are converted with CStr and passed to LoadFields_現場No範囲;
    ''' otherwise they are ignored.
    ''' </summary>
    Public Class Param

        Public 保存先 As String = ""
        Public 番号指定 As Boolean = False
        Public 現場No開始 As Integer = 0
        Public 現場No終了 As Integer = 0
    End Class
    ''' <summary>
    ''' Progress callback: count runs from 1 up to maxCount and desc is the status text. Setting
    ''' cancel to True stops the export at the next check.
    ''' </summary>
    Public Delegate Sub OnDoing(ByVal count As Integer, ByVal maxCount As Integer, ByVal desc As String, ByRef cancel As Boolean)

    ''' <summary>
    ''' Returns True only when the whole export finishes. It returns False silently when the site
    ''' list is Nothing; after an error box when the list is empty or an exception occurs; and when
    ''' the callback cancels.
    ''' </summary>
    Public Shared Function DoIt(ByVal param As Param, Optional ByVal onDoing As OnDoing = Nothing) As Boolean
        Dim ret As Boolean = False
        Dim mediator As DataMediator = DataMediator.GetObject()
        Dim resMsg As ResMessage = ResMessage.GetObject()
        Dim cancel As Boolean = False
        Dim count As Integer = 0
        Dim maxCount As Integer = 0

        Try
            ' CreateDirectory does nothing when the folder already exists, so exporting into an
            ' existing folder is allowed.
            Directory.CreateDirectory(param.保存先)

            Dim fields As List(Of Field)
            If param.番号指定 Then
                fields = mediator.LoadFields_現場No範囲(CStr(param.現場No開始), CStr(param.現場No終了))
            Else
                fields = mediator.LoadFields("", True)
            End If
            If fields Is Nothing Then
                Return ret
            End If
            If fields.Count = 0 Then
                TELVOTOR.LanriVik.Control.ExtMessageBox.Show(resMsg.GetMessage("ExportEM2007_データなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return ret
            End If
            If Not fields Is Nothing Then
                count = 0
                ' Three steps for the top-level CSVs plus one per site: with 5 sites, maxCount is
                ' 8 and the reported counts run from 1 to 8.
                maxCount = fields.Count + 3
                Dim message As String = ""

                message = "SceneName.csvを作成..."
                count += 1
                If Not onDoing Is Nothing Then
                    onDoing(count, maxCount, message, cancel)
                End If

                Dim sceneCsv As SceneNameCSV = New SceneNameCSV()

                ' The scene number is i + 1 and the site folder index below also counts from 1 in
                ' the same list order, so scene N and folder 0000000N refer to the same site.
                For i As Integer = 0 To fields.Count - 1
                    Dim field1 As Field = fields(i)
                    sceneCsv.AddEntry((i + 1).ToString(), field1.現場名.Trim(), field1.施工開始日)
                Next

                Dim sceneNameCSVFileName As String = Path.Combine(param.保存先, "SceneName.csv")
                ' Append is False, so an existing file of this name is overwritten; all three
                ' top-level files use code page 932.
                Using sw As StreamWriter = New StreamWriter(sceneNameCSVFileName, False, Encoding.GetEncoding(932))
                    sw.Write(sceneCsv.ToString())
                End Using

                message = "PileListItem.csvを作成..."
                count += 1
                If Not onDoing Is Nothing Then
                    onDoing(count, maxCount, message, cancel)
                End If
                ' The content does not come from the database; the same fixed table is written on
                ' every export.
                Dim itemCsv As PileListItemCSV = New PileListItemCSV()
                Dim pileListItemCSVFileName As String = Path.Combine(param.保存先, "PileListItem.csv")
                Using sw As StreamWriter = New StreamWriter(pileListItemCSVFileName, False, Encoding.GetEncoding(932))
                    sw.Write(itemCsv.ToString())
                End Using

                message = "ChargeName.csvを作成..."
                count += 1
                If Not onDoing Is Nothing Then
                    onDoing(count, maxCount, message, cancel)
                End If
                Dim chargeCsv As ChargeNameCSV = New ChargeNameCSV()
                Dim charges As List(Of Charge) = mediator.LoadCharges()
                Dim chargeNameCSVFileName As String = Path.Combine(param.保存先, "ChargeName.csv")
                ' With no charge list only the header row is written, but the file is still
                ' created.
                If Not charges Is Nothing Then
                    For i As Integer = 0 To charges.Count - 1
                        chargeCsv.AddEntry((i + 1).ToString(), charges(i).名前.Trim())
                    Next
                End If
                Using sw As StreamWriter = New StreamWriter(chargeNameCSVFileName, False, Encoding.GetEncoding(932))
                    sw.Write(chargeCsv.ToString())
                End Using

                Dim fieldIntervalIndex As Integer = 0
                ' fieldIntervalIndex counts sites from 1, e.g. the 12th site goes to folder
                ' 00000012.
                For Each fld As Field In fields
                    Dim pullingNumber As Integer = 1
                    fieldIntervalIndex += 1

                    message = String.Format(resMsg.GetMessage("ExportEM2007_現場"), fld.現場名)
                    message &= ("(" & fieldIntervalIndex.ToString() & "/" & fields.Count.ToString() & ")")

                    count += 1
                    If Not onDoing Is Nothing Then
                        onDoing(count, maxCount, message, cancel)
                    End If
                    ' Exit Function skips Return ret, so the Boolean result keeps its default of
                    ' False, and files already written stay on disk. A cancel set during the three
                    ' earlier steps is first seen here, before the first site folder is created.
                    If cancel Then
                        Exit Function
                    End If

                    ' Each site gets the folder 保存先\0000000N with one subfolder, 00000001, because
                    ' pullingNumber is set to 1 for every site and never increased.
                    Dim dirAtOneYear As String = Path.Combine(param.保存先, fieldIntervalIndex.ToString("00000000"))
                    Directory.CreateDirectory(dirAtOneYear)

                    Dim fieldDir As String = Path.Combine(dirAtOneYear, pullingNumber.ToString("00000000"))
                    Directory.CreateDirectory(fieldDir)

                    Dim piles As List(Of Pile) = mediator.LoadPiles(fld)
                    ' Both folders already exist at this point, so a site with no piles still
                    ' leaves an empty folder pair.
                    If piles Is Nothing OrElse piles.Count <= 0 Then
                        Continue For
                    End If
                    For Each pileItem As Pile In piles
                        ' Processes pending window messages between piles so the UI can repaint
                        ' during a long export.
                        Application.DoEvents()

                        Dim execResults As List(Of ExecutionResult) = _
                            mediator.LoadExecutionResults(pileItem)

                        ' Piles without execution results produce no file.
                        If execResults Is Nothing OrElse execResults.Count <= 0 Then
                            Continue For
                        End If

                        Dim workFile As OldWorkFile = New OldWorkFile()

                        workFile.LoadFromMemory(pileItem, execResults)

                        ' Val reads the leading numeric part of the pile number, and the result is
                        ' formatted as eight digits. For example, "15" gives 00000015, "12A" gives
                        ' 00000012, and a number with no leading digits gives 00000000, so piles
                        ' whose numbers yield the same value map to the same path.
                        Dim pileFilePath As String = Path.Combine(fieldDir, Val(pileItem.杭番).ToString("00000000") & ".csv")

                        workFile.SaveToFile(pileFilePath, True, False)

                    Next
                Next
            End If

            ret = True
        Catch ex As Exception
            ' Any exception ends the export: its message is shown and False is returned, and files
            ' written so far stay in place.
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ret
    End Function

End Class
