''' <summary>
''' メッセージ取得（ResMessage と同じく Message.resx のメッセージを返す）
''' </summary>
Public NotInheritable Class GlobalizeBase

    ''' <summary>
    ''' Created on the first GetObject call. The private constructor makes this the only instance.
    ''' </summary>
    Private Shared m_instance As GlobalizeBase = Nothing

    Public Shared Function GetObject() As GlobalizeBase
        If m_instance Is Nothing Then
            m_instance = New GlobalizeBase()
        End If
        Return m_instance
    End Function

    Public Function GetMessage(ByVal key As String) As String
        ' Forwards to ResMessage, so both classes return the same text for any key.
        Return ResMessage.GetObject().GetMessage(key)
    End Function

    Private Sub New()
    End Sub
End Class
