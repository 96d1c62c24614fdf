' Provides one cached User per process that holds the current network user name. The first
' GetObject call runs the private constructor, which asks Win32.WNetGetUser for the name and
' throws Win32Exception on any nonzero result; later calls return the same instance.
Imports System.Text

Public NotInheritable Class User

#Region "Members"
    Private m_userID As String
#End Region

#Region "Properties"
    ReadOnly Property ID() As String
        Get
            Return m_userID
        End Get
    End Property
#End Region

    Private Shared m_instance As User

#Region "CTOR"
    Private Sub New()
        Dim sb As New StringBuilder(256)

        Dim result As Integer = CInt(Win32.WNetGetUser(Nothing, sb, sb.Capacity))
        If result <> 0 Then
            Throw New System.ComponentModel.Win32Exception(result)
        End If

        ' Names shorter than five characters are left-padded with zeros: "123" becomes "00123".
        m_userID = sb.ToString().PadLeft(5, Char.Parse("0"))
    End Sub
#End Region

#Region "Static Member"
    Public Shared Function GetObject() As User
        If m_instance Is Nothing Then
            m_instance = New User()
        End If
        Return m_instance
    End Function
#End Region

End Class
