' Fits the source rectangle's proportions into the destination, centred. When the source is
' relatively wider, the width is kept and the height shrinks: src 400x200 into dst 100x100 gives
' width 100, height 50 and top offset 25. Otherwise the height is kept.
Option Strict On
Option Explicit On

Imports System.Drawing

Public Class Scaler  ' アスペクト比を保ちながら拡大縮小した矩形を返す

    Public Shared Function KeepAspect(ByVal src As Rectangle, ByVal dst As Rectangle) As Rectangle
        Dim h1 As Integer = dst.Height
        Dim w1 As Integer = dst.Width
        Dim asp1 As Single = CType(src.Width * 1.0 / src.Height, Single)
        Dim asp2 As Single = CType(dst.Width * 1.0 / dst.Height, Single)

        If asp1 > asp2 Then
            ' 横幅に合わせる
            w1 = dst.Width
            h1 = CType((w1 / asp1), Integer)
        Else
            ' 縦幅に合わせる
            h1 = dst.Height
            w1 = CType((asp1 * h1), Integer)
        End If

        Return New Rectangle(CType(dst.Left + (dst.Width - w1) / 2.0, Integer), CType(dst.Top + (dst.Height - h1) / 2.0, Integer), w1, h1)
    End Function

End Class
