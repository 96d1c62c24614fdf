Imports System.Text
Imports TELVOTOR.LanriVik.Control

Partial Public NotInheritable Class DataMediator

#Region "担当者 関連"

    ''' <summary>
    ''' 担当者一覧を読み込む（失敗時は Nothing）
    ''' </summary>
    Public Function LoadCharges() As List(Of Charge)
        ' An empty list means the table has no rows, while Nothing means the query failed and the
        ' message box was already shown, so callers must check for both.
        Dim res As New List(Of Charge)

        Dim db As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Try
            db.Open(False)

            Dim reader As IDBSelectData = db.Select("select ID, ChargeName from Charge order by ID")
            If (reader.HasRows = True) Then
                Dim ord_ID = reader.GetOrdinal("ID")
                Dim ord_ChargeName = reader.GetOrdinal("ChargeName")

                While (reader.Read())
                    Dim c As New Charge
                    ' The Charge's own initial values are passed as the NULL fallbacks, so a NULL
                    ' column leaves that field as the constructor set it.
                    c.担当者ID = reader.GetInt32(ord_ID, c.担当者ID)
                    c.名前 = reader.GetString(ord_ChargeName, c.名前).Trim()
                    res.Add(c)
                End While
            End If
            reader.Close()

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' Returning from the Catch still runs the Finally, so db.Close happens on the failure
            ' path too.
            Return Nothing
        Finally
            db.Close()
        End Try

        Return res
    End Function

    ''' <summary>
    ''' 担当者を保存する（追加・更新の後に削除、ひとつのトランザクション）
    ''' </summary>
    ''' <param name="cs">追加・更新する担当者（担当者ID = -1 は追加）</param>
    ''' <param name="dels">削除する担当者</param>
    Public Function SaveCharges(ByVal cs As List(Of Charge), ByVal dels As List(Of Charge), Optional ByVal onSavingData As OnSavingData = Nothing) As Boolean
        Dim res As Boolean = False

        Dim db As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        ' This is computed before the Try, so a Nothing list throws to the caller and no message
        ' box is shown. For example, 2 charges to save and 1 to delete give progress calls (1,3),
        ' (2,3) and (3,3).
        Dim maxCount As Integer = cs.Count + dels.Count
        Try
            db.Open(False)

            ' Every insert, update and delete runs inside this one transaction. Commit is reached
            ' only if every Exec succeeds; otherwise the Catch shows the message and False is
            ' returned.
            db.Begin()

            Dim countSave As Integer = 0
            For Each c As Charge In cs
                countSave += 1
                ' The callback runs before each statement, with a 1-based count that keeps rising
                ' from the save loop into the delete loop.
                If (onSavingData IsNot Nothing) Then
                    onSavingData(countSave, maxCount)
                End If

                ' -1 marks a charge that is not yet in the table. The new ID is not read back, so
                ' the Charge object still holds -1 after the save.
                If (c.担当者ID = -1) Then
                    ' The name is bound as a parameter, so quotes in it need no escaping.
                    db.Exec(New ParamSQL("insert into Charge(ChargeName) values (@ChargeName)").Add("@ChargeName", c.名前))
                Else
                    db.Exec(New ParamSQL("update Charge set ChargeName = @ChargeName where ID = @ID").Add("@ChargeName", c.名前).Add("@ID", c.担当者ID))
                End If
            Next

            ' Deletes run after all inserts and updates. Nothing here checks whether the charge is
            ' still referenced elsewhere.
            For Each c As Charge In dels
                countSave += 1
                If (onSavingData IsNot Nothing) Then
                    onSavingData(countSave, maxCount)
                End If

                db.Exec(New ParamSQL("delete from Charge where ID = @ID").Add("@ID", c.担当者ID))
            Next

            db.Commit()

            res = True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            db.Close()
        End Try

        Return res
    End Function

#End Region

#Region "自動運転 関連"

    ''' <summary>
    ''' 自動運転パラメータの列名と値（列の並びは AUTOOPERATION_COLUMNAR の定義どおり）
    ''' </summary>
    Private Function autoOperationColumnarValues(ByVal a As AutoOperationColumnar) As ParamSQL
        ' The ParamSQL is given empty text and used only to hold column-name and value pairs, with
        ' keys stored without the "@". The four depth columns come first, then six columns for
        ' each index from 0 through ITEMS_NUM inclusive, then every TURN_DIRECTION column.
        Dim p As New ParamSQL("")
        ' PileID is among the values, so an update also rewrites the row's PileID.
        p.Add("PileID", a.杭ID)
        p.Add("PILE_TOP_DEPTH", a.杭天部練り返し深度)
        p.Add("ON_BOTTOM_DEPTH", a.下段上端深度)
        p.Add("TOP_DEPTH_UNDER", a.上段下端深度)
        p.Add("PILE_BOTTOM_DEPTH", a.着底部練り返し深度)
        For i As Integer = 0 To AutoOperationColumnar.ITEMS_NUM
            p.Add("PROCESS" & i, a.工程選択(i))
            p.Add("SLURRY" & i, a.スラリー吐出量(i))
            p.Add("FLOW" & i, a.基準流量(i))
            p.Add("SPEED" & i, a.基準速度(i))
            p.Add("STOP_TIME" & i, a.停滞時間(i))
            p.Add("WING_CONTROL" & i, a.羽切確保制御(i))
        Next
        For i As Integer = 0 To AutoOperationColumnar.ITEMS_NUM
            p.Add("TURN_DIRECTION" & i, a.回転方向(i))
        Next
        Return p
    End Function

    ''' <summary>
    ''' 自動運転パラメータ追加用のSQL
    ''' </summary>
    Private Function createSQL_InsertAutoOperationColumnar(ByVal a As AutoOperationColumnar) As ParamSQL
        Dim v As ParamSQL = autoOperationColumnarValues(a)
        ' The column list and the placeholder list are both built from the same Keys enumeration,
        ' so the nth column pairs with the nth placeholder. For example, "PileID,PILE_TOP_DEPTH"
        ' becomes "values (@PileID,@PILE_TOP_DEPTH". ID is not among the columns.
        Dim sql As New ParamSQL("insert into AutoOperation_Columnar(" & String.Join(",", v.Values.Keys) & ") values (@" & String.Join(",@", v.Values.Keys) & ")")
        For Each kvp In v.Values
            ' Each value is added again under the "@"-prefixed name that the statement text uses.
            sql.Add("@" & kvp.Key, kvp.Value)
        Next
        Return sql
    End Function

    ''' <summary>
    ''' 自動運転パラメータ更新用のSQL（自動運転IDの行）
    ''' </summary>
    Private Function createSQL_UpdateAutoOperationColumnar(ByVal a As AutoOperationColumnar) As ParamSQL
        Dim v As ParamSQL = autoOperationColumnarValues(a)
        Dim sets As New List(Of String)
        For Each k As String In v.Values.Keys
            ' This builds pairs such as "SPEED0 = @SPEED0", one for each column in the same list
            ' the insert uses.
            sets.Add(k & " = @" & k)
        Next
        Dim sql As New ParamSQL("update AutoOperation_Columnar set " & String.Join(", ", sets) & " where ID = @ID")
        For Each kvp In v.Values
            sql.Add("@" & kvp.Key, kvp.Value)
        Next
        ' @ID is bound last. It only selects the row; ID is not in the set list, so it is never
        ' rewritten.
        Return sql.Add("@ID", a.自動運転ID)
    End Function

    ''' <summary>
    ''' 杭の自動運転パラメータを読み込む（接続済みの vds を使う）
    ''' </summary>
    Public Function LoadAutoOperationColumnarNoConnection(ByVal vds As VirtualDatabaseServer, ByVal p As Pile) As List(Of AutoOperationColumnar)
        ' This method neither opens nor closes vds and has no Try, so the caller owns the
        ' connection and any exception passes to the caller.
        Dim result As New List(Of AutoOperationColumnar)

        Dim dr As IDBSelectData = vds.Select(New ParamSQL("select * from AutoOperation_Columnar where PileID = @PileID order by ID").Add("@PileID", p.杭ID))
        If dr.HasRows Then
            ' A default object is run through the same value builder only to get the column names.
            ' Reading therefore uses exactly the names that insert and update write.
            Dim v As ParamSQL = autoOperationColumnarValues(New AutoOperationColumnar)
            ' Ordinals are looked up once here and reused for every row.
            Dim ord As New Dictionary(Of String, Integer)
            For Each k As String In v.Values.Keys
                ord.Add(k, dr.GetOrdinal(k))
            Next
            Dim ordID As Integer = dr.GetOrdinal("ID")

            While dr.Read
                Dim a As New AutoOperationColumnar
                ' Each result points at the Pile object passed in, not a copy read from the
                ' database.
                a.杭 = p
                a.杭ID = dr.GetInt64(ord("PileID"), a.杭ID)
                a.自動運転ID = dr.GetInt64(ordID, a.自動運転ID)
                a.杭天部練り返し深度 = dr.GetAsDecimal(ord("PILE_TOP_DEPTH"), 0)
                a.下段上端深度 = dr.GetAsDecimal(ord("ON_BOTTOM_DEPTH"), 0)
                a.上段下端深度 = dr.GetAsDecimal(ord("TOP_DEPTH_UNDER"), 0)
                a.着底部練り返し深度 = dr.GetAsDecimal(ord("PILE_BOTTOM_DEPTH"), 0)
                ' A NULL in any of these columns reads as 0.
                For i As Integer = 0 To AutoOperationColumnar.ITEMS_NUM
                    a.工程選択(i) = dr.GetInt32(ord("PROCESS" & i), 0)
                    a.スラリー吐出量(i) = dr.GetAsDecimal(ord("SLURRY" & i), 0)
                    a.基準流量(i) = dr.GetAsDecimal(ord("FLOW" & i), 0)
                    a.基準速度(i) = dr.GetAsDecimal(ord("SPEED" & i), 0)
                    a.停滞時間(i) = dr.GetAsDecimal(ord("STOP_TIME" & i), 0)
                    a.羽切確保制御(i) = dr.GetInt32(ord("WING_CONTROL" & i), 0)
                    a.回転方向(i) = dr.GetInt32(ord("TURN_DIRECTION" & i), 0)
                Next
                result.Add(a)
            End While
        End If
        dr.Close()

        Return result
    End Function

    ''' <summary>
    ''' 杭の自動運転パラメータを読み込む（失敗時は Nothing）
    ''' </summary>
    Public Function LoadAutoOperationColumnar(ByVal p As Pile) As List(Of AutoOperationColumnar)
        ' This stays Nothing only when the Catch returns early. A pile with no rows gives an empty
        ' list.
        Dim result As List(Of AutoOperationColumnar) = Nothing
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            vds.Open(False)
            result = LoadAutoOperationColumnarNoConnection(vds, p)
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            vds.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' 各杭の自動運転パラメータ（先頭の1件）を PileAndResults に設定する
    ''' </summary>
    Public Function LoadAutoOperationColumnar2(ByRef pars As List(Of PileAndResults)) As Boolean
        ' A single connection is opened once and shared by every pile in the loop.
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            vds.Open(False)
            For Each par As PileAndResults In pars
                ' DoEvents lets the UI process messages between piles, so other event handlers can
                ' run while this loop is in progress.
                Application.DoEvents()
                Dim lst As List(Of AutoOperationColumnar) = LoadAutoOperationColumnarNoConnection(vds, par.Pile)
                ' Only the first row is assigned, which is the lowest ID because of the query's
                ' ordering. A pile with no rows keeps whatever AutoOperationColumnar it already
                ' had.
                If lst.Count > 0 Then
                    par.AutoOperationColumnar = lst(0)
                End If
            Next
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' If a pile fails, the loop stops there. Piles handled before the failure keep their
            ' new values, and False is returned.
            Return False
        Finally
            vds.Close()
        End Try
        Return True
    End Function

#End Region

#Region "住所 関連"

    ''' <summary>
    ''' 都道府県の一覧（失敗時は Nothing）
    ''' </summary>
    Public Function LoadAddressLevel1() As List(Of AddressLevel1)
        ' Ordinals are resolved by name on each row inside the lambda. A NULL ID reads as -1 and a
        ' NULL name reads as "".
        Return loadAddress(New ParamSQL("select ID, PrefName from AddressLevel1 order by ID"),
                           Function(dr) New AddressLevel1 With {.都道府県ID = dr.GetInt32(dr.GetOrdinal("ID"), -1), .都道府県名 = dr.GetString(dr.GetOrdinal("PrefName"), "")})
    End Function

    ''' <summary>
    ''' 都道府県に属する市区町村の一覧（失敗時は Nothing）
    ''' </summary>
    Public Function LoadAddressLevel2(ByVal pref As AddressLevel1) As List(Of AddressLevel2)
        Return loadAddress(New ParamSQL("select ID, CityName from AddressLevel2 where PrefID = @PrefID order by ID").Add("@PrefID", pref.都道府県ID),
                           Function(dr) New AddressLevel2 With {.市区町村ID = dr.GetInt32(dr.GetOrdinal("ID"), -1), .市区町村名 = dr.GetString(dr.GetOrdinal("CityName"), "")})
    End Function

    ''' <summary>
    ''' 市区町村に属する町域の一覧（失敗時は Nothing）
    ''' </summary>
    Public Function LoadAddressLevel3(ByVal city As AddressLevel2) As List(Of AddressLevel3)
        ' Only the town name and postcode are read; the row ID is used for ordering only.
        Return loadAddress(New ParamSQL("select TownName, PostCode from AddressLevel3 where CityID = @CityID order by ID").Add("@CityID", city.市区町村ID),
                           Function(dr) New AddressLevel3 With {.町域名 = dr.GetString(dr.GetOrdinal("TownName"), ""), .郵便番号 = dr.GetString(dr.GetOrdinal("PostCode"), "")})
    End Function

    ''' <summary>
    ''' 都道府県＋市区町村＋町域に文字列を含む住所の一覧（失敗時は Nothing）
    ''' </summary>
    Public Function SearchAddressFromKeyword(ByVal keyword As String) As List(Of String)
        ' The keyword is bound as a parameter and wrapped in % by the SQL || operator, so quotes
        ' in it are harmless, but any % or _ in it still act as LIKE wildcards.
        Return loadAddress(New ParamSQL(ADDRESS_SELECT & "where FullName like '%' || @Keyword || '%' order by AddressLevel3.ID").Add("@Keyword", keyword),
                           Function(dr) dr.GetString(dr.GetOrdinal("FullName"), ""))
    End Function

    ''' <summary>
    ''' 郵便番号（先頭から、ハイフンは除く）が一致する住所の一覧（失敗時は Nothing）
    ''' </summary>
    Public Function SearchAddressFromCode(ByVal code As String) As List(Of String)
        ' Hyphens are removed and the value is matched as a prefix, so "123-4" becomes "1234" and
        ' matches any postcode that starts with 1234.
        Return loadAddress(New ParamSQL(ADDRESS_SELECT & "where PostCode like @Code || '%' order by AddressLevel3.ID").Add("@Code", code.Replace("-", "")),
                           Function(dr) dr.GetString(dr.GetOrdinal("FullName"), ""))
    End Function

    ''' <summary>
    ''' The trailing space lets a where clause be appended directly. The three names are joined with
    ''' no separator, and the inner joins drop any town whose city or prefecture row is missing.
    ''' </summary>
    Private Const ADDRESS_SELECT As String = "select PrefName || CityName || TownName as FullName, PostCode from AddressLevel3 " &
        "inner join AddressLevel2 on (AddressLevel3.CityID = AddressLevel2.ID) inner join AddressLevel1 on (AddressLevel2.PrefID = AddressLevel1.ID) "

    ''' <summary>
    ''' The Read loop alone handles an empty result, which gives an empty list. A failure shows the
    ''' message and returns Nothing, and the Finally closes the connection either way.
    ''' </summary>
    Private Function loadAddress(Of T)(ByVal sql As ParamSQL, ByVal readRow As Func(Of IDBSelectData, T)) As List(Of T)
        Dim result As New List(Of T)
        Dim vds As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Try
            vds.Open(False)
            Dim dr As IDBSelectData = vds.Select(sql)
            While dr.Read
                result.Add(readRow(dr))
            End While
            dr.Close()
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            vds.Close()
        End Try
        Return result
    End Function

#End Region

End Class
