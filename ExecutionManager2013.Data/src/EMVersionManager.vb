' Generates schema-change SQL and runs it to migrate a database. VirtualDatabaseServer is a lazily
' created singleton that forwards each call to an IDB backend chosen from the user's server-type
' setting, optionally logging each SQL string first. DBUpdate reads the stored DBVersion and runs,
' in ascending order, every migration method whose target version is above it, or runs one named
' method on request. Each migration builds a list of SQL strings, including the SystemSetting rows
' recording its version, and executes them one by one, each with its own open and close, writing
' outcomes to a per-run log file.
Partial Public NotInheritable Class VirtualDatabaseServer
    'Singleton
    Protected Shared _instance As VirtualDatabaseServer = Nothing
    ''' <summary>
    ''' Creates the instance on the first call and returns that same object on every later call, so
    ''' all callers, including every migration step in DBUpdate, share one backend and one SQL log.
    ''' </summary>
    Public Shared Function GetObject() As VirtualDatabaseServer
        If _instance Is Nothing Then _instance = New VirtualDatabaseServer
        Return _instance
    End Function

    Protected _logFile As SQLLog
    Protected _db As IDB
    ''' <summary>
    ''' Asks UserSetting on every access; nothing is cached in this class.
    ''' </summary>
    Public ReadOnly Property ServerType As ServerTypeT
        Get
            Dim st As ServerTypeT = UserSetting.GetObject(True).GetServerType
            Return st
        End Get
    End Property
    ''' <summary>
    ''' The forwarding methods below all use _db, which is set only here and only when the
    ''' configured server type is SQLite.
    ''' </summary>
    Public Sub New()
        _logFile = New SQLLog
        Select Case ServerType
            Case = ServerTypeT.SQLite
                _db = New DBSQLite
        End Select
    End Sub

    Public Sub Open(Optional isMaster As Boolean = False)
        _db.Open(isMaster)
    End Sub
    Public Sub Close()
        _db.Close()
    End Sub
    Public Sub Begin()
        _db.Begin()
    End Sub
    Public Sub Commit()
        _db.Commit()
    End Sub
    Public Sub Rollback()
        _db.Rollback()
    End Sub
    ''' <summary>
    ''' When SQLErrorLogWrite is set the statement is appended to the SQL log before it runs, so a
    ''' statement that then throws is still recorded.
    ''' </summary>
    Public Function [Select](sql As String) As IDBSelectData
        If UserSetting.GetObject(True).SQLErrorLogWrite Then
            _logFile.Add(sql)
        End If
        Return _db.Select(sql)
    End Function
    ''' <summary>
    ''' Logs under the same setting and in the same order as Select, then runs the statement without
    ''' returning any result.
    ''' </summary>
    Public Sub Exec(sql As String)
        If UserSetting.GetObject(True).SQLErrorLogWrite Then
            _logFile.Add(sql)
        End If
        _db.Exec(sql)
    End Sub

    Public Function IsServerOk() As Boolean
        Return _db.IsServerOk
    End Function

    Public Sub SetupServer()
        _db.SetupServer()
    End Sub

    Public Function GetServerName() As String
        Return _db.GetServerName
    End Function
    Public Sub CompressData()
        _db.CompressData()
    End Sub
    Public Function InitializeInternal() As Boolean
        Return _db.InitializeInternal()
    End Function
    Public Function Backup(filename As String, callback As IDB.BackupCallback) As Boolean
        Return _db.Backup(filename, callback)
    End Function
    Public Function Restore(filename As String, callback As IDB.BackupCallback) As Boolean
        Return _db.Restore(filename, callback)
    End Function
    '文字列をエスケープする
    Public Function EscapeStr(str As String) As String
        Return _db.EscapeStr(str)
    End Function

    Public Function GetDatabaseFileSize() As Long
        Return _db.GetDatabaseFileSize
    End Function

#Region "データベースのバージョン関連"
    ''' <summary>
    ''' データベースのバージョンを更新するためのSQL文を作成する
    ''' </summary>
    ''' <param name="newVersion">バージョン</param>
    ''' <returns></returns>
    Public Function CreateVersionUpSql(newVersion As String) As String()
        Dim l As New List(Of String)

        l.Add("delete from SystemSetting where TKey = 'DBVersion'")
        l.Add("insert into SystemSetting(TKey, TValue) values ('DBVersion', '" & newVersion & "')")

        Return l.ToArray
    End Function
#End Region

#Region "汎用的なSQL文"
    ''' <summary>
    ''' Selects the SQL column type through GetDataTypeString: Integer maps to integer, String to
    ''' text, Float to float.
    ''' </summary>
    Public Enum DataType
        [Integer]
        [String]
        [Float]
    End Enum

    ''' <summary>
    ''' 整数を示す文字列を返す
    ''' </summary>
    ''' <returns></returns>
    Private Function getIntegerTypeString() As String
        Return "integer"
    End Function

    ''' <summary>
    ''' 文字列を示す文字列を返す
    ''' </summary>
    ''' <returns></returns>
    Private Function getStringTypeString() As String
        Return "text"
    End Function

    ''' <summary>
    ''' 小数点数を示す文字列を返す
    ''' </summary>
    ''' <returns></returns>
    Private Function getFloatTypeString() As String
        Return "float"
    End Function

    ''' <summary>
    ''' データタイプを示す文字列を返す
    ''' </summary>
    ''' <param name="dataType">データタイプ</param>
    ''' <returns></returns>
    Public Function GetDataTypeString(dataType As DataType) As String
        ' Any value outside the three members returns Nothing, which String.Format in
        ' CreateAddColumnSql then renders as an empty type slot.
        Select Case dataType
            Case DataType.Integer
                Return getIntegerTypeString()
            Case DataType.String
                Return getStringTypeString()
            Case DataType.Float
                Return getFloatTypeString()
            Case Else
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' テーブルに項目を追加するSQL文を取得する
    ''' </summary>
    ''' <param name="tableName">テーブル名</param>
    ''' <param name="columnName">追加する項目名</param>
    ''' <param name="dataType">追加する項目のデータタイプ</param>
    ''' <param name="defaultValue">デフォルト値</param>
    ''' <returns></returns>
    Public Function CreateAddColumnSql(tableName As String, columnName As String, dataType As DataType, Optional defaultValue As String = Nothing) As String
        ' Stays empty when no default is given, which leaves a trailing space after the type in
        ' the generated statement.
        Dim defaultValue_ As String = ""

        If defaultValue IsNot Nothing Then
            defaultValue_ = "default " & defaultValue
        End If

        ' Only the column name is wrapped in double quotes; the table name and the default text go
        ' in verbatim, so a text default must carry its own quotes. Example: ("PILE",
        ' "TARGET_FLOW", Float, "0") gives alter table PILE add "TARGET_FLOW" float default 0.
        Return String.Format("alter table {0} add {1} {2} {3}", tableName, ChrW(34) & columnName & ChrW(34), GetDataTypeString(dataType), defaultValue_)
    End Function
#End Region

End Class

''' <summary>
''' データベースの更新処理
''' </summary>
''' <remarks></remarks>
Public Class DBUpdate
    ''' <summary>
    ''' ログファイル
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared m_logFile As TELVOTOR.LanriVik.Common.LogFile = Nothing

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Writes one line as the two parts joined by a colon; it relies on Update having created
    ''' m_logFile, so it can only be used during an Update call.
    ''' </summary>
    Private Shared Sub add_log(str1 As String, str2 As String)
        m_logFile.Add(str1 & ":" & str2)
    End Sub

    ''' <summary>
    ''' 途中経過を呼ぶコールバック関数で、処理が重い場合は代入する
    ''' </summary>
    ''' <param name="count">処理個数</param>
    ''' <param name="maxCount">全体の数</param>
    ''' <param name="desc">SQL文</param>
    ''' <param name="cancel">キャンセルに使用する</param>
    ''' <remarks></remarks>
    Public Delegate Sub OnDoing(count As Integer, maxCount As Integer, desc As String, ByRef cancel As Boolean)

    ''' <summary>
    ''' データベースの更新処理
    ''' </summary>
    ''' <param name="spec">"" 又はWindows更新プログラムの番号
    '''  ""        :  DBのバージョンから更新処理を自動で選択して実行する
    '''  Windows更新プログラムの番号 : 指定された番号の更新処理を実行する</param>
    ''' <returns>True:正常/False:処理毎にリリースを行う度に記載</returns>
    Public Shared Function Update(spec As String, Optional onDoing As OnDoing = Nothing) As Boolean
        ' Starts as False so an unrecognised spec, which matches no Select Case branch, makes the
        ' call return False after still writing the start and end log lines.
        Update = False
        ' ログファイル作成
        Dim dt1 As Date = Date.Now
        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        ' Opens DBUpdate.log under the user folder for this run; the same shared field is replaced
        ' on every call.
        m_logFile = New TELVOTOR.LanriVik.Common.LogFile(System.IO.Path.Combine(AppFolder.GetUserPath(), "DBUpdate.log"), True, False)
        add_log("Start[" & dt1.ToString & "]", "Update >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>")

        If spec.Trim.Length = 0 Then
            ' The version is read once here, so the SystemSetting row written by each earlier step
            ' does not affect the checks for the later ones; every step above the stored version
            ' runs in this one call.
            Dim DBVersion As String = DataMediator.GetObject.SysSetting.DBVersion
            Dim ret As Boolean = True
            ''# Ver 1.1.0.0より前の処理
            If ret = True AndAlso DBVersion < "1.1.0.0" Then
                ret = v_1_1_0_0(onDoing)
            End If
            ''# Ver 1.2.0.0より前の処理
            If ret = True AndAlso DBVersion < "1.2.0.0" Then
                ret = v_1_2_0_0(onDoing)
            End If
            ''# Ver 1.3.0.0より前の処理
            If ret = True AndAlso DBVersion < "1.3.0.0" Then
                ret = v_1_3_0_0(onDoing)
            End If
            ''# Ver 1.4.0.0より前の処理
            If ret = True AndAlso DBVersion < "1.4.0.0" Then
                ret = v_1_4_0_0(onDoing)
            End If
            ' Only v_1_4_0_0 can return False (its PILE rebuild failed), and it runs last, so
            ' ret never stops the chain here.
            Update = ret
        Else
            ' A named spec runs that single step regardless of the stored version, and its result
            ' becomes the return value.
            Select Case spec.Trim
                Case "v_1_1_0_0" : Update = v_1_1_0_0(onDoing)
                Case "v_1_2_0_0" : Update = v_1_2_0_0(onDoing)
                Case "v_1_3_0_0" : Update = v_1_3_0_0(onDoing)
                Case "v_1_4_0_0" : Update = v_1_4_0_0(onDoing)
            End Select
        End If

        add_log("End", "Update <<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<")
        ' ログファイルクローず
        m_logFile.Close()
    End Function

    ''# Ver1.1.0.0への移行処理
    Private Shared Function v_1_1_0_0(Optional onDoing As OnDoing = Nothing) As Boolean
        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim cancel As Boolean = False

        add_log("v_1_1_0_0", "****************************************************************************")

        ' Statements run in the order they are added: new columns, then the version rows, then the
        ' table rebuilds.
        Dim sqls As New List(Of String)

        ''# 各テーブルにカラムを追加
        Dim exeresult_addcolums() As String = {
            dbserver.CreateAddColumnSql("EXECUTIONRESULT", "SEC_TIME", VirtualDatabaseServer.DataType.Float, "0"),
            dbserver.CreateAddColumnSql("EXECUTIONRESULT", "SEC_DEPTH", VirtualDatabaseServer.DataType.Float, "0"),
            dbserver.CreateAddColumnSql("EXECUTIONRESULT", "SEC_SPEED", VirtualDatabaseServer.DataType.Float, "0"),
            dbserver.CreateAddColumnSql("PILE", "CLASS_NUMBER", VirtualDatabaseServer.DataType.Integer, "0"),
            dbserver.CreateAddColumnSql("PILE", "WING_NUMBER_TOP", VirtualDatabaseServer.DataType.Float, "0")
        }
        ' Each default of "0" becomes default 0 in the generated ALTER TABLE, so existing rows get
        ' 0 in the new columns.
        sqls.AddRange(exeresult_addcolums)

        ''# バージョンアップお作法
        Dim newVersion() As String = dbserver.CreateVersionUpSql("1.1.0.0")
        ' The version rows are added before the table rebuilds, so they are written even if a
        ' later statement fails; the loop below only logs failures.
        sqls.AddRange(newVersion)

        ''# CLASSSETTING（計量分割）テーブルの作成
        ''# IMP_LENGTH・・・計量目標長
        ''# RECIPE（配合レシピ）テーブルを一旦別名で（TEMP）作り直し
        Dim recipeTempCreateSQLs() As String = {
            "CREATE TABLE [CLASSSETTING] (" &
            "[ID] INTEGER NOT NULL UNIQUE," &
            "[PILEID] INTEGER NOT NULL," &
            "[IMP_LENGTH] REAL," &
            "[IMP_TOTAL_LENGTH] REAL," &
            "[PEN_SPEED] REAL," &
            "[DRA_SPEED] REAL," &
            "[PEN_FLOW] REAL," &
            "[DRA_FLOW] REAL," &
            "[PEN_ROTATION] REAL," &
            "[DRA_ROTATION] REAL," &
            "[ADDITIVEAMOUNT] REAL REFERENCES [PILE]([ID])," &
            "PRIMARY KEY(ID));",
            "alter table RECIPE rename to TEMP;",
            "CREATE TABLE [RECIPE] (" &
            "[ID] INTEGER NOT NULL UNIQUE," &
            "[PILEID] INTEGER NOT NULL," &
            "[SM_WEIGHT] REAL," &
            "[SM_CAPACITY] REAL," &
            "[W_WEIGHT] REAL," &
            "[W_CAPACITY] REAL," &
            "[SUM_WEIGHT] REAL," &
            "[SUM_CAPACITY] REAL," &
            "[SUM_SPECIFIC] REAL REFERENCES [PILE]([ID])," &
            "PRIMARY KEY(ID));",
            "INSERT INTO RECIPE SELECT ID, PILEID, SM_WEIGHT, SM_CAPACITY, W_WEIGHT, W_CAPACITY, SUM_WEIGHT, SUM_CAPACITY, SUM_SPECIFIC FROM TEMP;",
            "DROP TABLE TEMP;"
        }
        ' The RECIPE rebuild runs as rename to TEMP, create the new RECIPE, copy the nine listed
        ' columns from TEMP, drop TEMP; the copy must come before the drop because TEMP holds the
        ' only copy of the old rows.
        sqls.AddRange(recipeTempCreateSQLs)


        ' Every statement gets its own Open, Exec and Close, with Close in Finally so it runs on
        ' success and failure alike; an exception is only logged, and the loop moves on to the
        ' next statement.
        For Each sql As String In sqls
            Try
                dbserver.Open()
                dbserver.Exec(sql)
                add_log("OK", sql)
                If onDoing IsNot Nothing Then
                    ' Progress reports pass 0 for both count and maxCount, so a listener receives
                    ' only the statement text.
                    onDoing.Invoke(0, 0, sql, cancel)
                End If
            Catch ex As Exception
                add_log("Error", ex.Message)
            Finally
                dbserver.Close()
            End Try
        Next sql
        ' Returns True whatever happened to the statements; their outcome is only in the log.
        Return True
    End Function


    ''# Ver 1.2.0.0への移行処理
    Private Shared Function v_1_2_0_0(Optional onDoing As OnDoing = Nothing) As Boolean
        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim cancel As Boolean = False

        add_log("v_1_2_0_0", "****************************************************************************")

        Dim sqls As New List(Of String)

        ''# 各テーブルにカラムを追加
        Dim exeresult_addcolums() As String = {
            dbserver.CreateAddColumnSql("PILE", "TARGET_FLOW", VirtualDatabaseServer.DataType.Float, "0")
        }
        ' Adds one PILE column with a default of 0, then the version rows.
        sqls.AddRange(exeresult_addcolums)

        ''# バージョンアップお作法
        Dim newVersion() As String = dbserver.CreateVersionUpSql("1.2.0.0")
        sqls.AddRange(newVersion)

        ''# 各テーブルから項目を削除
        Dim exeresult_dropcolumns() As String = {}
        ' The array is empty, so this adds nothing to the list.
        sqls.AddRange(exeresult_dropcolumns)

        ' Same per-statement execution as v_1_1_0_0: failures are logged and skipped, and True is
        ' always returned.
        For Each sql As String In sqls
            Try
                dbserver.Open()
                dbserver.Exec(sql)
                add_log("OK", sql)
                If onDoing IsNot Nothing Then
                    onDoing.Invoke(0, 0, sql, cancel)
                End If
            Catch ex As Exception
                add_log("Error", ex.Message)
            Finally
                dbserver.Close()
            End Try
        Next sql
        Return True
    End Function

    ''# Ver 1.3.0.0への移行処理
    Private Shared Function v_1_3_0_0(Optional onDoing As OnDoing = Nothing) As Boolean
        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim cancel As Boolean = False

        add_log("v_1_3_0_0", "****************************************************************************")

        Dim sqls As New List(Of String)

        ''# バージョンアップお作法
        Dim newVersion() As String = dbserver.CreateVersionUpSql("1.3.0.0")
        ' Unlike the other steps, the version rows come first here, ahead of every schema change
        ' in this method.
        sqls.AddRange(newVersion)

        ''# FIELDテーブルに項目を追加
        Dim model_addcolums() As String = {
            dbserver.CreateAddColumnSql("FIELD", "MODELID", VirtualDatabaseServer.DataType.Integer)
        }
        ' MODELID is added with no default, so existing FIELD rows get NULL in it.
        sqls.AddRange(model_addcolums)


        ''# 計量区間テーブル
        For iCnt As Integer = 21 To 62 Step +1
            Dim sectiondata_addcolums() As String = {
                dbserver.CreateAddColumnSql("SECTIONDATA", "SEC_DEPTH" & iCnt, VirtualDatabaseServer.DataType.Float),
                dbserver.CreateAddColumnSql("SECTIONDATA", "SEC_FLOW" & iCnt, VirtualDatabaseServer.DataType.Float),
                dbserver.CreateAddColumnSql("SECTIONDATA", "SEC_WING" & iCnt, VirtualDatabaseServer.DataType.Float)
            }
            sqls.AddRange(sectiondata_addcolums)
        Next iCnt

        ''# 計量区分テーブル
        For iCnt As Integer = 27 To 53 Step +1
            Dim classdata_addcolums() As String = {
                dbserver.CreateAddColumnSql("CLASSDATA", "RANGE_DEPTH" & iCnt, VirtualDatabaseServer.DataType.Float),
                dbserver.CreateAddColumnSql("CLASSDATA", "RANGE_FLOW" & iCnt, VirtualDatabaseServer.DataType.Float),
                dbserver.CreateAddColumnSql("CLASSDATA", "FLOW" & iCnt, VirtualDatabaseServer.DataType.Float),
                dbserver.CreateAddColumnSql("CLASSDATA", "RANGE_WING" & iCnt, VirtualDatabaseServer.DataType.Float),
                dbserver.CreateAddColumnSql("CLASSDATA", "WING" & iCnt, VirtualDatabaseServer.DataType.Float),
                dbserver.CreateAddColumnSql("CLASSDATA", "PENETRATION_RATE" & iCnt, VirtualDatabaseServer.DataType.Float),
                dbserver.CreateAddColumnSql("CLASSDATA", "FLOW_FLAG" & iCnt, VirtualDatabaseServer.DataType.Integer),
                dbserver.CreateAddColumnSql("CLASSDATA", "WING_FLAG" & iCnt, VirtualDatabaseServer.DataType.Integer)
            }
            sqls.AddRange(classdata_addcolums)
        Next iCnt

        ''# CLASSSETTING・RECIPE・AUTOOPERATION_COLUMNARテーブル削除
        Dim remakeSQLs() As String = {
            "DROP TABLE CLASSSETTING;",
            "DROP TABLE RECIPE;",
            "DROP TABLE AUTOOPERATION_COLUMNAR;"
        }
        ' Dropping these tables discards their rows; CLASSSETTING and AUTOOPERATION_COLUMNAR are
        ' then created again below with a different column layout, and RECIPE is not created again
        ' in this method.
        sqls.AddRange(remakeSQLs)

        Dim createClasssettingSQL As String = ""

        ''# CLASSSETTING（計量分割）テーブルの作成
        ''# IMP_LENGTH・・・計量目標長
        createClasssettingSQL = ""
        ' The column list is built without a trailing comma: PILEID ends with no comma and every
        ' repeated column starts with one.
        createClasssettingSQL = "CREATE TABLE [CLASSSETTING] ("
        createClasssettingSQL &= "[ID] INTEGER PRIMARY KEY AUTOINCREMENT,"
        createClasssettingSQL &= "[PILEID] INTEGER NOT NULL"

        ' Suffixes 0 to 7 give 8 groups of 9 REAL columns, 72 in all, named like IMP_LENGTH0
        ' through ADDITIVEAMOUNT7.
        For iic As Integer = 0 To 7

            createClasssettingSQL &= ", [IMP_LENGTH" & iic & "] REAL "              '' 計量目標長
            createClasssettingSQL &= ", [IMP_TOTAL_LENGTH" & iic & "] REAL "        '' 計量累計長
            createClasssettingSQL &= ", [PEN_SPEED" & iic & "] REAL "
            createClasssettingSQL &= ", [DRA_SPEED" & iic & "] REAL "
            createClasssettingSQL &= ", [PEN_FLOW" & iic & "] REAL "
            createClasssettingSQL &= ", [DRA_FLOW" & iic & "] REAL "
            createClasssettingSQL &= ", [PEN_ROTATION" & iic & "] REAL "
            createClasssettingSQL &= ", [DRA_ROTATION" & iic & "] REAL "
            createClasssettingSQL &= ", [ADDITIVEAMOUNT" & iic & "] REAL "
        Next iic
        createClasssettingSQL &= ");"


        Dim classsetting_addcolums() As String = {
            createClasssettingSQL
        }
        sqls.AddRange(classsetting_addcolums)

        ''# MULTILAYERDATAテーブルを作成
        Dim createMULTILAYERDATASQL As String = ""
        createMULTILAYERDATASQL = ""
        ' The fixed part has ID, PILEID and 11 further flag and result columns; the last fixed
        ' column ends without a comma so the loops below can prefix each column with one.
        createMULTILAYERDATASQL = "CREATE TABLE [MULTILAYERDATA] ("
        createMULTILAYERDATASQL &= "[ID] INTEGER PRIMARY KEY AUTOINCREMENT,"
        createMULTILAYERDATASQL &= "[PILEID] INTEGER NOT NULL,"
        createMULTILAYERDATASQL &= "[FLAG_EMPTY_DEPTH] INTEGER,"
        createMULTILAYERDATASQL &= "[FLAG_WRING] INTEGER,"
        createMULTILAYERDATASQL &= "[BATN_CALCULATION_RESULT] REAL,"
        createMULTILAYERDATASQL &= "[BATN_WING_TIMES] REAL,"
        createMULTILAYERDATASQL &= "[BATN_WING_COUNT] REAL,"
        createMULTILAYERDATASQL &= "[HPP_BATN_CALCULATION_RESULT] REAL,"
        createMULTILAYERDATASQL &= "[HPP_BATN_WINGTIMES] REAL,"
        createMULTILAYERDATASQL &= "[HPP_BATN_WING_COUNT] REAL,"
        createMULTILAYERDATASQL &= "[HPP_AATN_CALCULATION_RESULT] REAL,"
        createMULTILAYERDATASQL &= "[HPP_AATN_WINGTIMES] REAL,"
        createMULTILAYERDATASQL &= "[HPP_AATN_WING_COUNT] REAL "
        For iic As Integer = 0 To 4
            createMULTILAYERDATASQL &= ", [BJ_DEPTH" & iic & "] REAL "
            createMULTILAYERDATASQL &= ", [BJ_SPEED" & iic & "] REAL "
            createMULTILAYERDATASQL &= ", [BJ_TORQUE" & iic & "] REAL "
        Next iic
        ' With the 15 BJ_ columns from the previous loop, this loop adds 150 times 7 = 1050
        ' columns, giving 1078 columns in the table.
        For iic As Integer = 0 To 149
            createMULTILAYERDATASQL &= ", [PROCESS" & iic & "] INTEGER "
            createMULTILAYERDATASQL &= ", [DEPTH" & iic & "] REAL "
            createMULTILAYERDATASQL &= ", [SPEED" & iic & "] REAL "
            createMULTILAYERDATASQL &= ", [FLOW" & iic & "] REAL "
            createMULTILAYERDATASQL &= ", [WING" & iic & "] REAL "
            createMULTILAYERDATASQL &= ", [TORQUE" & iic & "] REAL "
            createMULTILAYERDATASQL &= ", [PRESS" & iic & "] REAL "
        Next iic
        createMULTILAYERDATASQL &= ");"

        Dim multilayerdata() As String = {
            createMULTILAYERDATASQL
        }
        sqls.AddRange(multilayerdata)

        ''# AUTOOPERATION_COLUMNARテーブルを作成
        Dim createAUTOOPERATION_COLUMNARSQL As String = ""
        createAUTOOPERATION_COLUMNARSQL = ""
        ' Six fixed columns, then 30 groups of six per-index columns, so every index 0 to 29 has
        ' PROCESS through WING_CONTROL.
        createAUTOOPERATION_COLUMNARSQL = "CREATE TABLE [AUTOOPERATION_COLUMNAR] ("
        createAUTOOPERATION_COLUMNARSQL &= "[ID] INTEGER PRIMARY KEY AUTOINCREMENT,"
        createAUTOOPERATION_COLUMNARSQL &= "[PILEID] INTEGER NOT NULL,"
        createAUTOOPERATION_COLUMNARSQL &= "[PILE_TOP_DEPTH] REAL,"
        createAUTOOPERATION_COLUMNARSQL &= "[ON_BOTTOM_DEPTH] REAL,"
        createAUTOOPERATION_COLUMNARSQL &= "[TOP_DEPTH_UNDER] REAL,"
        createAUTOOPERATION_COLUMNARSQL &= "[PILE_BOTTOM_DEPTH] REAL "
        For iic As Integer = 0 To 29
            createAUTOOPERATION_COLUMNARSQL &= ", [PROCESS" & iic & "] INTEGER "
            createAUTOOPERATION_COLUMNARSQL &= ", [SLURRY" & iic & "] REAL "
            createAUTOOPERATION_COLUMNARSQL &= ", [FLOW" & iic & "] REAL "
            createAUTOOPERATION_COLUMNARSQL &= ", [SPEED" & iic & "] REAL "
            createAUTOOPERATION_COLUMNARSQL &= ", [STOP_TIME" & iic & "] REAL "
            createAUTOOPERATION_COLUMNARSQL &= ", [WING_CONTROL" & iic & "] INTEGER "
        Next iic
        ' A second pass over the same 30 indexes appends TURN_DIRECTION0 to TURN_DIRECTION29 after
        ' all the grouped columns, giving 216 columns in all.
        For iic As Integer = 0 To 29
            createAUTOOPERATION_COLUMNARSQL &= ", [TURN_DIRECTION" & iic & "] INTEGER "
        Next iic
        createAUTOOPERATION_COLUMNARSQL &= ");"

        Dim aUTOOPERATION_COLUMNARs() As String = {
            createAUTOOPERATION_COLUMNARSQL
        }
        sqls.AddRange(aUTOOPERATION_COLUMNARs)

        ''# MODELテーブルを作成
        Dim createModelSQL As String = ""
        createModelSQL = ""
        ' MODEL is created last and holds only an autoincrement ID and a VARCHAR(100) name.
        createModelSQL = "CREATE TABLE [MODEL] ("
        createModelSQL &= "[ID] INTEGER PRIMARY KEY AUTOINCREMENT,"
        createModelSQL &= "[MODELNAME] VARCHAR(100)"
        createModelSQL &= ");"

        Dim MODELtables() As String = {
            createModelSQL
        }
        sqls.AddRange(MODELtables)

        ' Runs the 352 statements collected above one by one, with the same log-and-continue
        ' handling as the other steps.
        For Each sql As String In sqls
            Try
                dbserver.Open()
                dbserver.Exec(sql)
                add_log("OK", sql)
                If onDoing IsNot Nothing Then
                    onDoing.Invoke(0, 0, sql, cancel)
                End If
            Catch ex As Exception
                add_log("Error", ex.Message)
            Finally
                dbserver.Close()
            End Try
        Next sql
        ' Always True, as in the earlier steps.
        Return True
    End Function

    ''# Ver 1.4.0.0への移行処理
    Private Shared Function v_1_4_0_0(Optional onDoing As OnDoing = Nothing) As Boolean
        Dim dbserver As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
        Dim cancel As Boolean = False

        add_log("v_1_4_0_0", "****************************************************************************")

        Dim sqls As New List(Of String)

        ''# 各テーブルにカラムを追加
        Dim TBL_PILE_addcolums() As String = {
            dbserver.CreateAddColumnSql("PILE", "BOTTOM_TORQUE", VirtualDatabaseServer.DataType.Float, "0")
        }
        ' BOTTOM_TORQUE is added first so the old PILE table has it when its rows are copied into
        ' the rebuilt table, whose column list and INSERT both end with BOTTOM_TORQUE.
        sqls.AddRange(TBL_PILE_addcolums)


        ''# バージョンアップお作法
        Dim newVersion() As String = dbserver.CreateVersionUpSql("1.4.0.0")

        ''# PILE（杭）に対してのテーブル処理
        Dim PILElTempCreateSQLs() As String = {
            "alter table PILE rename to TEMP;",
            "CREATE TABLE [PILE] ([ID] INTEGER PRIMARY KEY AUTOINCREMENT,[FIELDID] INTEGER NOT NULL,[EXETYPE] INTEGER,[STARTDATE] VARCHAR(10),[STARTTIME] VARCHAR(8),[ENDDATE] VARCHAR(10),[ENDTIME] VARCHAR(8),[RIDGE] VARCHAR(20),[PILENO] VARCHAR(20),[REVISION] INTEGER,[DATATYPE] INTEGER,[USEREDITED] INTEGER,[WITH_ELECTRIC_CURRENT] INTEGER DEFAULT '0',[IMPROVEMENT_LANGTH] REAL,[EMPTY_DEPTH] REAL,[PILE_DIAMETER] REAL,[SM_SPECIFIC] REAL,[SM_VALUE] REAL,[W_C] REAL,[WING_CUT_NUMBER] REAL,[WING_NUMBER] REAL,[PILE_CONDITIONS] INTEGER DEFAULT '0',[PILE_CONDITIONS_UNIT] INTEGER DEFAULT '0',[PILE_CONDITIONS_ROUNDING] INTEGER DEFAULT '0',[TARGET_DEPTH] REAL,[SUM_FLOW] REAL,[FLOW] REAL,[LATITUDE] REAL,[LONGITUDE] REAL,[JOINTPILE] INTEGER,[PLCVER] VARCHAR(255),[PCVER] VARCHAR(255),[TORQUE] REAL,[PRESS] REAL,[CLASS_NUMBER] INTEGER DEFAULT '0',[WING_NUMBER_TOP] REAL,[TARGET_FLOW] REAL,[BOTTOM_TORQUE] REAL);INSERT INTO PILE SELECT ID, FIELDID, EXETYPE, STARTDATE, STARTTIME, ENDDATE, ENDTIME, RIDGE, PILENO, REVISION, DATATYPE, USEREDITED, WITH_ELECTRIC_CURRENT, IMPROVEMENT_LANGTH, EMPTY_DEPTH, PILE_DIAMETER, SM_SPECIFIC, SM_VALUE, W_C, WING_CUT_NUMBER, WING_NUMBER, PILE_CONDITIONS, PILE_CONDITIONS_UNIT, PILE_CONDITIONS_ROUNDING, TARGET_DEPTH, SUM_FLOW, FLOW, LATITUDE, LONGITUDE, JOINTPILE, PLCVER, PCVER, TORQUE, PRESS, CLASS_NUMBER, WING_NUMBER_TOP, TARGET_FLOW, BOTTOM_TORQUE FROM TEMP;",
            "DROP TABLE TEMP;"
        }
        ' The rebuild renames PILE to TEMP, recreates PILE with the full column list and refills
        ' it, then drops TEMP; the second string holds both the CREATE and the INSERT.
        sqls.AddRange(PILElTempCreateSQLs)
        sqls.AddRange(newVersion)


        For Each sql As String In sqls
            Try
                dbserver.Open()
                dbserver.Exec(sql)
                add_log("OK", sql)
                If onDoing IsNot Nothing Then
                    onDoing.Invoke(0, 0, sql, cancel)
                End If
            Catch ex As Exception
                add_log("Error", ex.Message)
                ' Array.IndexOf compares the strings by value, so only a failure of one of the
                ' three rebuild statements stops the loop; a failed BOTTOM_TORQUE ALTER is logged
                ' and skipped. The Finally block still closes the connection on this early return.
                If Array.IndexOf(PILElTempCreateSQLs, sql) >= 0 Then Return False
            Finally
                dbserver.Close()
            End Try
        Next sql
        ' Reaching here means every rebuild statement ran without an exception.
        Return True
    End Function


End Class
