''' <summary>
''' Pairs a display label with a typed value so that a ComboBox shows the text while the code reads
''' the data.
''' </summary>
Public Class ComboBoxItem(Of T)
    Private m_data As T
    Private m_label As String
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
    Public Sub New(ByVal label As String, ByVal data As T)
        m_data = data
        m_label = label
    End Sub
    ''' <summary>
    ''' ComboBox calls ToString to get the text it displays, so the label is what the user sees.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return m_label
    End Function
End Class
