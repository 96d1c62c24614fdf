' Reads per-pile ClassSetting rows and ExecutionResult rows from the database into objects, and
' builds insert and update statements for ExecutionResult. Each load has two layers. A
' NoConnection method runs its query on a VirtualDatabaseServer the caller has already opened. A
' wrapper obtains the server object, opens it, delegates, reports any exception in an error
' message box and closes the server in Finally. Every reader resolves column ordinals once before
' its row loop, then reads each row by ordinal, and the batch loader fills the ClassSettings of
' many PileAndResults with one query per chunk of MaxInNum pile IDs.
Imports System.Text
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control

Partial Public NotInheritable Class DataMediator

    ''' <summary>
    ''' 杭設定情報の読み込み(接続無し版)
    ''' </summary>
    ''' <param name="vds">接続済みのデータベース接続子</param>
    ''' <param name="p">読み込みを行う杭</param>
    ''' <returns>該当する杭設定データ</returns>
    Public Function LoadClassSettingNoConnection(ByVal vds As VirtualDatabaseServer, ByVal p As Pile) As List(Of ClassSetting)
        ' Stays Nothing when the query returns no rows, so callers get Nothing rather than an
        ' empty list for a pile without settings.
        Dim result As List(Of ClassSetting) = Nothing

        Dim sql As New StringBuilder
        sql.AppendLine("select ")
        sql.AppendLine("    * ")
        sql.AppendLine("from ClassSetting ")
        sql.AppendLine("where ")
        ' The pile ID goes into the statement as its ToString text, and ordering by ID keeps the
        ' returned list in row-ID order.
        sql.AppendLine("    ClassSetting.PileID = " & p.杭ID.ToString & " ")
        sql.AppendLine("order by ID ")
        ' This reader is closed near the end of the method, after both the row and the no-row
        ' paths.
        Dim dr As IDBSelectData = vds.Select(sql.ToString)
        If dr.HasRows Then
            result = New List(Of ClassSetting)
            ' Ordinals are looked up once, before any Read, and reused for every row.
            Dim i_PileID As Integer = dr.GetOrdinal("PileID")
            Dim i_ID As Integer = dr.GetOrdinal("ID")
            ' Declaring (7) gives eight elements, indexes 0 through 7, one per suffixed column;
            ' for example i_PEN_SPEED(3) holds the ordinal of PEN_SPEED3.
            Dim i_IMP_LENGTH(7) As Integer
            Dim i_IMP_TOTAL_LENGTH(7) As Integer
            Dim i_PEN_SPEED(7) As Integer
            Dim i_DRA_SPEED(7) As Integer
            Dim i_PEN_FLOW(7) As Integer
            Dim i_DRA_FLOW(7) As Integer
            Dim i_PEN_ROTATION(7) As Integer
            Dim i_DRA_ROTATION(7) As Integer
            Dim i_ADDITIVEAMOUNT(7) As Integer
            For i As Integer = 0 To 7
                i_IMP_LENGTH(i) = dr.GetOrdinal("IMP_LENGTH" & i.ToString)
                i_IMP_TOTAL_LENGTH(i) = dr.GetOrdinal("IMP_TOTAL_LENGTH" & i.ToString)
                i_PEN_SPEED(i) = dr.GetOrdinal("PEN_SPEED" & i.ToString)
                i_DRA_SPEED(i) = dr.GetOrdinal("DRA_SPEED" & i.ToString)
                i_PEN_FLOW(i) = dr.GetOrdinal("PEN_FLOW" & i.ToString)
                i_DRA_FLOW(i) = dr.GetOrdinal("DRA_FLOW" & i.ToString)
                i_PEN_ROTATION(i) = dr.GetOrdinal("PEN_ROTATION" & i.ToString)
                i_DRA_ROTATION(i) = dr.GetOrdinal("DRA_ROTATION" & i.ToString)
                i_ADDITIVEAMOUNT(i) = dr.GetOrdinal("ADDITIVEAMOUNT" & i.ToString)
            Next
            While dr.Read

                Dim cs As New ClassSetting
                ' Each setting keeps a reference to the caller's Pile object as well as the pile
                ' ID read from the row.
                cs.杭 = p
                ' Every getter is passed the property's current value as its second argument,
                ' alongside the ordinal.
                cs.杭ID = dr.GetInt64(i_PileID, cs.杭ID)
                cs.階層設定ID = dr.GetInt64(i_ID, cs.階層設定ID)

                Dim i_Col As Integer = 0
                ' Copies level i_Col of all nine column families into index i_Col of the matching
                ' array properties, so each of those arrays on ClassSetting must have at least
                ' eight elements or this loop throws.
                Do While i_Col <= 7

                    cs.改良長(i_Col) = dr.GetFloat(i_IMP_LENGTH(i_Col), cs.改良長(i_Col))
                    cs.改良長累計(i_Col) = dr.GetFloat(i_IMP_TOTAL_LENGTH(i_Col), cs.改良長累計(i_Col))
                    cs.貫入速度(i_Col) = dr.GetFloat(i_PEN_SPEED(i_Col), cs.貫入速度(i_Col))
                    cs.引抜速度(i_Col) = dr.GetFloat(i_DRA_SPEED(i_Col), cs.引抜速度(i_Col))
                    cs.貫入流量(i_Col) = dr.GetFloat(i_PEN_FLOW(i_Col), cs.貫入流量(i_Col))
                    cs.引抜流量(i_Col) = dr.GetFloat(i_DRA_FLOW(i_Col), cs.引抜流量(i_Col))
                    cs.貫入回転(i_Col) = dr.GetFloat(i_PEN_ROTATION(i_Col), cs.貫入回転(i_Col))
                    cs.引抜回転(i_Col) = dr.GetFloat(i_DRA_ROTATION(i_Col), cs.引抜回転(i_Col))
                    cs.添加量(i_Col) = dr.GetFloat(i_ADDITIVEAMOUNT(i_Col), cs.添加量(i_Col))

                    i_Col += 1
                Loop

                result.Add(cs)
            End While
        End If
        dr.Close()
        ' Collapses an empty list to Nothing, so the only outcomes are Nothing or a list with at
        ' least one entry.
        If result IsNot Nothing Then
            If result.Count = 0 Then
                result = Nothing
            End If
        End If
        Return result
    End Function
    ''' <summary>
    ''' 杭設定データの読み込み
    ''' </summary>
    ''' <param name="p">読み込みを行う杭</param>
    ''' <returns>該当する杭設定データ</returns>
    Public Function LoadClassSetting(ByVal p As Pile) As List(Of ClassSetting)
        ' Remains Nothing when the load finds no rows, and the Catch path also returns Nothing, so
        ' the return value alone does not separate an error from a pile with no settings.
        Dim result As List(Of ClassSetting) = Nothing
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            ' The connection must be open before the NoConnection method runs, because that method
            ' only issues the query on it.
            vds.Open(False)
            result = LoadClassSettingNoConnection(vds, p)
        Catch ex As Exception
            ' The exception is shown to the user here and not rethrown, so callers only see the
            ' Nothing result.
            ExtMessageBox.Show(ex.Message, Nothing, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return Nothing
        Finally
            ' Runs on both the normal path and the Catch return, so the server is closed whichever
            ' way the method leaves.
            vds.Close()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' 杭設定データの読み込み
    ''' </summary>
    ''' <param name="pars">情報の設定を行う杭プログラム設定情報</param>
    Public Sub LoadClassSettingNoConnection2(ByVal vds As VirtualDatabaseServer, ByRef pars As List(Of PileAndResults))

        ' Last index of pars; when pars is empty, max is -1, the loop body never runs and no query
        ' is issued.
        Dim max As Integer = pars.Count - 1
        ' Each pass handles one batch of up to MaxInNum piles with a single IN query.
        For row = 0 To max Step MaxInNum

            Dim wherePileIDsB As New System.Text.StringBuilder
            ' Last index of this batch. Example with 5 piles and MaxInNum 2: row 0 gives 1, row 2
            ' gives 3, and row 4 gives 4 because 4+2 is not below 5, so the batches are 0-1, 2-3
            ' and 4.
            Dim pcount As Integer = IIf((row + MaxInNum < pars.Count), (row + MaxInNum - 1), (pars.Count - 1))
            For r As Integer = row To pcount
                ' A comma goes before every ID except the first, giving text such as 11,12,13.
                If r <> row Then
                    wherePileIDsB.Append(",")
                End If
                wherePileIDsB.Append(pars(r).Pile.杭ID.ToString)
            Next

            Dim sql As New System.Text.StringBuilder
            sql.AppendLine("select ")
            sql.AppendLine("    * ")
            sql.AppendLine("from ClassSetting ")
            sql.AppendLine("where ")
            sql.AppendLine("    ClassSetting.PileID in (" & wherePileIDsB.ToString() & ") ")
            ' Ordering by PileID first keeps each pile's rows together, which the change test
            ' below relies on: if one pile's rows were split, its list would be replaced on the
            ' second run of rows and the earlier ones lost.
            sql.AppendLine("order by PileID, ID ")
            Dim dr As IDBSelectData = vds.Select(sql.ToString)
            If dr.HasRows Then
                Dim i_PileID As Integer = dr.GetOrdinal("PileID")
                Dim i_ID As Integer = dr.GetOrdinal("ID")
                Dim i_IMP_LENGTH(7) As Integer
                Dim i_IMP_TOTAL_LENGTH(7) As Integer
                Dim i_PEN_SPEED(7) As Integer
                Dim i_DRA_SPEED(7) As Integer
                Dim i_PEN_FLOW(7) As Integer
                Dim i_DRA_FLOW(7) As Integer
                Dim i_PEN_ROTATION(7) As Integer
                Dim i_DRA_ROTATION(7) As Integer
                Dim i_ADDITIVEAMOUNT(7) As Integer
                For i As Integer = 0 To 7

                    i_IMP_LENGTH(i) = dr.GetOrdinal("IMP_LENGTH" & i.ToString)
                    i_IMP_TOTAL_LENGTH(i) = dr.GetOrdinal("IMP_TOTAL_LENGTH" & i.ToString)
                    i_PEN_SPEED(i) = dr.GetOrdinal("PEN_SPEED" & i.ToString)
                    i_DRA_SPEED(i) = dr.GetOrdinal("DRA_SPEED" & i.ToString)
                    i_PEN_FLOW(i) = dr.GetOrdinal("PEN_FLOW" & i.ToString)
                    i_DRA_FLOW(i) = dr.GetOrdinal("DRA_FLOW" & i.ToString)
                    i_PEN_ROTATION(i) = dr.GetOrdinal("PEN_ROTATION" & i.ToString)
                    i_DRA_ROTATION(i) = dr.GetOrdinal("DRA_ROTATION" & i.ToString)
                    i_ADDITIVEAMOUNT(i) = dr.GetOrdinal("ADDITIVEAMOUNT" & i.ToString)
                Next

                ' -1 makes the first row always count as a pile change, so the pile lookup runs
                ' before any row is added.
                Dim beforePileID As Long = -1
                Dim p As Pile = Nothing
                Dim rs As List(Of ClassSetting) = Nothing

                While dr.Read
                    ' 長い処理なのでActiveに戻す
                    Application.DoEvents()

                    ' Read with -1 as the second argument, the same value beforePileID starts
                    ' with.
                    Dim thisPileID As Long = dr.GetInt64(i_PileID, -1)
                    ' On a change, the scan covers all of pars, not only the current batch, and
                    ' stops at the first element whose pile ID matches.
                    If beforePileID <> thisPileID Then
                        ' PileIDが変わった
                        For Each rr As PileAndResults In pars
                            If rr.Pile.杭ID = thisPileID Then
                                ' 該当の杭が見つかったので、新しい結果領域を生成する
                                rr.ClassSettings = New List(Of ClassSetting)

                                ' 該当の杭と結果領域を変数に格納する
                                p = rr.Pile
                                ' rs refers to the same list as rr.ClassSettings, so rows added
                                ' through rs appear on that element; elements whose piles return
                                ' no rows keep their previous ClassSettings unchanged.
                                rs = rr.ClassSettings
                                Exit For
                            End If
                        Next
                    End If

                    ' 読込単位の必要メモリを取得する
                    Dim cs As New ClassSetting
                    ' p is the Pile found at the last pile change and is shared by every row of
                    ' that pile.
                    cs.杭 = p
                    cs.杭ID = dr.GetInt64(i_PileID, cs.杭ID)
                    cs.階層設定ID = dr.GetInt64(i_ID, cs.階層設定ID)

                    Dim i_Col As Integer = 0
                    Do While i_Col <= 7

                        cs.改良長(i_Col) = dr.GetFloat(i_IMP_LENGTH(i_Col), cs.改良長(i_Col))
                        cs.改良長累計(i_Col) = dr.GetFloat(i_IMP_TOTAL_LENGTH(i_Col), cs.改良長累計(i_Col))
                        cs.貫入速度(i_Col) = dr.GetFloat(i_PEN_SPEED(i_Col), cs.貫入速度(i_Col))
                        cs.引抜速度(i_Col) = dr.GetFloat(i_DRA_SPEED(i_Col), cs.引抜速度(i_Col))
                        cs.貫入流量(i_Col) = dr.GetFloat(i_PEN_FLOW(i_Col), cs.貫入流量(i_Col))
                        cs.引抜流量(i_Col) = dr.GetFloat(i_DRA_FLOW(i_Col), cs.引抜流量(i_Col))
                        cs.貫入回転(i_Col) = dr.GetFloat(i_PEN_ROTATION(i_Col), cs.貫入回転(i_Col))
                        cs.引抜回転(i_Col) = dr.GetFloat(i_DRA_ROTATION(i_Col), cs.引抜回転(i_Col))
                        cs.添加量(i_Col) = dr.GetFloat(i_ADDITIVEAMOUNT(i_Col), cs.添加量(i_Col))

                        i_Col += 1
                    Loop
                    rs.Add(cs)


                    ' Updated after the row is stored, so the next row is compared against this
                    ' pile.
                    beforePileID = thisPileID
                End While

            End If
            ' Closed once per batch, after all rows of this batch's query are read and before the
            ' next batch's query runs.
            dr.Close()
        Next
    End Sub
    ''' <summary>
    ''' 杭設定データの読み込み
    ''' </summary>
    ''' <returns>読み込みに成功した場合True</returns>
    Public Function LoadClassSetting2(ByRef pars As List(Of PileAndResults)) As Boolean
        ' Becomes True only when the batch load returns without an exception.
        Dim result As Boolean = False
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            vds.Open(False)
            ' The elements of pars are changed in place through their ClassSettings; the list
            ' itself is not reassigned.
            LoadClassSettingNoConnection2(vds, pars)
            result = True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            ' Batches loaded before the exception keep their new ClassSettings even though False
            ' is returned.
            Return False
        Finally
            vds.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds one insert statement for an ExecutionResult with 26 columns, and the order of the
    ''' column list must match the order of the values appended below; ID is not among the supplied
    ''' columns.
    ''' </summary>
    Private Function createSQL_InsertExecutionResult(ByVal er As ExecutionResult) As String
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim sql As New StringBuilder
        sql.AppendLine("insert into ExecutionResult(PileID,ERDate,ERTime,DivTime,Depth,SpeedOfFeed,InstantFlow,SumFlow,Rotate,SumRotate,Torque,Press,Electric_Current,Dflg,InstantFlow_2,SumFlow_2,Rotate_2,SumRotate_2,Torque_2,Divtype,Field_Name,Sec_Time,Sec_Depth,Sec_Speed,OrgDate,OrgTime) values ( ")
        sql.Append(er.杭ID.ToString)
        sql.Append(", ")
        ' Text values are wrapped in single quotes with any quote inside doubled, so a value a'b
        ' is written as 'a''b'.
        sql.Append("'" & Replace(er.日付, "'", "''") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(er.時間, "'", "''") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(er.差分時間, "'", "''") & "'")
        sql.Append(", ")
        ' Numeric values are written with ToString and no quotes.
        sql.Append(er.深度.ToString)
        sql.Append(", ")
        sql.Append(er.フィード速度.ToString)
        sql.Append(", ")
        sql.Append(er.瞬時流量.ToString)
        sql.Append(", ")
        sql.Append(er.積算流量.ToString)
        sql.Append(", ")
        sql.Append(er.回転数.ToString)
        sql.Append(", ")
        sql.Append(er.積算回転数.ToString)
        sql.Append(", ")
        sql.Append(er.回転トルク.ToString)
        sql.Append(", ")
        sql.Append(er.圧入力.ToString)
        sql.Append(", ")
        sql.Append(er.電流.ToString)
        sql.Append(", ")
        sql.Append(er.各種フラグ.ToString)
        sql.Append(", ")
        sql.Append(er.瞬時流量2.ToString)
        sql.Append(", ")
        sql.Append(er.積算流量2.ToString)
        sql.Append(", ")
        sql.Append(er.回転数2.ToString)
        sql.Append(", ")
        sql.Append(er.積算回転数2.ToString)
        sql.Append(", ")
        sql.Append(er.回転トルク2.ToString)
        sql.Append(", ")
        sql.Append(er.種別.ToString)
        sql.Append(", ")
        sql.Append("'" & Replace(er.現場名.ToString, "'", "''") & "'")
        sql.Append(", ")
        sql.Append(er.区間施工時間.ToString)
        sql.Append(", ")
        sql.Append(er.区間施工距離.ToString)
        sql.Append(", ")
        sql.Append(er.区間施工速度.ToString)
        sql.Append(", ")
        sql.Append("'" & Replace(er.元日付.ToString, "'", "''") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(er.元時間.ToString, "'", "''") & "'")

        ' Closes the values list opened at the end of the column-list line.
        sql.Append(") ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Builds an update that rewrites the same 26 columns as the insert for the row whose ID equals
    ''' 施工データID, so that property must hold the row's database ID, as the loader sets it.
    ''' </summary>
    Private Function createSQL_UpdateExecutionResult(ByVal er As ExecutionResult) As String
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim sql As New StringBuilder
        sql.AppendLine("update ExecutionResult set ")
        ' PileID is rewritten too, so a changed 杭ID moves the row to another pile.
        sql.Append("    PileID = ")
        sql.Append(er.杭ID.ToString)
        sql.Append(", ")
        sql.Append("    ERDate = '")
        sql.Append(Replace(er.日付, "'", "''"))
        sql.Append("', ")
        sql.Append("    ERTime = '")
        sql.Append(Replace(er.時間, "'", "''"))
        sql.Append("', ")
        sql.Append("    DivTime = '")
        sql.Append(Replace(er.差分時間, "'", "''"))
        sql.Append("', ")
        sql.Append("    Depth = ")
        sql.Append(er.深度.ToString)
        sql.Append(", ")
        sql.Append("    SpeedOfFeed = ")
        sql.Append(er.フィード速度.ToString)
        sql.Append(", ")
        sql.Append("    InstantFlow = ")
        sql.Append(er.瞬時流量.ToString)
        sql.Append(", ")
        sql.Append("    SumFlow = ")
        sql.Append(er.積算流量.ToString)
        sql.Append(", ")
        sql.Append("    Rotate = ")
        sql.Append(er.回転数.ToString)
        sql.Append(", ")
        sql.Append("    SumRotate = ")
        sql.Append(er.積算回転数.ToString)
        sql.Append(", ")
        sql.Append("    Torque = ")
        sql.Append(er.回転トルク.ToString)
        sql.Append(", ")
        sql.Append("    Press = ")
        sql.Append(er.圧入力.ToString)
        sql.Append(", ")
        sql.Append("    Electric_Current = ")
        sql.Append(er.電流.ToString)
        sql.Append(", ")
        sql.Append("    Dflg = ")
        sql.Append(er.各種フラグ.ToString)
        sql.Append(", ")
        sql.Append("    InstantFlow_2 = ")
        sql.Append(er.瞬時流量2.ToString)
        sql.Append(", ")
        sql.Append("    SumFlow_2 = ")
        sql.Append(er.積算流量2.ToString)
        sql.Append(", ")
        sql.Append("    Rotate_2 = ")
        sql.Append(er.回転数2.ToString)
        sql.Append(", ")
        sql.Append("    SumRotate_2 = ")
        sql.Append(er.積算回転数2.ToString)
        sql.Append(", ")
        sql.Append("    Torque_2 = ")
        sql.Append(er.回転トルク2.ToString)
        sql.Append(", ")
        sql.Append("    Divtype = ")
        sql.Append(er.種別.ToString)
        sql.Append(", ")
        sql.Append("    Field_Name = '")
        sql.Append(Replace(er.現場名.ToString, "'", "''"))
        sql.Append("', ")
        sql.Append("    Sec_Time = ")
        sql.Append(er.区間施工時間.ToString)
        sql.Append(", ")
        sql.Append("    Sec_Depth = ")
        sql.Append(er.区間施工距離.ToString)
        sql.Append(", ")
        sql.Append("    Sec_Speed = ")
        sql.Append(er.区間施工速度.ToString)
        sql.Append(", ")
        sql.Append("    OrgDate = '")
        sql.Append(Replace(er.元日付.ToString, "'", "''"))
        sql.Append("', ")
        sql.Append("    OrgTime = '")
        sql.Append(Replace(er.元時間.ToString, "'", "''"))

        ' Closes the quoted OrgTime literal before the where clause.
        sql.Append("' ")
        sql.Append("where ")
        sql.Append("    ID = ")
        sql.Append(er.施工データID.ToString)
        Return sql.ToString
    End Function

    ''' <summary>
    ''' Unlike the ClassSetting loader, this returns an empty list rather than Nothing when the pile
    ''' has no rows.
    ''' </summary>
    Public Function LoadExecutionResultsNoConnection(ByVal vds As VirtualDatabaseServer, ByVal p As Pile) As List(Of ExecutionResult)
        Dim result As New List(Of ExecutionResult)
        Dim sql As New StringBuilder
        sql.AppendLine("select ")
        ' Each column is aliased to its own name, so the GetOrdinal calls below find it by that
        ' name.
        sql.AppendLine("    ExecutionResult.PileID      as PileID, ")
        sql.AppendLine("    ExecutionResult.ID          as ID, ")
        sql.AppendLine("    ExecutionResult.ERDate      as ERDate, ")
        sql.AppendLine("    ExecutionResult.ERTime      as ERTime, ")
        sql.AppendLine("    ExecutionResult.DivTime     as DivTime, ")
        sql.AppendLine("    ExecutionResult.Depth       as Depth, ")
        sql.AppendLine("    ExecutionResult.SpeedOfFeed as SpeedOfFeed, ")
        sql.AppendLine("    ExecutionResult.InstantFlow as InstantFlow, ")
        sql.AppendLine("    ExecutionResult.SumFlow     as SumFlow, ")
        sql.AppendLine("    ExecutionResult.Rotate      as Rotate, ")
        sql.AppendLine("    ExecutionResult.SumRotate   as SumRotate, ")
        sql.AppendLine("    ExecutionResult.Torque      as Torque, ")
        sql.AppendLine("    ExecutionResult.Press       as Press, ")
        sql.AppendLine("    ExecutionResult.Electric_Current     as Electric_Current, ")
        sql.AppendLine("    ExecutionResult.Dflg     as Dflg, ")
        sql.AppendLine("    ExecutionResult.InstantFlow_2     as InstantFlow_2, ")
        sql.AppendLine("    ExecutionResult.SumFlow_2     as SumFlow_2, ")
        sql.AppendLine("    ExecutionResult.Rotate_2     as Rotate_2, ")
        sql.AppendLine("    ExecutionResult.SumRotate_2     as SumRotate_2, ")
        sql.AppendLine("    ExecutionResult.Torque_2     as Torque_2, ")
        sql.AppendLine("    ExecutionResult.Divtype     as Divtype, ")
        sql.AppendLine("    ExecutionResult.Field_Name     as Field_Name, ")
        sql.AppendLine("    ExecutionResult.Sec_Time     as Sec_Time, ")
        sql.AppendLine("    ExecutionResult.Sec_Depth     as Sec_Depth, ")
        sql.AppendLine("    ExecutionResult.Sec_Speed     as Sec_Speed, ")
        sql.AppendLine("    ExecutionResult.OrgDate     as OrgDate, ")
        sql.AppendLine("    ExecutionResult.OrgTime     as OrgTime ")
        sql.AppendLine("from ExecutionResult ")
        sql.AppendLine("where ")
        sql.AppendLine("    ExecutionResult.PileID = " & p.杭ID.ToString & " ")
        ' Rows come back in ID order, which is the order the returned list keeps.
        sql.AppendLine("order by ExecutionResult.ID ")
        Dim dr As IDBSelectData = vds.Select(sql.ToString)
        If dr.HasRows Then

            Dim i_PileID As Integer = dr.GetOrdinal("PileID")
            Dim i_ID As Integer = dr.GetOrdinal("ID")
            Dim i_ERDate As Integer = dr.GetOrdinal("ERDate")
            Dim i_ERTime As Integer = dr.GetOrdinal("ERTime")
            Dim i_DivTime As Integer = dr.GetOrdinal("DivTime")
            Dim i_Depth As Integer = dr.GetOrdinal("Depth")
            Dim i_SpeedOfFeed As Integer = dr.GetOrdinal("SpeedOfFeed")
            Dim i_InstantFlow As Integer = dr.GetOrdinal("InstantFlow")
            Dim i_SumFlow As Integer = dr.GetOrdinal("SumFlow")
            Dim i_Rotate As Integer = dr.GetOrdinal("Rotate")
            Dim i_SumRotate As Integer = dr.GetOrdinal("SumRotate")
            Dim i_Torque As Integer = dr.GetOrdinal("Torque")
            Dim i_Press As Integer = dr.GetOrdinal("Press")
            Dim i_Electric_Current As Integer = dr.GetOrdinal("Electric_Current")
            Dim i_Dflg As Integer = dr.GetOrdinal("Dflg")
            Dim i_InstantFlow_2 As Integer = dr.GetOrdinal("InstantFlow_2")
            Dim i_SumFlow_2 As Integer = dr.GetOrdinal("SumFlow_2")
            Dim i_Rotate_2 As Integer = dr.GetOrdinal("Rotate_2")
            Dim i_SumRotate_2 As Integer = dr.GetOrdinal("SumRotate_2")
            Dim i_Torque_2 As Integer = dr.GetOrdinal("Torque_2")
            Dim i_Divtype As Integer = dr.GetOrdinal("Divtype")
            Dim i_Field_Name As Integer = dr.GetOrdinal("Field_Name")
            Dim i_Sec_Time As Integer = dr.GetOrdinal("Sec_Time")
            Dim i_Sec_Depth As Integer = dr.GetOrdinal("Sec_Depth")
            Dim i_Sec_Speed As Integer = dr.GetOrdinal("Sec_Speed")
            Dim i_OrgDate As Integer = dr.GetOrdinal("OrgDate")
            Dim i_OrgTime As Integer = dr.GetOrdinal("OrgTime")


            While dr.Read
                Dim er As New ExecutionResult
                er.杭 = p
                er.杭ID = dr.GetInt64(i_PileID, er.杭ID)
                er.施工データID = dr.GetInt64(i_ID, er.施工データID)
                ' Date, time and difference-time strings are trimmed after reading, while
                ' Field_Name, OrgDate and OrgTime are stored untrimmed.
                er.日付 = dr.GetString(i_ERDate, er.日付).Trim()
                er.時間 = dr.GetString(i_ERTime, er.時間).Trim()
                er.差分時間 = dr.GetString(i_DivTime, er.差分時間).Trim()
                er.深度 = dr.GetFloat(i_Depth, er.深度)
                er.フィード速度 = dr.GetFloat(i_SpeedOfFeed, er.フィード速度)
                er.瞬時流量 = dr.GetFloat(i_InstantFlow, er.瞬時流量)
                er.積算流量 = dr.GetFloat(i_SumFlow, er.積算流量)
                er.回転数 = dr.GetFloat(i_Rotate, er.回転数)
                er.積算回転数 = dr.GetFloat(i_SumRotate, er.積算回転数)
                er.回転トルク = dr.GetFloat(i_Torque, er.回転トルク)
                er.圧入力 = dr.GetFloat(i_Press, er.圧入力)
                er.電流 = dr.GetFloat(i_Electric_Current, er.電流)
                ' Dflg is read as a float and converted with CInt, which rounds to the nearest
                ' integer and sends halves to the even one, so 2.5 becomes 2 and 3.5 becomes 4.
                er.各種フラグ = CInt(dr.GetFloat(i_Dflg, er.各種フラグ))
                er.瞬時流量2 = dr.GetFloat(i_InstantFlow_2, er.瞬時流量2)
                er.積算流量2 = dr.GetFloat(i_SumFlow_2, er.積算流量2)
                er.回転数2 = dr.GetFloat(i_Rotate_2, er.回転数2)
                er.積算回転数2 = dr.GetFloat(i_SumRotate_2, er.積算回転数2)
                er.回転トルク2 = dr.GetFloat(i_Torque_2, er.回転トルク2)
                ' Divtype is read as a 64-bit integer, unlike the measurement columns, which are
                ' read as floats.
                er.種別 = dr.GetInt64(i_Divtype, er.種別)
                er.現場名 = dr.GetString(i_Field_Name, er.現場名)
                er.区間施工時間 = dr.GetFloat(i_Sec_Time, er.区間施工時間)
                er.区間施工距離 = dr.GetFloat(i_Sec_Depth, er.区間施工距離)
                er.区間施工速度 = dr.GetFloat(i_Sec_Speed, er.区間施工速度)
                er.元日付 = dr.GetString(i_OrgDate, er.元日付)
                er.元時間 = dr.GetString(i_OrgTime, er.元時間)
                result.Add(er)
            End While
        End If
        ' Closed on both the row and the no-row paths before returning.
        dr.Close()
        Return result
    End Function

    ''' <summary>
    ''' 施工結果データ群の読み込み
    ''' </summary>
    ''' <param name="p">読み込みを行う杭</param>
    ''' <returns>該当する施工結果データの一覧</returns>
    Public Function LoadExecutionResults(ByVal p As Pile) As List(Of ExecutionResult)
        ' Nothing comes back only when an exception is caught, since a pile with no rows yields an
        ' empty list from the NoConnection method.
        Dim result As List(Of ExecutionResult) = Nothing
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            vds.Open(False)
            result = LoadExecutionResultsNoConnection(vds, p)
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return Nothing
        Finally
            ' Closes the server after both the normal and the error paths.
            vds.Close()
        End Try
        Return result
    End Function

End Class
