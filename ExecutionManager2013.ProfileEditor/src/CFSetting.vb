''' <summary>
''' Holds a list of integers read from a comma-separated string, and ToString writes that list back
''' in the same form.
''' </summary>
Public NotInheritable Class CFSetting
    Private m_items As New List(Of Integer)
    Public ReadOnly Property Items() As List(Of Integer)
        Get
            Return m_items
        End Get
    End Property
    Public Sub FromString(ByVal str As String)
        m_items.Clear()
        ' An empty or whitespace-only string leaves the list empty.
        If str.Trim.Length > 0 Then

            Dim strs As String() = str.Split(New Char() {","c})
            For Each s As String In strs
                Dim n As Integer
                ' TryParse sets n to 0 on failure, so "3,x,5" becomes 3, 0, 5.
                Integer.TryParse(s, n)
                m_items.Add(n)
            Next

        End If
    End Sub
    Public Overrides Function ToString() As String
        Dim str As String = ""
        Dim ss As String = ""
        For Each n As Integer In m_items
            If ss <> "" Then ss &= ","
            ss &= n.ToString
        Next
        str &= ss
        Return str
    End Function
    Public Sub New(ByVal str As String)
        FromString(str)
    End Sub
End Class
