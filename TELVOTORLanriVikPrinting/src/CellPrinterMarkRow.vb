''' <summary>
''' Pairs a text label with an integer referer. The referer is stored as a string, but the
''' constructor and property convert in both directions, so any integer set comes back unchanged.
''' </summary>
Public Class CellPrinterMarkRow

    Protected m_label As String = ""
    Protected m_referer As String = ""

    Public Sub New(ByVal referer As Integer, ByVal label As String)
        Me.m_referer = CStr(referer)
        Me.m_label = label
    End Sub

    Public Property Label() As String
        Get
            Return m_label
        End Get
        Set(ByVal Value As String)
            m_label = Value
        End Set
    End Property

    Public Property Referer() As Integer
        Get
            Return CInt(m_referer)
        End Get
        Set(ByVal Value As Integer)
            m_referer = CStr(Value)
        End Set
    End Property

End Class
