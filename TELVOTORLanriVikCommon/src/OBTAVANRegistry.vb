' Stores and reads single named values in the current user's registry, under a key path built from
' the two strings the object holds. SetValue walks the path one level at a time with write access,
' creating any missing key. It writes the value, then closes the keys from the innermost outward.
' GetValue walks the same path read-only and never creates keys. Division and SoftwareName are
' read at each call, so changing them sends later calls to a different key.
Imports Microsoft.Win32
''' <summary>
''' Keeps per-user values under
''' HKEY_CURRENT_USER\Software\OBTAVAN\&lt;Division&gt;\&lt;SoftwareName&gt;.
''' </summary>
Public Class OBTAVANRegistry
    Private m_division As String = ""
    Public Property Division() As String
        Set(ByVal value As String)
            Me.m_division = value
        End Set
        Get
            Return m_division
        End Get
    End Property

    Private m_softwareName As String = ""
    Public Property SoftwareName() As String
        Set(ByVal value As String)
            m_softwareName = value
        End Set
        Get
            Return m_softwareName
        End Get
    End Property

    ''' <summary>
    ''' Fills both path parts at once; the parameterless constructor leaves them at their field
    ''' initializers, to be set through the properties.
    ''' </summary>
    Public Sub New(ByVal division As String, ByVal softwareName As String)
        Me.m_division = division
        Me.m_softwareName = softwareName
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns True only after the value is written; False means Software could not be opened or
    ''' some key on the path could be neither opened nor created. RegistryKey.SetValue picks the
    ''' registry value kind from the value's runtime type.
    ''' </summary>
    Public Function SetValue(ByVal key As String, _
                             ByVal value As Object) As Boolean
        Dim res As Boolean = False
        Dim baseRegistryKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", True)
        If Not baseRegistryKey Is Nothing Then
            Dim obtavanRegistryKey As RegistryKey = baseRegistryKey.OpenSubKey("OBTAVAN", True)
            If obtavanRegistryKey Is Nothing Then
                obtavanRegistryKey = baseRegistryKey.CreateSubKey("OBTAVAN")
            End If
            If Not obtavanRegistryKey Is Nothing Then
                Dim divisionRegistryKey As RegistryKey = obtavanRegistryKey.OpenSubKey(m_division, True)
                If divisionRegistryKey Is Nothing Then
                    divisionRegistryKey = obtavanRegistryKey.CreateSubKey(m_division)
                End If
                If Not divisionRegistryKey Is Nothing Then
                    Dim softwareRegistryKey As RegistryKey = divisionRegistryKey.OpenSubKey(m_softwareName, True)
                    If softwareRegistryKey Is Nothing Then
                        softwareRegistryKey = divisionRegistryKey.CreateSubKey(m_softwareName)
                    End If
                    If Not softwareRegistryKey Is Nothing Then
                        softwareRegistryKey.SetValue(key, value)
                        res = True
                        softwareRegistryKey.Close()
                    End If
                    ' Each parent is closed only after its child, and a key is closed only when it
                    ' was actually obtained.
                    divisionRegistryKey.Close()
                End If
                obtavanRegistryKey.Close()
            End If
            baseRegistryKey.Close()
        End If
        Return res
    End Function

    ''' <summary>
    ''' Returns Nothing when any level of the path is missing or the value itself is absent, so
    ''' callers cannot tell those cases apart; no key is created on this path.
    ''' </summary>
    Public Function GetValue(ByVal key As String) As Object
        Dim res As Object = Nothing
        Dim baseRegistryKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", False)
        If Not baseRegistryKey Is Nothing Then
            Dim obtavanRegistryKey As RegistryKey = baseRegistryKey.OpenSubKey("OBTAVAN", False)
            If Not obtavanRegistryKey Is Nothing Then
                Dim divisionRegistryKey As RegistryKey = obtavanRegistryKey.OpenSubKey(m_division, False)
                If Not divisionRegistryKey Is Nothing Then
                    Dim softwareRegistryKey As RegistryKey = divisionRegistryKey.OpenSubKey(m_softwareName, False)
                    If Not softwareRegistryKey Is Nothing Then
                        res = softwareRegistryKey.GetValue(key)
                        softwareRegistryKey.Close()
                    End If
                    divisionRegistryKey.Close()
                End If
                obtavanRegistryKey.Close()
            End If
            baseRegistryKey.Close()
        End If
        Return res
    End Function

End Class
