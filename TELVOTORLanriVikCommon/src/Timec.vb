''' <summary>
''' Holds a time as hours, minutes and seconds and converts it to and from a total of seconds and to
''' "h:mm:ss" or "h:mm" text. Only the property setters clamp (hours 0–23, minutes and seconds
''' 0–59); the constructors and CreateFromSeconds store values as given, so CreateFromSeconds(90000)
''' yields 25:00:00. The + and - operators work through GetAsSeconds and CreateFromSeconds, and a
''' negative total gives negative minute and second fields because \ truncates toward zero. The
''' string constructor accepts "h:m:s" or "h:m", leaving unparsed fields at 0. Hours print unpadded,
''' so 3725 seconds shows as "1:02:05".
''' </summary>
Public Class Timec

#Region "fields"
    Dim m_hours As Integer = 0
    Dim m_minutes As Integer = 0
    Dim m_seconds As Integer = 0
#End Region

#Region "Properties"
    Property Hour() As Integer
        Get
            Return m_hours
        End Get
        Set(ByVal value As Integer)
            If value > 23 Then
                m_hours = 23
            ElseIf value < 0 Then
                m_hours = 0
            Else
                m_hours = value
            End If
        End Set
    End Property

    Property Minutes() As Integer
        Get
            Return m_minutes
        End Get
        Set(ByVal value As Integer)
            If value > 59 Then
                m_minutes = 59
            ElseIf value < 0 Then
                m_minutes = 0
            Else
                m_minutes = value
            End If
        End Set
    End Property

    Property Seconds() As Integer
        Get
            Return m_seconds
        End Get
        Set(ByVal value As Integer)
            If value > 59 Then
                m_seconds = 59
            ElseIf value < 0 Then
                m_seconds = 0
            Else
                m_seconds = value
            End If
        End Set
    End Property
#End Region

#Region "STATUC Methods"

    Public Function GetAsSeconds() As Integer
        Return (m_hours * 3600 + m_minutes * 60 + m_seconds)
    End Function

    Public Function GetAsMinues() As Integer
        Return (m_hours * 60 + m_minutes)
    End Function

    Public Shared Function CreateFromSeconds(ByVal sec As Integer) As Timec
        Dim h As Integer = sec \ 3600
        Dim m As Integer = (sec - h * 3600) \ 60
        Dim s As Integer = sec - h * 3600 - m * 60
        Return New Timec(h, m, s)
    End Function

#End Region

#Region "constructor"
    Public Sub New()
        m_hours = 0
        m_minutes = 0
        m_seconds = 0
    End Sub

    Public Sub New(ByVal hours As Integer, ByVal minutes As Integer, ByVal seconds As Integer)
        m_hours = hours
        m_minutes = minutes
        m_seconds = seconds
    End Sub

    Public Sub New(ByVal hhmmss As String)
        Dim ws() As String = hhmmss.Split(":"c)
        If ws.Length = 3 Then

            m_hours = CType(Val(ws(0)), Integer)
            m_minutes = CType(Val(ws(1)), Integer)
            m_seconds = CType(Val(ws(2)), Integer)

        ElseIf ws.Length = 2 Then

            m_hours = CType(Val(ws(0)), Integer)
            m_minutes = CType(Val(ws(1)), Integer)

        End If
    End Sub
#End Region

#Region "Operators"
    ''' <summary>
    ''' Addition 
    ''' </summary>
    Public Shared Operator +(ByVal x As Timec, ByVal y As Timec) As Timec
        Dim x1 As Integer = x.GetAsSeconds()
        Dim y1 As Integer = y.GetAsSeconds()

        Return CreateFromSeconds(x1 + y1)
    End Operator

    ''' <summary>
    ''' Subtraction
    ''' </summary>
    Public Shared Operator -(ByVal x As Timec, ByVal y As Timec) As Timec
        Dim x1 As Integer = x.GetAsSeconds()
        Dim y1 As Integer = y.GetAsSeconds()

        Return CreateFromSeconds(x1 - y1)
    End Operator

#End Region

#Region "Methods"
    Public Function GetStringHHMMSS() As String
        Return m_hours.ToString & ":" & m_minutes.ToString("00") & ":" & m_seconds.ToString("00")
    End Function

    Public Function GetStringHHMM() As String
        Return m_hours.ToString & ":" & m_minutes.ToString("00")
    End Function
#End Region

End Class
