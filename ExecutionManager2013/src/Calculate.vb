''' <summary>
''' 施工データの計算
''' </summary>
Public NotInheritable Class Calculate

    ''' <summary>
    ''' 固化材使用量(kg)を求める。スラリー量(L)を、固化材1kgが作るスラリー量 (1/セメント比重 + 配合比) で割る。
    ''' </summary>
    ''' <param name="スラリー量">スラリー吐出量(L)</param>
    ''' <param name="セメント比重">セメント比重(t/m3)</param>
    ''' <param name="配合比">配合比（水(L)/固化材(kg)）</param>
    Public Shared Function 固化材使用量(ByVal スラリー量 As Decimal, ByVal セメント比重 As Decimal, ByVal 配合比 As Decimal) As Decimal
        If セメント比重 <= 0 Then Return 0
        Dim 一kg当たり As Decimal = 1D / セメント比重 + 配合比
        If 一kg当たり <= 0 Then Return 0
        Return スラリー量 / 一kg当たり
    End Function

    ''' <summary>
    ''' 小数点以下 place 桁より下を切り捨てる（12.345, 2 → 12.34、-1.25, 1 → -1.2）
    ''' </summary>
    Public Shared Function CutDecimalPoint(ByVal value As Decimal, ByVal place As Integer) As Decimal
        Dim m As Decimal = CDec(Math.Pow(10, place))
        Return Decimal.Truncate(value * m) / m
    End Function

End Class
