' Loads and saves model records, checks whether a model is referenced by any field, clears all
' data tables, and gathers per-pile maxima from execution results. Each public method gets the
' VirtualDatabaseServer object, opens it, runs SQL built by string concatenation, reads rows
' through the IDBSelectData wrapper, and closes the server in a Finally block on every path.
' Writes run between Begin and Commit in one transaction and report progress through the
' OnSavingData delegate. Errors are shown in a message box and turned into Nothing, False or a
' partly filled result instead of being thrown. DBSelectDataSQLite adapts the reader held by an
' IDB to IDBSelectData.
Imports System.Text
Imports TELVOTOR.LanriVik.Control

Partial Public NotInheritable Class DataMediator

    ''' <summary>
    ''' Private constructor: instances are obtained through DataMediator.GetObject, as the export
    ''' does.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Progress callback: count is the 1-based number of the step about to run and maxCount the
    ''' total number of steps.
    ''' </summary>
    Public Delegate Sub OnSavingData(ByVal count As Integer, ByVal maxCount As Integer)

#Region "機種 関連"

    ''' <summary>
    ''' 機種追加用のSQLを作成する
    ''' </summary>
    ''' <param name="m"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function createSQL_InsertCharge(ByVal m As Model) As String
        Dim db As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        Dim sql As New StringBuilder
        ' No ID column is supplied, so the new row gets whatever ID the table assigns.
        sql.Append("insert into Model(ModelName) values ('" + db.EscapeStr(m.機種名) + "')")

        Return sql.ToString()
    End Function

    ''' <summary>
    ''' 機種更新用のSQLを作成する
    ''' </summary>
    ''' <param name="m"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function createSQL_UpdateCharge(ByVal m As Model) As String
        Dim db As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        Dim sql As New StringBuilder
        sql.AppendLine("update Model set ")
        sql.AppendLine("    ModelName = '" + db.EscapeStr(m.機種名) + "' ")
        sql.AppendLine("where ID = " + m.機種ID.ToString())

        Return sql.ToString()
    End Function

    ''' <summary>
    ''' 機種一覧を読み込む
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadModels() As List(Of Model)
        Dim res As New List(Of Model)

        Dim db As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Try
            db.Open(False)

            Dim sql As New StringBuilder
            sql.AppendLine("select ")
            sql.AppendLine("    Model.ID         as ID, ")
            sql.AppendLine("    Model.ModelName as ModelName ")
            sql.AppendLine("from Model ")
            sql.AppendLine("order by Model.ID ")

            Dim reader As IDBSelectData = db.Select(sql.ToString())
            ' Ordinals are looked up once, outside the loop, and only when rows exist.
            If (reader.HasRows = True) Then
                Dim ord_ID = reader.GetOrdinal("ID")
                Dim ord_ModelName = reader.GetOrdinal("ModelName")

                While (reader.Read())
                    Dim m As New Model
                    ' The model's own current values act as fallbacks when a column is NULL.
                    m.機種ID = reader.GetInt32(ord_ID, m.機種ID)
                    ' Trim also runs on the fallback, so a NULL name relies on the model's default
                    ' name not being Nothing.
                    m.機種名 = reader.GetString(ord_ModelName, m.機種名).Trim()
                    res.Add(m)
                End While
            End If
            reader.Close()

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' Failure returns Nothing rather than a partial list, letting callers tell an error
            ' from an empty table; Finally still closes the server.
            Return Nothing
        Finally
            db.Close()
        End Try

        Return res
    End Function

    ''' <summary>
    ''' 機種を保存する
    ''' </summary>
    ''' <param name="md">追加・更新する機種</param>
    ''' <param name="mds">削除する機種</param>
    ''' <param name="onSavingData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveModels(ByVal md As List(Of Model), ByVal mds As List(Of Model), Optional ByVal onSavingData As OnSavingData = Nothing) As Boolean
        Dim res As Boolean = False

        Dim db As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        ' Computed before the Try, so a Nothing list throws to the caller without a message box.
        ' For example, 3 to save and 2 to delete give callbacks 1/5 through 5/5, with the saves
        ' first.
        Dim maxCount As Integer = md.Count + mds.Count
        Try
            db.Open(False)

            ' Saves and deletes share one transaction, so they are committed together.
            db.Begin()

            Dim countSave As Integer = 0
            For Each m As Model In md
                Dim sql As String = ""

                countSave += 1
                If (onSavingData IsNot Nothing) Then
                    ' The callback fires before the statement runs, so count marks the item being
                    ' written.
                    onSavingData(countSave, maxCount)
                End If

                ' An ID of -1 marks a model not yet stored and becomes an insert; any other ID
                ' updates the row with that ID.
                If (m.機種ID = -1) Then
                    sql = createSQL_InsertCharge(m)
                Else
                    sql = createSQL_UpdateCharge(m)
                End If
                db.Exec(sql)
            Next

            ' Deletes run after all inserts and updates, in the same transaction.
            For Each m As Model In mds
                Dim sql As String = ""

                countSave += 1
                If (onSavingData IsNot Nothing) Then
                    onSavingData(countSave, maxCount)
                End If

                sql = "delete from Model where ID = " + m.機種ID.ToString()
                db.Exec(sql)
            Next

            ' Reached only when every statement succeeded; an exception skips it, leaving the
            ' transaction uncommitted when Close runs, and the method returns False.
            db.Commit()

            res = True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            db.Close()
        End Try

        Return res
    End Function

    ''' <summary>
    ''' 機種が登録されているか確認する
    ''' </summary>
    ''' <param name="m"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function UsedModel(ByVal m As Model) As Boolean
        Dim res As Boolean = False

        Dim db As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()
        Try
            db.Open(False)

            Dim sql As New StringBuilder
            sql.AppendLine("select ")
            sql.AppendLine("    count(*)          as modelCount ")
            sql.AppendLine("from Field ")
            sql.AppendLine("where ")
            ' Counts Field rows that reference this model's ID; one or more means the model is in
            ' use.
            sql.AppendLine("    ModelID = " + m.機種ID.ToString())

            Dim reader As IDBSelectData = db.Select(sql.ToString())
            ' count(*) with no GROUP BY always yields exactly one row, so the HasRows check passes
            ' even when no field matches and the count is then 0.
            Dim ord_modelCount = reader.GetOrdinal("modelCount")
            If (reader.HasRows = True) Then
                reader.Read()
                If (reader.GetInt32(ord_modelCount, 0) > 0) Then
                    res = True
                End If
            End If
            reader.Close()

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' On error the model is reported as not used.
            Return False
        Finally
            db.Close()
        End Try

        Return res
    End Function

    ''' <summary>
    ''' すべてのデータを削除する
    ''' </summary>
    ''' <param name="onSavingData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteAllDatas(Optional ByVal onSavingData As OnSavingData = Nothing) As Boolean
        Dim res As Boolean = False

        Dim db As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        Dim countSave As Integer = 0
        ' Fixed at 8, one step per delete statement below.
        Dim maxCount As Integer = 8
        Dim sql As String = ""
        Try
            db.Open(False)

            ' All eight deletes run in one transaction, so a failure in any of them leaves none of
            ' the deletions committed.
            db.Begin()

            countSave += 1
            If (onSavingData IsNot Nothing) Then
                onSavingData(countSave, maxCount)
            End If
            ' ExecutionResult is cleared first and Field last; the progress count follows this
            ' order, e.g. Pile is step 7 of 8.
            sql = "delete from ExecutionResult"
            db.Exec(sql)

            countSave += 1
            If (onSavingData IsNot Nothing) Then
                onSavingData(countSave, maxCount)
            End If
            sql = "delete from MultilayerData"
            db.Exec(sql)

            countSave += 1
            If (onSavingData IsNot Nothing) Then
                onSavingData(countSave, maxCount)
            End If
            sql = "delete from AutoOperation_Columnar"
            db.Exec(sql)

            countSave += 1
            If (onSavingData IsNot Nothing) Then
                onSavingData(countSave, maxCount)
            End If
            sql = "delete from ClassSetting"
            db.Exec(sql)

            countSave += 1
            If (onSavingData IsNot Nothing) Then
                onSavingData(countSave, maxCount)
            End If
            sql = "delete from ClassData"
            db.Exec(sql)

            countSave += 1
            If (onSavingData IsNot Nothing) Then
                onSavingData(countSave, maxCount)
            End If
            sql = "delete from SectionData"
            db.Exec(sql)

            countSave += 1
            If (onSavingData IsNot Nothing) Then
                onSavingData(countSave, maxCount)
            End If
            sql = "delete from Pile"
            db.Exec(sql)

            countSave += 1
            If (onSavingData IsNot Nothing) Then
                onSavingData(countSave, maxCount)
            End If
            sql = "delete from Field"
            db.Exec(sql)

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

    '------------------------------------------------------------------------------
    '
    ' 杭一覧集計用
    '
    '------------------------------------------------------------------------------
#Region "杭一覧集計用 関連"

    ''' <summary>
    ''' Fills maxFields for one pile from its ExecutionResult rows. It first takes the maxima over
    ''' all depths, then, when the depth exclusion setting is on, recomputes torque, current and
    ''' press over the rows outside the excluded depth range.
    ''' </summary>
    Public Sub LoadPileMaxFields(ByVal p As Pile, ByVal maxFields As _PileMaxFields)
        Dim db As VirtualDatabaseServer = VirtualDatabaseServer.GetObject()

        Dim setting = UserSetting.GetObject(True)

        Try
            db.Open(False)

            Dim sql As New StringBuilder
            sql.AppendLine("SELECT ")
            sql.AppendLine("    max(Depth) as MaxDepth , ")
            sql.AppendLine("    max(SumFlow) as MaxSumFlow , ")
            sql.AppendLine("    max(SumRotate) as MaxSumRotate , ")
            sql.AppendLine("    max(Torque) as MaxTorque , ")
            sql.AppendLine("    max(Press) as MaxPress, ")
            sql.AppendLine("    max(Electric_Current) as MaxElectricCurrent, ")
            sql.AppendLine("    max(DivTime) as MaxDivTime ")
            sql.AppendLine("FROM ExecutionResult ")
            sql.AppendLine("WHERE PileID = " + p.杭ID.ToString() + " ")

            Dim reader As IDBSelectData = db.Select(sql.ToString())
            ' An aggregate without GROUP BY returns one row even when the pile has no results; its
            ' columns are then NULL and the fallbacks of 0 apply.
            If (reader.HasRows = True) Then
                Dim ord_MaxDepth = reader.GetOrdinal("MaxDepth")
                Dim ord_MaxSumFlow = reader.GetOrdinal("MaxSumFlow")
                Dim ord_MaxSumRotate = reader.GetOrdinal("MaxSumRotate")
                Dim ord_MaxTorque = reader.GetOrdinal("MaxTorque")
                Dim ord_MaxPress = reader.GetOrdinal("MaxPress")
                Dim ord_MaxElectricCurrent = reader.GetOrdinal("MaxElectricCurrent")
                Dim ord_MaxDivTime = reader.GetOrdinal("MaxDivTime")

                If (reader.Read()) Then
                    maxFields.最大深度 = reader.GetAsDecimal(ord_MaxDepth, 0)
                    maxFields.積算流量 = reader.GetAsDecimal(ord_MaxSumFlow, 0)
                    maxFields.積算回転数 = reader.GetAsDecimal(ord_MaxSumRotate, 0)
                    maxFields.回転トルク = reader.GetAsDecimal(ord_MaxTorque, 0)
                    maxFields.圧入力 = reader.GetAsDecimal(ord_MaxPress, 0)
                    maxFields.電流 = reader.GetAsDecimal(ord_MaxElectricCurrent, 0)
                    ' Read as text; when the column is NULL the fallback 0 is converted and
                    ' returned as the string 0.
                    maxFields.施工時間 = reader.GetString(ord_MaxDivTime, 0)
                End If
            End If
            reader.Close()

            If (setting.読込_除外深度_有効) Then
                ' Empties the builder so the second query starts from scratch.
                sql.Remove(0, sql.Length)
                sql.AppendLine("SELECT ")
                sql.AppendLine("    max(Torque) as MaxTorque , ")
                sql.AppendLine("    max(Electric_Current) as MaxElectricCurrent , ")
                sql.AppendLine("    max(Press) as MaxPress ")
                sql.AppendLine("FROM ExecutionResult ")
                sql.AppendLine("WHERE PileID = " + p.杭ID.ToString() + " ")
                ' Keeps rows strictly outside the range, e.g. start 2 and end 5 keeps depths 1.5
                ' and 6 but drops 2, 3.5 and 5.
                sql.AppendLine(" AND (Depth < " + setting.読込_除外深度_開始.ToString())
                sql.AppendLine("        OR Depth > " + setting.読込_除外深度_終了.ToString() + ") ")

                reader = db.Select(sql.ToString())
                If (reader.HasRows = True) Then
                    Dim ord_MaxTorque = reader.GetOrdinal("MaxTorque")
                    Dim ord_MaxElectricCurrent = reader.GetOrdinal("MaxElectricCurrent")
                    Dim ord_MaxPress = reader.GetOrdinal("MaxPress")

                    If (reader.Read()) Then
                        ' These overwrite the values from the first query; if every row lies in
                        ' the excluded range, the maxima are NULL and become 0.
                        maxFields.回転トルク = reader.GetAsDecimal(ord_MaxTorque, 0)
                        maxFields.電流 = reader.GetAsDecimal(ord_MaxElectricCurrent, 0)
                        maxFields.圧入力 = reader.GetAsDecimal(ord_MaxPress, 0)
                    End If
                End If
                reader.Close()
            End If
        Catch ex As Exception
            ' On error, maxFields keeps whatever was assigned before the failure.
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            db.Close()
        End Try
    End Sub

#End Region

End Class

''' <summary>
''' Reads through the reader stored on the IDB by its last Select, so it is valid only until another
''' Select on the same IDB or until Close.
''' </summary>
Public Class DBSelectDataSQLite
    Implements IDBSelectData

    Private _db As IDB = Nothing

    Public Sub New(ByVal db As IDB)
        _db = db
    End Sub

#Region "IDBSelectData"

    Public Sub Close() Implements IDBSelectData.Close
        ' Closes and clears the reader before disposing the command that produced it, so the IDB
        ' holds neither afterwards; it must run once per Select, since a second call finds Reader
        ' set to Nothing.
        _db.Reader.Close()
        _db.Reader = Nothing

        _db.ReaderCommand.Dispose()
        _db.ReaderCommand = Nothing
    End Sub

    Public Function GetAsDecimal(ord As Integer, nullValue As Decimal) As Decimal Implements IDBSelectData.GetAsDecimal
        ' A NULL column returns the caller's fallback; otherwise the raw value is converted to
        ' Decimal on return, so integer and real columns both work.
        If (_db.Reader.IsDBNull(ord) = True) Then Return nullValue
        Return _db.Reader.GetValue(ord)
    End Function

    ''' <summary>
    ''' Same pattern as the other typed getters: a NULL column gives nullValue, and otherwise the
    ''' reader's typed getter is used.
    ''' </summary>
    Public Function GetDouble(ord As Integer, nullValue As Double) As Double Implements IDBSelectData.GetDouble
        If (_db.Reader.IsDBNull(ord) = True) Then Return nullValue
        Return _db.Reader.GetDouble(ord)
    End Function

    Public Function GetFieldType(ord As Integer) As Type Implements IDBSelectData.GetFieldType
        Return _db.Reader.GetFieldType(ord)
    End Function

    Public Function GetFloat(ord As Integer, nullValue As Single) As Single Implements IDBSelectData.GetFloat
        If (_db.Reader.IsDBNull(ord) = True) Then Return nullValue
        Return _db.Reader.GetFloat(ord)
    End Function

    Public Function GetInt32(ord As Integer, nullValue As Integer) As Integer Implements IDBSelectData.GetInt32
        If (_db.Reader.IsDBNull(ord) = True) Then Return nullValue
        Return _db.Reader.GetInt32(ord)
    End Function

    Public Function GetInt64(ord As Integer, nullValue As Long) As Long Implements IDBSelectData.GetInt64
        If (_db.Reader.IsDBNull(ord) = True) Then Return nullValue
        Return _db.Reader.GetInt64(ord)
    End Function

    Public Function GetOrdinal(key As String) As Integer Implements IDBSelectData.GetOrdinal
        Return _db.Reader.GetOrdinal(key)
    End Function

    Public Function GetString(ord As Integer, nullValue As String) As String Implements IDBSelectData.GetString
        If (_db.Reader.IsDBNull(ord) = True) Then Return nullValue
        Return _db.Reader.GetString(ord)
    End Function

    Public ReadOnly Property HasRows As Boolean Implements IDBSelectData.HasRows
        Get
            Return _db.Reader.HasRows
        End Get
    End Property

    Public Function Read() As Boolean Implements IDBSelectData.Read
        Return _db.Reader.Read()
    End Function

#End Region

End Class
