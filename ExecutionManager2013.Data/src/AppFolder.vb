Imports System.IO

''' <summary>
''' プログラムが使うフォルダ
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class AppFolder

    ''' <summary>
    ''' Shared by both per-user and all-users paths, so both folders carry the same last segment.
    ''' </summary>
    Private Const FOLDER_NAME As String = "ExecutionManager2013"

    ''' <summary>
    ''' 実行ファイルがあるフォルダ（テンプレートDB、DBSetting.xml、GraphScaleMax.xml の置き場所）。
    ''' このライブラリはどのプログラムでも実行ファイルと同じフォルダに置かれる。
    ''' </summary>
    Public Shared Function ExeDirectory() As String
        ' Uses the location of the assembly holding AppFolder, so the result follows where this
        ' library's file is loaded from, not the current directory.
        Return Path.GetDirectoryName(GetType(AppFolder).Assembly.Location)
    End Function

    ''' <summary>
    ''' ユーザーごとのフォルダ（UserSetting.xml とログ）。無ければ作る。
    ''' </summary>
    Public Shared Function GetUserPath() As String
        ' Calls createFolder on each access, so every call may touch the file system.
        Return createFolder(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), FOLDER_NAME))
    End Function

    ''' <summary>
    ''' 全ユーザー共通のデータフォルダ（既定のデータベース）。無ければ作る。
    ''' Mono では CommonApplicationData が /usr/share で書き込めないため、ユーザーのデータフォルダを使う。
    ''' </summary>
    Public Shared Function GetFBAllUsersDir() As String
        Dim folder As Environment.SpecialFolder = Environment.SpecialFolder.CommonApplicationData
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            folder = Environment.SpecialFolder.LocalApplicationData
        End If
        Return createFolder(Path.Combine(Environment.GetFolderPath(folder), FOLDER_NAME))
    End Function

    Private Shared Function createFolder(dir As String) As String
        ' Does nothing when the folder already exists, creates any missing parent folders, and
        ' lets failures such as denied access throw to the caller.
        Directory.CreateDirectory(dir)
        Return dir
    End Function
End Class
