Imports System.IO
Imports System.Security
Imports System.Security.Permissions
Imports System.Windows.Forms


Public NotInheritable Class Clickonce
    ''' <summary>
    ''' Collects every name.APPREF-MS file under each profile's スタート メニュー\プログラム folder. Profiles
    ''' without those folders contribute nothing, and wildcard characters in name widen the search
    ''' pattern.
    ''' </summary>
    Public Shared Function GetInstalledClickOnceApplicationReferenceFiles(ByVal name As String) As FileInfo()

        Dim results As New List(Of FileInfo)

        For Each userProfileDir As DirectoryInfo In GetLogonUserProfileDirectories() '今ログオンしているユーザー
            For Each appDataDir As DirectoryInfo In userProfileDir.GetDirectories("スタート メニュー")
                For Each startMenuDir As DirectoryInfo In appDataDir.GetDirectories("プログラム")
                    ' SearchOption.AllDirectories also finds shortcuts in subfolders of the
                    ' program menu.
                    For Each appRef As FileInfo In startMenuDir.GetFiles(name & ".APPREF-MS", SearchOption.AllDirectories)
                        results.Add(appRef)
                    Next
                Next
            Next
        Next

        Return results.ToArray
    End Function


    ''' <summary>
    ''' 今ログオン中のユーザーのプロファイルディレクトリを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' 例として
    ''' "C:\Users\{userName}"
    ''' が取得される
    ''' </remarks>
    Public Shared Function GetLogonUserProfileDirectories() As DirectoryInfo()
        Dim results As New List(Of DirectoryInfo)

        '自分自身のAppDataPathを取得する
        Dim logonUserAppPaths As New List(Of String)
        ' Each of these paths is climbed toward its root below. Whichever ancestor sits directly
        ' under the profiles directory is taken as a profile folder.
        logonUserAppPaths.Add(Application.CommonAppDataPath)
        logonUserAppPaths.Add(Application.UserAppDataPath)

        'ログオン中のユーザー一覧を取得
        Dim usersDir As String
        Using profileListKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine _
                    .OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList")
            ' usersDir is the folder that directly contains the user profile folders.
            usersDir = profileListKey.GetValue("ProfilesDirectory").ToString
        End Using


        For Each logonUserAppPath As String In logonUserAppPaths
            Dim d As DirectoryInfo = New DirectoryInfo(logonUserAppPath)
            Do While d IsNot Nothing
                ' FullName is compared with exact, case-sensitive string equality, so a difference
                ' in case or a trailing separator means no match.
                If d.Parent IsNot Nothing AndAlso d.Parent.FullName.Equals(usersDir) Then
                    results.Add(d)
                End If
                ' Every ancestor is visited, so each path adds at most one profile. The two paths
                ' can add the same profile twice.
                d = d.Parent
            Loop
        Next

        Return results.ToArray
    End Function

    Public Shared Function OpenClickOnceApplication(ByVal processName As String, _
                                                    ByVal systemUrl As String) As Boolean

        Try
            ' If a process with this name is running, its first instance is brought to the
            ' foreground instead of navigating.
            Dim processes() As Process = Process.GetProcessesByName(processName)
            If 0 < processes.Length Then
                AppActivate(processes(0).Id)
            Else
                Dim targetPage As String = systemUrl
                ' Otherwise the URL is navigated in a new WebBrowser control that is neither shown
                ' nor kept. True is returned as soon as navigation starts.
                Dim wb As WebBrowser = New WebBrowser()
                wb.Navigate(targetPage)

            End If
            Return True
        Catch ex As Exception
            ' Any failure, such as AppActivate throwing, is reported only as False.
            Return False
        End Try
    End Function

End Class
