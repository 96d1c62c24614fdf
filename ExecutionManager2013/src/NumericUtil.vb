''' <summary>
''' 数値の端数処理
''' </summary>
Public NotInheritable Class NumericUtil

    ''' <summary>
    ''' 小数点以下 place 桁に端数処理する
    ''' </summary>
    ''' <param name="value">値</param>
    ''' <param name="mode">端数処理 0:切り捨て 1:四捨五入 2:切り上げ</param>
    ''' <param name="place">小数点以下の桁数</param>
    Public Shared Function roundDecimalNof(ByVal value As Decimal, ByVal mode As Integer, ByVal place As Integer) As Decimal
        Dim m As Decimal = CDec(Math.Pow(10, place))
        Select Case mode
            Case 0
                Return Decimal.Truncate(value * m) / m
            Case 2
                Return If(value < 0, Decimal.Floor(value * m), Decimal.Ceiling(value * m)) / m
            Case Else
                Return Decimal.Round(value, place, MidpointRounding.AwayFromZero)
        End Select
    End Function

End Class
