''' <summary>
''' Contract that produces the text for a log's start, each message and its end.
''' </summary>
Public Interface ILogFileTemplate
    Function GetStart() As String
    Function GetLog(msg As String) As String
    Function GetEnd() As String
End Interface
