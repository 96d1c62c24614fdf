' Turns MultilayerData and Pile objects into SQL text, and reads MultilayerData rows back into
' objects through VirtualDatabaseServer. The insert and update builders for both tables take their
' values straight from the object's properties and return one statement string to run. The two
' MultilayerData loaders come in pairs: the NoConnection variants expect an already opened server
' and leave it open, while LoadMultilayerData and LoadMultilayerData2 open the connection, call
' them, show any exception in a message box and close the connection in Finally. The single-pile
' loader returns a list, whereas the batch loader fills the MultilayerDatas list of each
' PileAndResults entry. Both build the same column layout from Pile.最大着底判定回数 and Pile.最大深度データ数, so
' the table must have exactly those numbered columns.
Imports System.Data.SQLite
Imports System.Windows.Forms
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Imports System.Text

Partial Public NotInheritable Class DataMediator


#Region "多層データ操作"


    ''' <summary>多層データInsert用SQL文を生成</summary>
    Private Function createSQL_InsertMultilayerData(multid As MultilayerData) As String

        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        ' The column list and the value list are built in the same order, so any column added to
        ' one loop must be added at the same position in the other.
        Dim sb As New StringBuilder
        ' The fixed header ends without a trailing comma, so each numbered column appended below
        ' begins with its own leading comma.
        sb.AppendLine("insert into MultilayerData(PileID, FLAG_EMPTY_DEPTH, FLAG_WRING, BATN_CALCULATION_RESULT, BATN_WING_TIMES, BATN_WING_COUNT, ")
        sb.AppendLine("HPP_BATN_CALCULATION_RESULT, HPP_BATN_WINGTIMES, HPP_BATN_WING_COUNT, HPP_AATN_CALCULATION_RESULT, HPP_AATN_WINGTIMES, HPP_AATN_WING_COUNT")
        ' One BJ_DEPTHn/BJ_SPEEDn/BJ_TORQUEn triple is written per index. For example, if
        ' Pile.最大着底判定回数 were 3, this gives BJ_DEPTH0 through BJ_TORQUE2, nine columns in all.
        For i As Integer = 0 To Pile.最大着底判定回数 - 1
            sb.AppendLine(String.Format(",BJ_DEPTH{0} ", i))
            sb.AppendLine(String.Format(",BJ_SPEED{0} ", i))
            sb.AppendLine(String.Format(",BJ_TORQUE{0} ", i))
        Next
        ' Seven columns are written per depth index, from PROCESSn through PRESSn, and they are
        ' grouped by index rather than by column kind.
        For i As Integer = 0 To Pile.最大深度データ数 - 1
            sb.AppendLine(String.Format(",PROCESS{0} ", i))
            sb.AppendLine(String.Format(",DEPTH{0} ", i))
            sb.AppendLine(String.Format(",SPEED{0} ", i))
            sb.AppendLine(String.Format(",FLOW{0} ", i))
            sb.AppendLine(String.Format(",WING{0} ", i))
            sb.AppendLine(String.Format(",TORQUE{0} ", i))
            sb.AppendLine(String.Format(",PRESS{0} ", i))
        Next
        ' The ID column is not part of the list, so the insert never sets 多層ID.
        sb.AppendLine(" ) values ( ")
        ' Numeric values are written with ToString and no quotes, so every column here is treated
        ' as a number literal.
        sb.AppendLine(multid.杭ID.ToString() & ", ") 'PileID
        sb.AppendLine(multid.FLAG_空掘の有無.ToString() & ", ") 'FLAG_EMPTY_DEPTH
        sb.AppendLine(multid.FLAG_ダブリングの有無.ToString() & ", ") 'FLAG_WRING
        sb.AppendLine(multid.基準_計算結果.ToString() & ", ") 'BATN_CALCULATION_RESULT
        sb.AppendLine(multid.基準_羽根回数.ToString() & ", ") 'BATN_WING_TIMES
        sb.AppendLine(multid.基準_羽根枚数.ToString() & ", ") 'BATN_WING_COUNT
        sb.AppendLine(multid.先端処理_基準_計算結果.ToString() & ", ") 'HPP_BATN_CALCULATION_RESULT
        sb.AppendLine(multid.先端処理_基準_羽根回数.ToString() & ", ") 'HPP_BATN_WINGTIMES
        sb.AppendLine(multid.先端処理_基準_羽根枚数.ToString() & ", ") 'HPP_BATN_WING_COUNT
        sb.AppendLine(multid.先端処理_実績_計算結果.ToString() & ", ") 'HPP_AATN_CALCULATION_RESULT
        sb.AppendLine(multid.先端処理_実績_羽根回数.ToString() & ", ") 'HPP_AATN_WINGTIMES
        sb.AppendLine(multid.先端処理_実績_羽根枚数.ToString() & ", ") 'HPP_AATN_WING_COUNT
        ' Each value here ends with ", " because the depth loop below always follows and writes
        ' the last value.
        For i As Integer = 0 To Pile.最大着底判定回数 - 1
            sb.AppendLine(multid.着底判定_実施深度(i).ToString() & ", ") 'BJ_DEPTH0 ～ n
            sb.AppendLine(multid.着底判定_実施速度(i).ToString() & ", ") 'BJ_SPEED0 ～ n
            sb.AppendLine(multid.着底判定_実施回転トルク(i).ToString() & ", ") 'BJ_TORQUE0 ～ n
        Next
        ' The closing ");" is written only inside this loop on its final pass, so the statement is
        ' complete only when Pile.最大深度データ数 is at least one.
        For i As Integer = 0 To Pile.最大深度データ数 - 1
            sb.AppendLine(multid.工程(i).ToString() & ", ") 'PROCESS0 ～ n
            sb.AppendLine(multid.深度(i).ToString() & ", ") 'DEPTH0 ～ n
            sb.AppendLine(multid.昇降速度(i).ToString() & ", ") 'SPEED0 ～ n
            sb.AppendLine(multid.実施流量毎m(i).ToString() & ", ") 'FLOW0 ～ n
            sb.AppendLine(multid.実施羽切回数毎m(i).ToString() & ", ") 'WING0 ～ n
            sb.AppendLine(multid.回転トルク(i).ToString() & ", ") 'TORQUE0 ～ n
            ' PRESSn is written without a separator, and the branch below adds either ", " for the
            ' next index or the closing ");". For example, with 2 depth slots, PRESS0 is followed
            ' by ", " and PRESS1 by ");".
            sb.AppendLine(multid.圧入力(i).ToString()) 'PRESS0 ～ n
            If i = Pile.最大深度データ数 - 1 Then
                sb.AppendLine("); ")
            Else
                sb.Append(", ")
            End If
        Next
        Return sb.ToString()

    End Function

    ''' <summary>多層データUpdate用SQL文を生成</summary>
    Private Function createSQL_UpdateMultilayerData(multid As MultilayerData) As String

        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        Dim sb As New StringBuilder
        ' The SET list runs in the same order as the insert, but each assignment names its column,
        ' so the order here does not affect which value goes where.
        sb.AppendLine("update MultilayerData set ")
        sb.AppendLine("    PileID = " & multid.杭ID.ToString() & ", ")
        sb.AppendLine("    FLAG_EMPTY_DEPTH = " & multid.FLAG_空掘の有無.ToString() & ", ")
        sb.AppendLine("    FLAG_WRING = " & multid.FLAG_ダブリングの有無.ToString() & ", ")
        sb.AppendLine("    BATN_CALCULATION_RESULT = " & multid.基準_計算結果.ToString() & ", ")
        sb.AppendLine("    BATN_WING_TIMES = " & multid.基準_羽根回数.ToString() & ", ")
        sb.AppendLine("    BATN_WING_COUNT = " & multid.基準_羽根枚数.ToString() & ", ")
        sb.AppendLine("    HPP_BATN_CALCULATION_RESULT = " & multid.先端処理_基準_計算結果.ToString() & ", ")
        sb.AppendLine("    HPP_BATN_WINGTIMES = " & multid.先端処理_基準_羽根回数.ToString() & ", ")
        sb.AppendLine("    HPP_BATN_WING_COUNT = " & multid.先端処理_基準_羽根枚数.ToString() & ", ")
        sb.AppendLine("    HPP_AATN_CALCULATION_RESULT = " & multid.先端処理_実績_計算結果.ToString() & ", ")
        sb.AppendLine("    HPP_AATN_WINGTIMES = " & multid.先端処理_実績_羽根回数.ToString() & ", ")
        sb.AppendLine("    HPP_AATN_WING_COUNT = " & multid.先端処理_実績_羽根枚数.ToString() & ", ")
        ' String.Format inserts each array element with its default formatting, which gives the
        ' same text as the ToString calls used for the insert.
        For i As Integer = 0 To Pile.最大着底判定回数 - 1
            sb.AppendLine(String.Format("    BJ_DEPTH{0} = {1}, ", i, multid.着底判定_実施深度(i))) 'BJ_DEPTH0 ～ n
            sb.AppendLine(String.Format("    BJ_SPEED{0} = {1}, ", i, multid.着底判定_実施速度(i))) 'BJ_SPEED0 ～ n
            sb.AppendLine(String.Format("    BJ_TORQUE{0} = {1}, ", i, multid.着底判定_実施回転トルク(i))) 'BJ_TORQUE0 ～ n
        Next
        For i As Integer = 0 To Pile.最大深度データ数 - 1
            sb.AppendLine(String.Format("    PROCESS{0} = {1}, ", i, multid.工程(i))) 'PROCESS0 ～ n
            sb.AppendLine(String.Format("    DEPTH{0} = {1}, ", i, multid.深度(i))) 'DEPTH0 ～ n
            sb.AppendLine(String.Format("    SPEED{0} = {1}, ", i, multid.昇降速度(i))) 'SPEED0 ～ n
            sb.AppendLine(String.Format("    FLOW{0} = {1}, ", i, multid.実施流量毎m(i))) 'FLOW0 ～ n
            sb.AppendLine(String.Format("    WING{0} = {1}, ", i, multid.実施羽切回数毎m(i))) 'WING0 ～ n
            sb.AppendLine(String.Format("    TORQUE{0} = {1}, ", i, multid.回転トルク(i))) 'TORQUE0 ～ n
            ' Only the last PRESSn assignment lacks a trailing comma, because the WHERE clause
            ' comes straight after it.
            If i = Pile.最大深度データ数 - 1 Then
                sb.AppendLine(String.Format("    PRESS{0} = {1} ", i, multid.圧入力(i))) 'PRESS0 ～ n
            Else
                sb.AppendLine(String.Format("    PRESS{0} = {1}, ", i, multid.圧入力(i))) 'PRESS0 ～ n
            End If
        Next

        ' The row is chosen by 多層ID, so the object must already carry the ID of the row it was
        ' loaded from. An object that was only inserted and never read back would not match its
        ' row.
        sb.AppendLine(" where ")
        sb.AppendLine(String.Format("    ID = {0} ", multid.多層ID))

        Return sb.ToString()

    End Function


    ''' <summary>指定された現場または特定施工の多層データをすべて読み込み</summary>
    ''' <param name="vds">接続済の仮想DBサーバーオブジェクト</param>
    ''' <param name="p">取得対象特定施工</param>
    ''' <returns>取得結果リスト</returns>
    Public Function LoadMultilayerDataNoConnection(vds As VirtualDatabaseServer, p As Pile) As List(Of ExecutionManager2013.MultilayerData)

        ' ret stays Nothing unless the query returns rows, so callers must check for Nothing and
        ' cannot expect an empty list.
        Dim ret As List(Of MultilayerData) = Nothing

        '指定条件で多層データを読み込むためのSELECT文を生成
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("select ")
        sb.AppendLine("    * ")
        sb.AppendLine("from MultilayerData ")
        sb.AppendLine("where ")

        ' Only the PileID of p is used for filtering. Ordering by ID returns the rows in the order
        ' the database assigned their IDs.
        sb.AppendLine("    MultilayerData.PileID = " & p.杭ID.ToString() & " ")
        sb.AppendLine("order by ID ")

        ' The reader is expected to come from a connection the caller opened. This method does not
        ' open or close vds.
        Dim reader As IDBSelectData = vds.Select(sb.ToString())

        ' Column ordinals are looked up only when rows exist and only once, before the read loop,
        ' so each row is read by index rather than by name.
        If reader.HasRows Then

            ret = New List(Of MultilayerData)

            ' Each ordinal is looked up by the same column names the insert and update builders
            ' write. A name missing from the table would make GetOrdinal fail before any row is
            ' read.
            Dim ip_PileID As Integer = reader.GetOrdinal("PileID")
            Dim ip_ID As Integer = reader.GetOrdinal("ID")

            Dim ip_FLAG_EMPTY_DEPTH As Integer = reader.GetOrdinal("FLAG_EMPTY_DEPTH")
            Dim ip_FLAG_WRING As Integer = reader.GetOrdinal("FLAG_WRING")
            Dim ip_BATN_CALCULATION_RESULT As Integer = reader.GetOrdinal("BATN_CALCULATION_RESULT")
            Dim ip_BATN_WING_TIMES As Integer = reader.GetOrdinal("BATN_WING_TIMES")
            Dim ip_BATN_WING_COUNT As Integer = reader.GetOrdinal("BATN_WING_COUNT")
            Dim ip_HPP_BATN_CALCULATION_RESULT As Integer = reader.GetOrdinal("HPP_BATN_CALCULATION_RESULT")
            Dim ip_HPP_BATN_WINGTIMES As Integer = reader.GetOrdinal("HPP_BATN_WINGTIMES")
            Dim ip_HPP_BATN_WING_COUNT As Integer = reader.GetOrdinal("HPP_BATN_WING_COUNT")
            Dim ip_HPP_AATN_CALCULATION_RESULT As Integer = reader.GetOrdinal("HPP_AATN_CALCULATION_RESULT")
            Dim ip_HPP_AATN_WINGTIMES As Integer = reader.GetOrdinal("HPP_AATN_WINGTIMES")
            Dim ip_HPP_AATN_WING_COUNT As Integer = reader.GetOrdinal("HPP_AATN_WING_COUNT")

            ' The ordinal arrays are sized to the same Pile constants the data arrays use, so idx
            ' addresses the same slot in both.
            Dim ip_BJ_DEPTH(Pile.最大着底判定回数 - 1) As Integer
            Dim ip_BJ_SPEED(Pile.最大着底判定回数 - 1) As Integer
            Dim ip_BJ_TORQUE(Pile.最大着底判定回数 - 1) As Integer
            For idx As Integer = 0 To Pile.最大着底判定回数 - 1
                ip_BJ_DEPTH(idx) = reader.GetOrdinal("BJ_DEPTH" & idx.ToString())
                ip_BJ_SPEED(idx) = reader.GetOrdinal("BJ_SPEED" & idx.ToString())
                ip_BJ_TORQUE(idx) = reader.GetOrdinal("BJ_TORQUE" & idx.ToString())
            Next

            Dim ip_PROCESS(Pile.最大深度データ数 - 1) As Integer
            Dim ip_DEPTH(Pile.最大深度データ数 - 1) As Integer
            Dim ip_SPEED(Pile.最大深度データ数 - 1) As Integer
            Dim ip_FLOW(Pile.最大深度データ数 - 1) As Integer
            Dim ip_WING(Pile.最大深度データ数 - 1) As Integer
            Dim ip_TORQUE(Pile.最大深度データ数 - 1) As Integer
            Dim ip_PRESS(Pile.最大深度データ数 - 1) As Integer
            For idx As Integer = 0 To Pile.最大深度データ数 - 1
                ip_PROCESS(idx) = reader.GetOrdinal("PROCESS" & idx.ToString())
                ip_DEPTH(idx) = reader.GetOrdinal("DEPTH" & idx.ToString())
                ip_SPEED(idx) = reader.GetOrdinal("SPEED" & idx.ToString())
                ip_FLOW(idx) = reader.GetOrdinal("FLOW" & idx.ToString())
                ip_WING(idx) = reader.GetOrdinal("WING" & idx.ToString())
                ip_TORQUE(idx) = reader.GetOrdinal("TORQUE" & idx.ToString())
                ip_PRESS(idx) = reader.GetOrdinal("PRESS" & idx.ToString())
            Next

            ' Each row becomes a new MultilayerData whose 杭 is set to the p that was passed in, so
            ' every object in the result shares that one Pile instance.
            Do While reader.Read
                Dim mult As New MultilayerData()
                mult.杭 = p
                ' Each getter receives the new object's current value as its second argument, so
                ' the value set by the MultilayerData constructor is what the reader is given as
                ' the alternative to the column value.
                mult.杭ID = reader.GetInt64(ip_PileID, mult.杭ID)
                mult.多層ID = reader.GetInt64(ip_ID, mult.多層ID)
                mult.FLAG_空掘の有無 = reader.GetInt32(ip_FLAG_EMPTY_DEPTH, mult.FLAG_空掘の有無)
                mult.FLAG_ダブリングの有無 = reader.GetInt32(ip_FLAG_WRING, mult.FLAG_ダブリングの有無)
                mult.基準_計算結果 = reader.GetFloat(ip_BATN_CALCULATION_RESULT, CSng(mult.基準_計算結果))
                mult.基準_羽根回数 = reader.GetFloat(ip_BATN_WING_TIMES, CSng(mult.基準_羽根回数))
                mult.基準_羽根枚数 = reader.GetFloat(ip_BATN_WING_COUNT, CSng(mult.基準_羽根枚数))
                mult.先端処理_基準_計算結果 = reader.GetFloat(ip_HPP_BATN_CALCULATION_RESULT, CSng(mult.先端処理_基準_計算結果))
                mult.先端処理_基準_羽根回数 = reader.GetFloat(ip_HPP_BATN_WINGTIMES, CSng(mult.先端処理_基準_羽根回数))
                mult.先端処理_基準_羽根枚数 = reader.GetFloat(ip_HPP_BATN_WING_COUNT, CSng(mult.先端処理_基準_羽根枚数))
                mult.先端処理_実績_計算結果 = reader.GetFloat(ip_HPP_AATN_CALCULATION_RESULT, CSng(mult.先端処理_実績_計算結果))
                mult.先端処理_実績_羽根回数 = reader.GetFloat(ip_HPP_AATN_WINGTIMES, CSng(mult.先端処理_実績_羽根回数))
                mult.先端処理_実績_羽根枚数 = reader.GetFloat(ip_HPP_AATN_WING_COUNT, CSng(mult.先端処理_実績_羽根枚数))
                For idx As Integer = 0 To Pile.最大着底判定回数 - 1
                    mult.着底判定_実施深度(idx) = reader.GetFloat(ip_BJ_DEPTH(idx), CSng(mult.着底判定_実施深度(idx)))
                    mult.着底判定_実施速度(idx) = reader.GetFloat(ip_BJ_SPEED(idx), CSng(mult.着底判定_実施速度(idx)))
                    mult.着底判定_実施回転トルク(idx) = reader.GetFloat(ip_BJ_TORQUE(idx), CSng(mult.着底判定_実施回転トルク(idx)))
                Next
                For idx As Integer = 0 To Pile.最大深度データ数 - 1
                    mult.工程(idx) = reader.GetInt32(ip_PROCESS(idx), mult.工程(idx))
                    mult.深度(idx) = reader.GetFloat(ip_DEPTH(idx), CSng(mult.深度(idx)))
                    mult.昇降速度(idx) = reader.GetFloat(ip_SPEED(idx), CSng(mult.昇降速度(idx)))
                    mult.実施流量毎m(idx) = reader.GetFloat(ip_FLOW(idx), CSng(mult.実施流量毎m(idx)))
                    mult.実施羽切回数毎m(idx) = reader.GetFloat(ip_WING(idx), CSng(mult.実施羽切回数毎m(idx)))
                    mult.回転トルク(idx) = reader.GetFloat(ip_TORQUE(idx), CSng(mult.回転トルク(idx)))
                    mult.圧入力(idx) = reader.GetFloat(ip_PRESS(idx), CSng(mult.圧入力(idx)))
                Next
                ret.Add(mult)
            Loop

        End If

        ' The reader is closed only on this normal path. If an exception is thrown while reading,
        ' the close here is skipped and the wrapping loader's Finally closes only the connection.
        reader.Close()

        ' This turns the case where HasRows was true but no row was read into the same Nothing
        ' result as having no rows at all.
        If ret IsNot Nothing AndAlso ret.Count = 0 Then
            ret = Nothing
        End If

        Return ret

    End Function

    ''' <summary>指定された現場または特定施工の多層データをすべて読み込み</summary>
    ''' <param name="p">取得対象特定施工</param>
    ''' <returns>取得結果リスト</returns>
    Public Function LoadMultilayerData(p As Pile) As List(Of ExecutionManager2013.MultilayerData)

        ' The result is Nothing on failure as well as when no rows exist, so callers cannot tell
        ' an error from an empty result by the return value alone.
        Dim ret As List(Of MultilayerData) = Nothing
        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Try
            ' The connection is opened here and always closed in Finally, whether loading succeeds
            ' or fails.
            dbserver.Open(False) '接続

            ret = LoadMultilayerDataNoConnection(dbserver, p)

        Catch ex As Exception
            ' Exceptions are reported to the user here instead of being rethrown, so the caller
            ' sees only the Nothing result.
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ret = Nothing
        Finally
            dbserver.Close() '切断
        End Try

        Return ret

    End Function

    ''' <summary>多層データをすべて読み込み</summary>
    ''' <param name="vds">接続済の仮想DBサーバーオブジェクト</param>
    ''' <param name="pars">取得済みの杭情報と取得結果のコレクション格納先</param>
    Public Sub LoadMultilayerDataNoConnection2(vds As VirtualDatabaseServer, ByRef pars As List(Of PileAndResults))

        ' The piles are handled in slices of at most MaxInNum IDs, each with its own IN query and
        ' reader. For example, with 250 entries and MaxInNum = 100, the slices cover indexes 0–99,
        ' 100–199 and 200–249.
        For Start As Integer = 0 To pars.Count - 1 Step MaxInNum '最大MaxInNum個づつ分割して処理します

            Dim slist_pileid As New System.Text.StringBuilder
            ' The slice end is clamped to the last index. For the final slice in the example
            ' above, 200 + 100 is not less than 250, so [to] becomes 249 and not 299. IIf
            ' evaluates both branches, and its Object result is converted to Integer on
            ' assignment.
            Dim [to] As Integer = IIf((Start + MaxInNum) < pars.Count, Start + MaxInNum - 1, pars.Count - 1)
            For i As Integer = Start To [to]
                If i <> Start Then
                    slist_pileid.Append(",")
                End If
                ' The comma is added before every ID except the first, so the IN list has no
                ' leading or trailing separator.
                slist_pileid.Append(pars(i).Pile.杭ID.ToString())
            Next

            'SELECT文を生成
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("select ")
            sb.AppendLine("    * ")
            sb.AppendLine("from MultilayerData ")
            sb.AppendLine("where ")

            ' Because the IN list is built from pars, every PileID returned belongs to one of the
            ' entries in this slice.
            sb.AppendLine("    MultilayerData.PileID in (" & slist_pileid.ToString() & ") ")
            ' Sorting by PileID keeps each pile's rows contiguous, and the control break below
            ' depends on this. Sorting by ID within a pile keeps them in the same order as the
            ' single-pile loader.
            sb.AppendLine("order by PileID, ID ")

            Dim reader As IDBSelectData = vds.Select(sb.ToString())

            If reader.HasRows Then

                ' The ordinals are looked up again for each slice because each slice has its own
                ' reader.
                Dim ip_PileID As Integer = reader.GetOrdinal("PileID")
                Dim ip_ID As Integer = reader.GetOrdinal("ID")

                Dim ip_FLAG_EMPTY_DEPTH As Integer = reader.GetOrdinal("FLAG_EMPTY_DEPTH")
                Dim ip_FLAG_WRING As Integer = reader.GetOrdinal("FLAG_WRING")
                Dim ip_BATN_CALCULATION_RESULT As Integer = reader.GetOrdinal("BATN_CALCULATION_RESULT")
                Dim ip_BATN_WING_TIMES As Integer = reader.GetOrdinal("BATN_WING_TIMES")
                Dim ip_BATN_WING_COUNT As Integer = reader.GetOrdinal("BATN_WING_COUNT")
                Dim ip_HPP_BATN_CALCULATION_RESULT As Integer = reader.GetOrdinal("HPP_BATN_CALCULATION_RESULT")
                Dim ip_HPP_BATN_WINGTIMES As Integer = reader.GetOrdinal("HPP_BATN_WINGTIMES")
                Dim ip_HPP_BATN_WING_COUNT As Integer = reader.GetOrdinal("HPP_BATN_WING_COUNT")
                Dim ip_HPP_AATN_CALCULATION_RESULT As Integer = reader.GetOrdinal("HPP_AATN_CALCULATION_RESULT")
                Dim ip_HPP_AATN_WINGTIMES As Integer = reader.GetOrdinal("HPP_AATN_WINGTIMES")
                Dim ip_HPP_AATN_WING_COUNT As Integer = reader.GetOrdinal("HPP_AATN_WING_COUNT")

                Dim ip_BJ_DEPTH(Pile.最大着底判定回数 - 1) As Integer
                Dim ip_BJ_SPEED(Pile.最大着底判定回数 - 1) As Integer
                Dim ip_BJ_TORQUE(Pile.最大着底判定回数 - 1) As Integer
                For idx As Integer = 0 To Pile.最大着底判定回数 - 1
                    ip_BJ_DEPTH(idx) = reader.GetOrdinal("BJ_DEPTH" & idx.ToString())
                    ip_BJ_SPEED(idx) = reader.GetOrdinal("BJ_SPEED" & idx.ToString())
                    ip_BJ_TORQUE(idx) = reader.GetOrdinal("BJ_TORQUE" & idx.ToString())
                Next

                Dim ip_PROCESS(Pile.最大深度データ数 - 1) As Integer
                Dim ip_DEPTH(Pile.最大深度データ数 - 1) As Integer
                Dim ip_SPEED(Pile.最大深度データ数 - 1) As Integer
                Dim ip_FLOW(Pile.最大深度データ数 - 1) As Integer
                Dim ip_WING(Pile.最大深度データ数 - 1) As Integer
                Dim ip_TORQUE(Pile.最大深度データ数 - 1) As Integer
                Dim ip_PRESS(Pile.最大深度データ数 - 1) As Integer
                For idx As Integer = 0 To Pile.最大深度データ数 - 1
                    ip_PROCESS(idx) = reader.GetOrdinal("PROCESS" & idx.ToString())
                    ip_DEPTH(idx) = reader.GetOrdinal("DEPTH" & idx.ToString())
                    ip_SPEED(idx) = reader.GetOrdinal("SPEED" & idx.ToString())
                    ip_FLOW(idx) = reader.GetOrdinal("FLOW" & idx.ToString())
                    ip_WING(idx) = reader.GetOrdinal("WING" & idx.ToString())
                    ip_TORQUE(idx) = reader.GetOrdinal("TORQUE" & idx.ToString())
                    ip_PRESS(idx) = reader.GetOrdinal("PRESS" & idx.ToString())
                Next

                ' pre_pileid starts at -1, so the first row always triggers a break as long as no
                ' pile has ID -1. work_p and work_muld then hold the pile and list that the
                ' current run of rows is added to.
                Dim pre_pileid As Int64 = -1
                Dim work_p As Pile = Nothing
                Dim work_muld As List(Of MultilayerData) = Nothing

                ' Rows arrive grouped by PileID, so a new target list is found only when the ID
                ' changes and not for every row.
                Do While reader.Read()
                    ' Window messages are processed between rows so the UI keeps responding during
                    ' long loads.
                    Application.DoEvents()

                    Dim cur_pileid As Int64 = reader.GetInt64(ip_PileID, -1)
                    ' On a new PileID, pars is searched in order and the first entry with that ID
                    ' gets a fresh list. If pars holds the same pile twice, only the first entry
                    ' receives data, and the assignment replaces any list that entry already had.
                    If pre_pileid <> cur_pileid Then
                        'ブレイク
                        For Each currPar In pars
                            If currPar.Pile.杭ID = cur_pileid Then
                                currPar.MultilayerDatas = New List(Of MultilayerData)
                                work_p = currPar.Pile
                                work_muld = currPar.MultilayerDatas
                                Exit For
                            End If
                        Next
                    End If

                    ' The row is mapped field for field as in LoadMultilayerDataNoConnection,
                    ' except that 杭 is the Pile found for this row's PileID instead of a single
                    ' given pile.
                    Dim mult As New MultilayerData()
                    mult.杭 = work_p
                    mult.杭ID = reader.GetInt64(ip_PileID, mult.杭ID)
                    mult.多層ID = reader.GetInt64(ip_ID, mult.多層ID)
                    mult.FLAG_空掘の有無 = reader.GetInt32(ip_FLAG_EMPTY_DEPTH, mult.FLAG_空掘の有無)
                    mult.FLAG_ダブリングの有無 = reader.GetInt32(ip_FLAG_WRING, mult.FLAG_ダブリングの有無)
                    mult.基準_計算結果 = reader.GetFloat(ip_BATN_CALCULATION_RESULT, CSng(mult.基準_計算結果))
                    mult.基準_羽根回数 = reader.GetFloat(ip_BATN_WING_TIMES, CSng(mult.基準_羽根回数))
                    mult.基準_羽根枚数 = reader.GetFloat(ip_BATN_WING_COUNT, CSng(mult.基準_羽根枚数))
                    mult.先端処理_基準_計算結果 = reader.GetFloat(ip_HPP_BATN_CALCULATION_RESULT, CSng(mult.先端処理_基準_計算結果))
                    mult.先端処理_基準_羽根回数 = reader.GetFloat(ip_HPP_BATN_WINGTIMES, CSng(mult.先端処理_基準_羽根回数))
                    mult.先端処理_基準_羽根枚数 = reader.GetFloat(ip_HPP_BATN_WING_COUNT, CSng(mult.先端処理_基準_羽根枚数))
                    mult.先端処理_実績_計算結果 = reader.GetFloat(ip_HPP_AATN_CALCULATION_RESULT, CSng(mult.先端処理_実績_計算結果))
                    mult.先端処理_実績_羽根回数 = reader.GetFloat(ip_HPP_AATN_WINGTIMES, CSng(mult.先端処理_実績_羽根回数))
                    mult.先端処理_実績_羽根枚数 = reader.GetFloat(ip_HPP_AATN_WING_COUNT, CSng(mult.先端処理_実績_羽根枚数))

                    For idx As Integer = 0 To Pile.最大着底判定回数 - 1
                        mult.着底判定_実施深度(idx) = reader.GetFloat(ip_BJ_DEPTH(idx), CSng(mult.着底判定_実施深度(idx)))
                        mult.着底判定_実施速度(idx) = reader.GetFloat(ip_BJ_SPEED(idx), CSng(mult.着底判定_実施速度(idx)))
                        mult.着底判定_実施回転トルク(idx) = reader.GetFloat(ip_BJ_TORQUE(idx), CSng(mult.着底判定_実施回転トルク(idx)))
                    Next

                    For idx As Integer = 0 To Pile.最大深度データ数 - 1
                        mult.工程(idx) = reader.GetInt32(ip_PROCESS(idx), mult.工程(idx))
                        mult.深度(idx) = reader.GetFloat(ip_DEPTH(idx), CSng(mult.深度(idx)))
                        mult.昇降速度(idx) = reader.GetFloat(ip_SPEED(idx), CSng(mult.昇降速度(idx)))
                        mult.実施流量毎m(idx) = reader.GetFloat(ip_FLOW(idx), CSng(mult.実施流量毎m(idx)))
                        mult.実施羽切回数毎m(idx) = reader.GetFloat(ip_WING(idx), CSng(mult.実施羽切回数毎m(idx)))
                        mult.回転トルク(idx) = reader.GetFloat(ip_TORQUE(idx), CSng(mult.回転トルク(idx)))
                        mult.圧入力(idx) = reader.GetFloat(ip_PRESS(idx), CSng(mult.圧入力(idx)))
                    Next

                    ' Rows are added to the list now stored in the matched PileAndResults entry,
                    ' so the data ends up in pars without anything being returned. Entries with no
                    ' rows keep whatever MultilayerDatas they had before.
                    work_muld.Add(mult)

                    ' Updating the previous ID after each row means only an ID change sends the
                    ' next row to a different list.
                    pre_pileid = cur_pileid
                Loop

            End If

            ' Each slice's reader is closed before the next slice's query runs.
            reader.Close()

        Next

        Return

    End Sub

    ''' <summary>多層データをすべて読み込み</summary>
    ''' <param name="pars">取得済みの杭情報と取得結果のコレクション格納先</param>
    ''' <returns>取得成功の場合true</returns>
    Public Function LoadMultilayerData2(ByRef pars As List(Of PileAndResults)) As Boolean

        ' ret becomes True only after every slice has been read without an exception.
        Dim ret As Boolean = False
        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Try
            dbserver.Open(False) '接続

            LoadMultilayerDataNoConnection2(dbserver, pars)

            ret = True

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returning from the Catch still runs Finally, so the connection is closed on this
            ' path too.
            Return False
        Finally
            dbserver.Close() '切断
        End Try

        Return ret

    End Function

#End Region

#Region "特定施工データ操作"

    ''' <summary>杭情報Insert用SQL文を生成 ※ID、ExeDesignId、施工明細名は指定しません</summary>
    Private Function createSQL_InsertPile(p As Pile) As String

        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        Dim sb As New StringBuilder
        ' ID, ExeDesignId and the 施工明細名 column are not in the list, so they are left to the
        ' table's defaults. The values below must follow this column order exactly, because the
        ' insert pairs them by position.
        sb.AppendLine("insert into Pile(FieldID,ExeType,StartDate,StartTime,EndDate,EndTime,Ridge,PileNo,Revision,With_Electric_Current,DataType,Improvement_Langth,Empty_Depth,Pile_Diameter,SM_Specific,SM_Value,W_C,Wing_Cut_Number,Wing_Number,Pile_Conditions,Pile_Conditions_Unit,Pile_Conditions_Rounding,Target_Depth,Sum_Flow,Flow,Latitude,Longitude,Jointpile,Plcver,Pcver,Torque,Press,Class_Number,Wing_Number_Top,Target_Flow,Bottom_Torque,UserEdited) values ( ")
        sb.AppendLine(p.現場ID.ToString() & ", ") 'FieldID
        sb.AppendLine(p.施工種別.ToString() & ", ") 'ExeType
        ' Text and date values are escaped with dbserver.EscapeStr and wrapped in single quotes.
        ' Numeric values are written bare with ToString.
        sb.AppendLine("'" & dbserver.EscapeStr(CStr(p.開始日)) & "', ") 'StartDate
        sb.AppendLine("'" & dbserver.EscapeStr(CStr(p.開始時間)) & "', ") 'StartTime
        sb.AppendLine("'" & dbserver.EscapeStr(CStr(p.終了日)) & "', ") 'EndDate
        sb.AppendLine("'" & dbserver.EscapeStr(CStr(p.終了時間)) & "', ") 'EndTime
        sb.AppendLine("'" & dbserver.EscapeStr(p.号棟) & "', ") 'Ridge
        sb.AppendLine("'" & dbserver.EscapeStr(p.杭番) & "', ") 'PileNo
        sb.AppendLine(p.Revision.ToString() & ", ") 'Revision
        ' The value is converted with CInt before ToString, so the column always receives an
        ' integer literal.
        sb.AppendLine(CInt(p.電流データ有り).ToString() & ", ") 'With_Electric_Current
        sb.AppendLine(p.データ区分.ToString() & ", ") 'DataType
        sb.AppendLine(p.改良長.ToString() & ", ") 'Improvement_Langth
        sb.AppendLine(p.空掘深度.ToString() & ", ") 'Empty_Depth
        sb.AppendLine(p.杭径.ToString() & ", ") 'Pile_Diameter
        sb.AppendLine(p.セメント比重.ToString() & ", ") 'SM_Specific
        sb.AppendLine(p.セメント添加量.ToString() & ", ") 'SM_Value
        sb.AppendLine(p.配合比.ToString() & ", ") 'W_C
        sb.AppendLine(p.羽根切回数.ToString() & ", ") 'Wing_Cut_Number
        sb.AppendLine(p.羽根枚数.ToString() & ", ") 'Wing_Number
        sb.AppendLine(p.杭条件.ToString() & ", ") 'Pile_Conditions
        sb.AppendLine(p.杭条件単位.ToString() & ", ") 'Pile_Conditions_Unit
        sb.AppendLine(p.杭条件目標値端数処理.ToString() & ", ") 'Pile_Conditions_Rounding
        sb.AppendLine(p.目標深度.ToString() & ", ") 'Target_Depth
        sb.AppendLine(p.杭1本当たり積算流量値.ToString() & ", ") 'Sum_Flow
        sb.AppendLine(p.杭1m当たり流量値.ToString() & ", ") 'Flow
        sb.AppendLine(p.緯度.ToString() & ", ") 'Latitude
        sb.AppendLine(p.経度.ToString() & ", ") 'Longitude
        sb.AppendLine(p.継杭したデータか.ToString() & ", ") 'Jointpile
        sb.AppendLine("'" & dbserver.EscapeStr(p.施工時のPLCソフトウェアバージョン情報.ToString()) & "', ") 'Plcver
        sb.AppendLine("'" & dbserver.EscapeStr(p.施工時のPCソフトウェアバージョン情報.ToString()) & "', ") 'Pcver
        ' Torque, Press and Bottom_Torque are written as quoted strings even though they come from
        ' ToString, unlike the other numeric columns.
        sb.AppendLine("'" & dbserver.EscapeStr(p.管理トルク.ToString()) & "', ") 'Torque
        sb.AppendLine("'" & dbserver.EscapeStr(p.管理圧入力.ToString()) & "', ") 'Press
        sb.AppendLine(p.階層数.ToString() & ", ") 'Class_Number
        sb.AppendLine(p.先端羽根枚数.ToString() & ", ") 'Wing_Number_Top
        sb.AppendLine(p.目標積算流量.ToString() & ", ") 'Target_Flow
        sb.AppendLine("'" & dbserver.EscapeStr(p.着底トルク.ToString()) & "', ") 'Bottom_Torque
        ' UserEdited is the last value, so it closes the value list with ")" and has no trailing
        ' comma.
        sb.AppendLine(p.ユーザー編集.ToString() & ") ") 'UserEdited
        Return sb.ToString()

    End Function

    ''' <summary>杭情報Update用SQL文を生成 ※ExeDesignId、施工明細名は指定しません</summary>
    Private Function createSQL_UpdatePile(p As Pile) As String

        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        Dim sb As New StringBuilder
        ' ExeDesignId and the 施工明細名 column are not touched, so an update keeps whatever they
        ' already hold. The ID is used only in the WHERE clause.
        sb.AppendLine("update Pile set ")
        ' Column by column this must match createSQL_InsertPile.
        sb.AppendLine("    FieldID = " & p.現場ID.ToString() & ", ")
        sb.AppendLine("    ExeType = " & p.施工種別.ToString() & ", ")
        sb.AppendLine("    StartDate = '" & dbserver.EscapeStr(CStr(p.開始日)) & "', ")
        sb.AppendLine("    StartTime = '" & dbserver.EscapeStr(CStr(p.開始時間)) & "', ")
        sb.AppendLine("    EndDate = '" & dbserver.EscapeStr(CStr(p.終了日)) & "', ")
        sb.AppendLine("    EndTime = '" & dbserver.EscapeStr(CStr(p.終了時間)) & "', ")
        sb.AppendLine("    Ridge = '" & dbserver.EscapeStr(p.号棟) & "', ")
        sb.AppendLine("    PileNo = '" & dbserver.EscapeStr(p.杭番) & "', ")
        sb.AppendLine("    Revision = " & p.Revision.ToString() & ", ")
        sb.AppendLine("    With_Electric_Current = " & CInt(p.電流データ有り).ToString() & ", ")
        sb.AppendLine("    DataType = " & p.データ区分.ToString() & ", ")
        sb.AppendLine("    Improvement_Langth = " & p.改良長.ToString() & ", ")
        sb.AppendLine("    Empty_Depth = " & p.空掘深度.ToString() & ", ")
        sb.AppendLine("    Pile_Diameter = " & p.杭径.ToString() & ", ")
        sb.AppendLine("    SM_Specific = " & p.セメント比重.ToString() & ", ")
        sb.AppendLine("    SM_Value = " & p.セメント添加量.ToString() & ", ")
        sb.AppendLine("    W_C = " & p.配合比.ToString() & ", ")
        sb.AppendLine("    Wing_Cut_Number = " & p.羽根切回数.ToString() & ", ")
        sb.AppendLine("    Wing_Number = " & p.羽根枚数.ToString() & ", ")
        sb.AppendLine("    Pile_Conditions = " & p.杭条件.ToString() & ", ")
        sb.AppendLine("    Pile_Conditions_Unit = " & p.杭条件単位.ToString() & ", ")
        sb.AppendLine("    Pile_Conditions_Rounding = " & p.杭条件目標値端数処理.ToString() & ", ")
        sb.AppendLine("    Target_Depth = " & p.目標深度.ToString() & ", ")
        sb.AppendLine("    Sum_Flow = " & p.杭1本当たり積算流量値.ToString() & ", ")
        sb.AppendLine("    Flow = " & p.杭1m当たり流量値.ToString() & ", ")
        sb.AppendLine("    Latitude = " & p.緯度.ToString() & ", ")
        sb.AppendLine("    Longitude = " & p.経度.ToString() & ", ")
        sb.AppendLine("    Jointpile = " & p.継杭したデータか.ToString() & ", ")
        sb.AppendLine("    Plcver = '" & dbserver.EscapeStr(p.施工時のPLCソフトウェアバージョン情報.ToString()) & "', ")
        sb.AppendLine("    Pcver = '" & dbserver.EscapeStr(p.施工時のPCソフトウェアバージョン情報.ToString()) & "', ")
        sb.AppendLine("    Torque = '" & dbserver.EscapeStr(p.管理トルク.ToString()) & "', ")
        sb.AppendLine("    Press = '" & dbserver.EscapeStr(p.管理圧入力.ToString()) & "', ")
        sb.AppendLine("    Class_Number = " & p.階層数.ToString() & ", ")
        sb.AppendLine("    Wing_Number_Top = " & p.先端羽根枚数.ToString() & ", ")
        sb.AppendLine("    Target_Flow = " & p.目標積算流量.ToString() & ", ")
        sb.AppendLine("    Bottom_Torque = '" & dbserver.EscapeStr(p.着底トルク.ToString()) & "', ")
        ' This is the last SET assignment, so it has no trailing comma before WHERE.
        sb.AppendLine("    UserEdited = " & p.ユーザー編集.ToString() & " ")
        sb.AppendLine("where ")
        ' The row is chosen by 杭ID, so p must carry the ID of an existing Pile row or the update
        ' changes nothing.
        sb.AppendLine("    ID = " & p.杭ID.ToString())
        Return sb.ToString()

    End Function

    ''' <summary>指定された現場に属するすべての特定施工、指定された条件に一致する杭を読み込み</summary>
    ''' <param name="f">対象現場または特定施工を取得するときは必須</param>
    ''' <returns>取得結果リスト</returns>
    Public Function LoadPiles(f As Field) As List(Of Pile)
        ' Passes the field with 0 for the ID, Nothing for 号棟 and 杭番, and 0 for Revision, and
        ' returns whatever the five-argument overload returns.
        Return LoadPiles(f, 0, Nothing, Nothing, 0)
    End Function


    ''' <summary>指定された現場に属する、指定された杭を読み込み</summary>
    ''' <returns>取得結果</returns>
    Public Function LoadPiles(現場ID As Integer,
                              号棟 As String, 杭番 As String, Optional Revision As Integer = 0) As List(Of Pile)
        ' Passes Nothing for the Field and hands the ID, 号棟, 杭番 and Revision to the five-argument
        ' overload.
        Return LoadPiles(Nothing, 現場ID, 号棟, 杭番, Revision)
    End Function

#End Region

End Class
