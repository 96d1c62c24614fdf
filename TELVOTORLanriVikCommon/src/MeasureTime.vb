''' <summary>
''' Estimates the time left for a run of maxCount tasks: start records the tick count, and each
''' endOneTask projects the elapsed time per finished task onto those still to do, so 2 of 10 done
''' after 4000 ms gives 16000 ms, which getRest reports as 16 seconds.
''' </summary>
Public Class MeasureTime

    Dim m_count As Integer = 0
    Dim m_maxCount As Integer = 0
    Dim m_startTime As Integer = 0
    Dim m_restTime As Integer = 0

    Public Sub New(ByVal maxCount As Integer)
        m_maxCount = maxCount
    End Sub

    Public Sub start()
        m_startTime = Environment.TickCount
        m_count = 0
    End Sub

    Public Sub endOneTask()
        m_count += 1
        Dim t As Integer = Environment.TickCount
        m_restTime = CType(CType((t - m_startTime), Double) * (m_maxCount - m_count) / m_count, Integer)
    End Sub

    Public Function getRest() As Integer
        Return CType(m_restTime / 1000, Integer)
    End Function
End Class
