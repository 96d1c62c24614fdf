''' <summary>
''' Reads the Windows product ID from the local machine registry and returns it as text, or an empty
''' string when the path to it cannot be opened.
''' </summary>
Public NotInheritable Class WinProductId

    ''' <summary>
    ''' Reads ProductId under HKLM\Software\Microsoft\Windows NT\CurrentVersion, opened read-only.
    ''' Returns an empty string when any key on that path is missing.
    ''' </summary>
    Public Shared Function GetString() As String
        Dim id As String = ""
        ' Each key is opened read-only one level at a time, and every deeper step is skipped as
        ' soon as its parent comes back Nothing.
        Dim keySoftware As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", False)
        If keySoftware IsNot Nothing Then
            Dim keyMicrosoft As Microsoft.Win32.RegistryKey = keySoftware.OpenSubKey("Microsoft", False)
            If keyMicrosoft IsNot Nothing Then
                Dim keyWindowsNT As Microsoft.Win32.RegistryKey = keyMicrosoft.OpenSubKey("Windows NT", False)
                If keyWindowsNT IsNot Nothing Then
                    Dim keyCurrentVersion As Microsoft.Win32.RegistryKey = keyWindowsNT.OpenSubKey("CurrentVersion", False)
                    If keyCurrentVersion IsNot Nothing Then
                        ' When the ProductId value itself is absent, CStr turns the Nothing from
                        ' GetValue into Nothing rather than an empty string.
                        id = CStr(keyCurrentVersion.GetValue("ProductId"))
                    End If
                End If
            End If
        End If
        Return id
    End Function

End Class
