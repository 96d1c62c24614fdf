Imports TELVOTOR.LanriVik.Common
Imports Microsoft.Win32

Public Class License
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Builds the seed as a fixed prefix followed by the string WinProductId.GetString returns.
    ''' </summary>
    Public Function CreateSeed() As String
        Dim a As String
        a = WinProductId.GetString()
        Return "sampleseed" & a
    End Function

    ''' <summary>
    ''' The serial is the MD5 hex digest of the seed, upper-cased.
    ''' </summary>
    Public Function GenSerial(ByVal seed As String) As String
        Return MD5.ToHexString(seed).ToUpper
    End Function

    Public Function Check() As Boolean
        Return True
    End Function


    ''' <summary>
    ''' Opens HKCU\Software for writing, creates the two nested subkeys if missing, and stores the
    ''' DES-encrypted seed under the value License; returns False only when Software cannot be
    ''' opened.
    ''' </summary>
    Public Function StoreLicense() As Boolean
        Dim oSOFT As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", True)
        If oSOFT Is Nothing = False Then
            Dim oCMPN As RegistryKey = oSOFT.OpenSubKey("OBTAVAN", True)
            If oCMPN Is Nothing Then
                oCMPN = oSOFT.CreateSubKey("OBTAVAN")
            End If
            Dim oAPPL As RegistryKey = oCMPN.OpenSubKey("YBMEM2007", True)
            If oAPPL Is Nothing Then
                oAPPL = oCMPN.CreateSubKey("YBMEM2007")
            End If
            Dim s As String = DES.EncryptString(Me.CreateSeed, "PLACEHOLDER_DES_KEY")
            oAPPL.SetValue("License", s)
            Return True
        Else : Return False
        End If
    End Function
End Class
