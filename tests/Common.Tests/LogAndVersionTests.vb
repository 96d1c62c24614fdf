''' <summary>
''' Checks that LogFile buffers added lines until Flush or Close, frames them with start and end
''' banners, replaces the file per batch when built with False and no template, and drops a batch it
''' cannot write; and that VersionNumber parses four fields and compares them numerically.
''' </summary>
Public Class LogAndVersionTests
    <Fact>
    Public Sub LogFileWritesItsLinesBetweenStartAndEndOnFlush()
        Dim f = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".log")
        Dim log As New LogFile(f, True, True)
        log.Add("first")
        log.Add("second")
        ' Nothing reaches the disk before Close.
        Assert.False(File.Exists(f))
        log.Close()
        Dim lines = File.ReadAllLines(f)
        Assert.Equal(4, lines.Length)
        Assert.StartsWith("---------- Log Start :", lines(0))
        Assert.EndsWith("]: first", lines(1))
        Assert.EndsWith("]: second", lines(2))
        Assert.StartsWith("---------- Log End :", lines(3))
    End Sub

    <Fact>
    Public Sub LogFileWithoutTemplateAndAppendKeepsOnlyTheLastBatchAsIs()
        Dim f = Path.GetTempFileName()
        Dim log As New LogFile(f, False)
        log.Template = Nothing
        log.Add("one")
        log.Flush()
        log.Add("two")
        log.Flush()
        Assert.Equal({"two"}, File.ReadAllLines(f))
    End Sub

    <Fact>
    Public Sub LogFileToAnUnwritablePathDropsTheBatchQuietly()
        ' The random directory does not exist, so the write fails; Close must not throw.
        Dim log As New LogFile(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), "x.log"))
        log.Add("lost")
        log.Close()
        Assert.False(File.Exists(log.Filename))
    End Sub

    <Fact>
    Public Sub VersionNumbersCompareFieldByField()
        Dim a As New VersionNumber, b As New VersionNumber, c As New VersionNumber
        Assert.True(VersionNumber.TryParse("1.4.0.10", a))
        VersionNumber.TryParse("1.4.0.9", b)
        VersionNumber.TryParse("2.0.0.0", c)
        Assert.Equal(10, a.Revision)
        ' Fields compare as numbers: 10 > 9, though "10" sorts before "9" as text.
        Assert.True(a.CompareTo(b) > 0)
        Assert.True(a.CompareTo(c) < 0)
        Assert.Equal(0, a.CompareTo(a))
        ' Only two fields, so parsing fails.
        Assert.False(VersionNumber.TryParse("1.4", New VersionNumber))
    End Sub
End Class
