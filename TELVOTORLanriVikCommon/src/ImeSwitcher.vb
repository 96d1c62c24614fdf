' Sets a control's IME mode each time it receives focus. The constructor subscribes to Enter on
' every control in the given dictionary, and the handler applies that control's mapped ImeMode
' while Enabled is True. The dictionary is kept by reference, so later changes to its modes take
' effect.
Imports System.Windows.Forms

Public Class ImeSwitcher

    Private _entries As New Dictionary(Of Control, ImeMode)
    Private _enabled As Boolean = True
    Public Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal value As Boolean)
            _enabled = value
        End Set
    End Property

    Private Sub _EnterEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If _enabled Then
            Dim ctrl As Control = CType(sender, Control)
            If _entries.ContainsKey(ctrl) Then
                ctrl.ImeMode = _entries(ctrl)
            End If
        End If
    End Sub

    Public Sub New(ByVal entries As Dictionary(Of Control, ImeMode))
        Me._entries = entries

        For Each pair In _entries
            AddHandler pair.Key.Enter, AddressOf _EnterEvent
        Next

    End Sub

End Class
