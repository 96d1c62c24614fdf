' Moves pile records between the program's objects and the database through the shared
' VirtualDatabaseServer. Each public operation opens the server at its start and closes it in a
' Finally block. Section data is read in batches of pile IDs and attached to the caller's
' PileAndResults entries, and system settings are read once into a lazily created SysSetting kept
' on the single shared instance. The save methods run between one Begin and one Commit: they
' delete replaced piles with their child rows, write each pile before its children so the children
' can take its ID, and then refresh the site's start and end dates from its piles. Progress goes
' to an optional OnSavingData callback, and any exception is shown in a message box and turned
' into a False result.
Imports System.Text
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports TELVOTOR.LanriVik.Control
Imports System.Data

Partial Public NotInheritable Class DataMediator
    ''' <summary>
    ''' Holds Nothing until LoadSysSetting gets as far as creating the SysSetting; the SysSetting
    ''' property reads it and triggers that load on first access.
    ''' </summary>
    Private m_sysSetting As SysSetting
    ''' <summary>
    ''' The one shared instance, created by GetObject on its first call and returned by every later
    ''' call.
    ''' </summary>
    Private Shared m_instance As DataMediator

#Region "LoadXxxxx"
    ''' <summary>
    ''' Fills the SectionData of the entries in pars using a vds the caller has already opened;
    ''' LoadSectionData2 does the open and close. An entry whose pile has no SectionData rows keeps
    ''' whatever SectionData it had before. The list itself is never reassigned; only its entries
    ''' change.
    ''' </summary>
    Public Sub LoadSectionDataNoConnection2(ByVal vds As VirtualDatabaseServer, ByRef pars As List(Of PileAndResults))
        Dim sb2 As Text.StringBuilder
        ' Walks pars in steps of MaxInNum, so each query's IN list holds at most MaxInNum pile
        ' IDs.
        For i As Integer = 0 To pars.Count - 1 Step MaxInNum
            Dim sbIn As New Text.StringBuilder
            ' Finds the batch's last index. With 250 entries and a batch size of 100, i takes the
            ' values 0, 100 and 200, giving end indexes 99, 199 and 249. For the last batch, 300
            ' is not below 250, so the end falls back to Count - 1.
            For j As Integer = i To CInt(IIf(i + MaxInNum < pars.Count, _
                                             i + MaxInNum - 1, _
                                             pars.Count - 1))
                ' Puts a comma before every ID except the first, so the IN list reads like
                ' "5,8,13".
                If j <> i Then
                    sbIn.Append(",")
                End If
                sbIn.Append(pars(j).Pile.杭ID.ToString)
            Next
            sb2 = New Text.StringBuilder
            sb2.AppendLine("select ")
            sb2.AppendLine("    * ")
            sb2.AppendLine("from SectionData ")
            sb2.AppendLine("where ")
            ' The pile IDs are numbers and are written straight into the statement text.
            sb2.AppendLine("    SectionData.PileID in (" & sbIn.ToString & ") ")
            ' Ordering by PileID keeps each pile's rows together, which the lastPileID check in
            ' the loop below depends on. Within a pile, rows come in ID order.
            sb2.AppendLine("order by PileID, ID ")
            Dim dr2 As IDBSelectData = vds.Select(sb2.ToString)
            ' If the batch has no rows, no entry changes, but the reader is still closed after
            ' this block.
            If dr2.HasRows Then
                ' Column ordinals are looked up once per batch and reused for every row.
                Dim iOrdinalPileID As Integer = dr2.GetOrdinal("PileID")
                Dim iOrdinalID As Integer = dr2.GetOrdinal("ID")
                Dim iOrdinalSDATE As Integer = dr2.GetOrdinal("SDATE")
                Dim iOrdinalSTIME As Integer = dr2.GetOrdinal("STIME")
                Dim iOrdinalRIDGE As Integer = dr2.GetOrdinal("RIDGE")
                Dim iOrdinalPILENO As Integer = dr2.GetOrdinal("PILENO")

                ' Each array has 63 slots, indexes 0 to 62, matching the columns SEC_DEPTH0 to
                ' SEC_DEPTH62 and the FLOW and WING columns with the same numbering.
                Dim iSec_Depth(62) As Integer
                Dim iSec_Flow(62) As Integer
                Dim iSec_Wing(62) As Integer
                For j As Integer = 0 To 20
                    iSec_Depth(j) = dr2.GetOrdinal("SEC_DEPTH" & j.ToString)
                    iSec_Flow(j) = dr2.GetOrdinal("SEC_FLOW" & j.ToString)
                    iSec_Wing(j) = dr2.GetOrdinal("SEC_WING" & j.ToString)
                Next
                ' The SEC_EMPTY_DEPTH lookup sits between the 0-20 and 21-62 ranges, the same
                ' order in which the values are read for each row below.
                Dim iSec_空掘長 As Integer = dr2.GetOrdinal("SEC_EMPTY_DEPTH")
                For j As Integer = 21 To 62
                    iSec_Depth(j) = dr2.GetOrdinal("SEC_DEPTH" & j.ToString)
                    iSec_Flow(j) = dr2.GetOrdinal("SEC_FLOW" & j.ToString)
                    iSec_Wing(j) = dr2.GetOrdinal("SEC_WING" & j.ToString)
                Next


                ' Starting at -1 makes the first row with a real pile ID search pars for its
                ' entry.
                Dim lastPileID As Long = -1
                Dim pile As Pile = Nothing
                Dim sectd As SectionData = Nothing
                Do While dr2.Read
                    ' Lets the window process pending messages between rows, so it keeps painting
                    ' during a long load.
                    System.Windows.Forms.Application.DoEvents()
                    Dim pileID As Long = dr2.GetInt64(iOrdinalPileID, -1)
                    ' A fresh SectionData is made only when the pile ID changes. Rows that share a
                    ' pile ID write into the same object, so for a pile with rows ID 7 and ID 9,
                    ' the values left at the end come from row 9, except where a getter falls back
                    ' to the value already there.
                    If lastPileID <> pileID Then
                        ' This is a linear search over the whole list. If two entries share a pile
                        ' ID, only the first one gets the new SectionData.
                        For Each par As PileAndResults In pars
                            If par.Pile.杭ID = pileID Then
                                par.SectionData = New SectionData
                                '新しいSection Dataを設定してもらう
                                pile = par.Pile
                                sectd = par.SectionData
                                Exit For
                            End If
                        Next
                    End If

                    ' The pile link and the scalar fields are rewritten on every row, including
                    ' rows that continue the same pile.
                    sectd.杭 = pile
                    sectd.杭ID = dr2.GetInt64(iOrdinalPileID, sectd.杭ID)
                    sectd.区間ID = dr2.GetInt64(iOrdinalID, sectd.区間ID)
                    sectd.日付 = dr2.GetString(iOrdinalSDATE, sectd.日付).Trim
                    sectd.時間 = dr2.GetString(iOrdinalSTIME, sectd.時間).Trim
                    sectd.号棟 = dr2.GetString(iOrdinalRIDGE, sectd.号棟).Trim
                    sectd.杭番 = dr2.GetString(iOrdinalPILENO, sectd.杭番).Trim
                    ' The three per-section arrays are indexed 0 to 62, in step with the ordinal
                    ' arrays built above.
                    For j As Integer = 0 To 20
                        sectd.区間深度(j) = dr2.GetFloat(iSec_Depth(j), sectd.区間深度(j))
                        sectd.区間流量(j) = dr2.GetFloat(iSec_Flow(j), sectd.区間流量(j))
                        sectd.区間羽根切(j) = dr2.GetFloat(iSec_Wing(j), sectd.区間羽根切(j))
                    Next
                    '空掘長をここでロードする
                    sectd.空掘長 = dr2.GetFloat(iSec_空掘長, sectd.空掘長)
                    For j As Integer = 21 To 62
                        sectd.区間深度(j) = dr2.GetFloat(iSec_Depth(j), sectd.区間深度(j))
                        sectd.区間流量(j) = dr2.GetFloat(iSec_Flow(j), sectd.区間流量(j))
                        sectd.区間羽根切(j) = dr2.GetFloat(iSec_Wing(j), sectd.区間羽根切(j))
                    Next
                    ' The ID is recorded after the row is copied, so the next row is compared
                    ' against this pile.
                    lastPileID = pileID
                Loop
            End If
            ' The reader is closed for each batch before the next query is sent.
            dr2.Close()
        Next
    End Sub

    ''' <summary>
    ''' Opens the server, loads section data for pars, and closes the server whatever the outcome.
    ''' It returns True on success. On any exception it shows the message and returns False, and
    ''' entries updated before the failure keep their new SectionData.
    ''' </summary>
    Public Function LoadSectionData2(ByRef pars As List(Of PileAndResults)) As Boolean
        Dim bRet As Boolean = False
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            vds.Open(False)
            LoadSectionDataNoConnection2(vds, pars)
            bRet = True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            bRet = False
        Finally
            ' This runs on both the success and the failure path, so the connection opened here
            ' never outlives the call.
            vds.Close()
        End Try
        Return bRet
    End Function
#End Region


#Region "プロパティ: SysSetting"
    ''' <summary>
    ''' Loads the settings on the first read. If the load fails before a SysSetting is created, the
    ''' property returns Nothing, and every later read tries the load again.
    ''' </summary>
    Public ReadOnly Property SysSetting As SysSetting
        Get
            If m_sysSetting Is Nothing Then
                LoadSysSetting()
            End If
            Return m_sysSetting
        End Get
    End Property
#End Region

#Region "DataMediator取得"
    ''' <summary>
    ''' Creates the instance on the first call and hands back that same instance afterwards, so
    ''' every caller shares m_sysSetting.
    ''' </summary>
    Public Shared Function GetObject() As DataMediator
        If m_instance Is Nothing Then
            m_instance = New DataMediator
        End If
        Return m_instance
    End Function
#End Region

#Region "Load"
    ''' <summary>
    ''' Reads every key/value row of SystemSetting into a dictionary and passes it to a new
    ''' SysSetting. It returns True on success and False after showing the message on any exception.
    ''' </summary>
    Public Function LoadSysSetting() As Boolean
        Dim bRet As Boolean = False
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            vds.Open(False)

            Dim sb As New StringBuilder
            sb.AppendLine("select ")
            sb.AppendLine("    SystemSetting.TKey              as TKey, ")
            sb.AppendLine("    SystemSetting.TValue            as TValue ")
            sb.AppendLine("from SystemSetting ")
            Dim dr As IDBSelectData = vds.Select(sb.ToString)
            ' The ordinals are taken before HasRows is checked, so an empty table still yields a
            ' SysSetting built from an empty dictionary.
            Dim iOrdinal_TKey As Integer = dr.GetOrdinal("TKey")
            Dim iOrdinal_TValue As Integer = dr.GetOrdinal("TValue")

            ' A TKey that appears twice makes Add throw. That lands in the Catch, and m_sysSetting
            ' is left as it was.
            Dim pair As New Dictionary(Of String, String)
            If dr.HasRows Then
                Do While dr.Read
                    ' Key and value are read with "" as the fallback argument.
                    pair.Add(dr.GetString(iOrdinal_TKey, ""), dr.GetString(iOrdinal_TValue, ""))
                Loop
            End If
            dr.Close()
            vds.Close()

            ' m_sysSetting is replaced only after every row has been read, so a failure during the
            ' read keeps the previous settings.
            m_sysSetting = New SysSetting
            m_sysSetting.LoadFromPair(pair)

            bRet = True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            vds.Close()
        End Try
        Return bRet
    End Function
#End Region

#Region "StoreDataEntry関連"
    ''' <summary>
    ''' Saves the site, deletes the removed piles, and inserts or updates each pile with its
    ''' children, all inside one transaction. Any ID of -1 marks a row not yet in the database. New
    ''' IDs are written back into the objects in sde, so a caller holding them sees the database IDs
    ''' afterwards. It returns True only after Commit has run; any exception shows the message and
    ''' returns False without reaching Commit.
    ''' </summary>
    Public Function StoreToDatabase(ByVal sde As StoreDataEntry, Optional ByVal onSavingData As OnSavingData = Nothing) As Boolean
        Dim bRet As Boolean = False
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject

        Dim dr As IDBSelectData = Nothing
        Dim sb As New StringBuilder

        ' iDone is raised and reported before each step, so the last report has iDone equal to
        ' iTotal.
        Dim iDone As Integer = 0
        Dim iTotal As Integer = 0

        ' Progress total: one step for the site, one per old pile, one per pile and
        ' SectionData, one per ClassData, ClassSetting, MultilayerData and ExecutionResult,
        ' and one for AutoOperationColumnar. For example, 1 site, 2 old piles and one
        ' pile with SectionData and 3 results give 1+2+1+1+3+1+1 = 10.
        iTotal += 1 'Field

        '全ての杭
        For Each pile As Pile In sde.OldPiles
            iTotal += 1
        Next

        For Each par As PileAndResults In sde.PilesAndResults
            If Not par.Pile Is Nothing Then
                iTotal += 1
            End If

            If Not par.SectionData Is Nothing Then
                iTotal += 1
            End If

            If Not par.ClassDatas Is Nothing Then
                iTotal += par.ClassDatas.Count
            End If

            If Not par.ClassSettings Is Nothing Then
                iTotal += par.ClassSettings.Count
            End If

            If Not par.AutoOperationColumnar Is Nothing Then
                iTotal += 1
            End If

            If Not par.MultilayerDatas Is Nothing Then
                iTotal += par.MultilayerDatas.Count
            End If

            If Not par.ExecutionResults Is Nothing Then
                iTotal += par.ExecutionResults.Count
            End If
        Next
        ' These two extra steps match the site-date refresh and the site-number step at the end of
        ' the transaction.
        iTotal += 1
        iTotal += 1

        Try
            vds.Open(False)
            ' Every write below shares this one transaction, up to the Commit.
            vds.Begin()

            iDone += 1
            If Not onSavingData Is Nothing Then
                onSavingData(iDone, iTotal)
            End If

            ' A 現場ID of -1 means the site is new: it is inserted and its new ID is read back.
            ' Otherwise the existing row is updated.
            If sde.Field.現場ID = -1 Then
                '追加
                vds.Exec(createSQL_InsertField(sde.Field))

                '新しいIDを取得する
                sb.Remove(0, sb.Length)
                sb.AppendLine("select ")
                sb.AppendLine("    max(ID) as maxID ")
                sb.AppendLine("from Field ")
                ' The largest ID in Field is taken as the new site's ID. This happens before the
                ' piles are saved so they can copy it.
                dr = vds.Select(sb.ToString)
                Dim iOrdinal_ID As Integer = dr.GetOrdinal("maxID")
                If dr.HasRows Then
                    dr.Read()
                    ' If the reader reports no rows, 現場ID stays -1.
                    sde.Field.現場ID = dr.GetInt32(iOrdinal_ID, sde.Field.現場ID)
                End If
                dr.Close()
            Else
                '更新
                vds.Exec(createSQL_UpdateField(sde.Field))
            End If

            ' For each removed pile, the rows in the six child tables are deleted before the Pile
            ' row, so no child row is left with that PileID.
            For Each oldPile As Pile In sde.OldPiles
                iDone += 1
                If Not onSavingData Is Nothing Then
                    onSavingData(iDone, iTotal)
                End If

                sb.Remove(0, sb.Length)
                sb.Append("delete from ExecutionResult where PileID = ")
                sb.Append(oldPile.杭ID.ToString)
                vds.Exec(sb.ToString)

                sb.Remove(0, sb.Length)
                sb.Append("delete from SectionData where PileID = ")
                sb.Append(oldPile.杭ID.ToString)
                vds.Exec(sb.ToString)

                sb.Remove(0, sb.Length)
                sb.Append("delete from ClassData where PileID = ")
                sb.Append(oldPile.杭ID.ToString)
                vds.Exec(sb.ToString)

                sb.Remove(0, sb.Length)
                sb.Append("delete from ClassSetting where PileID = ")
                sb.Append(oldPile.杭ID.ToString)
                vds.Exec(sb.ToString)

                sb.Remove(0, sb.Length)
                sb.Append("delete from AutoOperation_Columnar where PileID = ")
                sb.Append(oldPile.杭ID.ToString)
                vds.Exec(sb.ToString)

                sb.Remove(0, sb.Length)
                sb.Append("delete from MultilayerData where PileID = ")
                sb.Append(oldPile.杭ID.ToString)
                vds.Exec(sb.ToString)

                sb.Remove(0, sb.Length)
                sb.Append("delete from Pile where ID = ")
                sb.Append(oldPile.杭ID.ToString)
                vds.Exec(sb.ToString)
            Next

            ' Within one entry the pile is saved first, so its ID, including one just read back
            ' from max(ID), is copied into each child before that child is written.
            For Each par As PileAndResults In sde.PilesAndResults
                If Not par.Pile Is Nothing Then
                    If Not sde.Field Is Nothing Then
                        ' A pile in a site that was just inserted gets the ID read back above.
                        par.Pile.現場ID = sde.Field.現場ID
                        par.Pile.現場 = sde.Field
                    End If
                    iDone += 1
                    If Not onSavingData Is Nothing Then
                        onSavingData(iDone, iTotal)
                    End If
                    ' A 杭ID of -1 means insert and read back the new ID; any other value means
                    ' update.
                    If par.Pile.杭ID = -1 Then
                        vds.Exec(createSQL_InsertPile(par.Pile))

                        '新しいIDを取得する
                        sb.Remove(0, sb.Length)
                        sb.AppendLine("select ")
                        sb.AppendLine("    max(ID) as maxID ")
                        sb.AppendLine("from Pile ")
                        dr = vds.Select(sb.ToString)
                        Dim iOrdinal_ID As Integer = dr.GetOrdinal("maxID")
                        If dr.HasRows Then
                            dr.Read()
                            par.Pile.杭ID = dr.GetInt64(iOrdinal_ID, par.Pile.杭ID)
                        End If
                        dr.Close()
                    Else
                        vds.Exec(createSQL_UpdatePile(par.Pile))
                    End If
                End If

                ' The same pattern repeats for each child type: take the pile's ID when the entry
                ' has a pile, then insert when the child's own ID is -1, else update. When
                ' par.Pile is Nothing, the child keeps the 杭ID it already holds.
                If Not par.SectionData Is Nothing Then
                    If Not par.Pile Is Nothing Then
                        par.SectionData.杭ID = par.Pile.杭ID
                        par.SectionData.杭 = par.Pile
                    End If
                    iDone += 1
                    If Not onSavingData Is Nothing Then
                        onSavingData(iDone, iTotal)
                    End If
                    If par.SectionData.区間ID = -1 Then
                        vds.Exec(createSQL_InsertSectionData(par.SectionData))
                    Else
                        vds.Exec(createSQL_UpdateSectionData(par.SectionData))
                    End If
                End If

                If Not par.ClassDatas Is Nothing Then
                    For Each cd As ClassData In par.ClassDatas
                        If Not par.Pile Is Nothing Then
                            cd.杭ID = par.Pile.杭ID
                            cd.杭 = par.Pile
                        End If
                        iDone += 1
                        If Not onSavingData Is Nothing Then
                            onSavingData(iDone, iTotal)
                        End If
                        ' 階層ID of -1 marks a ClassData row not yet stored.
                        If cd.階層ID = -1 Then
                            vds.Exec(createSQL_InsertClassData(cd))
                        Else
                            vds.Exec(createSQL_UpdateClassData(cd))
                        End If
                    Next
                End If

                If Not par.ClassSettings Is Nothing Then
                    For Each cs As ClassSetting In par.ClassSettings
                        If Not par.Pile Is Nothing Then
                            cs.杭ID = par.Pile.杭ID
                            cs.杭 = par.Pile
                        End If
                        iDone += 1
                        If Not onSavingData Is Nothing Then
                            onSavingData(iDone, iTotal)
                        End If
                        If cs.階層設定ID = -1 Then
                            vds.Exec(createSQL_InsertClassSetting(cs))
                        Else
                            vds.Exec(createSQL_UpdateClassSetting(cs))
                        End If
                    Next
                End If

                If Not par.AutoOperationColumnar Is Nothing Then
                    If Not par.Pile Is Nothing Then
                        par.AutoOperationColumnar.杭ID = par.Pile.杭ID
                        par.AutoOperationColumnar.杭 = par.Pile
                    End If
                    iDone += 1
                    If Not onSavingData Is Nothing Then
                        onSavingData(iDone, iTotal)
                    End If
                    ' Only one AutoOperationColumnar per entry, counted as a single progress step.
                    If par.AutoOperationColumnar.自動運転ID = -1 Then
                        vds.Exec(createSQL_InsertAutoOperationColumnar(par.AutoOperationColumnar))
                    Else
                        vds.Exec(createSQL_UpdateAutoOperationColumnar(par.AutoOperationColumnar))
                    End If
                End If

                If Not par.MultilayerDatas Is Nothing Then
                    For Each md As MultilayerData In par.MultilayerDatas
                        If Not par.Pile Is Nothing Then
                            md.杭ID = par.Pile.杭ID
                            md.杭 = par.Pile
                        End If
                        iDone += 1
                        If Not onSavingData Is Nothing Then
                            onSavingData(iDone, iTotal)
                        End If
                        If md.多層ID = -1 Then
                            vds.Exec(createSQL_InsertMultilayerData(md))
                        Else
                            vds.Exec(createSQL_UpdateMultilayerData(md))
                        End If
                    Next
                End If

                If Not par.ExecutionResults Is Nothing Then
                    For Each er As ExecutionResult In par.ExecutionResults
                        If Not par.Pile Is Nothing Then
                            er.杭ID = par.Pile.杭ID
                            er.杭 = par.Pile
                        End If
                        iDone += 1
                        If Not onSavingData Is Nothing Then
                            onSavingData(iDone, iTotal)
                        End If
                        ' 施工データID of -1 marks a new result row.
                        If er.施工データID = -1 Then
                            vds.Exec(createSQL_InsertExecutionResult(er))
                        Else
                            vds.Exec(createSQL_UpdateExecutionResult(er))
                        End If
                    Next
                End If
            Next

            iDone += 1
            If Not onSavingData Is Nothing Then
                onSavingData(iDone, iTotal)
            End If

            '現場の施工期間を再度設定する開始日と終了日を取得する
            dr = vds.Select("select min(StartDate) as msd, max(EndDate) as med from Pile where FieldID = " & sde.Field.現場ID.ToString & " and Revision = " & MaxInNum.ToString)

            Dim isFieldRecordUpdating As Boolean = False
            ' The aggregate query returns at most one row. The site is rewritten only when that
            ' row was actually read.
            If dr.HasRows Then
                '現場更新
                Dim iOrdinal_MSD As Integer = dr.GetOrdinal("msd")
                Dim iOrdinal_MED As Integer = dr.GetOrdinal("med")
                If dr.Read Then
                    sde.Field.施工開始日 = dr.GetString(iOrdinal_MSD, sde.Field.施工開始日).Trim
                    sde.Field.施工終了日 = dr.GetString(iOrdinal_MED, sde.Field.施工終了日).Trim
                    isFieldRecordUpdating = True
                End If
            End If
            dr.Close()

            ' This is a second update of the same Field row in this transaction; it carries the
            ' refreshed dates.
            If isFieldRecordUpdating Then
                vds.Exec(createSQL_UpdateField(sde.Field))
            End If

            iDone += 1
            If Not onSavingData Is Nothing Then
                onSavingData(iDone, iTotal)
            End If

            '【現場Noの設定】
            If sde.Field.現場No.Trim.Length = 0 Then
                Dim strNewFieldNo As String = getNextFieldNoCore(vds)
                vds.Exec(createSQL_UpdateField_No(sde.Field.現場ID, strNewFieldNo))
                sde.Field.現場No = strNewFieldNo
            End If

            ' Commit is reached only when every step above has succeeded.
            vds.Commit()
            bRet = True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            vds.Close()
        End Try

        Return bRet
    End Function
#End Region

#Region "EditPile_Table用"
    '現場編集
    Public Function EditFieldAndPiles(ByVal f As Field, ByVal updatePiles As List(Of Pile), ByVal delPiles As List(Of Pile), Optional ByVal onSavingData As OnSavingData = Nothing) As Boolean
        ' Updates site f, deletes each pile in delPiles with its child rows, updates each pile in
        ' updatePiles, and refreshes the site dates, all in one transaction. delPiles and
        ' updatePiles must not be Nothing: their Count is read before the Try, so a failure there
        ' reaches the caller instead of the message box.
        Dim bRet As Boolean = False
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject

        Dim sql As String = ""

        Dim dr As IDBSelectData = Nothing

        Dim iDone As Integer = 0
        Dim iTotal As Integer = 0

        ' Two fixed steps, the site update and the date refresh, plus one per pile. For example, 1
        ' deleted and 3 updated piles give 2 + 1 + 3 = 6.
        iTotal = 2 + delPiles.Count + updatePiles.Count

        Try
            vds.Open(False)
            vds.Begin()

            iDone += 1
            If Not onSavingData Is Nothing Then
                onSavingData(iDone, iTotal)
            End If

            '現場
            sql = createSQL_UpdateField(f)
            ' The site is written first with f's current values and is written again below if the
            ' dates are read.
            vds.Exec(sql)

            '試験杭
            '【削除】
            For Each pile As Pile In delPiles
                iDone += 1
                If Not onSavingData Is Nothing Then
                    onSavingData(iDone, iTotal)
                End If

                ' The delete order is the same as in StoreToDatabase: children first, the Pile row
                ' last.
                sql = "delete from ExecutionResult where PileID = " & pile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from SectionData where PileID = " & pile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from ClassData where PileID = " & pile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from ClassSetting where PileID = " & pile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from AutoOperation_Columnar where PileID = " & pile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from MultilayerData where PileID = " & pile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from Pile where ID = " & pile.杭ID.ToString
                vds.Exec(sql)
            Next

            '【更新】
            For Each pile As Pile In updatePiles
                iDone += 1
                If Not onSavingData Is Nothing Then
                    onSavingData(iDone, iTotal)
                End If

                ' Every pile in updatePiles goes through the update statement; no pile is inserted
                ' here.
                sql = createSQL_UpdatePile(pile)
                vds.Exec(sql)
            Next

            iDone += 1
            If Not onSavingData Is Nothing Then
                onSavingData(iDone, iTotal)
            End If

            '現場の施工期間を再度設定する開始日と終了日を取得する
            dr = vds.Select("select min(StartDate) as msd, max(EndDate) as med from Pile where FieldID = " & f.現場ID.ToString & " and Revision = " & MaxInNum.ToString)

            Dim isFieldRecordUpdating As Boolean = False
            If dr.HasRows Then
                '現場更新
                Dim iOrdinal_MSD As Integer = dr.GetOrdinal("msd")
                Dim iOrdinal_MED As Integer = dr.GetOrdinal("med")
                ' The dates are copied onto f itself, so the caller's object carries the refreshed
                ' values after the call.
                If dr.Read Then
                    f.施工開始日 = dr.GetString(iOrdinal_MSD, f.施工開始日).Trim
                    f.施工終了日 = dr.GetString(iOrdinal_MED, f.施工終了日).Trim

                    isFieldRecordUpdating = True
                End If
            End If
            dr.Close()

            If isFieldRecordUpdating Then
                sql = createSQL_UpdateField(f)
                vds.Exec(sql)
            End If

            ' Nothing from this method is committed unless every delete and update above has
            ' succeeded.
            vds.Commit()
            bRet = True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            vds.Close()
        End Try

        Return bRet
    End Function

    ''' <summary>
    ''' Replaces oldPile with newPile. It deletes the old pile and its children when oldPile is
    ''' given, always inserts newPile as a new row, inserts every supplied child under the new pile
    ''' ID whatever ID the child holds, and then refreshes the dates of the site named by
    ''' newPile.現場ID. newResults must not be Nothing, because it is walked before the Try.
    ''' </summary>
    Public Function EditExecutionResults(ByVal oldPile As Pile, _
                                         ByVal newPile As Pile, _
                                         ByVal newResults As List(Of ExecutionResult), _
                                         ByVal newSecd As SectionData, _
                                         ByVal newClassds As List(Of ClassData), _
                                         ByVal newClassSet As List(Of ClassSetting), _
                                         ByVal newAutoOC As AutoOperationColumnar, _
                                         ByVal newMultilayerDs As List(Of MultilayerData), _
                                         Optional ByVal onSavingData As OnSavingData = Nothing) As Boolean
        Dim bRet As Boolean = False
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim sql As String = ""
        Dim iDone As Integer = 0
        Dim iTotal As Integer = 0

        ' Tally example: with oldPile, a SectionData, 2 ClassData, nothing else, and 4 results,
        ' the total is 1 + 1 + 1 + 2 + 4 + 1 = 10.
        If Not oldPile Is Nothing Then
            iTotal += 1
        End If

        iTotal += 1

        If Not newSecd Is Nothing Then
            iTotal += 1
        End If

        If Not newClassds Is Nothing Then
            iTotal += newClassds.Count
        End If

        If Not newClassSet Is Nothing Then
            iTotal += newClassSet.Count
        End If

        If Not newAutoOC Is Nothing Then
            iTotal += 1
        End If

        If Not newMultilayerDs Is Nothing Then
            iTotal += newMultilayerDs.Count
        End If

        ' This loop runs before the Try, so a Nothing list throws straight to the caller.
        For Each er As ExecutionResult In newResults
            iTotal += 1
        Next

        iTotal += 1

        Try
            vds.Open(False)
            vds.Begin()

            If Not oldPile Is Nothing Then
                iDone += 1
                If Not onSavingData Is Nothing Then
                    onSavingData(iDone, iTotal)
                End If

                sql = "delete from ExecutionResult where PileID = " & oldPile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from SectionData where PileID = " & oldPile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from ClassData where PileID = " & oldPile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from ClassSetting where PileID = " & oldPile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from AutoOperation_Columnar where PileID = " & oldPile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from MultilayerData where PileID = " & oldPile.杭ID.ToString
                vds.Exec(sql)

                sql = "delete from Pile where ID = " & oldPile.杭ID.ToString
                vds.Exec(sql)
            End If

            iDone += 1
            If Not onSavingData Is Nothing Then
                onSavingData(iDone, iTotal)
            End If

            '杭登録
            sql = createSQL_InsertPile(newPile)
            ' newPile is inserted even if its 杭ID is already set; that ID is overwritten by the
            ' max(ID) read below.
            vds.Exec(sql)

            '新しいIDを取得する
            sql = ""
            sql &= "select "
            sql &= "    max(ID)            as maxID "
            sql &= "from Pile "
            ' The largest Pile ID is read back as the new pile's ID, inside the same transaction
            ' as the insert.
            Dim dr As IDBSelectData = vds.Select(sql)
            Dim iOrdinal_ID As Integer = dr.GetOrdinal("maxID")
            If dr.HasRows Then
                dr.Read()
                newPile.杭ID = dr.GetInt64(iOrdinal_ID, newPile.杭ID)
            End If
            dr.Close()

            If Not newSecd Is Nothing Then
                iDone += 1
                If Not onSavingData Is Nothing Then
                    onSavingData(iDone, iTotal)
                End If
                ' Children are always inserted, never updated, because they now belong to a newly
                ' inserted pile.
                newSecd.杭ID = newPile.杭ID
                newSecd.杭 = newPile
                sql = createSQL_InsertSectionData(newSecd)
                vds.Exec(sql)
            End If

            If Not newClassds Is Nothing Then
                For Each cd As ClassData In newClassds
                    iDone += 1
                    If Not onSavingData Is Nothing Then
                        onSavingData(iDone, iTotal)
                    End If
                    cd.杭ID = newPile.杭ID
                    cd.杭 = newPile
                    sql = createSQL_InsertClassData(cd)
                    vds.Exec(sql)
                Next
            End If

            If Not newClassSet Is Nothing Then
                For Each cs As ClassSetting In newClassSet
                    iDone += 1
                    If Not onSavingData Is Nothing Then
                        onSavingData(iDone, iTotal)
                    End If
                    cs.杭ID = newPile.杭ID
                    cs.杭 = newPile
                    sql = createSQL_InsertClassSetting(cs)
                    vds.Exec(sql)
                Next
            End If


            If Not newAutoOC Is Nothing Then
                iDone += 1
                If Not onSavingData Is Nothing Then
                    onSavingData(iDone, iTotal)
                End If
                newAutoOC.杭ID = newPile.杭ID
                newAutoOC.杭 = newPile
                vds.Exec(createSQL_InsertAutoOperationColumnar(newAutoOC))
            End If

            If Not newMultilayerDs Is Nothing Then
                For Each md As MultilayerData In newMultilayerDs
                    iDone += 1
                    If Not onSavingData Is Nothing Then
                        onSavingData(iDone, iTotal)
                    End If
                    md.杭ID = newPile.杭ID
                    md.杭 = newPile
                    sql = createSQL_InsertMultilayerData(md)
                    vds.Exec(sql)
                Next
            End If


            '施工データ(間違えやすいので一番最後に処理)
            For Each er As ExecutionResult In newResults
                iDone += 1
                If Not onSavingData Is Nothing Then
                    onSavingData(iDone, iTotal)
                End If
                er.杭ID = newPile.杭ID
                er.杭 = newPile

                sql = createSQL_InsertExecutionResult(er)
                vds.Exec(sql)
            Next

            iDone += 1
            If Not onSavingData Is Nothing Then
                onSavingData(iDone, iTotal)
            End If

            '現場の施工期間を再度設定する開始日と終了日を取得する
            Dim fileds As List(Of Field) = LoadFields_現場ID(newPile.現場ID, False)
            ' The site is loaded by newPile.現場ID. If no site comes back, the date refresh is
            ' skipped and the save still commits.
            If Not fileds Is Nothing AndAlso fileds.Count > 0 Then
                Dim fi As Field = fileds(0)
                ' This query runs on the open vds, inside the transaction that has just inserted
                ' the new pile.
                dr = vds.Select("select min(StartDate) as msd, max(EndDate) as med from Pile where FieldID = " & fi.現場ID.ToString & " and Revision = " & MaxInNum.ToString)

                Dim isFieldRecordUpdating As Boolean = False
                If dr.HasRows Then
                    '現場更新
                    Dim iOrdinal_MSD As Integer = dr.GetOrdinal("msd")
                    Dim iOrdinal_MED As Integer = dr.GetOrdinal("med")
                    If dr.Read Then
                        fi.施工開始日 = dr.GetString(iOrdinal_MSD, fi.施工開始日).Trim
                        fi.施工終了日 = dr.GetString(iOrdinal_MED, fi.施工終了日).Trim

                        isFieldRecordUpdating = True
                    End If
                End If
                dr.Close()

                If isFieldRecordUpdating Then
                    sql = createSQL_UpdateField(fi)
                    vds.Exec(sql)
                End If
            End If

            ' Commit runs only after the pile, its children and the site dates have all been
            ' written.
            vds.Commit()
            bRet = True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            vds.Close()
        End Try

        Return bRet
    End Function
#End Region

#Region "担当者変更用"
    ''' <summary>
    ''' Returns True when at least one Field row has a ChargeID equal to c's 担当者ID. It returns False
    ''' when none does, or after showing the message on any error.
    ''' </summary>
    Public Function UsedCharge(ByVal c As Charge) As Boolean
        Dim bRet As Boolean = False
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject

        Dim sb As StringBuilder
        Try
            vds.Open(False)
            sb = New StringBuilder
            sb.AppendLine("select ")
            sb.AppendLine("    count(*)          as chargedCount ")
            sb.AppendLine("from Field ")
            sb.AppendLine("where ")
            sb.AppendLine("    ChargeID = " & c.担当者ID.ToString)
            Dim dr As IDBSelectData = vds.Select(sb.ToString)
            Dim iOrdinal_chargedCount As Integer = dr.GetOrdinal("chargedCount")
            If dr.HasRows Then
                dr.Read()
                ' The count is read with 0 as the fallback, so only a positive count sets bRet.
                If dr.GetInt32(iOrdinal_chargedCount, 0) > 0 Then
                    bRet = True
                End If
            End If
            dr.Close()
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' The Finally block still closes the server before this value is returned.
            Return False
        Finally
            vds.Close()
        End Try

        Return bRet
    End Function
#End Region

End Class
