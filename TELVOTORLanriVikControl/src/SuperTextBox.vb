''' <summary>
''' 入力制限、フォーカス中の色、編集中の色付け、確定キー、Leave2 イベントを持つテキストボックス。
''' </summary>
Public Class SuperTextBox
    Inherits TextBox

    ''' <summary>離れたときに、入ったときから文字列が変わったかを知らせる。</summary>
    Public Event Leave2(ByVal sender As Object, ByVal e As Leave2EventArgs)

    ''' <summary>
    ''' OnLeave builds these arguments. Only the change flag and the texts at entry and at leave are
    ''' kept; the EventArgs passed to the constructor is dropped.
    ''' </summary>
    Public Class Leave2EventArgs
        Inherits EventArgs

        Private ReadOnly m_isChange As Boolean
        Private ReadOnly m_変更前 As String
        Private ReadOnly m_変更後 As String

        Public Sub New(ByVal e As EventArgs, ByVal isChange As Boolean, ByVal 変更前 As String, ByVal 変更後 As String)
            m_isChange = isChange
            m_変更前 = 変更前
            m_変更後 = 変更後
        End Sub

        Public ReadOnly Property isChange As Boolean
            Get
                Return m_isChange
            End Get
        End Property

        Public ReadOnly Property 変更前 As String
            Get
                Return m_変更前
            End Get
        End Property

        Public ReadOnly Property 変更後 As String
            Get
                Return m_変更後
            End Get
        End Property
    End Class

    Public Property InputLimit As SuperTextBoxInputLimit = SuperTextBoxInputLimit.None
    Public Property FocusedColoring As Boolean = True
    Public Property FocusedBackColor As Color = SystemColors.Info
    Public Property FocusedForeColor As Color = SystemColors.InfoText
    ''' <summary>編集中、入ったときから変わっていれば ChangedColor、戻れば DefaultColor を背景にする。</summary>
    Public Property ColoringOnEdit As Boolean = False
    Public Property ColoringOnEditChangedColor As Color = Color.Cyan
    Public Property ColoringOnEditDefaultColor As Color = SystemColors.Window
    ''' <summary>押すと入力を確定して次のコントロールへ移るキー</summary>
    Public Property CommitKeys As Keys() = New Keys() {Keys.Enter}
    Public Property SelectAllAtMouseClick As Boolean = False

    ' 以下は設計時の指定を保持するだけ (呼出し側は既定の動きしか使わない)
    Public Property ColumnsLimitLineColor As Color = Color.Blue
    Public Property ColumnsLimitLineCount As Integer = 48
    Public Property ColumnsLimitLineVisible As Boolean = False
    Public Property DoNotChangeColorAtDisable As Boolean = False
    Public Property _Encoding As System.Text.Encoding

    ''' <summary>
    ''' Text as it was at the last OnEnter; applyColors and the Leave2 change flag both compare
    ''' against it.
    ''' </summary>
    Private m_enterText As String = ""
    Private m_inFocus As Boolean = False
    ''' <summary>
    ''' Set on entry and cleared by any key down or the first mouse-up. So with
    ''' SelectAllAtMouseClick, only the click that brings the focus selects all.
    ''' </summary>
    Private m_selectAllPending As Boolean = False
    ''' <summary>
    ''' Colours in force before entry. OnLeave puts them back because applyColors overwrites
    ''' BackColor and ForeColor while the box is focused.
    ''' </summary>
    Private m_normalBackColor As Color
    Private m_normalForeColor As Color

    ''' <summary>入力された文字 c を受け付けるか。派生クラスが自分の規則で置き換える。</summary>
    Protected Overridable Function IsAllowedChar(ByVal c As Char) As Boolean
        Return InputLimitRule.IsAllowed(InputLimit, c)
    End Function

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' Setting Handled keeps the base TextBox from inserting the character. Control characters
        ' such as backspace (char 8) go through the same check.
        If Not IsAllowedChar(e.KeyChar) Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        m_selectAllPending = False
        MyBase.OnKeyDown(e)
        ' The base handlers run first, so a KeyDown handler that sets Handled keeps a commit key
        ' from moving on. Shift reverses the direction: Shift+Enter goes to the previous tab stop,
        ' and the search wraps past either end.
        If Not e.Handled AndAlso CommitKeys IsNot Nothing AndAlso Array.IndexOf(CommitKeys, e.KeyCode) >= 0 Then
            ' This also suppresses the KeyPress for the key, so the commit key inserts no
            ' character.
            e.SuppressKeyPress = True
            If Parent IsNot Nothing Then Parent.SelectNextControl(Me, Not e.Shift, True, True, True)
        End If
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        ' Taken before applyColors, which compares Text with it, so the box always enters showing
        ' the unchanged colour.
        m_enterText = Text
        m_inFocus = True
        m_selectAllPending = True
        m_normalBackColor = BackColor
        m_normalForeColor = ForeColor
        applyColors()
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        m_inFocus = False
        BackColor = m_normalBackColor
        ForeColor = m_normalForeColor
        MyBase.OnLeave(e)
        ' Raised after the base Leave handlers. Example: text "12" on entry, edited to "13" and
        ' back to "12", gives isChange False with 変更前 and 変更後 both "12".
        RaiseEvent Leave2(Me, New Leave2EventArgs(e, Text <> m_enterText, m_enterText, Text))
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        ' Colours change only while focused; a Text set in code while the box is unfocused keeps
        ' the normal colours.
        If m_inFocus AndAlso ColoringOnEdit Then applyColors()
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If SelectAllAtMouseClick AndAlso m_selectAllPending Then SelectAll()
        m_selectAllPending = False
    End Sub

    ''' <summary>
    ''' FocusedColoring sets the base colours and takes precedence over ColoringOnEditDefaultColor;
    ''' the changed colour is then laid on top. With both on, edited text shows
    ''' ColoringOnEditChangedColor with FocusedForeColor, and text edited back shows
    ''' FocusedBackColor, not ColoringOnEditDefaultColor.
    ''' </summary>
    Private Sub applyColors()
        If FocusedColoring Then
            BackColor = FocusedBackColor
            ForeColor = FocusedForeColor
        ElseIf ColoringOnEdit Then
            BackColor = ColoringOnEditDefaultColor
        End If
        If ColoringOnEdit AndAlso Text <> m_enterText Then BackColor = ColoringOnEditChangedColor
    End Sub

End Class
