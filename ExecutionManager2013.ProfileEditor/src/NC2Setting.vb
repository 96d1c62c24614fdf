''' <summary>
''' Holds index/length pairs parsed from text such as "1,4|5,2", where "|" separates fields and ","
''' separates index from length. ToString rebuilds the same format, and TotalLength sums the
''' lengths.
''' </summary>
Public NotInheritable Class NC2Setting

    Public Class Field
        Public Index As Integer
        Public Length As Integer
    End Class

    Private m_items As New List(Of Field)
    Public ReadOnly Property Items() As List(Of Field)
        Get
            Return m_items
        End Get
    End Property
    Public ReadOnly Property TotalLength() As Integer
        Get
            ' For example, "1,4|5,2" gives 4 + 2 = 6, and an empty list gives 0.
            Dim retval As Integer = 0
            For Each f As Field In m_items
                retval += f.Length
            Next
            Return retval
        End Get
    End Property

    Public Sub FromString(ByVal str As String)
        m_items.Clear()
        If str.Trim.Length > 0 Then

            Dim fields As String() = str.Split(New Char() {"|"c})
            For Each sp As String In fields
                Dim f As New Field
                ' Each segment must have the form index,length, because both s(0) and s(1) are
                ' read.
                Dim s As String() = sp.Split(New Char() {","c})
                ' Parts that are not numbers become 0 through TryParse.
                Integer.TryParse(s(0), f.Index)
                Integer.TryParse(s(1), f.Length)
                m_items.Add(f)
            Next

        End If
    End Sub
    Public Overrides Function ToString() As String
        Dim str As String = ""
        For Each f As Field In m_items
            Dim s As String = f.Index.ToString & "," & f.Length.ToString
            ' "|" is added only between fields, so the output has no leading or trailing
            ' separator.
            If str <> "" Then str &= "|"
            str &= s
        Next
        Return str
    End Function
    Public Sub New(ByVal str As String)
        FromString(str)
    End Sub
End Class
