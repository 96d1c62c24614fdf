''' <summary>
''' Checks a path string against the 260-character MAX_PATH limit; a path of exactly 260 characters
''' does not count as over the limit.
''' </summary>
Public Class WindowsFilePath

    'http://www.atmarkit.co.jp/bbs/phpBB/viewtopic.php?topic=30152&forum=7

    Public Const MAX_PATH As Integer = 260

    Public Shared Function IsLimitOver(ByVal path As String)
        If path.Length > MAX_PATH Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
