Option Explicit On

''' <summary>
''' Builds the start line, log line and end line of a log file. Each is stamped with the current
''' local time in the current culture's default format.
''' </summary>
Friend Class LogFileTemplate
    Implements ILogFileTemplate

    Public Function GetEnd() As String Implements ILogFileTemplate.GetEnd
        Return String.Format("---------- Log End :{0} ----------", DateTime.Now.ToString)
    End Function

    Public Function GetLog(ByVal msg As String) As String Implements ILogFileTemplate.GetLog
        Return String.Format("[{0}]: {1}", DateTime.Now.ToString, msg)
    End Function

    Public Function GetStart() As String Implements ILogFileTemplate.GetStart
        Return String.Format("---------- Log Start :{0} ----------", DateTime.Now.ToString)
    End Function
End Class
