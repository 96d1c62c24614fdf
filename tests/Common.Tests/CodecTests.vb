''' <summary>
''' Tests the GZip, MD5 and DES helpers: compression round-trips and gives False for a missing file,
''' MD5 hashes text and a file alike, and DES decrypts its own output.
''' </summary>
Public Class CodecTests
    <Fact>
    Public Sub GZipCompressThenDecompressGivesTheSameBytes()
        Dim src = Path.GetTempFileName(), gz = src & ".gz", back = src & ".out"
        Dim data = Encoding.UTF8.GetBytes(String.Join(",", Enumerable.Range(0, 2000)) & "杭")
        File.WriteAllBytes(src, data)
        Assert.True(GZip.Compress(src, gz))
        ' 1F 8B are the gzip magic bytes.
        Assert.Equal({&H1F, &H8B}, File.ReadAllBytes(gz).Take(2).Select(Function(b) CInt(b)))
        Assert.True(GZip.Decompress(gz, back))
        Assert.Equal(data, File.ReadAllBytes(back))
    End Sub

    <Fact>
    Public Sub GZipReturnsFalseForAMissingFile()
        Dim missing = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Assert.False(GZip.Compress(missing, missing & ".gz"))
        Assert.False(GZip.Decompress(missing, missing & ".out"))
    End Sub

    <Fact>
    Public Sub MD5HexOfTextAndFile()
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", MD5.ToHexString("abc"))
        Dim f = Path.GetTempFileName()
        ' File.WriteAllText writes UTF-8 without a byte-order mark, so the file holds just the
        ' three bytes hashed above.
        File.WriteAllText(f, "abc")
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", MD5.FromFileToHexString(f))
        Assert.Throws(Of FileNotFoundException)(Sub() MD5.FromFileToHexString(f & ".none"))
    End Sub

    <Theory>
    <InlineData("key")>
    <InlineData("a key longer than eight bytes")>
    Public Sub DESEncryptThenDecryptGivesTheText(key As String)
        ' The keys are 3 and 29 bytes long, one either side of DES's 8-byte key.
        Dim enc = DES.EncryptString("杭打ち 2013, data", key)
        Assert.NotEqual("杭打ち 2013, data", enc)
        Assert.Equal("杭打ち 2013, data", DES.DecryptString(enc, key))
    End Sub
End Class
