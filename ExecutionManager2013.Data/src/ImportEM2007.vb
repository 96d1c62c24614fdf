' Imports field data files named Field_* from one folder into the database. For each file, DoIt
' builds a store entry from the file, registers its charge person when new and fills in the charge
' ID. It then resolves a clash with existing fields of the same 現場No according to
' ImportEM2007Param and stores the entry. Progress and cancel go through the OnDoing callback, and
' the database is compressed after the loop.
Imports TELVOTOR.LanriVik.Common
Imports System.Windows.Forms
Imports TELVOTOR.LanriVik.Control

''' <summary>
''' Import options: the folder to read and how a field whose 現場No already exists is handled. The
''' default skips such files.
''' </summary>
Public Class ImportEM2007Param
    Public 読込先 As String = ""
    Public 同一現場処理区分 As ImportEM2007DupProc = ImportEM2007DupProc.同一現場不可
End Class

''' <summary>
''' EM2007データ読み込み
''' </summary>
''' <remarks></remarks>    
Public NotInheritable Class ImportEM2007

    ''' <summary>
    ''' 現場単位格納中のコールバック
    ''' </summary>
    ''' <param name="count"></param>
    ''' <param name="maxCount"></param>
    ''' <remarks></remarks>
    Private Shared Sub onSavingData(ByVal count As Integer, ByVal maxCount As Integer)

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' EM2007データインポート
    ''' </summary>
    ''' <param name="param">インポートパラメータ</param>
    ''' <param name="onDoing">コールバック処理</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DoIt(ByVal param As ImportEM2007Param, Optional ByVal onDoing As OnDoing = Nothing) As Boolean

        Dim bRet As Boolean = False

        Dim dataM As DataMediator = DataMediator.GetObject()
        Dim resm As ResMessage = ResMessage.GetObject()

        Dim count As Integer = 0
        Dim maxCount As Integer = 0
        Dim cancel As Boolean = False

        Try
            '現場ディレクトリを取得
            Dim sceneDirs() As String = System.IO.Directory.GetFiles(param.読込先, "Field_*")

            ' When no file matches, an error is shown and False is returned.
            If sceneDirs.Length = 0 Then
                ExtMessageBox.Show(resm.GetMessage("ImportEM2007_現場なし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                GoTo Label_End
            End If

            count = 0
            maxCount = sceneDirs.Length

            Dim msg As String

            '担当者取得
            Dim chs As List(Of Charge) = dataM.LoadCharges()

            For Each s As String In sceneDirs

                Dim se As StoreDataEntry = Nothing

                count += 1
                ' cancel is set by the previous iteration's callback, so a cancel takes effect
                ' only after the file current at that time has been stored.
                If cancel Then GoTo Label_End

                '----------------------------------------------------
                msg = resm.GetMessage("ImportEM2007_DB登録中")
                If onDoing IsNot Nothing Then
                    onDoing(count, maxCount, msg, cancel)
                End If

                se = StoreDataEntry.FromEM2007and2013File(s)
                ' A file that cannot be read is warned about and skipped, and the loop goes on.
                If se Is Nothing Then
                    msg = String.Format(resm.GetMessage("ImportEM2007_ファイル異常"), s)
                    ExtMessageBox.Show(msg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Continue For
                End If

                '担当者登録
                If se.Field.担当者名.Trim.Length > 0 Then
                    ' The list is reloaded per file so that a charge added for an earlier file is
                    ' seen. After adding, it is reloaded again to obtain the new ID, and the last
                    ' name match wins.
                    chs = dataM.LoadCharges()
                    Dim bFind As Boolean = False
                    If chs IsNot Nothing Then
                        For Each ch As Charge In chs
                            If ch.名前.Trim = se.Field.担当者名.Trim Then
                                bFind = True
                                Exit For
                            End If
                        Next
                    End If
                    If Not bFind Then
                        '担当者追加
                        Dim cs2 As New List(Of Charge)
                        Dim c As New Charge
                        c.名前 = se.Field.担当者名.Trim
                        cs2.Add(c)
                        dataM.SaveCharges(cs2, New List(Of Charge), Nothing)
                        chs = dataM.LoadCharges()
                    End If
                    For Each chg As Charge In chs
                        If chg.名前.Trim = se.Field.担当者名.Trim Then
                            se.Field.担当者ID = chg.担当者ID
                        End If
                    Next
                End If

                '----------------------------------------------------

                '同一現場の判断

                Dim fs As List(Of Field) = dataM.LoadFields_現場No(se.Field.現場No)

                ' With no existing field of this 現場No, the entry is stored as is.
                If fs IsNot Nothing AndAlso fs.Count > 0 Then

                    If param.同一現場処理区分 = ImportEM2007DupProc.同一現場不可 Then
                        ' 同一現場不可 skips the file without any message.
                        Continue For
                    ElseIf param.同一現場処理区分 = ImportEM2007DupProc.同一現場上書き Then
                        '現場削除
                        dataM.DeleteFields(fs, Nothing)
                    ElseIf param.同一現場処理区分 = ImportEM2007DupProc.同一現場追記 Then
                        '現場と同じ場合、新しい現場として登録される
                        se.Field.現場ID = -1
                        se.Field.現場No = ""
                    ElseIf param.同一現場処理区分 = ImportEM2007DupProc.同一現場杭追記 Then
                        '現場と同じ場合、杭は追記
                        Dim fOrg As Field = fs(0)
                        ' 同一現場杭追記 swaps in the first existing field, so the charge ID set above is
                        ' replaced by the stored field's own values.
                        se.Field = fOrg
                        Dim pfs As List(Of Pile) = dataM.LoadPiles(fOrg)
                        If pfs IsNot Nothing AndAlso pfs.Count > 0 Then
                            Dim rmPrs As New List(Of PileAndResults)
                            For Each pr As PileAndResults In se.PilesAndResults
                                For Each p As Pile In pfs
                                    ' Incoming piles whose trimmed 号棟 and 杭番 both equal an
                                    ' existing pile's are dropped, so only new pile numbers are
                                    ' appended. For example, existing A-1 and A-2 with incoming
                                    ' A-2 and A-3 leaves only A-3.
                                    If pr.Pile.号棟.Trim() = p.号棟.Trim AndAlso pr.Pile.杭番.Trim() = p.杭番.Trim() Then
                                        rmPrs.Add(pr)
                                        Exit For
                                    End If
                                Next
                            Next
                            ' Removal happens after the scan because a List cannot be changed
                            ' while it is being enumerated.
                            For Each rmPr As PileAndResults In rmPrs
                                se.PilesAndResults.Remove(rmPr)
                            Next
                        End If
                    End If

                End If

                dataM.StoreToDatabase(se, AddressOf onSavingData)

            Next

            '登録後、圧縮
            If onDoing IsNot Nothing Then
                onDoing(1, 1, resm.GetMessage("ImportEM2007_DB圧縮中"), cancel)
            End If
            VirtualDatabaseServer.GetObject.CompressData()

            ' True is returned even if every file was skipped, as long as nothing threw and no
            ' cancel occurred.
            bRet = True

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bRet = False
        End Try

Label_End:

        Return bRet

    End Function

    ''' <summary>
    ''' Same shape as ImportEM2000.OnDoing but a separate delegate type.
    ''' </summary>
    Public Delegate Sub OnDoing(ByVal count As Integer, ByVal maxCount As Integer, desc As String, ByRef cancel As Boolean)


End Class
