''' <summary>
''' 値をパラメータ（@名前）で渡す SQL 文
''' </summary>
Public NotInheritable Class ParamSQL
    ''' <summary>
    ''' Holds SQL text together with named parameter values, and carries both through to the
    ''' database. VirtualDatabaseServer.Exec and Select log only the text when SQLErrorLogWrite is
    ''' on, then pass text and values to the IDB member. DBSQLite.Exec attaches each value to the
    ''' command from _sqlite_getcmdobj and runs the one-argument Exec. Select builds a fresh command
    ''' and leaves it and its reader in _reader_cmd and _reader.
    ''' </summary>
    Public ReadOnly Text As String
    Public ReadOnly Values As New Dictionary(Of String, Object)

    Public Sub New(text As String)
        Me.Text = text
    End Sub

    ''' <summary>
    ''' パラメータを追加して自身を返す
    ''' </summary>
    Public Function Add(name As String, value As Object) As ParamSQL
        ' Dictionary.Add throws on a duplicate name; returning Me allows chaining, as in New
        ' ParamSQL(text).Add("@a", 1).Add("@b", 2).
        Values.Add(name, value)
        Return Me
    End Function
End Class

Partial Public Interface IDB
    Sub Exec(sql As String, values As Dictionary(Of String, Object))
    Function [Select](sql As String, values As Dictionary(Of String, Object)) As IDBSelectData
End Interface

Partial Public Class DBSQLite
    Public Sub Exec(sql As String, values As Dictionary(Of String, Object)) Implements IDB.Exec
        Dim cmd As System.Data.SQLite.SQLiteCommand = _sqlite_getcmdobj()
        For Each kvp In values
            cmd.Parameters.AddWithValue(kvp.Key, kvp.Value)
        Next
        Try
            Exec(sql)
        Finally
            ' Clearing in Finally stops these values carrying over to the next statement on that
            ' command, even when Exec throws.
            cmd.Parameters.Clear()
        End Try
    End Sub

    Public Function [Select](sql As String, values As Dictionary(Of String, Object)) As IDBSelectData Implements IDB.Select
        _reader_cmd = New System.Data.SQLite.SQLiteCommand
        _reader_cmd.Connection = _cnn
        If (_trans IsNot Nothing) Then
            _reader_cmd.Transaction = _trans
        End If
        For Each kvp In values
            _reader_cmd.Parameters.AddWithValue(kvp.Key, kvp.Value)
        Next
        _reader_cmd.CommandText = sql
        _reader_cmd.CommandTimeout = UserSetting.GetObject(True).DB_commandTimeout
        ' The reader and its command are kept in fields and not disposed here.
        _reader = _reader_cmd.ExecuteReader()

        Return New DBSelectDataSQLite(Me)
    End Function
End Class

Partial Public NotInheritable Class VirtualDatabaseServer
    Public Sub Exec(sql As ParamSQL)
        If UserSetting.GetObject(True).SQLErrorLogWrite Then
            _logFile.Add(sql.Text)
        End If
        _db.Exec(sql.Text, sql.Values)
    End Sub

    Public Function [Select](sql As ParamSQL) As IDBSelectData
        If UserSetting.GetObject(True).SQLErrorLogWrite Then
            _logFile.Add(sql.Text)
        End If
        Return _db.Select(sql.Text, sql.Values)
    End Function
End Class
