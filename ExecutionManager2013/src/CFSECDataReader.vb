''' <summary>
''' CFカードの区間データファイル(SAMP02 の SA*.csv)を読み込むクラス
''' </summary>
Public NotInheritable Class CFSECDataReader
    Inherits CFSubDataReader(Of CFSECDataRecord)

    ''' <summary>
    ''' Lets the record parse itself; on failure its LastError is handed back so the base reader can
    ''' store it with the line number.
    ''' </summary>
    Protected Overrides Function Parse(ByVal rec As CFSECDataRecord, ByVal line As String, ByRef errorMessage As String) As Boolean
        If rec.Parse(line) Then Return True
        errorMessage = rec.LastError
        Return False
    End Function

End Class
