Imports System.IO

''' <summary>
''' CFカードを表すクラス
''' </summary>
''' <remarks>
''' カードの LOG フォルダに施工データ(ZL*.csv)、隣の SAMP02 に区間データ、SAMP06 に階層データがある
''' </remarks>
Public NotInheritable Class CFCard

    ''' <summary>施工データのあるフォルダ名</summary>
    Private Const LOG_FOLDER As String = "LOG"

    ''' <summary>
    ''' Holds one folder path. Scan refills FileList with that folder's files whose names match the
    ''' configured pattern, sorted case-insensitively. FileList returns that same list, so a later
    ''' Scan clears what callers already hold. FindLogFolder works on its own, without a path.
    ''' </summary>
    Private m_path As String = ""
    Private m_fileList As New List(Of String)

    ''' <summary>
    ''' インスタンス生成
    ''' </summary>
    ''' <param name="path">施工データのあるフォルダ</param>
    Public Sub New(ByVal path As String)
        m_path = path
    End Sub

    ''' <summary>
    ''' Scan で集めた施工データファイル（フルパス、名前順）
    ''' </summary>
    Public ReadOnly Property FileList() As List(Of String)
        Get
            Return m_fileList
        End Get
    End Property

    ''' <summary>
    ''' フォルダから設定のファイルパターン(CFファイルパターン)に合うファイルを集める
    ''' </summary>
    ''' <remarks>カードのファイル名は大文字小文字を区別しない</remarks>
    Public Sub Scan()
        m_fileList.Clear()
        ' A missing folder leaves the list empty rather than throwing.
        If Not Directory.Exists(m_path) Then Exit Sub
        Dim pattern As String = UserSetting.GetObject(True).CFファイルパターン.ToUpper()
        For Each f As String In Directory.GetFiles(m_path)
            ' Both sides are uppercased before Like, so pattern "ZL*.CSV" matches "zl001.csv".
            If Path.GetFileName(f).ToUpper() Like pattern Then
                m_fileList.Add(f)
            End If
        Next
        m_fileList.Sort(StringComparer.OrdinalIgnoreCase)
    End Sub

    ''' <summary>
    ''' 準備のできたリムーバブルドライブから LOG フォルダを探す
    ''' </summary>
    ''' <returns>見つかったフォルダ、なければ Nothing</returns>
    Public Shared Function FindLogFolder() As String
        ' The first ready removable drive with a LOG folder wins.
        For Each di As DriveInfo In DriveInfo.GetDrives()
            ' Errors on one drive are swallowed so the remaining drives are still checked.
            Try
                If di.DriveType = DriveType.Removable AndAlso di.IsReady Then
                    Dim flr As String = Path.Combine(di.RootDirectory.FullName, LOG_FOLDER)
                    If Directory.Exists(flr) Then
                        Return flr
                    End If
                End If
            Catch ex As Exception
            End Try
        Next
        Return Nothing
    End Function

End Class
