Option Explicit On

Imports System.Windows.Forms


''' <summary>
''' 遷移のできるコントロールにフォーカスを移すだけのクラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class FocusManager

    ''' <summary>
    ''' 手動でfocusを与えるコントロールの遷移順序
    ''' </summary>
    ''' <remarks></remarks>
    Private m_focusOrder() As Control

    ''' <summary>
    ''' オプション
    ''' true のとき RadioButtonのCheckedプロパティを無視する
    ''' </summary>
    ''' <remarks></remarks>
    Private m_optionIgnoreRadioChecked As Boolean = False


    ''' <summary>
    ''' オプション
    ''' true のとき RadioButtonのCheckedプロパティを無視する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OptionIgnoreRadioChecked() As Boolean
        Get
            Return Me.m_optionIgnoreRadioChecked
        End Get
        Set(ByVal value As Boolean)
            Me.m_optionIgnoreRadioChecked = value
        End Set
    End Property


    ''' <summary>
    ''' 実際に遷移するコントロールの配列を生成する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function createTargetControlArray() As List(Of Control)
        Dim list As New List(Of Control)
        ' The candidate list is rebuilt on every call, so Visible, Enabled and Checked are read at
        ' the moment of navigation.
        For i As Integer = 0 To Me.m_focusOrder.Length - 1
            ' Hidden or disabled controls are left out. Visible also reports False when a parent
            ' control is hidden.
            If Me.m_focusOrder(i).Visible AndAlso _
               Me.m_focusOrder(i).Enabled Then

                ' This is an exact type match, so a subclass of RadioButton skips the Checked test
                ' and is always kept.
                If Me.m_focusOrder(i).GetType() Is GetType(RadioButton) Then
                    ' By default a radio button takes part only while checked, so a group
                    ' contributes just its selected button. OptionIgnoreRadioChecked lets every
                    ' visible, enabled radio button take part.
                    If Me.m_optionIgnoreRadioChecked OrElse _
                      DirectCast(Me.m_focusOrder(i), RadioButton).Checked Then
                        list.Add(Me.m_focusOrder(i))
                    End If
                Else
                    list.Add(Me.m_focusOrder(i))
                End If
            End If
        Next

        Return list
    End Function

    ''' <summary>
    ''' 次に遷移するコントロールを探す
    ''' </summary>
    ''' <param name="c"></param>
    ''' <returns>次に遷移するコントロール</returns>
    ''' <remarks></remarks>
    Public Function GetNextControl(ByVal c As Control) As Control
        ' Navigation wraps around from the last candidate to the first. For candidates A, B and C,
        ' GetNextControl(C) returns A, and a single candidate returns itself.
        Dim cc As List(Of Control) = createTargetControlArray()
        For i As Integer = 0 To cc.Count - 1
            If cc(i) Is c Then
                If i < cc.Count - 1 Then
                    Return cc(i + 1)
                Else
                    Return cc(0)
                End If
            End If
        Next
        ' Nothing is returned when c is not a current candidate, such as a hidden, disabled or
        ' unchecked radio control. ProcessTabKey then leaves focus unchanged.
        Return Nothing
    End Function

    ''' <summary>
    ''' 前に遷移するコントロールを探す
    ''' </summary>
    ''' <param name="c"></param>
    ''' <returns>前に遷移するコントロール</returns>
    ''' <remarks></remarks>
    Public Function GetPrevControl(ByVal c As Control) As Control
        ' Mirror of GetNextControl: the first candidate leads to the last, so GetPrevControl(A)
        ' returns C.
        Dim cc As List(Of Control) = createTargetControlArray()
        For i As Integer = 0 To cc.Count - 1
            If cc(i) Is c Then
                If i > 0 Then
                    Return cc(i - 1)
                Else
                    Return cc(cc.Count - 1)
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 最後に遷移するコントロールか判断する
    ''' </summary>
    ''' <param name="c"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLastControl(ByVal c As Control) As Boolean
        ' The result is also False when c is not among the current candidates, so callers cannot
        ' tell "not last" from "not present".
        Dim result As Boolean = False

        Dim cc As List(Of Control) = createTargetControlArray()
        For i As Integer = 0 To cc.Count - 1
            If cc(i) Is c Then
                If i < cc.Count - 1 Then
                    result = False
                Else
                    result = True
                End If
                ' If a control appears twice in the order, only its first occurrence counts, as in
                ' the lookups above.
                Exit For
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Tab Key をシミュレーションしたコントロール移動を行う
    ''' </summary>
    ''' <param name="c"></param>
    ''' <param name="forward"></param>
    ''' <remarks></remarks>
    Public Sub ProcessTabKey(ByVal c As Control, ByVal forward As Boolean)
        If forward Then
            Dim nextControl As Control = GetNextControl(c)

            If nextControl IsNot Nothing Then
                ' Focus can fail, for example when the control cannot receive focus. No other
                ' control is tried.
                nextControl.Focus()
            End If

        Else
            Dim prevControl As Control = GetPrevControl(c)

            If prevControl IsNot Nothing Then
                prevControl.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' インスタンスを生成する
    ''' </summary>
    ''' <param name="fo">手動でfocusを与えるコントロールの遷移順序</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal fo() As Control)
        ' The array itself is kept, not copied, so later changes to its elements affect
        ' navigation.
        m_focusOrder = fo
    End Sub

End Class
