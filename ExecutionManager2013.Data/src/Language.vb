' Reads Language.xml from the executable's folder once into a shared instance, and answers key
' lookups from the dictionary the XmlFile base fills.
Imports TELVOTOR.LanriVik.Common

''' <summary>
''' Laguage.xmlファイルアクセス
''' </summary>
''' <remarks></remarks>
Public Class Language
    Inherits XmlFile

    Private Const FILENAME As String = "Language.xml"
    Private Const TOP_NODE As String = "Language"

    Private Shared m_instance As Language = Nothing

    ''' <summary>
    ''' Created and loaded on the first call only; later calls reuse it without rereading the file.
    ''' </summary>
    Public Shared Function GetObject() As Language
        If m_instance Is Nothing Then
            m_instance = New Language()
            m_instance.Load(m_instance.GetDefaultFilePath())
        End If
        Return m_instance
    End Function

    ''' <summary>
    ''' 言語ファイルに記載されたキーと値を返す
    ''' </summary>
    ''' <param name="key">キー</param>
    ''' <returns>キーに一致した値。値が存在しない場合はnullを返す</returns>
    ''' <remarks></remarks>
    Public Function GetValue(ByVal key As String) As String
        Dim ret As String
        ' Nothing is returned both when the dictionary is absent and when the key is missing.
        ' ResMessage relies on this to keep its resource text.
        If m_dictionary IsNot Nothing Then
            If m_dictionary.ContainsKey(key) Then
                ret = m_dictionary(key)
            Else
                ret = Nothing
            End If
        Else
            ret = Nothing
        End If
        Return ret
    End Function

    Private Sub New()
        MyBase.New("Language", Language.FILENAME, AppFolder.ExeDirectory())
    End Sub
End Class
