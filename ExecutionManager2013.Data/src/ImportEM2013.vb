' Imports sites into the database from a folder of Field_* files, one file at a time. For each
' file it reads the data, makes sure the person in charge and the machine model exist in their
' master tables, and copies their IDs into the site. It then uses ImportEM2013Param.同一現場処理区分 to
' decide what to do when a site with the same number is already stored. Progress and cancellation
' go through the optional OnDoing callback, and the database is compacted after the last file.
Imports System.Windows.Forms
Imports TELVOTOR.LanriVik.Control

Public Class ImportEM2013Param
    Public 読込先 As String = ""
    ''' <summary>
    ''' Defaults to refusing a site whose number already exists.
    ''' </summary>
    Public 同一現場処理区分 As ImportEM2013DupProc = ImportEM2013DupProc.同一現場不可
End Class
Public NotInheritable Class ImportEM2013
    ''' <summary>
    ''' The callback can set cancel to True to stop the import; the flag is checked at the start of
    ''' the next file.
    ''' </summary>
    Public Delegate Sub OnDoing(count As Integer, maxCount As Integer, desc As String, ByRef cancel As Boolean)
    ''' <summary>
    ''' Passed to StoreToDatabase so that window messages are pumped while a file is being saved,
    ''' keeping the UI responsive.
    ''' </summary>
    Private Shared Sub onSavingData(count As Integer, maxCount As Integer)
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Returns True only after the loop completes and the database is compacted. It returns False
    ''' when no file matches, on cancellation, or on any exception. A message box is shown in each
    ''' of those cases except cancellation. Files that fail to read are skipped with a warning and
    ''' do not change the result.
    ''' </summary>
    Public Shared Function DoIt(param As ImportEM2013Param, Optional onDoing As OnDoing = Nothing) As Boolean
        Dim result As Boolean = False

        Dim dmed As DataMediator = DataMediator.GetObject()
        Dim resmsg As ResMessage = ResMessage.GetObject()
        Dim fcount As Integer = 0, maxfcount As Integer = 0
        Dim cancel As Boolean = False

        Try
            Dim desc As String

            ' GetFiles returns paths of files matching Field_* in that folder only; subfolders are
            ' not searched.
            Dim sourceFolders As String() = System.IO.Directory.GetFiles(param.読込先, "Field_*")
            If sourceFolders.Length = 0 Then
                ExtMessageBox.Show(resmsg.GetMessage("ImportEM2007_現場なし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return result
            End If

            fcount = 0 : maxfcount = sourceFolders.Length

            '担当者情報読込み
            Dim lstCharges As List(Of Charge)
            lstCharges = dmed.LoadCharges()

            '機種情報読込み
            Dim lstModels As List(Of Model)
            lstModels = dmed.LoadModels()

            '全フィールド
            For Each sourceCsv In sourceFolders

                Dim stdata As StoreDataEntry = Nothing

                fcount = fcount + 1

                'キャンセル時
                If cancel = True Then
                    Return result
                End If

                desc = resmsg.GetMessage("ImportEM2007_DB登録中")
                If onDoing IsNot Nothing Then onDoing(fcount, maxfcount, desc, cancel)

                '読み込み
                stdata = StoreDataEntry.FromEM2007and2013File(sourceCsv)

                ' An unreadable file is reported and skipped without stopping the rest of the
                ' import.
                If stdata Is Nothing Then
                    '読み込み異常
                    desc = String.Format(resmsg.GetMessage("ImportEM2007_ファイル異常"), sourceCsv)
                    ExtMessageBox.Show(desc, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Continue For
                End If

                '担当者名の登録
                If stdata.Field.担当者名.Trim.Length > 0 Then
                    lstCharges = dmed.LoadCharges()

                    Dim isSame As Boolean = False
                    If lstCharges IsNot Nothing Then
                        For Each charge2 In lstCharges
                            If charge2.名前.Trim = stdata.Field.担当者名.Trim Then
                                isSame = True
                                Exit For
                            End If
                        Next
                    End If
                    If isSame = False Then
                        '同一データがない＝新規に追加
                        Dim chges As New List(Of Charge)
                        Dim chgNew As New Charge
                        chgNew.名前 = stdata.Field.担当者名.Trim
                        chges.Add(chgNew)
                        dmed.SaveCharges(chges, New List(Of Charge), Nothing)
                        lstCharges = dmed.LoadCharges()
                    End If
                    For Each charge In lstCharges
                        If charge.名前.Trim = stdata.Field.担当者名.Trim Then
                            stdata.Field.担当者ID = charge.担当者ID
                        End If
                    Next
                End If

                '機種名の登録
                If stdata.Field.機種名.Trim.Length > 0 Then
                    lstModels = dmed.LoadModels()

                    Dim isSame As Boolean = False
                    If lstModels IsNot Nothing Then
                        For Each model2 In lstModels
                            If model2.機種名.Trim = stdata.Field.機種名.Trim Then
                                isSame = True
                                Exit For
                            End If
                        Next
                    End If
                    If isSame = False Then
                        '同一データがない＝新規に追加
                        Dim mdls As New List(Of Model)
                        Dim mdlNew As New Model
                        mdlNew.機種名 = stdata.Field.機種名.Trim
                        mdls.Add(mdlNew)
                        dmed.SaveModels(mdls, New List(Of Model), Nothing)
                        lstModels = dmed.LoadModels()
                    End If
                    For Each model In lstModels
                        If model.機種名.Trim = stdata.Field.機種名.Trim Then
                            stdata.Field.機種ID = model.機種ID
                        End If
                    Next
                End If

                '登録済みであるか
                Dim lstField As List(Of Field) = dmed.LoadFields_現場No(stdata.Field.現場No)

                ' A match on 現場No triggers the duplicate rule. 不可 skips the file, and 上書き deletes
                ' the stored sites before storing the new one. 追記 clears the ID and number so the
                ' data is stored as a new site. 杭追記 keeps only the piles not already present in
                ' the first matching site.
                If lstField IsNot Nothing AndAlso lstField.Count > 0 Then
                    Select Case param.同一現場処理区分
                        Case ImportEM2013DupProc.同一現場不可
                            '登録しない
                            Continue For
                        Case ImportEM2013DupProc.同一現場上書き
                            dmed.DeleteFields(lstField, Nothing)
                        Case ImportEM2013DupProc.同一現場追記
                            stdata.Field.現場ID = -1
                            stdata.Field.現場No = ""
                            '新規で登録
                        Case ImportEM2013DupProc.同一現場杭追記
                            stdata.Field = lstField(0)
                            '同一の号棟・杭番がないか
                            Dim lstPile As List(Of Pile)

                            lstPile = dmed.LoadPiles(lstField(0))
                            If lstPile IsNot Nothing AndAlso lstPile.Count > 0 Then
                                Dim lstPaR As New List(Of PileAndResults)
                                For Each paR In stdata.PilesAndResults
                                    For Each pile In lstPile
                                        If paR.Pile.号棟.Trim = pile.号棟.Trim AndAlso
                                            paR.Pile.杭番.Trim = pile.杭番.Trim Then
                                            lstPaR.Add(paR)
                                            Exit For
                                        End If
                                    Next
                                Next
                                ' Matches are gathered first and removed afterwards, because
                                ' removing from PilesAndResults while enumerating it would break
                                ' the For Each. A pile counts as present when both its trimmed 号棟
                                ' and 杭番 are equal.
                                For Each rmPaR In lstPaR
                                    stdata.PilesAndResults.Remove(rmPaR)
                                Next
                            End If
                    End Select
                End If
                dmed.StoreToDatabase(stdata, AddressOf onSavingData)
            Next
            '処理後DBファイルのサイズを縮小する
            If onDoing IsNot Nothing Then onDoing(1, 1, resmsg.GetMessage("ImportEM2007_DB圧縮中"), cancel)
            VirtualDatabaseServer.GetObject().CompressData()
            '正常終了
            result = True

        Catch ex As Exception

            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            result = False
        End Try

        Return result
    End Function
End Class
