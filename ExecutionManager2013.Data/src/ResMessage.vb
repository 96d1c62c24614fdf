' Looks up message texts by key, first from the Message resources of this assembly for the current
' UI culture. Language.xml overrides them when that file is loaded and holds the same key. One
' shared instance holds both sources.
Imports System.Resources
Imports System.Threading

''' <summary>
''' Resouce.resxを読み込み、Message.resxに記載されたメッセージを取得する
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class ResMessage
    Private m_resourceManager As ResourceManager = Nothing
    Private m_language As Language = Nothing

    Private Shared m_instance As ResMessage = Nothing

    ''' <summary>
    ''' Messageリソースマネージャオブジェクト
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ResourceManager As ResourceManager
        Get
            Return m_resourceManager
        End Get
    End Property

    ''' <summary>
    ''' シングルトンオブジェクト
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetObject() As ResMessage
        If m_instance Is Nothing Then
            m_instance = New ResMessage()
        End If
        Return m_instance
    End Function

    ''' <summary>
    ''' Message.resxに記載された文字列を取得する
    ''' </summary>
    ''' <param name="key">文字列を取得するキー</param>
    ''' <returns>文字列</returns>
    ''' <remarks>キーに一致する文字列が存在しない場合は string.empty が返る</remarks>
    Public Function GetMessage(ByVal key As String) As String
        Dim s As String = ""
        ' For example, a key found in the resources but not in Language.xml returns the resource
        ' text. A key found in neither returns an empty string, never Nothing.
        s = m_resourceManager.GetString(key, Thread.CurrentThread.CurrentUICulture)
        If s Is Nothing Then s = ""
        If m_language.Loaded Then
            Dim s2 As String = m_language.GetValue(key)
            If s2 IsNot Nothing Then
                s = s2
            End If
        End If
        Return s
    End Function

    Private Sub New()
        ' The resource base name must match the embedded Message resources of this assembly.
        m_resourceManager = New ResourceManager("ExecutionManager2013.Message", Me.GetType.Assembly)
        m_language = Language.GetObject()
    End Sub
End Class
