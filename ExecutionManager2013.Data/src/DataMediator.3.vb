' Loads pile execution results and reads and writes field records, using the shared
' VirtualDatabaseServer object that GetObject returns and SQL built as text. Public entry points
' open the connection, run their statements and close it in Finally; on an exception they show the
' message in an ExtMessageBox and return a failure value. LoadExecutionResultsNoConnection2,
' getNextFieldNoCore and LoadFields with newConnection False expect the caller to have opened the
' connection already. The field queries build a where fragment and pass it to LoadFields. The
' delete methods run all their statements in one transaction and report progress through an
' optional OnSavingData callback.
Imports System.Text
Imports System.Windows.Forms
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Common

Partial Public NotInheritable Class DataMediator

#Region "ExecutionResult"

    ''' <summary>
    ''' 杭と施工結果を読込
    ''' </summary>
    ''' <param name="vds"></param>
    ''' <param name="pars"></param>
    ''' <remarks></remarks>
    Public Sub LoadExecutionResultsNoConnection2(vds As VirtualDatabaseServer, ByRef pars As List(Of PileAndResults))

        ' fullrates is the last index of pars. With an empty list it is -1, so the loop body never
        ' runs and no query is sent.
        Dim fullrates As Integer = pars.Count - 1
        ' Pile IDs are sent in batches of MaxInNum so each query's in-list stays bounded. With 5
        ' entries and MaxInNum 2, j1 takes the values 0, 2 and 4.
        For j1 As Integer = 0 To fullrates Step MaxInNum

            Dim idList As New StringBuilder()
            ' This is the last index of the current batch: the batch end when a full batch
            ' remains, otherwise the final index. With 5 entries and MaxInNum 2, j1=0 gives 1,
            ' j1=2 gives 3, and j1=4 gives 4 because 6 is not below 5.
            Dim maxCnt2 As Integer = CInt(IIf((j1 + MaxInNum) < pars.Count, j1 + MaxInNum - 1, pars.Count - 1))
            For j2 As Integer = j1 To maxCnt2
                ' A comma goes before every ID except the first in the batch, so the list reads
                ' like "11,12" with no leading or trailing comma.
                If j2 <> j1 Then
                    idList.Append(",")
                End If
                ' Pile IDs are numeric, so they are appended without quotes.
                idList.Append(pars(j2).Pile.杭ID.ToString)
            Next

            Dim strSQL2 As New StringBuilder()
            strSQL2.AppendLine("select ")
            strSQL2.AppendLine("    ExecutionResult.PileID      as PileID, ")
            strSQL2.AppendLine("    ExecutionResult.ID          as ID, ")
            strSQL2.AppendLine("    ExecutionResult.ERDate      as ERDate, ")
            strSQL2.AppendLine("    ExecutionResult.ERTime      as ERTime, ")
            strSQL2.AppendLine("    ExecutionResult.DivTime     as DivTime, ")
            strSQL2.AppendLine("    ExecutionResult.Depth       as Depth, ")
            strSQL2.AppendLine("    ExecutionResult.SpeedOfFeed as SpeedOfFeed, ")
            strSQL2.AppendLine("    ExecutionResult.InstantFlow as InstantFlow, ")
            strSQL2.AppendLine("    ExecutionResult.SumFlow     as SumFlow, ")
            strSQL2.AppendLine("    ExecutionResult.Rotate      as Rotate, ")
            strSQL2.AppendLine("    ExecutionResult.SumRotate   as SumRotate, ")
            strSQL2.AppendLine("    ExecutionResult.Torque      as Torque, ")
            strSQL2.AppendLine("    ExecutionResult.Press       as Press, ")
            strSQL2.AppendLine("    ExecutionResult.Electric_Current     as Electric_Current, ")
            strSQL2.AppendLine("    ExecutionResult.Dflg     as Dflg, ")
            strSQL2.AppendLine("    ExecutionResult.InstantFlow_2     as InstantFlow_2, ")
            strSQL2.AppendLine("    ExecutionResult.SumFlow_2     as SumFlow_2, ")
            strSQL2.AppendLine("    ExecutionResult.Rotate_2     as Rotate_2, ")
            strSQL2.AppendLine("    ExecutionResult.SumRotate_2     as SumRotate_2, ")
            strSQL2.AppendLine("    ExecutionResult.Torque_2     as Torque_2, ")
            strSQL2.AppendLine("    ExecutionResult.Divtype     as Divtype, ")
            strSQL2.AppendLine("    ExecutionResult.Field_Name     as Field_Name, ")
            strSQL2.AppendLine("    ExecutionResult.Sec_Time     as Sec_Time, ")
            strSQL2.AppendLine("    ExecutionResult.Sec_Depth     as Sec_Depth, ")
            strSQL2.AppendLine("    ExecutionResult.Sec_Speed     as Sec_Speed, ")
            strSQL2.AppendLine("    ExecutionResult.OrgDate     as OrgDate, ")
            strSQL2.AppendLine("    ExecutionResult.OrgTime     as OrgTime ")
            strSQL2.AppendLine("from ExecutionResult ")
            strSQL2.AppendLine("where ")
            ' Limits the rows to the piles of the current batch.
            strSQL2.AppendLine("    ExecutionResult.PileID in (" & idList.ToString & ") ")
            ' Ordering by PileID keeps each pile's rows together, and the grouping loop below
            ' depends on that. Ordering by ID keeps each pile's list in ID order.
            strSQL2.AppendLine("order by ExecutionResult.PileID, ExecutionResult.ID ")

            ' One reader is opened per batch and closed at the end of that batch's iteration,
            ' before the next batch query runs.
            Dim sdr2 As IDBSelectData = vds.Select(strSQL2.ToString)
            If sdr2.HasRows Then
                ' Column ordinals are looked up once per batch and reused for every row.
                Dim ドメインID_PileID As Integer = sdr2.GetOrdinal("PileID")
                Dim ドメインID_ID As Integer = sdr2.GetOrdinal("ID")
                Dim ドメインID_ERDate As Integer = sdr2.GetOrdinal("ERDate")
                Dim ドメインID_ERTime As Integer = sdr2.GetOrdinal("ERTime")
                Dim ドメインID_DivTime As Integer = sdr2.GetOrdinal("DivTime")
                Dim ドメインID_Depth As Integer = sdr2.GetOrdinal("Depth")
                Dim ドメインID_SpeedOfFeed As Integer = sdr2.GetOrdinal("SpeedOfFeed")
                Dim ドメインID_InstantFlow As Integer = sdr2.GetOrdinal("InstantFlow")
                Dim ドメインID_SumFlow As Integer = sdr2.GetOrdinal("SumFlow")
                Dim ドメインID_Rotate As Integer = sdr2.GetOrdinal("Rotate")
                Dim ドメインID_SumRotate As Integer = sdr2.GetOrdinal("SumRotate")
                Dim ドメインID_Torque As Integer = sdr2.GetOrdinal("Torque")
                Dim ドメインID_Press As Integer = sdr2.GetOrdinal("Press")
                Dim ドメインID_Electric_Current As Integer = sdr2.GetOrdinal("Electric_Current")
                Dim ドメインID_Dflg As Integer = sdr2.GetOrdinal("Dflg")
                Dim ドメインID_InstantFlow_2 As Integer = sdr2.GetOrdinal("InstantFlow_2")
                Dim ドメインID_SumFlow_2 As Integer = sdr2.GetOrdinal("SumFlow_2")
                Dim ドメインID_Rotate_2 As Integer = sdr2.GetOrdinal("Rotate_2")
                Dim ドメインID_SumRotate_2 As Integer = sdr2.GetOrdinal("SumRotate_2")
                Dim ドメインID_Torque_2 As Integer = sdr2.GetOrdinal("Torque_2")
                Dim ドメインID_Divtype As Integer = sdr2.GetOrdinal("Divtype")
                Dim ドメインID_Field_Name As Integer = sdr2.GetOrdinal("Field_Name")
                Dim ドメインID_Sec_Time As Integer = sdr2.GetOrdinal("Sec_Time")
                Dim ドメインID_Sec_Depth As Integer = sdr2.GetOrdinal("Sec_Depth")
                Dim ドメインID_Sec_Speed As Integer = sdr2.GetOrdinal("Sec_Speed")
                Dim ドメインID_OrgDate As Integer = sdr2.GetOrdinal("OrgDate")
                Dim ドメインID_OrgTime As Integer = sdr2.GetOrdinal("OrgTime")

                ' curPileID starts at -1 so the first row goes through the lookup. lastPile and
                ' lastList then carry over between rows of the same pile.
                Dim curPileID As Long = -1
                Dim lastPile As Pile = Nothing
                Dim lastList As List(Of ExecutionResult) = Nothing
                While sdr2.Read
                    ' Processes the Windows message queue on every row so the UI keeps responding
                    ' during a long read. This also means other UI event handlers can run while
                    ' the load is in progress.
                    Application.DoEvents()

                    Dim readPileID As Long = sdr2.GetInt64(ドメインID_PileID, -1)
                    ' The search through pars runs only when the PileID changes from the previous
                    ' row, not on every row.
                    If curPileID <> readPileID Then
                        For Each val2 As PileAndResults In pars
                            If val2.Pile.杭ID = readPileID Then
                                ' The pile's list is replaced with a fresh one, so these rows
                                ' replace any results loaded earlier. A pile with no rows in the
                                ' result keeps whatever ExecutionResults it already had. Because
                                ' of Exit For, only the first entry with a matching ID receives
                                ' the list.
                                val2.ExecutionResults = New List(Of ExecutionResult)
                                lastPile = val2.Pile
                                lastList = val2.ExecutionResults
                                Exit For
                            End If
                        Next
                    End If
                    ' Every getter below receives the new object's current property value as its
                    ' second argument.
                    Dim val As New ExecutionResult()
                    ' Each result keeps a reference to the pile whose list it is added to.
                    val.杭 = lastPile
                    val.杭ID = sdr2.GetInt64(ドメインID_PileID, val.杭ID)
                    val.施工データID = sdr2.GetInt64(ドメインID_ID, val.施工データID)
                    ' ERDate, ERTime and DivTime are trimmed. Field_Name, OrgDate and OrgTime are
                    ' stored as read.
                    val.日付 = sdr2.GetString(ドメインID_ERDate, val.日付).Trim
                    val.時間 = sdr2.GetString(ドメインID_ERTime, val.時間).Trim
                    val.差分時間 = sdr2.GetString(ドメインID_DivTime, val.差分時間).Trim
                    val.深度 = sdr2.GetFloat(ドメインID_Depth, val.深度)
                    val.フィード速度 = sdr2.GetFloat(ドメインID_SpeedOfFeed, val.フィード速度)
                    val.瞬時流量 = sdr2.GetFloat(ドメインID_InstantFlow, val.瞬時流量)
                    val.積算流量 = sdr2.GetFloat(ドメインID_SumFlow, val.積算流量)
                    val.回転数 = sdr2.GetFloat(ドメインID_Rotate, val.回転数)
                    val.積算回転数 = sdr2.GetFloat(ドメインID_SumRotate, val.積算回転数)
                    val.回転トルク = sdr2.GetFloat(ドメインID_Torque, val.回転トルク)
                    val.圧入力 = sdr2.GetFloat(ドメインID_Press, val.圧入力)
                    val.電流 = sdr2.GetFloat(ドメインID_Electric_Current, val.電流)
                    ' Dflg is read as a floating value and converted with CInt, which rounds to
                    ' the nearest integer with ties to even, so 2.5 becomes 2.
                    val.各種フラグ = CInt(sdr2.GetFloat(ドメインID_Dflg, val.各種フラグ))
                    val.瞬時流量2 = sdr2.GetFloat(ドメインID_InstantFlow_2, val.瞬時流量2)
                    val.積算流量2 = sdr2.GetFloat(ドメインID_SumFlow_2, val.積算流量2)
                    val.回転数2 = sdr2.GetFloat(ドメインID_Rotate_2, val.回転数2)
                    val.積算回転数2 = sdr2.GetFloat(ドメインID_SumRotate_2, val.積算回転数2)
                    val.回転トルク2 = sdr2.GetFloat(ドメインID_Torque_2, val.回転トルク2)
                    ' Divtype is read as a 64-bit value and narrowed with CInt, which throws
                    ' OverflowException for values outside the Int32 range.
                    val.種別 = CInt(sdr2.GetInt64(ドメインID_Divtype, val.種別))
                    val.現場名 = sdr2.GetString(ドメインID_Field_Name, val.現場名)
                    val.区間施工時間 = sdr2.GetFloat(ドメインID_Sec_Time, val.区間施工時間)
                    val.区間施工距離 = sdr2.GetFloat(ドメインID_Sec_Depth, val.区間施工距離)
                    val.区間施工速度 = sdr2.GetFloat(ドメインID_Sec_Speed, val.区間施工速度)
                    val.元日付 = sdr2.GetString(ドメインID_OrgDate, val.元日付)
                    val.元時間 = sdr2.GetString(ドメインID_OrgTime, val.元時間)
                    ' Results are appended in query order, which is ascending ID within each pile.
                    lastList.Add(val)
                    ' The ID is recorded after the row is added, so the next row of the same pile
                    ' skips the lookup.
                    curPileID = readPileID
                End While
            End If
            sdr2.Close()
        Next
    End Sub

    ''' <summary>
    ''' 杭に関係する施工結果をロード
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadExecutionResults2(ByRef pars As List(Of PileAndResults)) As Boolean
        Dim result As Boolean = False

        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            ' Opens the connection that LoadExecutionResultsNoConnection2 expects to be open.
            ' Finally closes it on both paths, including after the Return False in Catch.
            vds.Open(False)

            LoadExecutionResultsNoConnection2(vds, pars)
            result = True

        Catch ex As Exception
            ' On failure the method returns False. pars may already hold results for batches that
            ' finished before the exception.
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            vds.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' 施工結果を削除する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteExecutionResults(ers As List(Of ExecutionResult), Optional onSavingData As OnSavingData = Nothing) As Boolean
        Dim result As Boolean = False

        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim count As Integer = 0        ' 現在カウント
        ' maxCount is the total passed to the progress callback alongside the running count.
        Dim maxCount As Integer = ers.Count   ' 最大カウント

        Try
            vds.Open(False)
            ' All deletes share one transaction. Commit is reached only when every delete
            ' succeeds; an exception skips it and the method returns False.
            vds.Begin()

            For Each val As ExecutionResult In ers

                Dim exeSQL As String = ""

                ' 進捗イベント発生
                count += 1
                ' count is incremented before the callback, so the callback sees 1 through
                ' maxCount. For 3 results the calls are (1,3), (2,3), (3,3).
                If onSavingData IsNot Nothing Then
                    onSavingData(count, maxCount)
                End If

                ' Rows are deleted by 施工データID, one statement per result. A repeated entry runs a
                ' second delete that matches no row.
                exeSQL = "delete from ExecutionResult where ID = " & val.施工データID.ToString
                vds.Exec(exeSQL)

            Next

            ' An empty list still begins and commits a transaction, and the method returns True.
            vds.Commit()
            result = True

        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            vds.Close()

        End Try

        Return result
    End Function

#End Region

#Region "Field"

    ''' <summary>
    ''' 現場を追加するSQLを生成
    ''' </summary>
    ''' <param name="f"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function createSQL_InsertField(f As Field) As String
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim exeSQL As New System.Text.StringBuilder
        ' The value list must follow this column order. ID is not supplied here; the update SQL
        ' uses 現場ID as its key.
        exeSQL.AppendLine("insert into Field(FieldNo,FieldName,Address,StartDate,EndDate,ChargeID,SM_CEMREL,SM_COMPRAD,FieldNote,LastSaveType,WingNum,PlanNumber,ModelID) values ( ")
        ' Text columns are passed through EscapeStr and wrapped in single quotes. Numeric columns
        ' below are written with ToString and are not quoted.
        exeSQL.AppendLine("'" & vds.EscapeStr(f.現場No) & "', ")                        ' 現場No
        exeSQL.AppendLine("'" & vds.EscapeStr(f.現場名) & "', ")                        ' 現場名
        exeSQL.AppendLine("'" & vds.EscapeStr(f.住所) & "', ")                          ' 住所
        exeSQL.AppendLine("'" & vds.EscapeStr(f.施工開始日) & "', ")                    ' 施工開始日
        exeSQL.AppendLine("'" & vds.EscapeStr(f.施工終了日) & "', ")                    ' 施工終了日
        exeSQL.AppendLine(f.担当者ID.ToString & ", ")                                   ' 担当者ID
        exeSQL.AppendLine(f.セメント比重.ToString & ", ")                               ' セメント比重
        exeSQL.AppendLine(f.配合比.ToString & ", ")                                     ' 配合比
        exeSQL.AppendLine("'" & vds.EscapeStr(f.備考) & "', ")                          ' 備考
        ' The enum is stored as its integer value; LoadFields turns it back into
        ' Field_LastSaveType with CType.
        exeSQL.AppendLine(CInt(f.最終保存区分).ToString & ", ")                         ' 最終保存区分
        exeSQL.AppendLine(f.羽根枚数.ToString & ", ")                                   ' 羽根枚数
        exeSQL.AppendLine(f.計画本数.ToString & ", ")                                   ' 計画本数
        exeSQL.AppendLine(f.機種ID.ToString & ") ")                                     ' 機種ID
        Return exeSQL.ToString
    End Function

    ''' <summary>
    ''' 現場更新SQLを生成
    ''' </summary>
    ''' <param name="f"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function createSQL_UpdateField(f As Field) As String
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim exeSQL As New System.Text.StringBuilder
        ' Rewrites every editable column from f in the row matched by 現場ID. The ID column itself
        ' is never changed.
        exeSQL.AppendLine("update Field set ")
        exeSQL.AppendLine("    FieldNo = '" & vds.EscapeStr(f.現場No) & "', ")
        exeSQL.AppendLine("    FieldName = '" & vds.EscapeStr(f.現場名) & "', ")
        exeSQL.AppendLine("    Address = '" & vds.EscapeStr(f.住所) & "', ")
        exeSQL.AppendLine("    StartDate = '" & vds.EscapeStr(f.施工開始日) & "', ")
        exeSQL.AppendLine("    EndDate = '" & vds.EscapeStr(f.施工終了日) & "', ")
        exeSQL.AppendLine("    ChargeID = " & f.担当者ID.ToString & ", ")
        exeSQL.AppendLine("    SM_CEMREL = " & f.セメント比重.ToString & ", ")
        exeSQL.AppendLine("    SM_COMPRAD = " & f.配合比.ToString & ", ")
        exeSQL.AppendLine("    FieldNote = '" & vds.EscapeStr(f.備考) & "', ")
        exeSQL.AppendLine("    LastSaveType = " & CInt(f.最終保存区分).ToString & ", ")
        exeSQL.AppendLine("    WingNum = " & f.羽根枚数.ToString & ", ")
        exeSQL.AppendLine("    PlanNumber = " & f.計画本数.ToString & ", ")
        exeSQL.AppendLine("    ModelID = " & f.機種ID.ToString & " ")
        exeSQL.AppendLine("where ")
        exeSQL.AppendLine("    ID = " & f.現場ID.ToString)
        Return exeSQL.ToString
    End Function

    ''' <summary>
    ''' 現場更新SQLを生成（現場No更新のみ）
    ''' </summary>
    ''' <param name="現場ID"></param>
    ''' <param name="現場No"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function createSQL_UpdateField_No(現場ID As Integer, 現場No As String) As String
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim exeSQL As New System.Text.StringBuilder
        exeSQL.AppendLine("update Field set ")
        ' Changes only FieldNo and leaves every other column as it is.
        exeSQL.AppendLine("    FieldNo = '" & vds.EscapeStr(現場No) & "' ")
        exeSQL.AppendLine("where ")
        exeSQL.AppendLine("    ID = " & 現場ID.ToString)
        Return exeSQL.ToString
    End Function

    ''' <summary>
    ''' 次の現場Noを生成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getNextFieldNoCore(vds As VirtualDatabaseServer) As String
        ' Stays "1" when the query returns no row.
        Dim result As String = 1.ToString
        Dim strSQL As String = ""
        ' FieldNo is stored as text. Casting it to INTEGER makes max numeric, so between "9" and
        ' "12" the maximum is 12 (a text comparison would pick "9"), and the result is "13".
        strSQL = "select max(cast(FieldNo as INTEGER)) as CurrFieldNo from Field"

        Dim sdr As IDBSelectData = vds.Select(strSQL)
        If sdr.HasRows Then

            Dim FTJ_CurrFieldNoFromVds As Integer = sdr.GetOrdinal("CurrFieldNo")

            ' The aggregate query yields at most one row, and only that row is read.
            sdr.Read()
            ' 0 is passed as the getter's second argument. When the getter returns it, the next
            ' number is "1".
            Dim dbValue0 As Integer = sdr.GetInt32(FTJ_CurrFieldNoFromVds, 0)
            ' Always one above the current highest number, so numbers freed by deletion are reused
            ' only if they were the highest.
            Dim nextValue As Integer = dbValue0 + 1
            result = nextValue.ToString
        End If
        sdr.Close()
        Return result
    End Function

    ''' <summary>
    ''' 次の現場Noを生成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNextFieldNo() As String
        Dim result As String = 1.ToString

        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            vds.Open(False)
            result = getNextFieldNoCore(vds)
        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On failure the result is Nothing rather than "1", so callers must check for Nothing
            ' before using it as a field number.
            Return Nothing
        Finally
            vds.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds a where fragment only from arguments that differ from their defaults: -1 for the ID
    ''' and a blank or whitespace-only string for the text filters. Conditions are joined with " and
    ''' ", so 現場名 "A" with 住所 "B" produces a FieldName like '%A%' and Address like '%B%' filter.
    ''' With no arguments the fragment is empty, and LoadFields returns every field.
    ''' </summary>
    Public Function LoadFields_AnyPattern(Optional ByVal 現場ID As Integer = -1, _
                                          Optional ByVal 現場No As String = "", _
                                          Optional ByVal 現場名 As String = "", _
                                          Optional ByVal 住所 As String = "", _
                                          Optional ByVal 施工開始日 As String = "", _
                                          Optional ByVal 施工終了日 As String = "", _
                                          Optional ByVal 担当者名 As String = "", _
                                          Optional ByVal 機種名 As String = "", _
                                          Optional ByVal 備考 As String = "") As List(Of Field)
        Dim sqlWhere As New System.Text.StringBuilder

        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        If 現場ID <> -1 Then
            ' The separator is added only once the builder already holds a condition, so the first
            ' condition has no leading " and ".
            If sqlWhere.Length > 0 Then
                sqlWhere.Append(" and ")
            End If
            sqlWhere.AppendLine("Field.ID = " & 現場ID.ToString)
        End If

        If 現場No.Trim.Length > 0 Then
            If sqlWhere.Length > 0 Then
                sqlWhere.Append(" and ")
            End If
            ' Both sides are cast to int, so an input of "007" matches a FieldNo of "7".
            sqlWhere.AppendLine("cast(Field.FieldNo as int) = cast('" & vds.EscapeStr(現場No.Trim) & "' as int)")
        End If

        If 現場名.Trim.Length > 0 Then
            If sqlWhere.Length > 0 Then
                sqlWhere.Append(" and ")
            End If
            ' The % wildcards on both sides make this a substring match on the trimmed input.
            sqlWhere.AppendLine("Field.FieldName like '%" & vds.EscapeStr(現場名.Trim) & "%'")
        End If

        If 住所.Trim.Length > 0 Then
            If sqlWhere.Length > 0 Then
                sqlWhere.Append(" and ")
            End If
            sqlWhere.AppendLine("Field.Address like '%" & vds.EscapeStr(住所.Trim) & "%'")
        End If

        If 施工開始日.Trim.Length > 0 Then
            If sqlWhere.Length > 0 Then
                sqlWhere.Append(" and ")
            End If
            ' Dates are compared as text: the start date must be on or after the input and the end
            ' date on or before it, following the character order of the stored strings.
            sqlWhere.AppendLine("Field.StartDate >= '" & vds.EscapeStr(施工開始日.Trim) & "'")
        End If

        If 施工終了日.Trim.Length > 0 Then
            If sqlWhere.Length > 0 Then
                sqlWhere.Append(" and ")
            End If
            sqlWhere.AppendLine("Field.EndDate <= '" & vds.EscapeStr(施工終了日.Trim) & "'")
        End If

        If 担当者名.Trim.Length > 0 Then
            If sqlWhere.Length > 0 Then
                sqlWhere.Append(" and ")
            End If
            ' Charge and Model refer to the tables joined in LoadFields, so this fragment only
            ' works inside that query.
            sqlWhere.AppendLine("Charge.ChargeName like '%" & vds.EscapeStr(担当者名.Trim) & "%'")
        End If

        If 機種名.Trim.Length > 0 Then
            If sqlWhere.Length > 0 Then
                sqlWhere.Append(" and ")
            End If
            sqlWhere.AppendLine("Model.ModelName like '%" & vds.EscapeStr(機種名.Trim) & "%'")
        End If

        If 備考.Trim.Length > 0 Then
            If sqlWhere.Length > 0 Then
                sqlWhere.Append(" and ")
            End If
            sqlWhere.AppendLine("Field.FieldNote like '%" & vds.EscapeStr(備考.Trim) & "%'")
        End If

        ' Runs with its own connection.
        Return LoadFields(sqlWhere:=sqlWhere.ToString, newConnection:=True)
    End Function

    ''' <summary>
    ''' 条件で取得
    ''' </summary>
    ''' <param name="現場No開始"></param>
    ''' <param name="現場No終了"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadFields_現場No範囲(現場No開始 As String, 現場No終了 As String) As List(Of Field)
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim strSQLおよびEXE As New System.Text.StringBuilder
        If strSQLおよびEXE.Length > 0 Then
            strSQLおよびEXE.Append(" and ")
        End If
        ' Both bounds are inclusive and compared as integers. "5" to "10" returns fields 5 through
        ' 10, including "10", which a text comparison would place before "5".
        strSQLおよびEXE.AppendLine("cast(Field.FieldNo as int) >= cast('" & vds.EscapeStr(現場No開始.Trim) & "' as int)")

        ' セパレータ出力
        If strSQLおよびEXE.Length > 0 Then
            ' The builder already holds the first condition at this point, so the separator is
            ' always appended.
            strSQLおよびEXE.Append(" and ")
        End If
        strSQLおよびEXE.AppendLine("cast(Field.FieldNo as int) <= cast('" & vds.EscapeStr(現場No終了.Trim) & "' as int)")
        Return LoadFields(strSQLおよびEXE.ToString, True)
    End Function

    ''' <summary>
    ''' 条件で取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadFields_現場ID(現場ID As Integer, newConnection As Boolean) As List(Of Field)
        Dim strSQLおよびEXE As String = ""
        ' newConnection is passed through; False lets a caller that already has the connection
        ' open reuse it.
        strSQLおよびEXE = "Field.ID = " & 現場ID.ToString & " "
        Return LoadFields(strSQLおよびEXE, newConnection)
    End Function

    ''' <summary>
    ''' 条件で取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadFields_現場No(現場No As String) As List(Of Field)
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim strSQLおよびEXE As String = ""
        ' The number is matched after casting both sides to int, as in LoadFields_AnyPattern.
        strSQLおよびEXE = "cast(Field.FieldNo as int) = cast('" & vds.EscapeStr(現場No.Trim) & "' as int) "
        Return LoadFields(strSQLおよびEXE, True)
    End Function

    ''' <summary>
    ''' 現場全てをロード
    ''' </summary>
    ''' <param name="sqlWhere"></param>
    ''' <param name="newConnection"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadFields(Optional ByVal sqlWhere As String = "", Optional ByVal newConnection As Boolean = True) As List(Of Field)
        ' Returns an empty list when no row matches and Nothing on error, so callers can tell a
        ' failed load from an empty one.
        Dim result As New List(Of Field)

        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            ' When newConnection is False the caller must have opened vds and must close it; this
            ' method then neither opens nor closes it.
            If newConnection Then vds.Open(False)

            Dim exeSQL As New System.Text.StringBuilder()
            exeSQL.AppendLine("select ")
            exeSQL.AppendLine("    Field.ID   as ID, ")
            exeSQL.AppendLine("    Field.FieldNo     as FieldNo, ")
            exeSQL.AppendLine("    Field.FieldName   as FieldName, ")
            exeSQL.AppendLine("    Field.Address     as Address, ")
            exeSQL.AppendLine("    Field.StartDate   as StartDate, ")
            exeSQL.AppendLine("    Field.EndDate     as EndDate, ")
            exeSQL.AppendLine("    Charge.ID         as ChargeID, ")
            exeSQL.AppendLine("    Charge.ChargeName as ChargeName, ")
            exeSQL.AppendLine("    Field.SM_CEMREL   as SM_CEMREL, ")
            exeSQL.AppendLine("    Field.SM_COMPRAD  as SM_COMPRAD, ")
            exeSQL.AppendLine("    Field.FieldNote   as FieldNote, ")
            exeSQL.AppendLine("    Field.LastSaveType as LastSaveType, ")
            exeSQL.AppendLine("    Field.WingNum      as WingNum, ")
            exeSQL.AppendLine("    Field.PlanNumber      as PlanNumber, ")
            exeSQL.AppendLine("    Model.ID         as ModelID, ")
            exeSQL.AppendLine("    Model.ModelName as ModelName ")
            ' The left outer joins keep fields whose ChargeID or ModelID has no matching row. In
            ' that case the Charge and Model columns come back without values for those fields.
            exeSQL.AppendLine("from Field left outer join Charge on (Field.ChargeID = Charge.ID) ")
            exeSQL.AppendLine(" left outer join Model on (Field.ModelID = Model.ID) ")
            ' sqlWhere must be a complete condition without the where keyword; the callers already
            ' join their conditions with and.
            If sqlWhere <> "" Then
                exeSQL.AppendLine("where ") ' and で連結する箇所があるのでwhereのみ
                exeSQL.AppendLine(sqlWhere)
            End If
            ' Results are returned in ascending field ID order.
            exeSQL.AppendLine("order by Field.ID ")

            Dim sdr As IDBSelectData = vds.Select(exeSQL.ToString)
            If sdr.HasRows Then
                Dim ドメインID_ID As Integer = sdr.GetOrdinal("ID")
                Dim ドメインID_FieldNo As Integer = sdr.GetOrdinal("FieldNo")
                Dim ドメインID_FieldName As Integer = sdr.GetOrdinal("FieldName")
                Dim ドメインID_Address As Integer = sdr.GetOrdinal("Address")
                Dim ドメインID_StartDate As Integer = sdr.GetOrdinal("StartDate")
                Dim ドメインID_EndDate As Integer = sdr.GetOrdinal("EndDate")
                Dim ドメインID_ChargeID As Integer = sdr.GetOrdinal("ChargeID")
                Dim ドメインID_ChargeName As Integer = sdr.GetOrdinal("ChargeName")
                Dim ドメインID_SM_CEMREL As Integer = sdr.GetOrdinal("SM_CEMREL")
                Dim ドメインID_SM_COMPRAD As Integer = sdr.GetOrdinal("SM_COMPRAD")
                Dim ドメインID_FieldNote As Integer = sdr.GetOrdinal("FieldNote")
                Dim ドメインID_LastSaveType As Integer = sdr.GetOrdinal("LastSaveType")
                Dim ドメインID_WingNum As Integer = sdr.GetOrdinal("WingNum")
                Dim ドメインID_PlanNumber As Integer = sdr.GetOrdinal("PlanNumber")
                Dim ドメインID_ModelID As Integer = sdr.GetOrdinal("ModelID")
                Dim ドメインID_ModelName As Integer = sdr.GetOrdinal("ModelName")
                While sdr.Read
                    Dim val As New Field()
                    val.現場ID = sdr.GetInt32(ドメインID_ID, val.現場ID)
                    val.現場No = sdr.GetString(ドメインID_FieldNo, val.現場No).Trim
                    val.現場名 = sdr.GetString(ドメインID_FieldName, val.現場名).Trim
                    val.住所 = sdr.GetString(ドメインID_Address, val.住所).Trim
                    val.施工開始日 = sdr.GetString(ドメインID_StartDate, val.施工開始日).Trim
                    val.施工終了日 = sdr.GetString(ドメインID_EndDate, val.施工終了日).Trim
                    val.担当者ID = sdr.GetInt32(ドメインID_ChargeID, val.担当者ID)
                    val.担当者名 = sdr.GetString(ドメインID_ChargeName, val.担当者名).Trim
                    val.セメント比重 = sdr.GetDouble(ドメインID_SM_CEMREL, val.セメント比重)
                    val.配合比 = sdr.GetDouble(ドメインID_SM_COMPRAD, val.配合比)
                    val.備考 = sdr.GetString(ドメインID_FieldNote, val.備考).Trim
                    ' The stored integer is mapped back to the Field_LastSaveType enum.
                    val.最終保存区分 = CType(sdr.GetInt32(ドメインID_LastSaveType, val.最終保存区分), Field_LastSaveType)
                    val.羽根枚数 = sdr.GetInt32(ドメインID_WingNum, val.羽根枚数)
                    val.計画本数 = sdr.GetInt32(ドメインID_PlanNumber, val.計画本数)
                    val.機種ID = sdr.GetInt32(ドメインID_ModelID, val.機種ID)
                    val.機種名 = sdr.GetString(ドメインID_ModelName, val.機種名).Trim
                    result.Add(val)
                End While
            End If
            sdr.Close()
        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            If newConnection Then vds.Close()
            ' The error path returns Nothing instead of the partly filled list.
            Return Nothing

        Finally
            If newConnection Then vds.Close()

        End Try
        Return result
    End Function

    ''' <summary>
    ''' レコード数を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFieldCount() As Integer
        ' Stays 0 both on error and for an empty table, so the two cases return the same value.
        Dim result As Integer = 0

        ' SQL生成
        Dim p0count As New System.Text.StringBuilder
        p0count.AppendLine("select ")
        p0count.AppendLine("    count(*)          as fieldCount ")
        p0count.AppendLine("from Field ")

        ' 実行
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            vds.Open(False)

            ' 実行
            Dim sdr As IDBSelectData = vds.Select(p0count.ToString)
            ' The ordinal is looked up before the HasRows check. A count query returns one row,
            ' which is read once.
            Dim FT_fieldCount As Integer = sdr.GetOrdinal("fieldCount")
            If sdr.HasRows Then
                sdr.Read()
                result = sdr.GetInt32(FT_fieldCount, 0)
            End If
            sdr.Close()

        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            vds.Close()

        End Try

        Return result
    End Function

    ''' <summary>
    ''' 現場を更新する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UpdateField(f As Field) As Boolean
        Dim result As Boolean = False

        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            vds.Open(False)

            ' A single statement runs without Begin or Commit. result becomes True only after Exec
            ' returns.
            Dim exeSQL As String = createSQL_UpdateField(f)
            vds.Exec(exeSQL)

            result = True

        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            vds.Close()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' 現場を削除する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteFields(fields As List(Of Field), Optional onSavingData As OnSavingData = Nothing) As Boolean
        Dim result As Boolean = False

        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim count As Integer = 0                    ' 現在カウント
        ' Each field needs eight delete statements, so the progress total is eight times the
        ' number of fields. Two fields report 1 through 16.
        Dim maxCount As Integer = fields.Count * 8   ' 最大カウント

        Try
            vds.Open(False)
            ' Deletions for every field in the list share one transaction.
            vds.Begin()
            Dim exeSQL As String = ""

            For Each field As Field In fields

                ' 自動運転設定に関連する杭記録を削除
                count += 1
                If onSavingData IsNot Nothing Then
                    onSavingData(count, maxCount)
                End If
                ' Child tables are cleared first. Their subqueries find piles through
                ' Pile.FieldID, so they must run before the Pile rows are deleted; otherwise the
                ' subqueries would match nothing and the child rows would remain.
                exeSQL = "delete from AutoOperation_Columnar where PileID in (select ID from Pile where Pile.FieldID = " & field.現場ID.ToString & ")"
                vds.Exec(exeSQL)

                ' ClassSetting に関連する杭記録を削除
                count += 1
                If onSavingData IsNot Nothing Then
                    onSavingData(count, maxCount)
                End If
                exeSQL = "delete from ClassSetting where PileID in (select ID from Pile where Pile.FieldID = " & field.現場ID.ToString & ")"
                vds.Exec(exeSQL)

                ' MultilayerData に関連する杭記録を削除
                count += 1
                If onSavingData IsNot Nothing Then
                    onSavingData(count, maxCount)
                End If
                exeSQL = "delete from MultilayerData where PileID in (select ID from Pile where Pile.FieldID = " & field.現場ID.ToString & ")"
                vds.Exec(exeSQL)

                ' 区間分類 に関連する杭記録を削除
                count += 1
                If onSavingData IsNot Nothing Then
                    onSavingData(count, maxCount)
                End If
                exeSQL = "delete from ClassData where PileID in (select ID from Pile where Pile.FieldID = " & field.現場ID.ToString & ")"
                vds.Exec(exeSQL)

                ' 区間設定 に関連する杭記録を削除
                count += 1
                If onSavingData IsNot Nothing Then
                    onSavingData(count, maxCount)
                End If
                exeSQL = "delete from SectionData where PileID in (select ID from Pile where Pile.FieldID = " & field.現場ID.ToString & ")"
                vds.Exec(exeSQL)

                ' 施工結果 に関連する杭記録を削除
                count += 1
                If onSavingData IsNot Nothing Then
                    onSavingData(count, maxCount)
                End If
                exeSQL = "delete from ExecutionResult where PileID in (select ID from Pile where Pile.FieldID = " & field.現場ID.ToString & ")"
                vds.Exec(exeSQL)

                ' 杭記録を削除
                count += 1
                If onSavingData IsNot Nothing Then
                    onSavingData(count, maxCount)
                End If
                ' Piles are deleted after every table that refers to them, and the field row is
                ' deleted last.
                exeSQL = "delete from Pile where FieldID = " & field.現場ID.ToString
                vds.Exec(exeSQL)

                ' 現場を削除
                count += 1
                If onSavingData IsNot Nothing Then
                    onSavingData(count, maxCount)
                End If
                exeSQL = "delete from Field where ID = " & field.現場ID.ToString
                vds.Exec(exeSQL)

            Next

            ' Commit runs once, after every field is processed. An exception at any step skips it,
            ' and the method returns False.
            vds.Commit()

            result = True

        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            vds.Close()
        End Try

        Return result
    End Function

#End Region

End Class
