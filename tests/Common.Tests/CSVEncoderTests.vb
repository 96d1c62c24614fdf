''' <summary>
''' Round-trips tokens with commas, quotes, a CRLF and an empty string through CSVEncoderFast.Encode
''' and CSVEncoder.Decode, and checks that Decode drops a field whose quote never closes.
''' </summary>
Public Class CSVEncoderTests
    <Fact>
    Public Sub EncodeThenDecodeKeepsCommasQuotesAndLineBreaks()
        Dim tokens As String() = {"a,b", "say ""hi""", "line1" & vbCrLf & "line2", ""}
        Dim line As String = New CSVEncoderFast().Encode(tokens)
        Assert.Equal(tokens, CSVEncoder.Decode(line).ToArray())
    End Sub

    <Fact>
    Public Sub DecodeDropsAFieldWhoseQuoteIsNeverClosed()
        Assert.Equal({"a"}, CSVEncoder.Decode("""a"",""b,c").ToArray())
    End Sub
End Class
