Imports System.Globalization

''' <summary>
''' 日付を入力するテキストボックス。Date は文字列を日付として読み、読めなければ InvalidateDate を返す。
''' 離れたときに読める日付は yyyy/MM/dd に整える。DoShowDatePicker でカレンダーから選べる
''' (ShowDatePicker のときはダブルクリックでも開く)。
''' </summary>
Public Class DateTextBox
    Inherits SuperTextBox

    ''' <summary>
    ''' All four patterns are parsed with the invariant culture, so "/" is a literal separator.
    ''' Single-digit months and days are accepted, and the last pattern takes eight digits with no
    ''' separators.
    ''' </summary>
    Private Shared ReadOnly 書式() As String = {"yyyy/M/d", "yyyy-M-d", "yyyy.M.d", "yyyyMMdd"}
    Private Const 表示書式 As String = "yyyy/MM/dd"

    Public Property InvalidateDate As Date = Date.MinValue
    Public Property ShowDatePicker As Boolean = False

    Public Property [Date] As Date
        Get
            Dim d As Date
            ' The entered text is trimmed first, and text that matches no pattern yields the
            ' InvalidateDate sentinel instead of throwing.
            If Date.TryParseExact(Text.Trim(), 書式, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return InvalidateDate
        End Get
        Set(ByVal value As Date)
            ' Any value at or below the sentinel clears the text, so assigning InvalidateDate
            ' empties the box.
            Text = If(value <= InvalidateDate, "", value.ToString(表示書式, CultureInfo.InvariantCulture))
        End Set
    End Property

    ''' <summary>カレンダーを開き、選ばれた日付を入れる。</summary>
    Public Sub DoShowDatePicker()
        Dim cal As New MonthCalendar() With {.MaxSelectionCount = 1}
        Dim d As Date = Me.Date
        ' The calendar is preselected only when the current text parses to a real date; otherwise
        ' it keeps its own default selection.
        If d > InvalidateDate Then cal.SetDate(d)
        ' The borderless popup sits directly under the text box, in screen coordinates, and is
        ' sized to the calendar.
        Dim pop As New Form() With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual,
                                    .ShowInTaskbar = False, .ClientSize = cal.Size, .Location = PointToScreen(New Point(0, Height))}
        pop.Controls.Add(cal)
        ' The chosen date goes through the Date setter, which writes it in the display format, and
        ' then the popup closes.
        AddHandler cal.DateSelected, Sub(s, e)
                                         Me.Date = e.Start
                                         pop.Close()
                                     End Sub
        ' Clicking anywhere outside the popup deactivates it, which closes it without changing the
        ' text.
        AddHandler pop.Deactivate, Sub(s, e) pop.Close()
        pop.Show(FindForm())
    End Sub

    Protected Overrides Function IsAllowedChar(ByVal c As Char) As Boolean
        ' Backspace and other control characters still pass, so editing keys keep working.
        Return Char.IsControl(c) OrElse (c >= "0"c AndAlso c <= "9"c) OrElse "/-.: ".IndexOf(c) >= 0
    End Function

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        ' A read-only box never opens the picker, so its text cannot be changed this way.
        If ShowDatePicker AndAlso Not [ReadOnly] Then DoShowDatePicker()
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        ' Only parseable text is normalized, so eight digits gain slashes. Unparseable text is
        ' left exactly as typed, and comparing before assigning skips a needless text change.
        Dim d As Date = Me.Date
        If d > InvalidateDate Then
            Dim disp As String = d.ToString(表示書式, CultureInfo.InvariantCulture)
            If disp <> Text Then Text = disp
        End If
        MyBase.OnLeave(e)
    End Sub

End Class
