Imports TELVOTOR.LanriVik.Common
Imports Xunit

Public Class CSVEncoderTests
    <Fact>
    Public Sub EncodeThenDecodeKeepsCommasQuotesAndLineBreaks()
        Dim tokens As String() = {"a,b", "say ""hi""", "line1" & vbCrLf & "line2", ""}
        Dim line As String = New CSVEncoderFast().Encode(tokens)
        Assert.Equal(tokens, CSVEncoder.Decode(line).ToArray())
    End Sub
End Class
