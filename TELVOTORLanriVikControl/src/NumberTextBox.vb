Imports System.Globalization

''' <summary>
''' 数値を入力するテキストボックス。Value は文字列を読み、MinValue～MaxValue に収め、
''' 小数を許さなければ整数に、FixPlaceValid なら FixPlace 桁に四捨五入する。
''' 表示はフォーカスを離れたときに整え、Comma で桁区切り、YenMark で円記号を付ける。
''' </summary>
Public Class NumberTextBox
    Inherits SuperTextBox

    Public Property AllowDecimal As Boolean = True
    Public Property Comma As Boolean = False
    Public Property YenMark As Boolean = False
    Public Property FixPlace As Short = 2
    Public Property FixPlaceValid As Boolean = False
    ''' <summary>
    ''' With the full Decimal range as defaults, nothing is clamped until limits are set.
    ''' </summary>
    Public Property MaxValue As Decimal = Decimal.MaxValue
    Public Property MinValue As Decimal = Decimal.MinValue
    ''' <summary>編集中の文字揃え</summary>
    Public Property EditTextAlign As HorizontalAlignment = HorizontalAlignment.Left
    ' 設計時の指定を保持するだけ (呼出し側は固定なししか使わない)
    Public Property FixOddOrEven As NumberTextBoxOddOrEven = NumberTextBoxOddOrEven.None
    Public Property FixOddOrEvenValid As Boolean = False

    ''' <summary>
    ''' The display alignment is saved on enter and restored on leave.
    ''' </summary>
    Private m_displayAlign As HorizontalAlignment

    Public Property Value As Decimal
        Get
            ' Every read parses, rounds and clamps again. Unparseable text gives 0 before
            ' clamping, so with MinValue 1 an empty box reads 1.
            Return 丸め(解析(Text))
        End Get
        Set(ByVal value As Decimal)
            Text = 表示文字列(丸め(value))
        End Set
    End Property

    Private Shared Function 解析(ByVal s As String) As Decimal
        ' Removing the separators and both yen signs lets formatted display text parse back into
        ' the same number.
        Dim t As String = s.Replace(",", "").Replace("¥", "").Replace("￥", "").Trim()
        Dim v As Decimal
        If Decimal.TryParse(t, NumberStyles.Number, CultureInfo.InvariantCulture, v) Then Return v
        Return 0D
    End Function

    Private Function 丸め(ByVal v As Decimal) As Decimal
        If Not AllowDecimal Then
            ' AwayFromZero rounds 2.5 to 3 instead of banker's rounding to 2.
            v = Math.Round(v, 0, MidpointRounding.AwayFromZero)
        ElseIf FixPlaceValid Then
            v = Math.Round(v, CInt(FixPlace), MidpointRounding.AwayFromZero)
        End If
        ' Clamping happens after rounding, so a rounded value can never fall outside the limits.
        If v < MinValue Then v = MinValue
        If v > MaxValue Then v = MaxValue
        Return v
    End Function

    Private Function 表示文字列(ByVal v As Decimal) As String
        ' With Comma, FixPlaceValid and FixPlace 2, the value 1234.5 becomes "1,234.50". Without
        ' FixPlaceValid the optional "#" digits drop trailing zeros, so it shows "1,234.5".
        Dim fmt As String = If(Comma, "#,0", "0")
        If AllowDecimal Then
            fmt &= If(FixPlaceValid, "." & New String("0"c, FixPlace), ".############################")
            ' FixPlace 0 would leave a bare "." in the format, and this removes it.
            If FixPlace = 0 AndAlso FixPlaceValid Then fmt = fmt.TrimEnd("."c)
        End If
        Return If(YenMark, "¥", "") & v.ToString(fmt, CultureInfo.InvariantCulture)
    End Function

    Protected Overrides Function IsAllowedChar(ByVal c As Char) As Boolean
        If Char.IsControl(c) OrElse (c >= "0"c AndAlso c <= "9"c) Then Return True
        If c = "."c Then Return AllowDecimal
        ' A minus sign is accepted only when negative values are allowed.
        If c = "-"c Then Return MinValue < 0
        Return False
    End Function

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        m_displayAlign = TextAlign
        ' The edit alignment is swapped in while the box has focus.
        TextAlign = EditTextAlign
        ' 編集中は桁区切りと円記号を外す
        Dim edit As String = Text.Replace(",", "").Replace("¥", "")
        If edit <> Text Then Text = edit
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        ' Empty text stays empty instead of showing 0. Other text is reformatted through Value, so
        ' an out-of-range entry visibly snaps to the limit.
        If Text.Trim().Length > 0 Then
            Dim disp As String = 表示文字列(Value)
            If disp <> Text Then Text = disp
        End If
        TextAlign = m_displayAlign
        MyBase.OnLeave(e)
    End Sub

End Class
