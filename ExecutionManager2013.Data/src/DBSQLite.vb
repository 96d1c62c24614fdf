' Implements the IDB database interface over a single SQLite file whose path comes from the user
' settings. Open creates a connection that Exec, Select, Begin, Commit and Rollback all share.
' Exec reuses one lazily created command, while Select builds a new reader command and hands the
' reader to a DBSelectDataSQLite wrapper that works through the Reader and ReaderCommand
' properties. Close tears down the command, any uncommitted transaction and the connection, in
' that order. Callers are expected to run Open, optionally Begin, the statements, Commit, then
' Close.
Imports System.IO
Imports TELVOTOR.LanriVik.Control

Partial Public Class DBSQLite
    Implements IDB

    ''' <summary>
    ''' Connection created by Open and released by Close; Exec, Select and Begin use it and fail
    ''' while it is Nothing.
    ''' </summary>
    Protected _cnn As System.Data.SQLite.SQLiteConnection = Nothing
    ''' <summary>
    ''' Current transaction; while it is Nothing, statements autocommit. Commit and Rollback clear
    ''' it, and Close rolls it back if it is still set.
    ''' </summary>
    Protected _trans As System.Data.SQLite.SQLiteTransaction = Nothing
    ''' <summary>
    ''' Command reused by every Exec; it is rebuilt after Close because Close sets it to Nothing.
    ''' </summary>
    Protected _cmd As System.Data.SQLite.SQLiteCommand = Nothing

    ''' <summary>
    ''' Reader and command of the latest Select, exposed through Reader and ReaderCommand so
    ''' DBSelectDataSQLite can read and then close them; a new Select overwrites both.
    ''' </summary>
    Protected _reader As System.Data.SQLite.SQLiteDataReader = Nothing
    Protected _reader_cmd As System.Data.SQLite.SQLiteCommand = Nothing

#Region "プロパティ"

#End Region

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The transaction is attached only when the command is created, so Begin has to run before the
    ''' first Exec after Open for those statements to join it.
    ''' </summary>
    Protected Function _sqlite_getcmdobj() As System.Data.SQLite.SQLiteCommand
        If (_cmd Is Nothing) Then
            _cmd = New System.Data.SQLite.SQLiteCommand
            _cmd.Connection = _cnn
            If (_trans IsNot Nothing) Then
                _cmd.Transaction = _trans
            End If
        End If
        Return _cmd
    End Function

    Private Function _sqlite_connectionString() As String
        Dim b As New System.Data.SQLite.SQLiteConnectionStringBuilder
        Dim setting = UserSetting.GetObject(True)
        ' Each pair of backslashes in the configured path is doubled again before the path is set
        ' as the data source.
        b.DataSource = Replace(setting.SQLite_Datasource, "\\", "\\\\")

        Return b.ConnectionString
    End Function

    Public Function Backup(filename As String, callback As IDB.BackupCallback) As Boolean Implements IDB.Backup
        'sqliteの場合は何もしない
    End Function

    Public Sub Begin() Implements IDB.Begin
        ' Only one transaction is kept: a pending one is rolled back, discarding its uncommitted
        ' work, before a new one starts.
        If (_trans IsNot Nothing) Then

            '開始してるトランザクションを強制閉じ
            _trans.Rollback()
            _trans = Nothing
        End If
        _trans = _cnn.BeginTransaction()
    End Sub

    Public Sub Close() Implements IDB.Close
        ' Each teardown step has its own Try, so a failure in one still lets the next run and
        ' every field ends up Nothing.
        Try
            If (_cmd IsNot Nothing) Then
                _cmd.Dispose()
            End If
        Catch ex As Exception

        Finally
            _cmd = Nothing
        End Try

        Try
            If (_cnn IsNot Nothing) Then
                ' A transaction still set here was never committed, so its work is discarded.
                If (_trans IsNot Nothing) Then
                    _trans.Rollback()
                End If
            End If
        Catch ex As Exception

        Finally
            _trans = Nothing
        End Try

        Try
            ' If Open was never called, _cnn is Nothing; the resulting exception is swallowed and
            ' the field is cleared anyway.
            _cnn.Close()
            _cnn.Dispose()
        Catch ex As Exception

        Finally
            _cnn = Nothing
        End Try
    End Sub

    Public Property ReaderCommand As Data.Common.DbCommand Implements IDB.ReaderCommand
        Get
            Return _reader_cmd
        End Get
        Set(value As Data.Common.DbCommand)
            _reader_cmd = value
        End Set
    End Property

    Public Sub Commit() Implements IDB.Commit
        If (_trans IsNot Nothing) Then
            _trans.Commit()
            _trans = Nothing
        End If
    End Sub

    ''' <summary>
    ''' VACUUM runs on a connection of its own, outside any transaction, so _cnn may be open or closed.
    ''' </summary>
    Public Sub CompressData() Implements IDB.CompressData
        Using cnn As New System.Data.SQLite.SQLiteConnection(_sqlite_connectionString())
            cnn.Open()
            Using cmd As New System.Data.SQLite.SQLiteCommand("VACUUM", cnn)
                cmd.CommandTimeout = UserSetting.GetObject(True).DB_commandTimeout
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function EscapeStr(str As String) As String Implements IDB.EscapeStr
        ' Doubles single quotes for use inside a SQL string literal, e.g. it's becomes it''s; a
        ' Nothing argument throws.
        Return str.Replace("'", "''")
    End Function

    Public Sub Exec(sql As String) Implements IDB.Exec
        Dim cmd As System.Data.SQLite.SQLiteCommand = _sqlite_getcmdobj()

        Dim setting = UserSetting.GetObject(True)

        cmd.CommandText = sql
        cmd.CommandTimeout = setting.DB_commandTimeout
        Dim ret As Integer = cmd.ExecuteNonQuery()
    End Sub

    Public Function GetDatabaseFileSize() As Long Implements IDB.GetDatabaseFileSize

        Dim setting = UserSetting.GetObject(True)

        ' Reads the size straight from the file on disk, so no connection is needed; a missing
        ' file makes Length throw.
        Dim f As New FileInfo(setting.SQLite_Datasource)
        Return f.Length
    End Function

    Public Function GetServerName() As String Implements IDB.GetServerName
        Dim s As String = "SQLite"

        ' Opens a connection only to read the SQLite library version and closes it again,
        ' replacing whatever connection _cnn held.
        Open()
        s = s + "(" + _cnn.ServerVersion + ")"
        Close()

        Return s
    End Function

    Public Function InitializeInternal() As Boolean Implements IDB.InitializeInternal
        Dim res As Boolean = True

        Dim setting = UserSetting.GetObject(True)

        If (setting.SQLite_CopyFromTemplate = True) Then
            '空のデータベースファイルがテンプレートフォルダに用意されているので
            'それをコピーする

            Dim from As String = System.IO.Path.Combine(System.IO.Path.Combine(AppFolder.ExeDirectory(), "templ\SQLite"), "EM2013DB.db")
            Dim dst As String = setting.SQLite_Datasource

            ' An existing database file is never overwritten; the template is copied only when the
            ' target is missing.
            If (File.Exists(dst) = False) Then
                Try
                    IO.File.Copy(from, dst)

                    'アクセス権を管理者以外にも書き込み可能にしておく
                    Dim fs As System.Security.AccessControl.FileSecurity = IO.File.GetAccessControl(dst)
                    ' Grants the local Users group full control over the copied file.
                    Dim par As New System.Security.AccessControl.FileSystemAccessRule("Users", _
                                            System.Security.AccessControl.FileSystemRights.FullControl, _
                                            System.Security.AccessControl.AccessControlType.Allow)
                    fs.AddAccessRule(par)
                    IO.File.SetAccessControl(dst, fs)
                Catch ex As PlatformNotSupportedException
                    ' Mono にはファイルのアクセス権がない。コピーは済んでいる。
                Catch ex As Exception
                    ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ' Any other failure, including a failed copy, is shown to the user and
                    ' reported as False.
                    res = False
                End Try

            End If
        End If

        Return res
    End Function

    Public Function IsServerOk() As Boolean Implements IDB.IsServerOk
        ' SQLite has no server to check, so this is constant.
        Return True
    End Function

    Public Sub Open(Optional isMaster As Boolean = False) Implements IDB.Open
        ' Each call creates a new connection without closing a previous one, so calls must
        ' alternate with Close.
        _cnn = New System.Data.SQLite.SQLiteConnection(_sqlite_connectionString())

        _cnn.Open()
    End Sub

    Public Property Reader As Data.Common.DbDataReader Implements IDB.Reader
        Get
            Return _reader
        End Get
        Set(value As Data.Common.DbDataReader)
            _reader = value
        End Set
    End Property

    Public Function Restore(filename As String, callback As IDB.BackupCallback) As Boolean Implements IDB.Restore
        'sqliteの場合は何もしない
    End Function

    Public Sub Rollback() Implements IDB.Rollback
        If (_trans IsNot Nothing) Then
            _trans.Rollback()
            _trans = Nothing
        End If
    End Sub

    Public Function [Select](sql As String) As IDBSelectData Implements IDB.Select
        ' A new command per call, kept apart from _cmd; it and its reader stay open until the
        ' returned wrapper's Close disposes them.
        _reader_cmd = New System.Data.SQLite.SQLiteCommand
        _reader_cmd.Connection = _cnn
        If (_trans IsNot Nothing) Then
            _reader_cmd.Transaction = _trans
        End If

        Dim setting = UserSetting.GetObject(True)

        _reader_cmd.CommandText = sql
        _reader_cmd.CommandTimeout = setting.DB_commandTimeout
        _reader = _reader_cmd.ExecuteReader()

        Return New DBSelectDataSQLite(Me)
    End Function

    Public Sub SetupServer() Implements IDB.SetupServer

    End Sub

End Class
