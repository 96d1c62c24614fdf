' Provides a log file named sql.log in the user folder, configured through the LogFile base
' constructor.
Imports System.IO
Imports TELVOTOR.LanriVik.Common

''' <summary>
''' SQL日常実行時ログ
''' </summary>
''' <remarks></remarks>
Public Class SQLLog
    Inherits LogFile

    Public Sub New()
        MyBase.New(Path.Combine(AppFolder.GetUserPath(), "sql.log"), True, True)
    End Sub
End Class
