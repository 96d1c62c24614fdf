''' <summary>
''' Pins the outputs of UnitConverter's size, time, date and length conversions, of Timec's parsing,
''' arithmetic and range clamping, and of VB2's Shift-JIS byte-counted string functions.
''' </summary>
Public Class ConversionTests
    <Fact>
    Public Sub ByteCountsGetTheirNaturalUnit()
        ' 1024 bytes stays 1024 B, 1536 becomes 1.5 KB, and 10,240,000,000 / 1024³ ≈ 9.5367 is
        ' expected as 9.54 GB.
        Dim cases = {(1024L, 1024D, "B"), (1536L, 1.5D, "KB"), (3L * UnitConverter.MEGA, 3D, "MB"), (10240000000L, 9.54D, "GB")}
        For Each c In cases
            Dim r = UnitConverter.ByteToNaturalRep(c.Item1)
            Assert.Equal((c.Item2, c.Item3), (r.Value, r.UnitString))
        Next
    End Sub

    <Fact>
    Public Sub TimeAndDateStringsConvert()
        ' 3600 + 2×60 + 3 = 3723; a string without seconds gives 0.
        Assert.Equal(3723, UnitConverter.TimeToSeconds("01:02:03"))
        Assert.Equal(0, UnitConverter.TimeToSeconds("01:02"))
        Assert.Equal("01:02:05", UnitConverter.SecondsToTime(3725))
        Assert.Equal("00:59:59.6", UnitConverter.SecondsToTime(3599.6D))
        ' 216000 s is 60 hours; the hours do not wrap at 24.
        Assert.Equal("60:00:00", UnitConverter.SecondsToLocalizeTime(216000))
        Assert.Equal("2020/01/02", UnitConverter.yyyyMMddAddSlash(UnitConverter.yyMMddToyyyyMMdd("200102")))
        Assert.Equal("", UnitConverter.yyyyMMddAddSlash("2020"))
        Assert.Equal("平成12年1月2日", UnitConverter.DateToWareki(New DateTime(2000, 1, 2)))
    End Sub

    <Fact>
    Public Sub LengthsConvert()
        Assert.Equal(150D, UnitConverter.m2cm(1.5D))
        Assert.Equal(1.5D, UnitConverter.cm2m(150D))
        Assert.Equal(25.4D, UnitConverter.inch2mm(1D))
        ' 10 / 25.4 × 100 ≈ 39.37, expected as 39.4.
        Assert.Equal(39.4D, UnitConverter.mm2inch_per100(10D))
        Assert.Equal(25.4D, UnitConverter.inch_per100_2mm(100D))
    End Sub

    <Fact>
    Public Sub TimecConvertsAddsAndClamps()
        Dim t = Timec.CreateFromSeconds(3723)
        Assert.Equal("1:02:03", t.GetStringHHMMSS())
        Assert.Equal(62, t.GetAsMinues())
        ' "12:34" is read as hours and minutes, so the sum carries to 13:04:45.
        Assert.Equal("13:04:45", (New Timec("12:34") + New Timec("0:30:45")).GetStringHHMMSS())
        Assert.Equal("0:15", (New Timec("1:00:00") - New Timec("0:45:00")).GetStringHHMM())
        Assert.Equal("0:00:00", New Timec("bad").GetStringHHMMSS())
        t.Hour = 25
        t.Minutes = -5
        t.Seconds = 60
        ' 25, −5 and 60 are clamped to 23, 0 and 59.
        Assert.Equal("23:00:59", t.GetStringHHMMSS())
    End Sub

    <Fact>
    Public Sub ShiftJISByteFunctionsCountFullWidthAsTwo()
        Dim s = "AあいB"
        ' A and B take 1 byte each, あ and い 2 each, 6 in all; MidB counts 1-based byte positions.
        Assert.Equal(6, VB2.LenB(s))
        Assert.Equal("Aあ", VB2.LeftB(s, 3))
        Assert.Equal("あい", VB2.MidB(s, 2, 4))
        Assert.Equal("いB", VB2.MidB(s, 4, 10))
        Assert.Equal("", VB2.MidB(s, 7, 2))
        Assert.Equal("いB", VB2.RightB(s, 3))
        Assert.Same(s, VB2.LeftB(s, 10))
    End Sub
End Class
