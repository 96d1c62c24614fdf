' Reads and writes pile, profile and section-data rows through the VirtualDatabaseServer object
' returned by VirtualDatabaseServer.GetObject. Every loader and writer except
' LoadSectionDataNoConnection opens the connection itself, builds SQL text by concatenation, and
' closes the connection in a Finally block. String values go through EscapeStr before being placed
' between single quotes. The three writers run all their statements between one Begin and one
' Commit and can report progress through an optional OnSavingData callback. Caught errors are
' shown in an ExtMessageBox and become a Nothing or False result rather than being rethrown; the
' createSQL_ helpers only build statement text for the writers.
Imports OBTAVAN.Utility
Imports OBTAVAN.Utility.SQLite.YBMSQLiteDataReader
Imports TELVOTOR.LanriVik.BI

Partial Public NotInheritable Class DataMediator


#Region "Pile"

    ''' <summary>
    ''' Returns the piles matching either a Field or an explicit key; the list is empty when no row
    ''' matches and Nothing after a caught error, so callers must check for both.
    ''' </summary>
    Private Function LoadPiles(ByVal f As Field, ByVal 現場ID As Integer, ByVal 号棟 As String, ByVal 杭番 As String, Optional ByVal Revision As Integer = 0) As List(Of Pile)
        Dim loadedPiles As New List(Of Pile)
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Dim us As UserSetting = UserSetting.GetObject(True)

        Try
            ' The connection is opened inside the Try so that the Finally below closes it on every
            ' path, including the early Return Nothing.
            vds.Open(False)

            'SQL文を準備する
            Dim sql As New System.Text.StringBuilder
            ' Every column is aliased to its own name so the GetOrdinal lookups below find the
            ' same names the select list produces.
            sql.AppendLine("select ")
            sql.AppendLine("    Pile.FieldID    as FieldID, ")
            sql.AppendLine("    Pile.ID         as ID, ")
            sql.AppendLine("    Pile.ExeType    as ExeType, ")
            sql.AppendLine("    Pile.StartDate  as StartDate, ")
            sql.AppendLine("    Pile.StartTime  as StartTime, ")
            sql.AppendLine("    Pile.EndDate    as EndDate, ")
            sql.AppendLine("    Pile.EndTime    as EndTime, ")
            sql.AppendLine("    Pile.Ridge      as Ridge, ")
            sql.AppendLine("    Pile.PileNo     as PileNo, ")
            sql.AppendLine("    Pile.Revision   as Revision, ")
            sql.AppendLine("    Pile.With_Electric_Current as With_Electric_Current, ")
            sql.AppendLine("    Pile.DataType   as DataType, ")
            sql.AppendLine("    Pile.Improvement_Langth   as Improvement_Langth, ")
            sql.AppendLine("    Pile.Empty_Depth   as Empty_Depth, ")
            sql.AppendLine("    Pile.Pile_Diameter   as Pile_Diameter, ")
            sql.AppendLine("    Pile.SM_Specific   as SM_Specific, ")
            sql.AppendLine("    Pile.SM_Value   as SM_Value, ")
            sql.AppendLine("    Pile.W_C   as W_C, ")
            sql.AppendLine("    Pile.Wing_Cut_Number   as Wing_Cut_Number, ")
            sql.AppendLine("    Pile.Wing_Number   as Wing_Number, ")
            sql.AppendLine("    Pile.Pile_Conditions   as Pile_Conditions, ")
            sql.AppendLine("    Pile.Pile_Conditions_Unit   as Pile_Conditions_Unit, ")
            sql.AppendLine("    Pile.Pile_Conditions_Rounding   as Pile_Conditions_Rounding, ")
            sql.AppendLine("    Pile.Target_Depth   as Target_Depth, ")
            sql.AppendLine("    Pile.Sum_Flow   as Sum_Flow, ")
            sql.AppendLine("    Pile.Flow   as Flow, ")
            sql.AppendLine("    Pile.Latitude   as Latitude, ")
            sql.AppendLine("    Pile.Longitude   as Longitude, ")
            sql.AppendLine("    Pile.Jointpile   as Jointpile, ")
            sql.AppendLine("    Pile.Plcver   as Plcver, ")
            sql.AppendLine("    Pile.Pcver   as Pcver, ")
            sql.AppendLine("    Pile.Torque   as Torque, ")
            sql.AppendLine("    Pile.Press   as Press, ")
            sql.AppendLine("    Pile.Class_Number   as Class_Number, ")
            sql.AppendLine("    Pile.Wing_Number_Top   as Wing_Number_Top, ")
            sql.AppendLine("    Pile.Target_Flow   as Target_Flow, ")
            sql.AppendLine("    Pile.Bottom_Torque   as Bottom_Torque, ")
            sql.AppendLine("    Pile.UserEdited as UserEdited ")
            sql.AppendLine("from Pile ")
            sql.AppendLine("where ")
            ' A non-null Field selects all piles of that site by f.現場ID alone; 現場ID, 号棟, 杭番 and
            ' Revision are then not used at all.
            If f IsNot Nothing Then
                sql.AppendLine("     FieldID = " & f.現場ID.ToString & " ")
            Else
                sql.AppendLine("     FieldID = " & 現場ID.ToString & " ")
                ' 号棟 and 杭番 are text columns, so they are escaped and quoted, while the integer
                ' keys are appended as plain numbers.
                sql.AppendLine(" and Ridge = '" & vds.EscapeStr(号棟) & "' ")
                sql.AppendLine(" and PileNo = '" & vds.EscapeStr(杭番) & "' ")
                ' A Revision of 0, the default, adds no revision filter, so every revision of the
                ' pile is returned; for example Revision 2 adds "and Revision = 2".
                If Revision <> 0 Then
                    sql.AppendLine(" and Revision = " & Revision.ToString & " ")
                End If
            End If
            ' Ordering by ID keeps the returned list in insertion order of the Pile rows, so
            ' repeated loads give the same sequence.
            sql.AppendLine("order by Pile.ID ")

            'データを取得する
            Dim dr As IDBSelectData = vds.Select(sql.ToString())

            Dim pile As Pile
            If dr.HasRows Then
                ' Column positions are resolved once before the loop, so each row is read by index
                ' instead of by name; this lookup only runs when at least one row exists.
                Dim iFieldID As Integer = dr.GetOrdinal("FieldID")
                Dim iID As Integer = dr.GetOrdinal("ID")
                Dim iExeType As Integer = dr.GetOrdinal("ExeType")
                Dim iStartDate As Integer = dr.GetOrdinal("StartDate")
                Dim iStartTime As Integer = dr.GetOrdinal("StartTime")
                Dim iEndDate As Integer = dr.GetOrdinal("EndDate")
                Dim iEndTime As Integer = dr.GetOrdinal("EndTime")
                Dim iRidge As Integer = dr.GetOrdinal("Ridge")
                Dim iPileNo As Integer = dr.GetOrdinal("PileNo")
                Dim iRevision As Integer = dr.GetOrdinal("Revision")
                Dim iWith_Electric_Current As Integer = dr.GetOrdinal("With_Electric_Current")
                Dim iDataType As Integer = dr.GetOrdinal("DataType")
                Dim iImprovement_Langth As Integer = dr.GetOrdinal("Improvement_Langth")
                Dim iEmpty_Depth As Integer = dr.GetOrdinal("Empty_Depth")
                Dim iPile_Diameter As Integer = dr.GetOrdinal("Pile_Diameter")
                Dim iSM_Specific As Integer = dr.GetOrdinal("SM_Specific")
                Dim iSM_Value As Integer = dr.GetOrdinal("SM_Value")
                Dim iW_C As Integer = dr.GetOrdinal("W_C")
                Dim iWing_Cut_Number As Integer = dr.GetOrdinal("Wing_Cut_Number")
                Dim iWing_Number As Integer = dr.GetOrdinal("Wing_Number")
                Dim iPile_Conditions As Integer = dr.GetOrdinal("Pile_Conditions")
                Dim iPile_Conditions_Unit As Integer = dr.GetOrdinal("Pile_Conditions_Unit")
                Dim iPile_Conditions_Rounding As Integer = dr.GetOrdinal("Pile_Conditions_Rounding")
                Dim iTarget_Depth As Integer = dr.GetOrdinal("Target_Depth")
                Dim iSum_Flow As Integer = dr.GetOrdinal("Sum_Flow")
                Dim iFlow As Integer = dr.GetOrdinal("Flow")
                Dim iLatitude As Integer = dr.GetOrdinal("Latitude")
                Dim iLongitude As Integer = dr.GetOrdinal("Longitude")
                Dim iJointpile As Integer = dr.GetOrdinal("Jointpile")
                Dim iPlcver As Integer = dr.GetOrdinal("Plcver")
                Dim iPcver As Integer = dr.GetOrdinal("Pcver")
                Dim iTorque As Integer = dr.GetOrdinal("Torque")
                Dim iPress As Integer = dr.GetOrdinal("Press")
                Dim iClass_Number As Integer = dr.GetOrdinal("Class_Number")
                Dim iWing_Number_Top As Integer = dr.GetOrdinal("Wing_Number_Top")
                Dim iTarget_Flow As Integer = dr.GetOrdinal("Target_Flow")
                Dim iBottom_Torque As Integer = dr.GetOrdinal("Bottom_Torque")
                Dim iUserEdited As Integer = dr.GetOrdinal("UserEdited")


                While dr.Read()
                    ' A new Pile is made for each row, so the list never holds two references to
                    ' the same object.
                    pile = New Pile

                    ' Each loaded pile points back to f, which is Nothing when the caller used the
                    ' explicit-key branch.
                    pile.現場 = f
                    ' Each reader call is passed the new object's own initial value of that
                    ' property as its second argument.
                    pile.現場ID = dr.GetInt32(iFieldID, pile.現場ID)
                    pile.杭ID = dr.GetInt64(iID, pile.杭ID)
                    pile.施工種別 = dr.GetInt32(iExeType, pile.施工種別)
                    ' Date, time and key strings are trimmed; the two version strings read further
                    ' down are stored without trimming.
                    pile.開始日 = dr.GetString(iStartDate, pile.開始日).Trim
                    pile.開始時間 = dr.GetString(iStartTime, pile.開始時間).Trim
                    pile.終了日 = dr.GetString(iEndDate, pile.終了日).Trim
                    pile.終了時間 = dr.GetString(iEndTime, pile.終了時間).Trim
                    pile.号棟 = dr.GetString(iRidge, pile.号棟).Trim
                    pile.杭番 = dr.GetString(iPileNo, pile.杭番).Trim
                    pile.Revision = dr.GetInt32(iRevision, pile.Revision)
                    pile.電流データ有り = dr.GetInt32(iWith_Electric_Current, pile.電流データ有り)
                    pile.データ区分 = dr.GetInt32(iDataType, pile.データ区分)
                    pile.改良長 = dr.GetDouble(iImprovement_Langth, pile.改良長)
                    pile.空掘深度 = dr.GetDouble(iEmpty_Depth, pile.空掘深度)
                    pile.杭径 = dr.GetDouble(iPile_Diameter, pile.杭径)
                    pile.セメント比重 = dr.GetDouble(iSM_Specific, pile.セメント比重)
                    pile.セメント添加量 = dr.GetDouble(iSM_Value, pile.セメント添加量)
                    pile.配合比 = dr.GetDouble(iW_C, pile.配合比)
                    pile.羽根切回数 = dr.GetDouble(iWing_Cut_Number, pile.羽根切回数)
                    pile.羽根枚数 = dr.GetDouble(iWing_Number, pile.羽根枚数)
                    pile.杭条件 = dr.GetInt32(iPile_Conditions, pile.杭条件)
                    pile.杭条件単位 = dr.GetInt32(iPile_Conditions_Unit, pile.杭条件単位)
                    pile.杭条件目標値端数処理 = dr.GetInt32(iPile_Conditions_Rounding, pile.杭条件目標値端数処理)
                    pile.目標深度 = dr.GetDouble(iTarget_Depth, pile.目標深度)
                    pile.杭1本当たり積算流量値 = dr.GetDouble(iSum_Flow, pile.杭1本当たり積算流量値)
                    pile.杭1m当たり流量値 = dr.GetDouble(iFlow, pile.杭1m当たり流量値)
                    pile.緯度 = dr.GetDouble(iLatitude, pile.緯度)
                    pile.経度 = dr.GetDouble(iLongitude, pile.経度)
                    pile.継杭したデータか = dr.GetInt32(iJointpile, pile.継杭したデータか)
                    pile.施工時のPLCソフトウェアバージョン情報 = dr.GetString(iPlcver, pile.施工時のPLCソフトウェアバージョン情報)
                    pile.施工時のPCソフトウェアバージョン情報 = dr.GetString(iPcver, pile.施工時のPCソフトウェアバージョン情報)
                    pile.管理トルク = dr.GetDouble(iTorque, pile.管理トルク)
                    pile.管理圧入力 = dr.GetDouble(iPress, pile.管理圧入力)
                    pile.階層数 = dr.GetDouble(iClass_Number, pile.階層数)
                    pile.先端羽根枚数 = dr.GetDouble(iWing_Number_Top, pile.先端羽根枚数)
                    pile.目標積算流量 = dr.GetDouble(iTarget_Flow, pile.目標積算流量)
                    pile.着底トルク = dr.GetDouble(iBottom_Torque, pile.着底トルク)
                    pile.ユーザー編集 = dr.GetInt32(iUserEdited, pile.ユーザー編集)

                    loadedPiles.Add(pile)
                End While
            End If
            ' The reader is closed before the Finally closes the connection.
            dr.Close()

        Catch ex As Exception
            ' Any exception, whether from building the query, reading or converting a column, is
            ' shown to the user and ends the load with Nothing instead of a partial list.
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, , MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            vds.Close()
        End Try

        Return loadedPiles

    End Function

    ''' <summary>
    ''' 指定した杭を削除する。
    ''' </summary>
    Public Function DeletePiles(ByVal ps As List(Of Pile), _
                        Optional ByVal onSavingData As OnSavingData = Nothing) As Boolean
        ' Stays False unless Commit is reached, so a True result means every delete in the list
        ' was committed.
        Dim cancelled As Boolean = False

        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Dim current As Integer = 0
        ' ps.Count is read before the Try, so a null list raises an exception to the caller
        ' instead of showing the message box.
        Dim max As Integer = ps.Count

        Try
            vds.Open(False)
            ' All deletes for all piles share this one transaction; an exception jumps to the
            ' Catch without reaching Commit.
            vds.Begin()

            For Each p As Pile In ps
                Dim sql As String = ""

                current += 1
                ' The callback gets the 1-based position before the deletes for that pile run,
                ' e.g. three piles give (1,3), (2,3) and (3,3); an empty list never calls it yet
                ' still commits and returns True.
                If onSavingData IsNot Nothing Then onSavingData(current, max)
                ' Rows keyed by the pile's ID are removed from six dependent tables before the
                ' Pile row itself is deleted.
                sql = "delete from AutoOperation_Columnar where PileID = " & p.杭ID.ToString()
                vds.Exec(sql)

                sql = "delete from ClassSetting where PileID = " & p.杭ID.ToString()
                vds.Exec(sql)

                sql = "delete from MultilayerData where PileID = " & p.杭ID.ToString()
                vds.Exec(sql)

                sql = "delete from ClassData where PileID = " & p.杭ID.ToString()
                vds.Exec(sql)

                sql = "delete from SectionData where PileID = " & p.杭ID.ToString()
                vds.Exec(sql)

                sql = "delete from ExecutionResult where PileID = " & p.杭ID.ToString()
                vds.Exec(sql)

                ' The Pile row is matched on its own ID column, not on PileID like the tables
                ' above.
                sql = "delete from Pile where ID = " & p.杭ID.ToString()
                vds.Exec(sql)


            Next

            vds.Commit()
            cancelled = True

        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, , MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            vds.Close()
        End Try

        Return cancelled
    End Function

    ''' <summary>
    ''' 指定した杭のデータタイプを取得
    ''' </summary>
    Public Function getPilesType(ByVal id As Integer)
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim plcver As String = ""
        Dim pcver As String = ""

        Try
            vds.Open(False)

            'SQL文を準備する
            Dim sql As New System.Text.StringBuilder
            sql.AppendLine("SELECT")
            sql.AppendLine("  plcver, ")
            sql.AppendLine("  pcver")
            sql.AppendLine("FROM")
            sql.AppendLine("  pile")
            sql.AppendLine("WHERE")
            ' The id is an Integer, so it is appended unquoted.
            sql.AppendLine("  id = " & id & ";")

            'データを取得する
            Dim dr As IDBSelectData = vds.Select(sql.ToString())

            Dim pile As Pile
            If dr.HasRows Then
                Dim iID As Integer = dr.GetOrdinal("ID")
                Dim iPlcver As Integer = dr.GetOrdinal("Plcver")
                Dim iPcver As Integer = dr.GetOrdinal("Pcver")

                ' If more than one row came back, only the last row's versions would be kept.
                While dr.Read()
                    pile = New Pile

                    ' The Pile created per row only supplies initial property values for the
                    ' reader calls; it is never stored.
                    plcver = dr.GetString(iPlcver, pile.施工時のPLCソフトウェアバージョン情報)
                    pcver = dr.GetString(iPcver, pile.施工時のPCソフトウェアバージョン情報)
                End While
            End If
            dr.Close()

        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, , MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returns before the version comparison, so callers receive Nothing rather than a
            ' Boolean.
            Return Nothing
        Finally
            vds.Close()
        End Try

        If pcver = "1.0.0.0" AndAlso plcver = "1.0.0.0" Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' 指定したプロファイルのSQL文を生成する。
    ''' </summary>
    Private Function createSQL_InsertProfile(ByVal p As Profile) As String
        ' Builds the insert text for one profile without executing it; the server object is only
        ' used for EscapeStr, and no ID is written.
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine("insert into Profile(ProfileName,Valid,CFSetting,NC2Setting) values ( ")
        sql.AppendLine("'" & vds.EscapeStr(p.名前.ToString()) & "', ")
        ' The Boolean 有効 is stored as 1 or 0, matching the Valid <> 0 test used by LoadProfiles.
        sql.AppendLine(IIf(p.有効 = True, 1, 0).ToString() & ", ")
        sql.AppendLine("'" & vds.EscapeStr(p.CF設定.ToString()) & "', ")
        sql.AppendLine("'" & vds.EscapeStr(p.NC2設定.ToString()) & "') ")

        Return sql.ToString()
    End Function


    ''' <summary>
    ''' 指定したプロファイルの更新SQL文を生成する。
    ''' </summary>
    Private Function createSQL_UpdateProfile(ByVal p As Profile) As String
        ' Builds the update text for an existing profile, rewriting all four data columns of the
        ' row whose ID equals p.ID.
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine("update Profile set ")
        sql.AppendLine("    ProfileName = '" & vds.EscapeStr(p.名前.ToString()) & "', ")
        sql.AppendLine("    Valid = " & IIf(p.有効 = True, 1, 0).ToString() & ", ")
        sql.AppendLine("    CFSetting = '" & vds.EscapeStr(p.CF設定.ToString()) & "', ")
        sql.AppendLine("    NC2Setting = '" & vds.EscapeStr(p.NC2設定.ToString()) & "' ")
        sql.AppendLine("where ")
        ' No rows change if p.ID matches no row, and the statement still succeeds.
        sql.AppendLine("    ID = " & p.ID.ToString)


        Return sql.ToString()
    End Function

#End Region

#Region "Profile"

    ''' <summary>
    ''' プロファイル情報を読み込む。
    ''' </summary>
    Public Function LoadProfiles(Optional ByVal loadAll As Boolean = True) As List(Of Profile)
        ' With loadAll True every profile is returned; with False only rows whose Valid is
        ' non-zero; as with piles, the list is empty on no rows and Nothing after an error.
        Dim loadedProfiles As New List(Of Profile)
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        Try
            vds.Open(False)

            'SQL文を準備する
            Dim sql As New System.Text.StringBuilder
            sql.AppendLine("select ")
            sql.AppendLine("    Profile.ID          as ID, ")
            sql.AppendLine("    Profile.ProfileName as ProfileName, ")
            sql.AppendLine("    Profile.Valid       as Valid, ")
            sql.AppendLine("    Profile.CFSetting   as CFSetting, ")
            sql.AppendLine("    Profile.NC2Setting  as NC2Setting ")
            sql.AppendLine("from Profile ")
            ' Without this clause the query has no where part at all.
            If Not loadAll Then
                sql.AppendLine("where Profile.Valid <> 0 ")
            End If

            'データを取得する
            Dim dr As IDBSelectData = vds.Select(sql.ToString())

            Dim profile As Profile
            If dr.HasRows Then
                Dim iID As Integer = dr.GetOrdinal("ID")
                Dim iProfileName As Integer = dr.GetOrdinal("ProfileName")
                Dim iValid As Integer = dr.GetOrdinal("Valid")
                Dim iCFSetting As Integer = dr.GetOrdinal("CFSetting")
                Dim iNC2Setting As Integer = dr.GetOrdinal("NC2Setting")


                While dr.Read()
                    profile = New Profile

                    profile.ID = dr.GetInt32(iID, profile.ID)
                    profile.名前 = dr.GetString(iProfileName, profile.名前).Trim
                    ' Any non-zero Valid reads as True, so a stored 1 and any other non-zero
                    ' number both load as enabled.
                    profile.有効 = IIf(dr.GetInt32(iValid, CInt(profile.有効)) = 0, False, True)
                    profile.CF設定 = dr.GetString(iCFSetting, profile.CF設定).Trim
                    profile.NC2設定 = dr.GetString(iNC2Setting, profile.NC2設定).Trim

                    loadedProfiles.Add(profile)
                End While
            End If
            dr.Close()

        Catch ex As Exception
            ' The error is shown and Nothing returned; the Finally still closes the connection.
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, , MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            vds.Close()
        End Try

        Return loadedProfiles

    End Function


    ''' <summary>
    ''' 指定したプロファイルを削除する。
    ''' </summary>
    Public Function DeleteProfiles(ByVal ps As List(Of Profile), _
                                Optional ByVal onSavingData As OnSavingData = Nothing) As Boolean
        ' Deletes each profile by ID inside one transaction; True only after Commit, False after
        ' any caught error.
        Dim cancelled As Boolean = False

        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Dim current As Integer = 0
        ' As in DeletePiles, a null list fails here, outside the Try.
        Dim max As Integer = ps.Count

        Try
            vds.Open(False)
            vds.Begin()

            For Each p As Profile In ps
                Dim sql As String = ""

                current += 1
                ' Reports (position, total) before each delete, starting at 1.
                If onSavingData IsNot Nothing Then onSavingData(current, max)

                ' Only the Profile table is touched; no other table is cleared here.
                sql = "delete from Profile where ID = " & p.ID.ToString()
                vds.Exec(sql)

            Next

            vds.Commit()
            cancelled = True

        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, , MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            vds.Close()
        End Try

        Return cancelled
    End Function



    ''' <summary>
    ''' 指定したプロファイルを保存する。
    ''' </summary>
    Public Function SaveProfiles(ByVal ps As List(Of Profile), _
                            Optional ByVal onSavingData As OnSavingData = Nothing) As Boolean
        ' Inserts or updates each profile inside one transaction and returns True only when Commit
        ' is reached.
        Dim cancelled As Boolean = False
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Dim max As Integer = ps.Count

        Try
            vds.Open(False)
            vds.Begin()

            ' The counter is declared inside the Try, unlike the delete methods, but counts the
            ' same way from 1 to ps.Count.
            Dim current As Integer = 0
            For Each p As Profile In ps
                Dim sql As String = ""

                current += 1
                If onSavingData IsNot Nothing Then onSavingData(current, max)

                ' An ID of -1 marks a profile not yet stored; for a list [ID -1, ID 5] the first
                ' gets an insert and the second an update where ID = 5, both in the same
                ' transaction.
                If p.ID = -1 Then
                    sql = createSQL_InsertProfile(p)
                Else
                    sql = createSQL_UpdateProfile(p)
                End If

                ' An exception from any statement skips Commit, so no statement of the list is
                ' committed by this call.
                vds.Exec(sql)

            Next

            vds.Commit()
            cancelled = True

        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, , MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            vds.Close()
        End Try

        Return cancelled
    End Function
#End Region


#Region "SectionData"

    ''' <summary>
    ''' 新規の区間データを作成する。
    ''' </summary>
    Private Function createSQL_InsertSectionData(ByVal secd As SectionData) As String
        ' Builds an insert for all 195 columns of one SectionData row: 5 key columns, 63
        ' depth/flow/wing triples and SEC_EMPTY_DEPTH.
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine("insert into SectionData(PileID,SDATE,STIME,RIDGE,PILENO ")


        ' Triples 0 to 20 come first; the column list and the value list below are built in
        ' exactly the same order so positions line up.
        For i As Integer = 0 To 20
            sql.AppendLine(",SEC_DEPTH" & i.ToString() & " ")
            sql.AppendLine(",SEC_FLOW" & i.ToString() & " ")
            sql.AppendLine(",SEC_WING" & i.ToString() & " ")
        Next

        ' SEC_EMPTY_DEPTH sits between triple 20 and triple 21, and its value is written at the
        ' same place in the values list.
        sql.AppendLine(",SEC_EMPTY_DEPTH ")

        For i As Integer = 21 To 62
            sql.AppendLine(",SEC_DEPTH" & i.ToString() & " ")
            sql.AppendLine(",SEC_FLOW" & i.ToString() & " ")
            sql.AppendLine(",SEC_WING" & i.ToString() & " ")
        Next

        ' Column count check: 5 + 21×3 + 1 + 42×3 = 195 names, matched by 195 values below.
        sql.AppendLine(") values ( ")
        sql.AppendLine(secd.杭ID.ToString() & ", ")
        sql.AppendLine("'" & vds.EscapeStr(secd.日付) & "', ")
        sql.AppendLine("'" & vds.EscapeStr(secd.時間) & "', ")
        sql.AppendLine("'" & vds.EscapeStr(secd.号棟) & "', ")
        sql.AppendLine("'" & vds.EscapeStr(secd.杭番) & "', ")

        ' 区間深度, 区間流量 and 区間羽根切 must each accept indexes 0 to 62, or this loop and the one below
        ' throw.
        For i As Integer = 0 To 20
            sql.AppendLine(secd.区間深度(i).ToString() & ", ")
            sql.AppendLine(secd.区間流量(i).ToString() & ", ")
            sql.AppendLine(secd.区間羽根切(i).ToString() & ", ")
        Next

        ' 空掘長 fills the SEC_EMPTY_DEPTH slot between triple 20 and triple 21.
        sql.AppendLine(secd.空掘長.ToString() & ", ")


        For i As Integer = 21 To 62
            sql.AppendLine(secd.区間深度(i).ToString() & ", ")
            sql.AppendLine(secd.区間流量(i).ToString() & ", ")
            sql.AppendLine(secd.区間羽根切(i).ToString())
            ' The last triple, index 62, closes the values list instead of adding a comma; every
            ' earlier triple is followed by a comma.
            If i = 62 Then
                sql.AppendLine("); ")
            Else
                sql.Append(", ")
            End If
        Next

        Return sql.ToString()
    End Function

    ''' <summary>
    ''' 区間データの更新SQL文を生成する。
    ''' </summary>
    Private Function createSQL_UpdateSectionData(ByVal secd As SectionData) As String

        ' Builds an update that rewrites every column of the SectionData row whose ID equals 区間ID,
        ' including its PileID.
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Dim sql As New System.Text.StringBuilder

        sql.AppendLine("update SectionData set ")
        ' Because PileID is also set, updating with a changed 杭ID moves the row to another pile.
        sql.AppendLine("    PileID = " & secd.杭ID.ToString() & ", ")
        sql.AppendLine("    SDATE = '" & vds.EscapeStr(secd.日付) & "', ")
        sql.AppendLine("    STIME = '" & vds.EscapeStr(secd.時間) & "', ")
        sql.AppendLine("    RIDGE = '" & vds.EscapeStr(secd.号棟) & "', ")
        sql.AppendLine("    PILENO = '" & vds.EscapeStr(secd.杭番) & "', ")

        For i As Integer = 0 To 20
            sql.AppendLine("    SEC_DEPTH" & i.ToString() & " = " & secd.区間深度(i).ToString() & ", ")
            sql.AppendLine("    SEC_FLOW" & i.ToString() & " = " & secd.区間流量(i).ToString() & ", ")
            sql.AppendLine("    SEC_WING" & i.ToString() & " = " & secd.区間羽根切(i).ToString() & ", ")
        Next

        sql.AppendLine("    SEC_EMPTY_DEPTH = " & secd.空掘長.ToString() & ", ")


        For i As Integer = 21 To 62
            sql.AppendLine("    SEC_DEPTH" & i.ToString() & " = " & secd.区間深度(i).ToString() & ", ")
            sql.AppendLine("    SEC_FLOW" & i.ToString() & " = " & secd.区間流量(i).ToString() & ", ")
            sql.AppendLine("    SEC_WING" & i.ToString() & " = " & secd.区間羽根切(i).ToString())
            ' After SEC_WING62 only a space is added so the where clause follows without a
            ' trailing comma.
            If i = 62 Then
                sql.Append(" ")
            Else
                sql.Append(", ")
            End If
        Next

        sql.AppendLine("where ")
        sql.AppendLine("    ID = " & secd.区間ID.ToString)

        Return sql.ToString()
    End Function

    ''' <summary>
    ''' 杭から区間データを読み込む。
    ''' </summary>
    Public Function LoadSectionDataNoConnection(ByVal vds As VirtualDatabaseServer, ByVal p As Pile) As List(Of SectionData)

        ' Reads all SectionData rows of pile p through a connection the caller has already opened;
        ' it neither opens nor closes it and has no Try, so exceptions reach the caller.
        Dim loadedSectionData As List(Of SectionData) = Nothing

        'SQL文を準備する
        Dim sql As New System.Text.StringBuilder
        sql.AppendLine("select ")
        sql.AppendLine("    * ")
        sql.AppendLine("from SectionData ")
        sql.AppendLine("where ")
        sql.AppendLine("    SectionData.PileID = " & p.杭ID.ToString & " ")
        sql.AppendLine("order by ID ")

        'データを取得する
        Dim dr As IDBSelectData = vds.Select(sql.ToString())

        Dim secd As SectionData
        ' The list is created only when rows exist, so with no rows the result stays Nothing.
        If dr.HasRows Then

            loadedSectionData = New List(Of SectionData)

            Dim iPileID As Integer = dr.GetOrdinal("PileID")
            Dim iID As Integer = dr.GetOrdinal("ID")
            Dim iSDate As Integer = dr.GetOrdinal("SDATE")
            Dim iSTime As Integer = dr.GetOrdinal("STIME")
            Dim iRidge As Integer = dr.GetOrdinal("RIDGE")
            Dim iPileNo As Integer = dr.GetOrdinal("PILENO")
            ' A VB array declared with bound 62 has 63 slots, indexes 0 to 62, one per triple.
            Dim iSecDepth(62) As Integer
            Dim iSecFlow(62) As Integer
            Dim iSecWing(62) As Integer
            Dim iSecEmptyDepth As Integer

            For i As Integer = 0 To 20
                iSecDepth(i) = dr.GetOrdinal("SEC_DEPTH" & i.ToString())
                iSecFlow(i) = dr.GetOrdinal("SEC_FLOW" & i.ToString())
                iSecWing(i) = dr.GetOrdinal("SEC_WING" & i.ToString())
            Next

            ' Resolving the empty-depth column between the two loops mirrors the column order used
            ' by the insert and update builders.
            iSecEmptyDepth = dr.GetOrdinal("SEC_EMPTY_DEPTH")


            For i As Integer = 21 To 62
                iSecDepth(i) = dr.GetOrdinal("SEC_DEPTH" & i.ToString())
                iSecFlow(i) = dr.GetOrdinal("SEC_FLOW" & i.ToString())
                iSecWing(i) = dr.GetOrdinal("SEC_WING" & i.ToString())
            Next


            ' Rows arrive ordered by ID, so the list follows the order the rows were stored in.
            While dr.Read()
                secd = New SectionData

                ' Every loaded section keeps a reference to the pile passed in, not to a newly
                ' loaded Pile.
                secd.杭 = p
                secd.杭ID = dr.GetInt64(iPileID, secd.杭ID)
                secd.区間ID = dr.GetInt64(iID, secd.区間ID)
                secd.日付 = dr.GetString(iSDate, secd.日付).Trim
                secd.時間 = dr.GetString(iSTime, secd.時間).Trim
                secd.号棟 = dr.GetString(iRidge, secd.号棟).Trim
                secd.杭番 = dr.GetString(iPileNo, secd.杭番).Trim

                For i As Integer = 0 To 20
                    ' Section values are read as floats, while the reader methods above read
                    ' integers, longs and strings.
                    secd.区間深度(i) = dr.GetFloat(iSecDepth(i), secd.区間深度(i))
                    secd.区間流量(i) = dr.GetFloat(iSecFlow(i), secd.区間流量(i))
                    secd.区間羽根切(i) = dr.GetFloat(iSecWing(i), secd.区間羽根切(i))
                Next

                secd.空掘長 = dr.GetFloat(iSecEmptyDepth, secd.空掘長)

                For i As Integer = 21 To 62
                    secd.区間深度(i) = dr.GetFloat(iSecDepth(i), secd.区間深度(i))
                    secd.区間流量(i) = dr.GetFloat(iSecFlow(i), secd.区間流量(i))
                    secd.区間羽根切(i) = dr.GetFloat(iSecWing(i), secd.区間羽根切(i))
                Next

                loadedSectionData.Add(secd)
            End While

        End If
        dr.Close()

        ' Turns an empty list into Nothing, so callers only ever see Nothing or a non-empty list.
        If loadedSectionData IsNot Nothing AndAlso loadedSectionData.Count = 0 Then
            loadedSectionData = Nothing
        End If

        Return loadedSectionData

    End Function

    ''' <summary>
    ''' 杭から区間データを読み込む。
    ''' </summary>
    Public Function LoadSectionData(ByVal p As Pile) As List(Of SectionData)
        ' Opens the connection, delegates to LoadSectionDataNoConnection and always closes it;
        ' Nothing may mean either no sections or a caught error, which was already shown to the
        ' user.
        Dim loadedSectionData As List(Of SectionData) = Nothing
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        Try
            vds.Open(False)
            loadedSectionData = LoadSectionDataNoConnection(vds, p)

        Catch ex As Exception
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, , MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The Finally still closes the connection after this Return.
            Return Nothing
        Finally
            vds.Close()
        End Try

        Return loadedSectionData
    End Function

#End Region

End Class
