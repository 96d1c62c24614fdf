' Holds the database settings read from an XML file and turns the stored SQLite path into a full
' path. GetObject creates one shared instance on first use. After the base class loads,
' loadFromPair keeps the path as written in SQLite_DatasourceOrg and replaces SQLite_Datasource
' with its token-expanded, rooted form, which GetDatabasePath returns.
Option Strict On
Option Explicit On
Imports TELVOTOR.LanriVik.Common

Partial Public NotInheritable Class DBSetting
    Inherits XmlFile
#Region "プロパティ FILENAME・TOP_NODE"
    Private Const FILENAME As String = "DBSetting.xml"

    Private Const TOP_NODE As String = "DBSetting"
#End Region
    ''' <summary>
    ''' SQLite: SQLite3
    ''' SQLServer : SQLServer to come
    ''' </summary>
    ''' <remarks></remarks>
    Public ServerType As String

    ''' <summary>
    ''' 初期値 : フルパス (整形)
    ''' XMLによるInitialize後はプログラム実行中 (デフォルト時) 変わらない
    ''' </summary>
    ''' <remarks></remarks>
    Public SQLite_Datasource As String = "|FBAllUsersDir|\EM2013DB.db"

    ''' <summary>
    ''' 初期値 : 未規定
    ''' </summary>
    ''' <remarks></remarks>
    Public SQLite_DatasourceOrg As String = ""


    ''' <summary>
    ''' SQLite3 
    ''' 新規データベース .. コピーするテンプレートデータベースの存在をチェックする必要
    ''' </summary>
    ''' <remarks></remarks>
    Public SQLite_CopyFromTemplate As Boolean = True
#Region "アクセスを容易にするための静的メソッド GetObject()"

    Private Shared m_instance As DBSetting = Nothing

    ''' <summary>
    ''' Only the first call decides whether the file is loaded. Later calls return the same instance
    ''' and ignore withLoading, so a first call with False leaves the defaults in place for the rest
    ''' of the run.
    ''' </summary>
    Public Shared Function GetObject(Optional withLoading As Boolean = True) As DBSetting
        If m_instance Is Nothing Then

            m_instance = New DBSetting

            If withLoading Then
                m_instance.Load(m_instance.GetDefaultFilePath)
            End If
        End If
        Return m_instance
    End Function

#End Region
#Region "ディレクトリトークンの設定"
    ''' <summary>
    ''' XMLで定義する場合はディレクトリのトーンはどんな場合ににも存在する
    ''' </summary>
    ''' <remarks></remarks>
    Private Const DIR_TOKEN_DOCUMENTS As String = "Documents"
    Private Const DIR_TOKEN_FBALLUSERS As String = "FBAllUsersDir"

    Public InDocuemtns As Boolean = False
    ''' <summary>
    ''' Expands the two tokens written as |name|. For example, '|FBAllUsersDir|\EM2013DB.db' becomes
    ''' the all-users folder joined with \EM2013DB.db. InDocuemtns turns True once a Documents token
    ''' is replaced, and nothing here sets it back.
    ''' </summary>
    Public Function replaceDirToken(src As String) As String

        Dim buf As String = src.Replace("|" & DIR_TOKEN_DOCUMENTS & "|", AppFolder.GetUserPath)
        If buf <> src Then
            InDocuemtns = True
        End If

        'Program Dataフォルダの定義
        Return buf.Replace("|" & DIR_TOKEN_FBALLUSERS & "|", AppFolder.GetFBAllUsersDir)
    End Function
#End Region
#Region "Property"

    ''' <summary>
    ''' Returns SQLite whatever the ServerType field holds, so GetDatabasePath returns
    ''' SQLite_Datasource.
    ''' </summary>
    Public Function GetServerType() As ServerTypeT
        Return ServerTypeT.SQLite
    End Function

    ''' <summary>
    ''' フルパスを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDatabasePath() As String
        Dim ret As String = ""
        Dim servertype As ServerTypeT = GetServerType()
        If servertype = ServerTypeT.SQLite Then
            ret = SQLite_Datasource
        End If
        Return ret
    End Function
    ''' <summary>
    '''Applicationからのパスを整形する
    ''' 1. 文字列が絶対パスなら何もしない
    ''' 2. 相対パスならapplicationからの相対パスとみなしてフルパスに変換
    ''' </summary>
    ''' <param name="path"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function toRootPath(path As String) As String
        Dim buf As String = path
        ' For example, 'data\x.db' becomes the executable folder joined with data\x.db, while an
        ' already rooted path is returned unchanged.
        If System.IO.Path.IsPathRooted(buf) = False Then
            buf = System.IO.Path.Combine(AppFolder.ExeDirectory, buf)
        End If
        Return buf
    End Function

    Protected Overrides Sub loadFromPair(dic As System.Collections.Generic.Dictionary(Of String, String))
        MyBase.loadFromPair(dic)
        '上書き
        SQLite_DatasourceOrg = SQLite_Datasource
        ' This runs after the base call, so it works on the value that call leaves.
        ' SQLite_DatasourceOrg keeps the unexpanded text as written.
        SQLite_Datasource = Me.toRootPath(Me.replaceDirToken(SQLite_DatasourceOrg))

    End Sub

    Public Sub New()
        MyBase.New(TOP_NODE, FILENAME, AppFolder.ExeDirectory)

    End Sub
#End Region
End Class
