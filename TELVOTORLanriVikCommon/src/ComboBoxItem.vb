Option Explicit On

''' <summary>
''' Pairs a display label with a value. ToString returns the label, so list controls display it, and
''' sorting compares labels.
''' </summary>
Public Class ComboBoxItem(Of T)
    Implements IComparable(Of ComboBoxItem(Of T))

    Public Sub New(ByVal label As String, ByVal data As T)
        m_data = data
        m_label = label
    End Sub
    Protected m_data As T
    Protected m_label As String
    Public Property Data() As T
        Get
            Return m_data
        End Get
        Set(ByVal value As T)
            m_data = value
        End Set
    End Property
    Public Property Label() As String
        Get
            Return m_label
        End Get
        Set(ByVal value As String)
            m_label = value
        End Set
    End Property
    Public Overrides Function ToString() As String
        Return m_label
    End Function

    Public Function CompareTo(ByVal other As ComboBoxItem(Of T)) As Integer Implements System.IComparable(Of ComboBoxItem(Of T)).CompareTo
        ' Labels are compared with String.CompareTo, which uses the current culture's rules. A
        ' Nothing label on this item throws.
        Return Me.Label.CompareTo(other.Label)
    End Function
End Class
