' Turns a Font into a "name,size,style,unit" string and back, so fonts can be kept as plain text
' settings; XmlFile uses this pair for its Font fields.
Imports TELVOTOR.LanriVik.Control

Public Class FontSerializer

    Public Shared Function FontToString(ByVal font As Font) As String
        ' Style is written as its integer value and unit as its enum name, so a 9 pt bold Arial
        ' becomes "Arial,9,1,Point".
        Return String.Format("{0},{1},{2},{3}", font.Name, font.Size, CInt(font.Style), font.Unit)
    End Function

    Public Shared Function StringToFont(ByVal serial As String) As Font
        Dim font As Font = Nothing
        Dim style As FontStyle = Nothing
        ' Expects at least four comma-separated parts in the order FontToString writes them.
        Dim data() As String = serial.Split(",")
        Dim [unit] As GraphicsUnit = CType([Enum].Parse(GetType(GraphicsUnit), _
                            data(3)), GraphicsUnit)
        Dim emSize As Single = Single.Parse(data(1))
        ' A negative style number falls back to Regular instead of being cast to FontStyle.
        If Integer.Parse(data(2)) < 0 Then
            style = FontStyle.Regular
        Else
            style = CType(Integer.Parse(data(2)), FontStyle)
        End If
        ' Parse errors for unit, size or style happen before this Try and reach the caller, but a
        ' failure in the Font constructor only shows a message, and the method then returns
        ' Nothing.
        Try
            font = New Font(data(0), emSize, style, [unit])
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message)
        End Try
        Return font
    End Function

End Class
