Option Explicit On
Option Strict On

''' -------------------------------------------------------------
''' <summary>
''' 通貨演算関数
''' </summary>
''' -------------------------------------------------------------
Public Class Money

    Public Shared Function Round(ByVal v As Decimal) As Decimal
        ' Rounds halves away from zero: 2.5 gives 3 and -2.5 gives -3, where the default banker's
        ' rounding would give 2 and -2.
        Return Math.Round(v, MidpointRounding.AwayFromZero)
    End Function

    Public Shared Function Floor(ByVal v As Decimal) As Decimal
        ' Truncates toward zero: -2.7 gives -2, not -3 as Math.Floor would.
        If v > 0 Then
            Return Math.Floor(v)
        Else
            Return -Math.Floor(Math.Abs(v))
        End If
    End Function
End Class
