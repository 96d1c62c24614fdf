''' <summary>
''' A forward-only character cursor over a string, used by the HTML parsing code. Eof, IsSpace and
''' GetCurChar look at the character at the current index, while Proceed and SkipSpace advance it.
''' At or past the end, GetCurChar returns the NUL character and IsSpace returns False.
''' </summary>
Public Class Scanner

    Private m_source As String = ""
    Public Property Source() As String
        Get
            Return m_source
        End Get
        Set(ByVal value As String)
            ' The index is not reset, so scanning continues at the old position in the new text.
            m_source = value
        End Set
    End Property

    Private m_index As Integer = 0

    Public Sub New(ByVal source As String)
        Me.m_source = source
    End Sub

    Public Sub Proceed()
        m_index += 1
    End Sub

    Public Function IsSpace() As Boolean
        If m_index >= Me.m_source.Length Then
            Return False
        Else
            Return Char.IsWhiteSpace(m_source(m_index))
        End If
    End Function

    Public Function Eof() As Boolean
        Return IIf(m_index < m_source.Length, False, True)
    End Function

    Public Function GetCurChar(ByVal peek As Integer) As Char
        If m_index + peek < m_source.Length Then
            Return m_source(m_index + peek)
        Else
            Return Char.ConvertFromUtf32(0)
        End If
    End Function

    Public Function GetCurChar() As Char
        Return Me.GetCurChar(0)
    End Function

    Public Function GetCurCharAndProceed() As Char
        Dim ch As Char = Me.GetCurChar(0)
        Proceed()
        Return ch
    End Function

    Public Sub SkipSpace()
        Do While Eof() = False AndAlso IsSpace() = True
            Proceed()
        Loop
    End Sub


End Class
