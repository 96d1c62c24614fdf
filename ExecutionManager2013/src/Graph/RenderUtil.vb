' Shared drawing and number-formatting helpers for the graphs: renderPile paints a shaded vertical
' bar into a rectangle, and the rep* functions turn Decimal values into text with a fixed number
' of decimals. The section and class formatters read the user's graph settings and pass the value
' to the one-, two- or zero-decimal floor formatters. Changing those helpers therefore changes
' both kinds of graph label.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace Graph
    Public NotInheritable Class RenderUtil
        Public Sub New()
        End Sub
        ''' <summary>
        ''' 杭をレンダリングする
        ''' </summary>
        Public Shared Sub renderPile(ByVal g As Graphics, ByVal rect As Rectangle)
            ' Rectangles smaller than 10 pixels in either direction are skipped entirely, so
            ' nothing is drawn.
            If rect.Width >= 10 AndAlso rect.Height >= 10 Then
                ' Split at 60% of the width: a 50-pixel rectangle gets a 30-pixel dark-to-light
                ' part and a 20-pixel light-to-dark part, which puts the brightest band right of
                ' centre. CInt rounds, so a width of 12 gives 12 × 0.6 = 7.2 and then 7.
                Dim w_width As Integer = CInt(rect.Width * 0.6)
                Dim w_dgx As Integer = rect.X
                Dim w_dgy As Integer = rect.Y
                Dim w_rect As Rectangle = New Rectangle(w_dgx, _
                                                        w_dgy, _
                                                        w_width, _
                                                        rect.Height)   ' 塗りつぶし領域(暗い方)
                Dim w_rect2 As Rectangle = New Rectangle(w_dgx + w_width, _
                                                         w_dgy, _
                                                         rect.Width - w_width, _
                                                         rect.Height)  ' 塗りつぶし領域(明るい方)
                ' Each gradient brush is sized to its own rectangle, so its colour run spans
                ' exactly that part.
                Dim w_br As Brush = New LinearGradientBrush(w_rect, _
                                                            Color.DarkGray, _
                                                            Color.Gray, _
                                                            LinearGradientMode.Horizontal)
                Dim w_br2 As Brush = New LinearGradientBrush(w_rect2, _
                                                             Color.Gray, _
                                                             Color.DarkGray, _
                                                             LinearGradientMode.Horizontal)
                g.FillRectangle(w_br, w_rect)
                g.FillRectangle(w_br2, w_rect2)
                ' Brushes are disposed once both fills are done; Pens.Gray is a shared system pen
                ' and is not disposed here.
                w_br.Dispose()
                w_br2.Dispose()
                ' Draws the seam at the boundary between the two parts, at x + w_width.
                g.DrawLine(Pens.Gray, w_rect.Right, w_rect.Top, w_rect.Right, w_rect.Bottom)
            End If
        End Sub
        ''' <summary>
        ''' [0.#]形式で表示
        ''' </summary>
        Public Shared Function repDecimal(ByVal d As Decimal) As String
            ' Gives at least one integer digit and at most one rounded decimal, with no trailing
            ' point: 3.14 gives "3.1" and 2 gives "2".
            Return d.ToString("#########0.#")
        End Function
        ''' <summary>
        ''' 小数第3位まで表示
        ''' </summary>
        Public Shared Function repFix4Decimal(ByVal d As Decimal, ByVal i As Integer) As String
            ' Scales by 1000 so the mode acts on the third decimal. For 1.23456 the value becomes
            ' 1234.56: floor (i = 0) gives "1.234", ceiling (i = 1) gives "1.235", and i = 2 uses
            ' Math.Round's default to-even rule. Any other i skips this step and leaves rounding
            ' to the F3 format.
            Dim w_d As Decimal = d * 1000
            Select Case i
                Case 0 : w_d = Math.Floor(w_d)
                Case 1 : w_d = Math.Ceiling(w_d)
                Case 2 : w_d = Math.Round(w_d)
            End Select
            w_d = w_d / 1000
            Return w_d.ToString("F3")
        End Function
        Public Shared Function repFix3Decimal(ByVal d As Decimal, ByVal i As Integer) As String
            ' Same steps and result as repFix4Decimal: i selects floor, ceiling or round at the
            ' third decimal.
            Dim w_d As Decimal = d * 1000
            Select Case i
                Case 0 : w_d = Math.Floor(w_d)
                Case 1 : w_d = Math.Ceiling(w_d)
                Case 2 : w_d = Math.Round(w_d)
            End Select
            w_d = w_d / 1000
            Return w_d.ToString("F3")
        End Function
        ''' <summary>
        ''' 小数第２位まで表示
        ''' </summary>
        Public Shared Function repFix2Decimal(ByVal d As Decimal) As String
            ' Always truncates downward at the second decimal. So 1.239 gives "1.23", and -1.231
            ' gives "-1.24" because Floor moves toward negative infinity.
            Dim w_d As Decimal = d * 100
            w_d = Math.Floor(w_d)
            w_d = w_d / 100
            Return w_d.ToString("F2")
        End Function
        ''' <summary>
        ''' 小数第１位まで表示
        ''' </summary>
        Public Shared Function repFix1Decimal(ByVal d As Decimal) As String
            ' Floors at the first decimal, e.g. 7.96 gives "7.9".
            Dim w_d As Decimal = d * 10
            w_d = Math.Floor(w_d)
            w_d = w_d / 10
            Return w_d.ToString("F1")
        End Function
        ''' <summary>
        ''' 小数第０位まで表示
        ''' </summary>
        Public Shared Function repFix0Decimal(ByVal d As Decimal) As String
            ' Floors to a whole number, so 9.99 gives "9".
            Dim w_d As Decimal = Math.Floor(d)
            Return w_d.ToString("F0")
        End Function
        ''' <summary>
        ''' 区間データの流量羽切を表示
        ''' </summary>
        Public Shared Function repFixSectionDecimal(ByVal d As Decimal) As String
            ' A digit count of 1 or 2 picks the matching formatter. Any other count, or display
            ' turned off, falls back to the whole-number floor.
            Dim w_us As UserSetting = UserSetting.GetObject(True)
            Dim w_str As String = ""
            If w_us.グラフ_区間_流量羽切小数点表示 = True Then
                ' 小数点表示
                Select Case w_us.グラフ_区間_流量羽切小数点桁数
                    Case 1 : w_str = repFix1Decimal(d)
                    Case 2 : w_str = repFix2Decimal(d)
                    Case Else : w_str = repFix0Decimal(d)
                End Select
            Else
                ' 小数点非表示
                w_str = repFix0Decimal(d)
            End If
            Return w_str
        End Function
        ''' <summary>
        ''' 階層データの流量羽切を表示
        ''' </summary>
        Public Shared Function repFixClassDecimal(ByVal d As Decimal) As String
            ' Same selection as repFixSectionDecimal, but it uses the class (階層) settings instead
            ' of the section ones.
            Dim w_us As UserSetting = UserSetting.GetObject(True)
            Dim w_str As String = ""
            If w_us.グラフ_階層_流量羽切小数点表示 = True Then
                ' 小数点表示
                Select Case w_us.グラフ_階層_流量羽切小数点桁数
                    Case 1 : w_str = repFix1Decimal(d)
                    Case 2 : w_str = repFix2Decimal(d)
                    Case Else : w_str = repFix0Decimal(d)
                End Select
            Else
                ' 小数点非表示
                w_str = repFix0Decimal(d)
            End If
            Return w_str
        End Function
    End Class
End Namespace
