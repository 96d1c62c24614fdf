' Builds insert and update SQL text for ClassData and ClassSetting rows, and reads ClassData rows
' back into objects, either for one pile or for many piles in batches. All ClassData code shares
' one column order: ten header columns, 27 groups of eight per-section columns, TORQUE and PRESS,
' then 27 more groups (indices 27 to 53). The insert, update and both readers must keep that order
' in step with each other. The public Load methods take the VirtualDatabaseServer object from
' GetObject, open it, call the matching NoConnection method, show any exception in a message box,
' and close the server in Finally. The NoConnection methods expect the caller to have opened the
' server already.
Imports System.Data.SQLite
Imports TELVOTOR.LanriVik.Control
Imports System.Text

Partial Public NotInheritable Class DataMediator
    ''' <summary>
    ''' Largest number of pile IDs put into one IN list by LoadClassDataNoConnection2. For example,
    ''' 250 piles give three queries covering indices 0–99, 100–199 and 200–249.
    ''' </summary>
    Private Const MaxInNum As Integer = 100

#Region "ClassData 関連"
    ''' <summary>
    ''' Returns one complete insert statement with 444 columns: 10 header columns, 2 × 27 × 8
    ''' section columns, TORQUE and PRESS. ID is not in the column list, and the update uses it as
    ''' its key. The value list below must follow the column list exactly in order and count. Any
    ''' column added here needs a value at the same position.
    ''' </summary>
    Private Function createSQL_InsertClassData(ByVal classd As ClassData) As String
        Dim vdb As VirtualDatabaseServer = VirtualDatabaseServer.GetObject

        Dim topText As StringBuilder = New StringBuilder
        ' Each column line starts with its own comma, so only the first column has none.
        topText.AppendLine("insert into ClassData(PileID,SDATE,STIME,RIDGE,PILENO,ADDITIVE_AMOUNT,PILE_DIAMETER,EMPTY_DEPTH,CLASS_FLOW,CLASS_WING ")
        For i As Integer = 0 To 26
            topText.AppendLine(String.Format(",RANGE_DEPTH{0} ", i))
            topText.AppendLine(String.Format(",RANGE_FLOW{0} ", i))
            topText.AppendLine(String.Format(",FLOW{0} ", i))
            topText.AppendLine(String.Format(",RANGE_WING{0} ", i))
            topText.AppendLine(String.Format(",WING{0} ", i))
            topText.AppendLine(String.Format(",PENETRATION_RATE{0} ", i))
            topText.AppendLine(String.Format(",FLOW_FLAG{0} ", i))
            topText.AppendLine(String.Format(",WING_FLAG{0} ", i))
        Next
        ' TORQUE and PRESS sit between section 26 and section 27. The value list puts 回転トルク and
        ' 圧入力 at the same point, so moving one without the other shifts every later value into the
        ' wrong column.
        topText.AppendLine(",TORQUE, PRESS ")

        ' The second half reads indices up to 53, so every per-section array of ClassData needs at
        ' least 54 elements.
        For i As Integer = 27 To 53
            topText.AppendLine(String.Format(",RANGE_DEPTH{0} ", i))
            topText.AppendLine(String.Format(",RANGE_FLOW{0} ", i))
            topText.AppendLine(String.Format(",FLOW{0} ", i))
            topText.AppendLine(String.Format(",RANGE_WING{0} ", i))
            topText.AppendLine(String.Format(",WING{0} ", i))
            topText.AppendLine(String.Format(",PENETRATION_RATE{0} ", i))
            topText.AppendLine(String.Format(",FLOW_FLAG{0} ", i))
            topText.AppendLine(String.Format(",WING_FLAG{0} ", i))
        Next

        ' Every value line below ends with ", " except the last WING_FLAG53 value, which closes
        ' the statement.
        topText.AppendLine(" ) values ( ")
        ' Numeric values are written unquoted through ToString.
        topText.AppendLine(classd.杭ID.ToString & ", ")
        ' Text values are wrapped in single quotes, and any quote inside them is doubled. For
        ' example, a value a'b is written as 'a''b'.
        topText.AppendLine("'" & Replace(classd.日付, "'", "''") & "', ")
        topText.AppendLine("'" & Replace(classd.時間, "'", "''") & "', ")
        topText.AppendLine("'" & Replace(classd.号棟, "'", "''") & "', ")
        topText.AppendLine("'" & Replace(classd.杭番, "'", "''") & "', ")
        topText.AppendLine(classd.添加量.ToString & ", ")
        topText.AppendLine(classd.杭径.ToString & ", ")
        topText.AppendLine(classd.空掘深度.ToString & ", ")
        topText.AppendLine(classd.階層流量.ToString & ", ")
        topText.AppendLine(classd.階層羽根切.ToString & ", ")

        ' The eight values per section follow the same order as the eight column names in the
        ' header loop.
        For i As Integer = 0 To 26
            topText.AppendLine(classd.区間深度(i).ToString & ", ")
            topText.AppendLine(classd.区間流量(i).ToString & ", ")
            topText.AppendLine(classd.流量(i).ToString & ", ")
            topText.AppendLine(classd.区間羽根(i).ToString & ", ")
            topText.AppendLine(classd.羽根切回数(i).ToString & ", ")
            topText.AppendLine(classd.貫入速度(i).ToString & ", ")
            topText.AppendLine(classd.流量判定(i).ToString & ", ")
            topText.AppendLine(classd.羽根切判定(i).ToString & ", ")
        Next

        ' Placed here to match the position of TORQUE and PRESS in the column list.
        topText.AppendLine(classd.回転トルク.ToString & ", ")
        topText.AppendLine(classd.圧入力.ToString & ", ")
        For i As Integer = 27 To 53
            topText.AppendLine(classd.区間深度(i).ToString & ", ")
            topText.AppendLine(classd.区間流量(i).ToString & ", ")
            topText.AppendLine(classd.流量(i).ToString & ", ")
            topText.AppendLine(classd.区間羽根(i).ToString & ", ")
            topText.AppendLine(classd.羽根切回数(i).ToString & ", ")
            topText.AppendLine(classd.貫入速度(i).ToString & ", ")
            topText.AppendLine(classd.流量判定(i).ToString & ", ")
            ' The last value of each group gets no separator on this line. The If below adds
            ' either the next group's comma or the closing parenthesis.
            topText.AppendLine(classd.羽根切判定(i).ToString)

            ' Only index 53 closes the values list. Every other index is followed by ", " on the
            ' same line, before the next group starts.
            If i = 53 Then
                topText.AppendLine("); ")
            Else
                topText.Append(", ")
            End If
        Next

        Return topText.ToString
    End Function
    ''' <summary>
    ''' Builds an update that sets every ClassData column except ID, matching the row by 階層ID. The
    ''' section values go through String.Format placeholders in the same two-half layout as the
    ''' insert.
    ''' </summary>
    Private Function createSQL_UpdateClassData(ByVal classd As ClassData) As String
        Dim vdb As VirtualDatabaseServer = VirtualDatabaseServer.GetObject

        Dim topText As StringBuilder = New StringBuilder
        topText.AppendLine("update ClassData set ")
        ' PileID is rewritten too, so the update can also move the row to a different pile.
        topText.AppendLine("    PileID = " & classd.杭ID.ToString & ", ")
        topText.AppendLine("    SDATE = '" & Replace(classd.日付, "'", "''") & "', ")
        topText.AppendLine("    STIME = '" & Replace(classd.時間, "'", "''") & "', ")
        topText.AppendLine("    RIDGE = '" & Replace(classd.号棟, "'", "''") & "', ")
        topText.AppendLine("    PILENO = '" & Replace(classd.杭番, "'", "''") & "', ")
        topText.AppendLine("    ADDITIVE_AMOUNT = " & classd.添加量.ToString & ", ")
        topText.AppendLine("    PILE_DIAMETER = " & classd.杭径.ToString & ", ")
        topText.AppendLine("    EMPTY_DEPTH = " & classd.空掘深度.ToString & ", ")
        topText.AppendLine("    CLASS_FLOW = " & classd.階層流量.ToString & ", ")
        topText.AppendLine("    CLASS_WING = " & classd.階層羽根切.ToString & ", ")

        For i As Integer = 0 To 26
            topText.AppendLine(String.Format("    RANGE_DEPTH{0} = {1}, ", i, classd.区間深度(i)))
            topText.AppendLine(String.Format("    RANGE_FLOW{0} = {1}, ", i, classd.区間流量(i)))
            topText.AppendLine(String.Format("    FLOW{0} = {1}, ", i, classd.流量(i)))
            topText.AppendLine(String.Format("    RANGE_WING{0} = {1}, ", i, classd.区間羽根(i)))
            topText.AppendLine(String.Format("    WING{0} = {1}, ", i, classd.羽根切回数(i)))
            topText.AppendLine(String.Format("    PENETRATION_RATE{0} = {1}, ", i, classd.貫入速度(i)))
            topText.AppendLine(String.Format("    FLOW_FLAG{0} = {1}, ", i, classd.流量判定(i)))
            topText.AppendLine(String.Format("    WING_FLAG{0} = {1}, ", i, classd.羽根切判定(i)))
        Next

        topText.AppendLine("    TORQUE = " & classd.回転トルク.ToString & ", ")
        topText.AppendLine("    PRESS = " & classd.圧入力.ToString & ", ")
        For i As Integer = 27 To 53
            topText.AppendLine(String.Format("    RANGE_DEPTH{0} = {1}, ", i, classd.区間深度(i)))
            topText.AppendLine(String.Format("    RANGE_FLOW{0} = {1}, ", i, classd.区間流量(i)))
            topText.AppendLine(String.Format("    FLOW{0} = {1}, ", i, classd.流量(i)))
            topText.AppendLine(String.Format("    RANGE_WING{0} = {1}, ", i, classd.区間羽根(i)))
            topText.AppendLine(String.Format("    WING{0} = {1}, ", i, classd.羽根切回数(i)))
            topText.AppendLine(String.Format("    PENETRATION_RATE{0} = {1}, ", i, classd.貫入速度(i)))
            topText.AppendLine(String.Format("    FLOW_FLAG{0} = {1}, ", i, classd.流量判定(i)))
            ' WING_FLAG has no trailing comma here. The separator is chosen by the If that
            ' follows.
            topText.AppendLine(String.Format("    WING_FLAG{0} = {1} ", i, classd.羽根切判定(i)))

            ' At index 53 only a space is added, so the set list ends without a comma before
            ' "where".
            If i = 53 Then
                topText.Append(" ")
            Else
                topText.Append(", ")
            End If
        Next

        topText.AppendLine(" where ")
        ' 階層ID is the value that the readers fill from the ID column. An object that was never
        ' loaded would need its ID set before this statement matches a row.
        topText.AppendLine(String.Format("    ID = {0} ", classd.階層ID))

        Return topText.ToString
    End Function
    ''' <summary>
    ''' 与えられた杭オブジェクトに紐づく階層データを読み込む
    ''' （コネクション指定版）
    ''' </summary>
    Public Function LoadClassDataNoConnection(ByVal vds As VirtualDatabaseServer, ByVal p As Pile) As List(Of ClassData)
        ' Reads every ClassData row for pile p through a server the caller has already opened. The
        ' result is Nothing when there are no rows, and otherwise a list ordered by ID in which
        ' every item's 杭 points to p. The caller owns the connection: this method closes only the
        ' select result, never vds.
        Dim cds As List(Of ClassData) = Nothing

#Region "select文の生成"
        Dim topText As New System.Text.StringBuilder
        topText.AppendLine("select ")
        topText.AppendLine("    * ")
        topText.AppendLine("from ClassData ")
        topText.AppendLine("where ")
        ' Filters on the pile's 杭ID and sorts by ID ascending, so the list comes back in ID order.
        topText.AppendLine("    ClassData.PileID = " & p.杭ID.ToString & " ")
        topText.AppendLine("order by ID ")
#End Region

        Dim sdt As IDBSelectData = vds.Select(topText.ToString)
        ' With no rows the list is never created, and cds stays Nothing.
        If sdt.HasRows Then
            cds = New List(Of ClassData)

            '結果行でのループだと移動に時間が掛かるため先に序数を取得
            Dim ordPileID As Integer = sdt.GetOrdinal("PileID")
            Dim ordID As Integer = sdt.GetOrdinal("ID")
            Dim ordSDATE As Integer = sdt.GetOrdinal("SDATE")
            Dim ordSTIME As Integer = sdt.GetOrdinal("STIME")
            Dim ordRIDGE As Integer = sdt.GetOrdinal("RIDGE")
            Dim ordPILENO As Integer = sdt.GetOrdinal("PILENO")
            Dim ordADDITIVE_AMOUNT As Integer = sdt.GetOrdinal("ADDITIVE_AMOUNT")
            Dim ordPILE_DIAMETER As Integer = sdt.GetOrdinal("PILE_DIAMETER")
            Dim ordEMPTY_DEPTH As Integer = sdt.GetOrdinal("EMPTY_DEPTH")
            Dim ordCLASS_FLOW As Integer = sdt.GetOrdinal("CLASS_FLOW")
            Dim ordCLASS_WING As Integer = sdt.GetOrdinal("CLASS_WING")

            ' Bound 53 gives 54 slots (0–53), one for each section index used below.
            Dim ordRANGE_DEPTH(53) As Integer
            Dim ordRANGE_FLOW(53) As Integer
            Dim ordFLOW(53) As Integer
            Dim ordRANGE_WING(53) As Integer
            Dim ordWING(53) As Integer
            Dim ordPENETRATION_RATE(53) As Integer
            Dim ordFLOW_FLAG(53) As Integer
            Dim ordWING_FLAG(53) As Integer
            For i As Integer = 0 To 26
                ordRANGE_DEPTH(i) = sdt.GetOrdinal("RANGE_DEPTH" & i.ToString)
                ordRANGE_FLOW(i) = sdt.GetOrdinal("RANGE_FLOW" & i.ToString)
                ordFLOW(i) = sdt.GetOrdinal("FLOW" & i.ToString)
                ordRANGE_WING(i) = sdt.GetOrdinal("RANGE_WING" & i.ToString)
                ordWING(i) = sdt.GetOrdinal("WING" & i.ToString)
                ordPENETRATION_RATE(i) = sdt.GetOrdinal("PENETRATION_RATE" & i.ToString)
                ordFLOW_FLAG(i) = sdt.GetOrdinal("FLOW_FLAG" & i.ToString)
                ordWING_FLAG(i) = sdt.GetOrdinal("WING_FLAG" & i.ToString)
            Next
            ' TORQUE and PRESS are looked up between the two halves, just as they sit in the
            ' column layout.
            Dim ordTORQUE = sdt.GetOrdinal("TORQUE")
            Dim ordPRESS = sdt.GetOrdinal("PRESS")
            For i As Integer = 27 To 53
                ordRANGE_DEPTH(i) = sdt.GetOrdinal("RANGE_DEPTH" & i.ToString)
                ordRANGE_FLOW(i) = sdt.GetOrdinal("RANGE_FLOW" & i.ToString)
                ordFLOW(i) = sdt.GetOrdinal("FLOW" & i.ToString)
                ordRANGE_WING(i) = sdt.GetOrdinal("RANGE_WING" & i.ToString)
                ordWING(i) = sdt.GetOrdinal("WING" & i.ToString)
                ordPENETRATION_RATE(i) = sdt.GetOrdinal("PENETRATION_RATE" & i.ToString)
                ordFLOW_FLAG(i) = sdt.GetOrdinal("FLOW_FLAG" & i.ToString)
                ordWING_FLAG(i) = sdt.GetOrdinal("WING_FLAG" & i.ToString)
            Next

            While (sdt.Read())
                Dim cd As New ClassData

                ' Every ClassData in the result refers to the same Pile instance that was passed
                ' in.
                cd.杭 = p
                ' Each getter receives the new object's current field value as its second
                ' argument.
                cd.杭ID = sdt.GetInt64(ordPileID, cd.杭ID)
                cd.階層ID = sdt.GetInt64(ordID, cd.階層ID)
                cd.日付 = sdt.GetString(ordSDATE, cd.日付).Trim
                cd.時間 = sdt.GetString(ordSTIME, cd.時間).Trim
                cd.号棟 = sdt.GetString(ordRIDGE, cd.号棟).Trim
                cd.杭番 = sdt.GetString(ordPILENO, cd.杭番).Trim
                cd.添加量 = sdt.GetFloat(ordADDITIVE_AMOUNT, cd.添加量)
                cd.杭径 = sdt.GetFloat(ordPILE_DIAMETER, cd.杭径)
                cd.空掘深度 = sdt.GetFloat(ordEMPTY_DEPTH, cd.空掘深度)
                cd.階層流量 = sdt.GetFloat(ordCLASS_FLOW, cd.階層流量)
                cd.階層羽根切 = sdt.GetFloat(ordCLASS_WING, cd.階層羽根切)

                For i As Integer = 0 To 26
                    cd.区間深度(i) = sdt.GetFloat(ordRANGE_DEPTH(i), cd.区間深度(i))
                    cd.区間流量(i) = sdt.GetFloat(ordRANGE_FLOW(i), cd.区間流量(i))
                    cd.流量(i) = sdt.GetFloat(ordFLOW(i), cd.流量(i))
                    cd.区間羽根(i) = sdt.GetFloat(ordRANGE_WING(i), cd.区間羽根(i))
                    cd.羽根切回数(i) = sdt.GetFloat(ordWING(i), cd.羽根切回数(i))
                    cd.貫入速度(i) = sdt.GetFloat(ordPENETRATION_RATE(i), cd.貫入速度(i))
                    ' The two flag columns are read as Int32, while the other six per-section
                    ' columns are read as floats.
                    cd.流量判定(i) = sdt.GetInt32(ordFLOW_FLAG(i), cd.流量判定(i))
                    cd.羽根切判定(i) = sdt.GetInt32(ordWING_FLAG(i), cd.羽根切判定(i))
                Next

                ' TORQUE and PRESS are read as integers.
                cd.回転トルク = sdt.GetInt32(ordTORQUE, cd.回転トルク)
                cd.圧入力 = sdt.GetInt32(ordPRESS, cd.圧入力)
                For i As Integer = 27 To 53
                    cd.区間深度(i) = sdt.GetFloat(ordRANGE_DEPTH(i), cd.区間深度(i))
                    cd.区間流量(i) = sdt.GetFloat(ordRANGE_FLOW(i), cd.区間流量(i))
                    cd.流量(i) = sdt.GetFloat(ordFLOW(i), cd.流量(i))
                    cd.区間羽根(i) = sdt.GetFloat(ordRANGE_WING(i), cd.区間羽根(i))
                    cd.羽根切回数(i) = sdt.GetFloat(ordWING(i), cd.羽根切回数(i))
                    cd.貫入速度(i) = sdt.GetFloat(ordPENETRATION_RATE(i), cd.貫入速度(i))
                    cd.流量判定(i) = sdt.GetInt32(ordFLOW_FLAG(i), cd.流量判定(i))
                    cd.羽根切判定(i) = sdt.GetInt32(ordWING_FLAG(i), cd.羽根切判定(i))
                Next

                cds.Add(cd)
            End While

        End If
        '閉じる
        sdt.Close()

        ' An empty list is turned into Nothing, so callers only ever receive Nothing or a list
        ' with at least one item.
        If cds IsNot Nothing AndAlso cds.Count = 0 Then cds = Nothing
        Return cds

    End Function
    ''' <summary>
    ''' 与えられた杭オブジェクトに紐づく階層データを読み込む
    ''' </summary>
    ''' <param name="p">読み込み対象杭</param>
    ''' <returns>階層オブジェクトリスト</returns>
    Public Function LoadClassData(ByVal p As Pile) As List(Of ClassData)
        ' Runs one connection around LoadClassDataNoConnection for a single pile. It returns
        ' Nothing both when the pile has no rows and when an exception was shown to the user.
        Dim cds As List(Of ClassData) = Nothing

        Dim vdb As VirtualDatabaseServer = VirtualDatabaseServer.GetObject

        Try
            vdb.Open(False)

            cds = LoadClassDataNoConnection(vdb, p)

        Catch ex As Exception
            '失敗
            ExtMessageBox.Show(ex.Message,, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The Finally block still runs after this Return, so the server is closed on both the
            ' success path and the failure path.
            Return Nothing

        Finally
            vdb.Close()

        End Try

        Return cds
    End Function


    ''' <summary>
    ''' Fills the ClassDatas list of each PileAndResults from ClassData rows, using one query per
    ''' batch of up to MaxInNum piles. A pile that gets rows receives a fresh list. A pile with no
    ''' rows keeps whatever ClassDatas it already had. Exceptions are not caught here; they reach
    ''' the caller, such as LoadClassData2.
    ''' </summary>
    Public Sub LoadClassDataNoConnection2(ByVal vds As VirtualDatabaseServer, ByRef pars As List(Of PileAndResults))

        ' i is shared by the ID-list loop and both ordinal loops. They run one after another, so
        ' each loop resets it.
        Dim i As Integer

        ' st takes the values 0, MaxInNum, 2×MaxInNum and so on, and marks the first index of each
        ' batch.
        For st As Integer = 0 To pars.Count - 1 Step MaxInNum

            Dim stb As New System.Text.StringBuilder

            ' en is the last index of the batch. With 250 piles and st = 200, 300 < 250 is false,
            ' so en = 249. With st = 100, 200 < 250 is true, so en = 199. With exactly 100 piles
            ' and st = 0, en = 99.
            Dim en As Integer = IIf((st + MaxInNum < pars.Count), st + MaxInNum - 1, pars.Count - 1)
            For i = st To en
                ' Puts a comma before every ID except the first, giving text such as 5,8,13.
                If i <> st Then
                    stb.Append(",")
                End If
                stb.Append(pars(i).Pile.杭ID.ToString())
            Next

            Dim sql As New System.Text.StringBuilder
            sql.AppendLine("select ")
            sql.AppendLine("    * ")
            sql.AppendLine("from ClassData ")
            sql.AppendLine("where ")
            sql.AppendLine("    ClassData.PileID in (" + stb.ToString() + ") ")
            ' Sorting by PileID puts all rows of one pile next to each other. The grouping below
            ' depends on this, because it creates a new list each time the PileID changes.
            ' Unsorted rows would replace lists that had already been filled.
            sql.AppendLine("order by PileID, ID ")
            Dim sdt As IDBSelectData = vds.Select(sql.ToString)
            If sdt.HasRows Then

                '結果行でのループだと移動に時間が掛かるため先に序数を取得
                Dim ordPileID As Integer = sdt.GetOrdinal("PileID")
                Dim ordID As Integer = sdt.GetOrdinal("ID")
                Dim ordSDATE As Integer = sdt.GetOrdinal("SDATE")
                Dim ordSTIME As Integer = sdt.GetOrdinal("STIME")
                Dim ordRIDGE As Integer = sdt.GetOrdinal("RIDGE")
                Dim ordPILENO As Integer = sdt.GetOrdinal("PILENO")
                Dim ordADDITIVE_AMOUNT As Integer = sdt.GetOrdinal("ADDITIVE_AMOUNT")
                Dim ordPILE_DIAMETER As Integer = sdt.GetOrdinal("PILE_DIAMETER")
                Dim ordEMPTY_DEPTH As Integer = sdt.GetOrdinal("EMPTY_DEPTH")
                Dim ordCLASS_FLOW As Integer = sdt.GetOrdinal("CLASS_FLOW")
                Dim ordCLASS_WING As Integer = sdt.GetOrdinal("CLASS_WING")

                Dim ordRANGE_DEPTH(53) As Integer
                Dim ordRANGE_FLOW(53) As Integer
                Dim ordFLOW(53) As Integer
                Dim ordRANGE_WING(53) As Integer
                Dim ordWING(53) As Integer
                Dim ordPENETRATION_RATE(53) As Integer
                Dim ordFLOW_FLAG(53) As Integer
                Dim ordWING_FLAG(53) As Integer
                For i = 0 To 26
                    ordRANGE_DEPTH(i) = sdt.GetOrdinal("RANGE_DEPTH" & i.ToString)
                    ordRANGE_FLOW(i) = sdt.GetOrdinal("RANGE_FLOW" & i.ToString)
                    ordFLOW(i) = sdt.GetOrdinal("FLOW" & i.ToString)
                    ordRANGE_WING(i) = sdt.GetOrdinal("RANGE_WING" & i.ToString)
                    ordWING(i) = sdt.GetOrdinal("WING" & i.ToString)
                    ordPENETRATION_RATE(i) = sdt.GetOrdinal("PENETRATION_RATE" & i.ToString)
                    ordFLOW_FLAG(i) = sdt.GetOrdinal("FLOW_FLAG" & i.ToString)
                    ordWING_FLAG(i) = sdt.GetOrdinal("WING_FLAG" & i.ToString)
                Next
                Dim ordTORQUE = sdt.GetOrdinal("TORQUE")
                Dim ordPRESS = sdt.GetOrdinal("PRESS")
                For i = 27 To 53
                    ordRANGE_DEPTH(i) = sdt.GetOrdinal("RANGE_DEPTH" & i.ToString)
                    ordRANGE_FLOW(i) = sdt.GetOrdinal("RANGE_FLOW" & i.ToString)
                    ordFLOW(i) = sdt.GetOrdinal("FLOW" & i.ToString)
                    ordRANGE_WING(i) = sdt.GetOrdinal("RANGE_WING" & i.ToString)
                    ordWING(i) = sdt.GetOrdinal("WING" & i.ToString)
                    ordPENETRATION_RATE(i) = sdt.GetOrdinal("PENETRATION_RATE" & i.ToString)
                    ordFLOW_FLAG(i) = sdt.GetOrdinal("FLOW_FLAG" & i.ToString)
                    ordWING_FLAG(i) = sdt.GetOrdinal("WING_FLAG" & i.ToString)
                Next

                ' State carried from row to row: the last PileID seen, and its Pile and list.
                ' Starting at -1 makes the first row always trigger the lookup.
                Dim PreposPileId As Long = -1
                Dim PreposPile As Pile = Nothing
                Dim PreposList As List(Of ClassData) = Nothing

                While (sdt.Read())
                    ' Lets the Windows Forms message loop run once per row, so the UI keeps
                    ' responding during long reads.
                    System.Windows.Forms.Application.DoEvents()

                    Dim ordPileIDval As Long = sdt.GetInt64(ordPileID, -1)

                    ' Runs only when the PileID changes from the previous row. It searches pars in
                    ' order and gives the first entry with a matching 杭ID a new ClassDatas list.
                    ' If two entries share an ID, only the first receives rows.
                    If PreposPileId <> ordPileIDval Then
                        For Each Par As PileAndResults In pars
                            If Par.Pile.杭ID = ordPileIDval Then
                                Par.ClassDatas = New List(Of ClassData)
                                PreposPile = Par.Pile
                                PreposList = Par.ClassDatas
                                Exit For
                            End If
                        Next
                    End If

                    Dim cd As New ClassData

                    ' Points each row at the Pile object from pars rather than at a new object.
                    cd.杭 = PreposPile
                    cd.杭ID = sdt.GetInt64(ordPileID, cd.杭ID)
                    cd.階層ID = sdt.GetInt64(ordID, cd.階層ID)
                    cd.日付 = sdt.GetString(ordSDATE, cd.日付).Trim
                    cd.時間 = sdt.GetString(ordSTIME, cd.時間).Trim
                    cd.号棟 = sdt.GetString(ordRIDGE, cd.号棟).Trim
                    cd.杭番 = sdt.GetString(ordPILENO, cd.杭番).Trim
                    cd.添加量 = sdt.GetFloat(ordADDITIVE_AMOUNT, cd.添加量)
                    cd.杭径 = sdt.GetFloat(ordPILE_DIAMETER, cd.杭径)
                    cd.空掘深度 = sdt.GetFloat(ordEMPTY_DEPTH, cd.空掘深度)
                    cd.階層流量 = sdt.GetFloat(ordCLASS_FLOW, cd.階層流量)
                    cd.階層羽根切 = sdt.GetFloat(ordCLASS_WING, cd.階層羽根切)

                    For j As Integer = 0 To 26
                        cd.区間深度(j) = sdt.GetFloat(ordRANGE_DEPTH(j), cd.区間深度(j))
                        cd.区間流量(j) = sdt.GetFloat(ordRANGE_FLOW(j), cd.区間流量(j))
                        cd.流量(j) = sdt.GetFloat(ordFLOW(j), cd.流量(j))
                        cd.区間羽根(j) = sdt.GetFloat(ordRANGE_WING(j), cd.区間羽根(j))
                        cd.羽根切回数(j) = sdt.GetFloat(ordWING(j), cd.羽根切回数(j))
                        cd.貫入速度(j) = sdt.GetFloat(ordPENETRATION_RATE(j), cd.貫入速度(j))
                        cd.流量判定(j) = sdt.GetInt32(ordFLOW_FLAG(j), cd.流量判定(j))
                        cd.羽根切判定(j) = sdt.GetInt32(ordWING_FLAG(j), cd.羽根切判定(j))
                    Next

                    cd.回転トルク = sdt.GetInt32(ordTORQUE, cd.回転トルク)
                    cd.圧入力 = sdt.GetInt32(ordPRESS, cd.圧入力)
                    For j As Integer = 27 To 53
                        cd.区間深度(j) = sdt.GetFloat(ordRANGE_DEPTH(j), cd.区間深度(j))
                        cd.区間流量(j) = sdt.GetFloat(ordRANGE_FLOW(j), cd.区間流量(j))
                        cd.流量(j) = sdt.GetFloat(ordFLOW(j), cd.流量(j))
                        cd.区間羽根(j) = sdt.GetFloat(ordRANGE_WING(j), cd.区間羽根(j))
                        cd.羽根切回数(j) = sdt.GetFloat(ordWING(j), cd.羽根切回数(j))
                        cd.貫入速度(j) = sdt.GetFloat(ordPENETRATION_RATE(j), cd.貫入速度(j))
                        cd.流量判定(j) = sdt.GetInt32(ordFLOW_FLAG(j), cd.流量判定(j))
                        cd.羽根切判定(j) = sdt.GetInt32(ordWING_FLAG(j), cd.羽根切判定(j))
                    Next
                    ' Adds the row to the current pile's list. PreposPileId is updated afterwards,
                    ' so following rows with the same PileID skip the search.
                    PreposList.Add(cd)
                    PreposPileId = ordPileIDval
                End While

            End If
            '閉じる
            sdt.Close()
        Next
    End Sub


    ''' <summary>
    ''' Runs one connection around LoadClassDataNoConnection2. It returns True when every batch
    ''' loaded, and False after showing the exception message. Lists filled by batches that finished
    ''' before the failure stay assigned in pars.
    ''' </summary>
    Public Function LoadClassData2(ByRef pars As List(Of PileAndResults)) As Boolean

        Dim Ret As Boolean = False

        Dim vdb As VirtualDatabaseServer = VirtualDatabaseServer.GetObject

        Try
            vdb.Open(False)

            LoadClassDataNoConnection2(vdb, pars)
            Ret = True

        Catch ex As Exception
            '失敗
            ExtMessageBox.Show(ex.Message,, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        Finally
            ' Runs after both Return paths, so the server is always closed.
            vdb.Close()

        End Try

        Return Ret
    End Function

#End Region

#Region "ClassSetting 関連"


    ''' <summary>
    ''' Returns one insert statement for ClassSetting with 73 columns: PileID followed by eight
    ''' groups of nine columns. ID is omitted, and the update uses it as its key. The value loop
    ''' must list the nine values of each group in the same order as the column names.
    ''' </summary>
    Private Function createSQL_InsertClassSetting(ByVal classSet As ClassSetting) As String
        Dim vdb As VirtualDatabaseServer = VirtualDatabaseServer.GetObject

        Dim topText As New System.Text.StringBuilder
        topText.AppendLine("insert into ClassSetting(PileID ")
        For i As Integer = 0 To 7
            topText.AppendLine(String.Format(",IMP_LENGTH{0} ", i))
            topText.AppendLine(String.Format(",IMP_TOTAL_LENGTH{0} ", i))
            topText.AppendLine(String.Format(",PEN_SPEED{0} ", i))
            topText.AppendLine(String.Format(",DRA_SPEED{0} ", i))
            topText.AppendLine(String.Format(",PEN_FLOW{0} ", i))
            topText.AppendLine(String.Format(",DRA_FLOW{0} ", i))
            topText.AppendLine(String.Format(",PEN_ROTATION{0} ", i))
            topText.AppendLine(String.Format(",DRA_ROTATION{0} ", i))
            topText.AppendLine(String.Format(",ADDITIVEAMOUNT{0} ", i))
        Next

        topText.AppendLine(" ) values ( ")
        topText.AppendLine(classSet.杭ID.ToString & ", ")
        For i As Integer = 0 To 7
            topText.AppendLine(classSet.改良長(i).ToString & ", ")
            topText.AppendLine(classSet.改良長累計(i).ToString & ", ")
            topText.AppendLine(classSet.貫入速度(i).ToString & ", ")
            topText.AppendLine(classSet.引抜速度(i).ToString & ", ")
            topText.AppendLine(classSet.貫入流量(i).ToString & ", ")
            topText.AppendLine(classSet.引抜流量(i).ToString & ", ")
            topText.AppendLine(classSet.貫入回転(i).ToString & ", ")
            topText.AppendLine(classSet.引抜回転(i).ToString & ", ")
            ' 添加量 closes each group without a comma. The If below adds either the comma or the
            ' statement end.
            topText.AppendLine(classSet.添加量(i).ToString)

            ' Only index 7, the last group, closes the values list with "); ". Every other index
            ' continues with ", ".
            If i = 7 Then
                topText.AppendLine("); ")
            Else
                topText.Append(", ")
            End If
        Next

        Return topText.ToString
    End Function

    ''' <summary>
    ''' Builds an update that rewrites PileID and all 72 group columns of the ClassSetting row whose
    ''' ID equals 階層設定ID.
    ''' </summary>
    Private Function createSQL_UpdateClassSetting(ByVal classSet As ClassSetting) As String
        Dim vdb As VirtualDatabaseServer = VirtualDatabaseServer.GetObject

        Dim topText As New System.Text.StringBuilder
        topText.AppendLine("update ClassSetting set ")
        topText.AppendLine(" PileID = " & classSet.杭ID.ToString & ", ")

        For i As Integer = 0 To 7
            topText.AppendLine(String.Format("    IMP_LENGTH{0} = {1}, ", i, classSet.改良長(i)))
            topText.AppendLine(String.Format("    IMP_TOTAL_LENGTH{0} = {1}, ", i, classSet.改良長累計(i)))
            topText.AppendLine(String.Format("    PEN_SPEED{0} = {1}, ", i, classSet.貫入速度(i)))
            topText.AppendLine(String.Format("    DRA_SPEED{0} = {1}, ", i, classSet.引抜速度(i)))
            topText.AppendLine(String.Format("    PEN_FLOW{0} = {1}, ", i, classSet.貫入流量(i)))
            topText.AppendLine(String.Format("    DRA_FLOW{0} = {1}, ", i, classSet.引抜流量(i)))
            topText.AppendLine(String.Format("    PEN_ROTATION{0} = {1}, ", i, classSet.貫入回転(i)))
            topText.AppendLine(String.Format("    DRA_ROTATION{0} = {1}, ", i, classSet.引抜回転(i)))
            ' ADDITIVEAMOUNT7 is the last assignment, so it is written without a comma before
            ' "where".
            If i = 7 Then
                topText.AppendLine(String.Format("    ADDITIVEAMOUNT{0} = {1} ", i, classSet.添加量(i)))
            Else
                topText.AppendLine(String.Format("    ADDITIVEAMOUNT{0} = {1}, ", i, classSet.添加量(i)))
            End If
        Next

        topText.AppendLine(" where ")
        topText.AppendLine(String.Format("    ID = {0} ", classSet.階層設定ID))

        Return topText.ToString
    End Function

#End Region

End Class
