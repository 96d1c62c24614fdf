''' <summary>
''' 入力制限とフォーカス中の色を持つコンボボックス。
''' </summary>
Public Class SuperComboBox
    Inherits ComboBox

    Public Property InputLimit As SuperTextBoxInputLimit = SuperTextBoxInputLimit.None
    Public Property FocusedColoring As Boolean = True
    Public Property FocusedBackColor As Color = SystemColors.Info
    Public Property FocusedForeColor As Color = SystemColors.InfoText
    Public Property SelectAllAtMouseClick As Boolean = False
    ' 設計時の指定を保持するだけ
    Public Property CancelKeypressEnabled As Boolean = False

    Private m_normalBackColor As Color
    Private m_normalForeColor As Color
    Private m_selectAllPending As Boolean = False

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' Marking the key handled before the base call suppresses any character the limit rejects.
        If Not InputLimitRule.IsAllowed(InputLimit, e.KeyChar) Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        ' The current colors are saved on every enter, so leaving always restores them, even when
        ' FocusedColoring is off.
        m_normalBackColor = BackColor
        m_normalForeColor = ForeColor
        ' The flag makes only the first mouse-up after focus select all, so later clicks can still
        ' place the caret.
        m_selectAllPending = True
        If FocusedColoring Then
            BackColor = FocusedBackColor
            ForeColor = FocusedForeColor
        End If
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        BackColor = m_normalBackColor
        ForeColor = m_normalForeColor
        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        ' DropDownList has no editable text, so select-all is skipped for it.
        If SelectAllAtMouseClick AndAlso m_selectAllPending AndAlso DropDownStyle <> ComboBoxStyle.DropDownList Then SelectAll()
        m_selectAllPending = False
    End Sub

End Class
