Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Partial Public Interface IDB

    Property Reader As DbDataReader
    Property ReaderCommand As System.Data.Common.DbCommand

    ''' <summary>
    ''' Backup and Restore both take this callback to hand text messages back to the caller, and
    ''' each reports its own outcome as a Boolean.
    ''' </summary>
    Delegate Sub BackupCallback(msg As String)

    ''' <summary>
    ''' Open takes an optional isMaster flag that defaults to False, so plain calls open without it.
    ''' </summary>
    Sub Open(Optional isMaster As Boolean = False)
    Sub Close()

    ''' <summary>
    ''' Begin, Commit and Rollback bracket a transaction around Exec calls.
    ''' </summary>
    Sub Begin()
    Sub Commit()
    Sub Rollback()

    ''' <summary>
    ''' Select hands rows back through IDBSelectData, while Exec returns nothing, so any statement
    ''' whose results are needed goes through Select.
    ''' </summary>
    Function [Select](sql As String) As IDBSelectData
    Sub Exec(sql As String)

    Function IsServerOk() As Boolean
    Sub SetupServer()
    Function GetServerName() As String

    Sub CompressData()
    Function InitializeInternal() As Boolean

    Function Backup(filename As String, callback As BackupCallback) As Boolean
    Function Restore(filename As String, callback As BackupCallback) As Boolean

    Function EscapeStr(str As String) As String
    Function GetDatabaseFileSize() As Long
End Interface

''' <summary>
''' SQLite is the only server type defined.
''' </summary>
Public Enum ServerTypeT
    SQLite
End Enum

Public Interface IDBSelectData

    ReadOnly Property HasRows As Boolean
    Function GetOrdinal(key As String) As Integer
    ''' <summary>
    ''' Read returns a Boolean on each call, and the getters below address columns by ordinal, which
    ''' GetOrdinal supplies from a column name.
    ''' </summary>
    Function Read() As Boolean
    Sub Close()

    ''' <summary>
    ''' Each typed getter takes, besides the ordinal, a fallback argument of its own result type.
    ''' </summary>
    Function GetInt32(ord As Integer, nullValue As Integer) As Integer
    Function GetInt64(ord As Integer, nullValue As Long) As Long
    Function GetFloat(ord As Integer, nullValue As Single) As Single
    Function GetDouble(ord As Integer, nullValue As Double) As Double
    Function GetString(ord As Integer, nullValue As String) As String
    Function GetFieldType(ord As Integer) As System.Type
    Function GetAsDecimal(ord As Integer, nullValue As Decimal) As Decimal
End Interface
