Imports System.Drawing.Drawing2D
Imports System.Reflection
Imports TELVOTOR.LanriVik.Control
Imports Xunit

''' <summary>
''' Each test builds a control without a form and drives it by invoking its protected OnEnter,
''' OnLeave and OnKeyPress handlers, so focus and typing run through the control's own code.
''' </summary>
Public Class ControlTests

    ' フォーカスの出入りとキー入力を、コントロール自身の処理で起こす
    Private Shared Sub 呼ぶ(ByVal c As Object, ByVal name As String, ByVal e As Object)
        ' Instance plus NonPublic also finds protected handlers inherited from the base control.
        ' The array passes e as the handler's one parameter, and an unknown name leaves GetMethod
        ' returning Nothing, so the call fails with a null reference.
        c.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    Private Shared Function 打てる(ByVal c As Object, ByVal ch As Char) As Boolean
        ' A new KeyPressEventArgs starts with Handled False, so the key counts as accepted only if
        ' the control's handler leaves it that way.
        Dim e As New KeyPressEventArgs(ch)
        呼ぶ(c, "OnKeyPress", e)
        Return Not e.Handled
    End Function

    <Theory>
    <InlineData(SuperTextBoxInputLimit.None, "aあ1-", "")>
    <InlineData(SuperTextBoxInputLimit.半角英数, "aZ09/-", "あ１")>
    <InlineData(SuperTextBoxInputLimit.全角, "あ１Ａ", "a1")>
    <InlineData(SuperTextBoxInputLimit.数値, "09-.", "a/あ")>
    <InlineData(SuperTextBoxInputLimit.数字のみ, "0189", "-.a")>
    Public Sub InputLimitは名前の文字だけ通す(ByVal limit As SuperTextBoxInputLimit, ByVal ok As String, ByVal ng As String)
        Dim t As New SuperTextBox() With {.InputLimit = limit}
        ' Backspace, ChrW(8), is appended to every accepted set, so each limit must still allow
        ' deleting. The None row has no rejected characters, so only acceptance is checked for it.
        For Each ch As Char In ok & ChrW(8)
            Assert.True(打てる(t, ch), ch)
        Next
        For Each ch As Char In ng
            Assert.False(打てる(t, ch), ch)
        Next
    End Sub

    <Theory>
    <InlineData("1,234.5", -100, 10000, True, False, 2, 1234.5)>
    <InlineData("150", 0, 100, True, False, 2, 100)>
    <InlineData("-5", 0, 100, True, False, 2, 0)>
    <InlineData("1.235", 0, 100, True, True, 2, 1.24)>
    <InlineData("2.5", 0, 100, False, False, 2, 3)>
    <InlineData("x", -10, 10, True, False, 2, 0)>
    Public Sub NumberTextBoxは読んで範囲に収め丸める(ByVal text As String, ByVal min As Integer, ByVal max As Integer,
                                                     ByVal allowDecimal As Boolean, ByVal fixValid As Boolean, ByVal place As Short, ByVal expected As Double)
        ' Text is set last in the initializer, so the range, decimal and rounding settings already
        ' hold their row values. The rows trace as 150 clamped to 100, -5 raised to 0, 1.235
        ' rounded to 1.24 at two places, 2.5 becoming 3 with decimals off, and unreadable x giving
        ' 0.
        Dim t As New NumberTextBox() With {.MinValue = min, .MaxValue = max, .AllowDecimal = allowDecimal, .FixPlaceValid = fixValid, .FixPlace = place, .Text = text}
        ' Attribute arguments cannot be Decimal, so the expected Double is converted before it is
        ' compared with Value.
        Assert.Equal(CDec(expected), t.Value)
    End Sub

    <Fact>
    Public Sub NumberTextBoxは離れると桁区切りと円記号で表示する()
        Dim t As New NumberTextBox() With {.Comma = True, .YenMark = True, .FixPlaceValid = True, .FixPlace = 2, .MinValue = 0}
        t.Value = 1234567.5D
        ' While unfocused, the value gets the yen mark, thousands separators and exactly two
        ' places, so 1234567.5 gains a trailing zero.
        Assert.Equal("¥1,234,567.50", t.Text)
        呼ぶ(t, "OnEnter", EventArgs.Empty)
        ' Entering removes the mark and the separators for editing but keeps the two fixed places.
        Assert.Equal("1234567.50", t.Text)
        t.Text = "89.125"
        呼ぶ(t, "OnLeave", EventArgs.Empty)
        ' Leaving reads the typed text, rounds 89.125 to 89.13 and adds the mark again.
        Assert.Equal("¥89.13", t.Text)
        ' MinValue 0 refuses the minus key, while the dot is allowed until AllowDecimal is turned
        ' off.
        Assert.False(打てる(t, "-"c))
        Assert.True(打てる(t, "."c))
        t.AllowDecimal = False
        Assert.False(打てる(t, "."c))
        t.Comma = False : t.YenMark = False : t.AllowDecimal = True : t.FixPlaceValid = False
        t.Value = 1234.5D
        Assert.Equal("1234.5", t.Text)
    End Sub

    <Theory>
    <InlineData("2013/4/1", True, "2013/04/01")>
    <InlineData("20130401", True, "2013/04/01")>
    <InlineData("2013/13/01", False, "2013/13/01")>
    Public Sub DateTextBoxは日付を読み整える(ByVal text As String, ByVal good As Boolean, ByVal shown As String)
        ' InvalidateDate is what Date reports for text that cannot be read, so the month-13 row
        ' expects it instead of a parsed date.
        Dim t As New DateTextBox() With {.InvalidateDate = New Date(1780, 1, 1), .Text = text}
        Assert.Equal(If(good, New Date(2013, 4, 1), t.InvalidateDate), t.Date)
        呼ぶ(t, "OnLeave", EventArgs.Empty)
        ' On leave, readable input, whether slashed or eight compact digits, is rewritten
        ' zero-padded with slashes, while unreadable input stays as typed.
        Assert.Equal(shown, t.Text)
        Assert.False(打てる(t, "a"c))
        ' A Date of zero ticks clears the text instead of showing a date.
        t.Date = New Date(0)
        Assert.Equal("", t.Text)
    End Sub

    <Fact>
    Public Sub Leave2は入ってから文字列が変わったかを知らせる()
        Dim t As New SuperTextBox() With {.Text = "A"}
        Dim got As New List(Of Boolean)
        ' isChange compares against the text held at OnEnter, so setting A before the first enter
        ' is no change. The first enter and leave report False, and the second pair, with B set in
        ' between, reports True.
        AddHandler t.Leave2, Sub(s, e) got.Add(e.isChange)
        呼ぶ(t, "OnEnter", EventArgs.Empty)
        呼ぶ(t, "OnLeave", EventArgs.Empty)
        呼ぶ(t, "OnEnter", EventArgs.Empty)
        t.Text = "B"
        呼ぶ(t, "OnLeave", EventArgs.Empty)
        Assert.Equal({False, True}, got.ToArray())
    End Sub

    <Theory>
    <InlineData(SuperPen.Pattern.実線, DashStyle.Solid)>
    <InlineData(SuperPen.Pattern.Dash, DashStyle.Dash)>
    <InlineData(SuperPen.Pattern.DashDot, DashStyle.DashDot)>
    <InlineData(SuperPen.Pattern.二点鎖線, DashStyle.DashDotDot)>
    <InlineData(SuperPen.Pattern.Dot, DashStyle.Dot)>
    Public Sub SuperPenは線種の破線のペンを作る(ByVal p As SuperPen.Pattern, ByVal style As DashStyle)
        Using pen As Pen = SuperPen.Create(2, Color.Red, p)
            Assert.Equal(style, pen.DashStyle)
            Assert.Equal(2.0!, pen.Width)
            ' Colors are compared by ARGB because Color equality also compares the name, which a
            ' known color such as Red carries and the pen's color may not.
            Assert.Equal(Color.Red.ToArgb(), pen.Color.ToArgb())
        End Using
    End Sub

End Class
