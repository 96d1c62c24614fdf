Imports System.Drawing.Drawing2D

''' <summary>
''' 線種を指定してペンを作る。線種は設定に整数で保存される。
''' </summary>
Public NotInheritable Class SuperPen

    ''' <summary>
    ''' Two names share each of the values 0 and 3 (実線 and Plane, DashDotDot and 二点鎖線), so either
    ''' name read back from a saved integer gives the same line.
    ''' </summary>
    Public Enum Pattern
        実線 = 0
        Plane = 0
        Dash = 1
        DashDot = 2
        DashDotDot = 3
        二点鎖線 = 3
        Dot = 4
    End Enum

    Private Sub New()
    End Sub

    Public Shared Function Create(ByVal width As Single, ByVal color As Color, ByVal style As Pattern) As Pen
        Dim p As New Pen(color, width)
        Select Case style
            Case Pattern.Dash : p.DashStyle = DashStyle.Dash
            Case Pattern.DashDot : p.DashStyle = DashStyle.DashDot
            Case Pattern.DashDotDot : p.DashStyle = DashStyle.DashDotDot
            Case Pattern.Dot : p.DashStyle = DashStyle.Dot
            ' Pattern 0 (実線/Plane) and any stored integer outside 1 to 4 land here and draw a
            ' solid line.
            Case Else : p.DashStyle = DashStyle.Solid
        End Select
        Return p
    End Function

End Class
