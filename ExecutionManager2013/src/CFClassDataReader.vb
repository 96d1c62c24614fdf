''' <summary>
''' CFカードの階層データファイル(SAMP06 の SA*.csv)を読み込むクラス
''' </summary>
Public NotInheritable Class CFClassDataReader
    Inherits CFSubDataReader(Of CFClassDataRecord)

    ''' <summary>
    ''' Delegates each line to CFClassDataRecord.Parse and, on failure, returns that record's
    ''' LastError as the message.
    ''' </summary>
    Protected Overrides Function Parse(ByVal rec As CFClassDataRecord, ByVal line As String, ByRef errorMessage As String) As Boolean
        If rec.Parse(line) Then Return True
        errorMessage = rec.LastError
        Return False
    End Function

End Class
