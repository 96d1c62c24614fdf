' Imports old-format job data laid out as a root folder, unit folders inside it, scene folders
' inside those, and CSV work files in each scene folder. DoIt walks the unit folders and reports
' progress through an OnDoing callback whose ByRef flag can cancel. It either only test-loads
' every CSV or hands each unit folder to DoItUnit. DoItUnit loads all work files of one unit,
' registers the charge person if new, builds one field record and two pile records per file, and
' stores them in one call. Both write to one log file, and registration ends with a database
' compression.
Imports System.Windows.Forms
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control

''' <summary>
''' EM2000データ読み込み
''' </summary>
''' <remarks></remarks>    
Public NotInheritable Class ImportEM2000
    ''' <summary>
    ''' File name of the import log, combined with the user folder path in DoIt.
    ''' </summary>
    Public Const LOGFILE As String = "ImportEM2000.log"

    ''' <summary>
    ''' 現場単位格納中のコールバック
    ''' </summary>
    ''' <param name="count"></param>
    ''' <param name="maxCount"></param>
    ''' <remarks></remarks>
    Private Shared Sub onSavingData(ByVal count As Integer, ByVal maxCount As Integer)

        ' Passed to StoreToDatabase so the window keeps handling messages while one unit is being
        ' written.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' 現場単位実行
    ''' </summary>
    ''' <param name="sceneDir"></param>
    ''' <remarks></remarks>
    Public Shared Function DoItUnit(ByVal param As Param, ByVal sceneDir As String, Optional ByVal logf As LogFile = Nothing) As Boolean

        ' Loads one unit folder: its subfolders are scenes, and each CSV in them is one work file.
        ' All files of the unit are merged into a single field record. Returns False only when a
        ' load failure aborts the unit, so a unit with no files still returns True and stores
        ' nothing.
        Dim dataM As DataMediator = DataMediator.GetObject()
        Dim resm As ResMessage = ResMessage.GetObject()

        Dim scene As New SceneData

        Dim bRet As Boolean = True

        ' 現場ディレクトリを取得
        Dim sceneDirs() As String = System.IO.Directory.GetDirectories(sceneDir)

        ' A unit with no subfolders is only warned about; the empty loop below then leaves nothing
        ' to store.
        If sceneDirs.Length = 0 Then
            Dim s As String = String.Format(resm.GetMessage("ImportEM2000_フォルダ構成エラー"), sceneDir)
            If logf IsNot Nothing Then
                logf.Add(s)
            End If
            ExtMessageBox.Show(s, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        For Each sd As String In sceneDirs

            ' 作業ファイルを取得
            Dim fs() As String = System.IO.Directory.GetFiles(sd, "*.csv")

            For Each fn As String In fs

                Dim wf As New OldWorkFile

                Application.DoEvents()

                ' A False result counts as a failed file. With エラー中断 set, the unit stops at the
                ' first one; otherwise the file is reported and skipped.
                If wf.LoadFromFile(fn, True) Then
                    scene.wfs.Add(wf)
                Else
                    ' 読み込み失敗
                    If param.エラー中断 Then
                        Dim s As String = String.Format(resm.GetMessage("ImportEM2000_ファイルエラー2"), fn)
                        If logf IsNot Nothing Then
                            logf.Add(s)
                        End If
                        ExtMessageBox.Show(s, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        bRet = False
                        ' Jumping past the store step means files already loaded for this unit are
                        ' discarded, not written.
                        GoTo Label_End
                    Else
                        Dim s As String = String.Format(resm.GetMessage("ImportEM2000_ファイルエラー1"), fn)
                        If logf IsNot Nothing Then
                            logf.Add(s)
                        End If
                        ExtMessageBox.Show(s, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Next
        Next


        ' The charge name and the scene name come only from the first loaded file's header, even
        ' when the files differ.
        If scene.wfs.Count > 0 Then

            Dim n As String

            '担当者取得
            n = scene.wfs(0).Header.担当者名.Trim
            ' A non-empty name not yet in the charge list is saved as a new charge, so that the ID
            ' lookup below can find it.
            If n.Length > 0 Then
                Dim charges As List(Of Charge) = dataM.LoadCharges()
                Dim bFind As Boolean = False
                If charges IsNot Nothing Then
                    For Each chg As Charge In charges
                        If chg.名前.Trim = n Then
                            bFind = True
                            Exit For
                        End If
                    Next
                End If
                If Not bFind Then
                    '追加
                    Dim cs2 As New List(Of Charge)
                    Dim c As New Charge
                    c.名前 = scene.wfs(0).Header.担当者名.Trim
                    cs2.Add(c)
                    dataM.SaveCharges(cs2, New List(Of Charge), Nothing)
                End If
            End If

            ' One field record is made per unit. 現場No, address and dates are left empty, and the
            ' remark comes from the import parameters.
            Dim se As New StoreDataEntry

            Dim f As New Field
            f.現場名 = scene.wfs(0).Header.現場名
            f.現場No = ""
            f.住所 = ""
            f.担当者名 = n
            f.施工開始日 = ""
            f.施工終了日 = ""
            f.備考 = param.備考

            '担当者取得
            If f.担当者名.Trim.Length > 0 Then
                ' Charges are reloaded to pick up one just added. If several share the name, the
                ' last match's ID is kept.
                Dim charges As List(Of Charge) = dataM.LoadCharges()
                For Each chg As Charge In charges
                    Application.DoEvents()
                    If chg.名前.Trim = f.担当者名.Trim Then
                        f.担当者ID = chg.担当者ID
                    End If
                Next
            End If

            For Each wf As OldWorkFile In scene.wfs

                Application.DoEvents()

                ' Each work file yields two pile records with the same data, revision 1 and
                ' revision 100. Both have data class 0 and user-edit flag 0, and each gets its own
                ' results generated against its pile.
                Dim pr As New PileAndResults
                pr.Pile = wf.GenPile()
                pr.Pile.Revision = 1
                pr.Pile.データ区分 = 0
                pr.Pile.ユーザー編集 = 0
                pr.ExecutionResults = wf.GenExecutionResults(pr.Pile)

                Dim pr2 As New PileAndResults
                pr2.Pile = wf.GenPile()
                pr2.Pile.Revision = 100
                pr2.Pile.データ区分 = 0
                pr2.Pile.ユーザー編集 = 0
                pr2.ExecutionResults = wf.GenExecutionResults(pr2.Pile)

                se.PilesAndResults.Add(pr)
                se.PilesAndResults.Add(pr2)

            Next

            se.Field = f

            ' Writes the field and all pile records of the unit together.
            dataM.StoreToDatabase(se, AddressOf onSavingData)


        End If

Label_End:

        Return bRet

    End Function

    ''' <summary>
    ''' EM2000データインポート
    ''' </summary>
    ''' <param name="param">インポートパラメータ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DoIt(ByVal param As Param, Optional ByVal onDoing As OnDoing = Nothing) As Boolean

        ' Runs the import for the root folder in param.読込先. Returns True only when at least one
        ' file (validate mode) or one unit (register mode) succeeded without cancel, abort or
        ' exception.
        Dim bRet As Boolean = False

        Dim dataM As DataMediator = DataMediator.GetObject()
        Dim resm As ResMessage = ResMessage.GetObject()

        Dim count As Integer = 0
        Dim maxCount As Integer = 0
        Dim cancel As Boolean = False

        ' Logs under the user folder. It is closed on every path because all jumps land on
        ' Label_End below the Try.
        Dim logger As New LogFile(IO.Path.Combine(AppFolder.GetUserPath(), ImportEM2000.LOGFILE), True, False)
        Dim actCount As Integer = 0

        Try

            logger.Add("Start:" + Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))
            logger.Add(param.読込先)

            '現場ディレクトリを取得
            Dim sceneDirs() As String = System.IO.Directory.GetDirectories(param.読込先)

            ' count and maxCount are per unit folder, so a root with 5 unit folders reports 1/5 to
            ' 5/5.
            count = 0
            maxCount = sceneDirs.Length

            ' Validate-only mode loads every work file the same way DoItUnit does, but writes
            ' nothing to the database.
            If param.診断 Then

                '診断のみ
                For Each s As String In sceneDirs

                    count += 1
                    Dim msg As String = resm.GetMessage("ImportEM2000_検証中")
                    msg = msg + "(" + count.ToString + "/" + maxCount.ToString + ")"

                    If onDoing IsNot Nothing Then
                        onDoing(count, maxCount, msg, cancel)
                    End If

                    ' The callback sets cancel through its ByRef parameter. Cancelling skips the
                    ' End log line and leaves bRet False.
                    If cancel Then
                        GoTo Label_End
                    End If

                    Dim sceneDirs2() As String = System.IO.Directory.GetDirectories(s)

                    If sceneDirs2.Length = 0 Then
                        Dim s2 As String = String.Format(resm.GetMessage("ImportEM2000_フォルダ構成エラー"), s)
                        logger.Add(s2)
                        ExtMessageBox.Show(s2, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                    For Each s2 As String In sceneDirs2

                        '作業ファイルを取得
                        Dim fs() As String = System.IO.Directory.GetFiles(s2, "*.csv")

                        For Each s3 As String In fs
                            Dim wf As New OldWorkFile
                            ' In this mode actCount counts loaded files, not units.
                            If wf.LoadFromFile(s3, True) Then
                                actCount += 1
                            Else
                                ' 読み込み失敗
                                If param.エラー中断 Then
                                    Dim s4 As String = String.Format(resm.GetMessage("ImportEM2000_ファイルエラー2"), s3)
                                    logger.Add(s4)
                                    ExtMessageBox.Show(s4, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    ' With エラー中断 set, the whole validation stops at the first bad
                                    ' file and returns False.
                                    GoTo Label_End
                                Else
                                    Dim s4 As String = String.Format(resm.GetMessage("ImportEM2000_ファイルエラー1"), s3)
                                    logger.Add(s4)
                                    ExtMessageBox.Show(s4, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            End If
                        Next
                    Next
                Next

            Else

                For Each s As String In sceneDirs

                    '診断しながら登録

                    count += 1
                    Dim msg As String = String.Format(resm.GetMessage("ImportEM2000_DB登録中"), s)
                    msg = msg + "(" + count.ToString + "/" + maxCount.ToString + ")"

                    If onDoing IsNot Nothing Then
                        onDoing(count, maxCount, msg, cancel)
                    End If

                    If cancel Then
                        GoTo Label_End
                    End If

                    ' A unit aborted by a bad file returns False and is not counted, but the loop
                    ' still goes on to the next unit folder.
                    If DoItUnit(param, s, logger) Then
                        actCount += 1
                    End If

                Next

                ' Progress is reported as 1/1, and the cancel flag set here is not checked, so
                ' compression follows registration.
                If onDoing IsNot Nothing Then
                    onDoing(1, 1, resm.GetMessage("ImportEM2000_DB圧縮中"), cancel)
                End If

                '登録後、圧縮
                VirtualDatabaseServer.GetObject.CompressData()

            End If

            logger.Add("End:" + Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))

            If actCount > 0 Then
                bRet = True
            End If

        Catch ex As Exception
            ' Any exception, including one from reading the root folder, is logged and shown and
            ' makes the result False.
            logger.Add(ex.Message)
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bRet = False
        End Try

Label_End:
        logger.Close()
        Return bRet

    End Function

    ''' <summary>
    ''' Collects the work files loaded from all scene folders of one unit.
    ''' </summary>
    Private Class SceneData
        Public wfs As New List(Of OldWorkFile)
    End Class

    ''' <summary>
    ''' Progress callback giving count of maxCount with a text. Setting cancel to True stops DoIt
    ''' before the next unit folder.
    ''' </summary>
    Public Delegate Sub OnDoing(ByVal count As Integer, ByVal maxCount As Integer, desc As String, ByRef cancel As Boolean)

    ''' <summary>
    ''' Import options: root folder, a remark copied into each new field, a validate-only switch,
    ''' and whether a bad file stops processing. Both switches default to True, so a default Param
    ''' only validates.
    ''' </summary>
    Public Class Param
        Public 読込先 As String = ""
        Public 備考 As String = ""
        Public 診断 As Boolean = True
        Public エラー中断 As Boolean = True
    End Class
End Class
