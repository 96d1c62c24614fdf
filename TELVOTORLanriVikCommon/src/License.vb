Option Explicit On

Imports Microsoft.Win32

''' <summary>
''' ライセンス管理クラス
''' </summary>
''' <remarks></remarks>
Public Class License
    ''' <summary>
    ''' 所有しているソフトウェア名
    ''' </summary>
    ''' <remarks></remarks>
    Private m_progamName As String = ""

    ''' <summary>
    ''' Changing ProgramName after construction changes which subkey IsStored looks for.
    ''' </summary>
    Public Property ProgramName() As String
        Get
            Return m_progamName
        End Get
        Set(ByVal value As String)
            m_progamName = value
        End Set
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pn"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pn As String)
        m_progamName = pn
    End Sub

    ''' <summary>
    ''' 自身のライセンスが登録されているか
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsStored() As Boolean
        Dim result As Boolean = False
        ' All keys are opened read-only. The license counts as stored when
        ' HKEY_CURRENT_USER\Software\OBTAVAN\ProgramName exists, whatever values it holds.
        Dim softwareKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", False)
        If Not softwareKey Is Nothing Then

            ' A missing level makes OpenSubKey return Nothing, so the result stays False instead
            ' of throwing.
            Dim obtavanKey As RegistryKey = softwareKey.OpenSubKey("OBTAVAN", False)
            If Not obtavanKey Is Nothing Then
                Dim prg As RegistryKey = obtavanKey.OpenSubKey(Me.m_progamName, False)
                If Not prg Is Nothing Then
                    result = True
                End If
            End If
        End If

        Return result
    End Function

End Class
