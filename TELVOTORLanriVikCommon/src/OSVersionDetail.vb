' Turns Environment.OSVersion into a short Windows name, choosing first by platform and then, for
' NT, by major and minor version. The service pack text is appended when there is one. Versions
' not listed, including NT majors other than 4, 5 and 6, leave the name empty.
Option Explicit On
Option Strict On

Public Class OSVersionDetail

    ''' <summary>
    ''' OSのバージョンを文字列で返す
    ''' （例）OS Verの文字列表現に合わせる
    ''' </summary>
    ''' <returns>OSのバージョン</returns>
    Public Shared Function GetString() As String

        Dim sOS As String = ""
        Dim myOS As OperatingSystem

        myOS = Environment.OSVersion

        Select Case myOS.Platform
            Case PlatformID.Win32S
                ' Windows 3.1のWin32対応モジュール（3.1上のWin32アプリケーションで使用）
                sOS = "Win32s"
            Case PlatformID.Win32Windows
                ' Windows95/98/Me
                sOS = "Windows 9x"
            ' For NT the major version selects the family and the minor the release; a major of 5
            ' or 6 with an unlisted minor, such as 6.4, produces no name.
            Case PlatformID.Win32NT
                ' WindowsNT系
                Select Case myOS.Version.Major
                    Case 4
                        ' WindowsNT 4.0
                        sOS = "Windows NT"
                    Case 5
                        ' Windows2000以降
                        Select Case myOS.Version.Minor
                            Case 0 ' Windows2000
                                sOS = "Windows 2000"
                            Case 1 ' WindowsXP
                                sOS = "Windows XP"
                            Case 2 ' Windows Server 2003
                                sOS = "Windows Server 2003"
                        End Select
                    Case 6
                        ' Windows Vista/Windows7/Windows 8/Windows 8.1
                        Select Case myOS.Version.Minor
                            Case 0 ' Windows Vista
                                sOS = "Windows Vista/Server2008"
                            Case 1 ' Windows 7
                                sOS = "Windows 7"
                            Case 2 ' Windows 8
                                sOS = "Windows 8"
                            Case 3 ' Windows 8.1
                                sOS = "Windows 8.1"
                        End Select
                End Select
            Case PlatformID.WinCE
                ' WindowsCE.NET／Windows Mobile
                sOS = "Windows CE"
            Case PlatformID.Unix
                ' Unix
                sOS = "Unix"
        End Select

        '' サービスパックが存在すれば、追記(' XP' + ' SP2' みたいな)
        If sOS.Trim.Length > 0 AndAlso myOS.ServicePack.Trim.Length > 0 Then
            ' The service pack is added only after a recognised name, so NT 5.1 with pack text
            ' "Service Pack 3" becomes "Windows XP Service Pack 3", while an unknown version stays
            ' empty.
            sOS += " " + myOS.ServicePack
        End If

        Return sOS
    End Function

End Class
