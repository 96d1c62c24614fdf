Imports TELVOTOR.LanriVik.Common.GIS.ESRI

''' <summary>
''' Builds binary inputs byte by byte and checks the readers on them: Exif decoding of a JPEG with a
''' hand-made APP1 segment, and Shapefile decoding of a one-record polygon file, including its
''' refusal of bad counts, unknown shape types and missing files.
''' </summary>
Public Class ReaderTests
    ''' <summary>
    ''' One 12-byte little-endian IFD entry: tag, type, count, then the value or its offset.
    ''' </summary>
    Private Shared Sub Entry(w As BinaryWriter, tag As Integer, type As Short, count As Integer, value As Integer)
        w.Write(CUShort(tag)) : w.Write(type) : w.Write(count) : w.Write(value)
    End Sub

    ' A JPEG file with an APP1 Exif segment: IFD0 (Make, Orientation, DateTime, Exif IFD) and the Exif IFD
    ' (ExposureTime 1/125, ExifVersion, ComponentsConfiguration, MakerNote, ColorSpace Uncalibrated, PixelXDimension).
    ' Loaded from a file: Mono's libgdiplus reads Exif from files, not from streams.
    Private Shared Function JpegWithExif() As Image
        Dim jpg As New MemoryStream, tiff As New MemoryStream, w As New BinaryWriter(tiff)
        Using bmp As New Bitmap(8, 8)
            bmp.Save(jpg, Imaging.ImageFormat.Jpeg)
        End Using
        w.Write(Encoding.ASCII.GetBytes("II*" & vbNullChar)) : w.Write(8) : w.Write(4S)
        ' IFD0 at 8 holds 2 + 4×12 + 4 bytes, so the Exif IFD starts at 62; that holds 2 + 6×12 +
        ' 4, so its data starts at 140.
        Entry(w, 271, 2, 5, 148) : Entry(w, 274, 3, 1, 6) : Entry(w, 306, 2, 20, 153) : Entry(w, 34665, 4, 1, 62)
        w.Write(0) : w.Write(6S) : Entry(w, 33434, 5, 1, 140)
        Entry(w, 36864, 7, 4, &H30333230) : Entry(w, 37121, 7, 4, &H30201) : Entry(w, 37500, 7, 4, &H45544F4E) : Entry(w, 40961, 3, 1, 65535) : Entry(w, 40962, 4, 1, 8)
        ' The rational 1/125 fills 140–147, the 5-byte Make 148–152 and the 20-byte DateTime from
        ' 153, as the entries' offsets say.
        w.Write(0) : w.Write(1) : w.Write(125) : w.Write(Encoding.ASCII.GetBytes("TELV" & vbNullChar & "2020:01:02 03:04:05" & vbNullChar))
        ' The APP1 length counts its own 2 bytes and the 6-byte Exif header besides the TIFF data.
        Dim len = 8 + tiff.Length, j = jpg.ToArray()
        Dim app1 = {&HFF, &HE1, len >> 8, len And &HFF}.Select(Function(b) CByte(b)).Concat(Encoding.ASCII.GetBytes("Exif" & vbNullChar & vbNullChar)).Concat(tiff.ToArray())
        Dim f = Path.GetTempFileName() & ".jpg"
        ' The segment goes right after the 2-byte start-of-image marker.
        File.WriteAllBytes(f, j.Take(2).Concat(app1).Concat(j.Skip(2)).ToArray())
        Return Image.FromFile(f)
    End Function

    <Fact>
    Public Sub ExifReadsTagsOfAJpeg()
        Dim x As New Exif(JpegWithExif())
        Assert.Equal("TELV", x.Make)
        Assert.Equal(6S, x.Orientation.Value)
        Assert.Equal(New DateTime(2020, 1, 2, 3, 4, 5), x.DateTime.Value)
        Assert.Equal("0230", x.ExifVersion)
        Assert.Equal(8, x.PixelXDimension.Value)
        Assert.Equal("NOTE", x.MakerNote)
        ' ColorSpace 65535, written as an unsigned short, reads back as −1.
        Assert.Equal(-1S, x.ColorSpace.Value)
        ' The denominator 125 is expected in the high 32 bits and the numerator 1 in the low.
        Assert.Equal(125L << 32 Or 1L, x.ExposureTime.Value)
        Assert.Null(x.Model)
    End Sub

    <Fact>
    Public Sub ExifWithoutImageGivesZeroAndNothing()
        Dim x As New Exif(Nothing)
        Assert.Null(x.Make)
        Assert.Equal(0S, x.Orientation.Value)
        Assert.Null(x.DateTime)
    End Sub

    ' Header words big-endian up to the file length, the rest little-endian; one record of the given type.
    Private Shared Function WriteShp(shapeType As Integer, numPoints As Integer) As String
        Dim f = Path.GetTempFileName()
        Using w As New BinaryWriter(File.Create(f))
            Dim be = Sub(v As Integer) w.Write(Net.IPAddress.HostToNetworkOrder(v))
            ' File length 102 is in 16-bit words: 100 header bytes + 8 record-header bytes + 96
            ' content bytes = 204 bytes.
            be(9994) : be(0) : be(0) : be(0) : be(0) : be(0) : be(102) : w.Write(1000) : w.Write(5)
            For Each d In {1.0, 2.0, 3.0, 4.0, 0, 0, 0, 0} : w.Write(CDbl(d)) : Next
            ' Content length 48 words = 4 type + 32 box + 4 + 4 counts + 4 part index + 3 points ×
            ' 16 bytes.
            be(1) : be(48) : w.Write(shapeType)
            For Each d In {1.0, 2.0, 3.0, 4.0} : w.Write(d) : Next
            w.Write(1) : w.Write(numPoints) : w.Write(0)
            For Each d In {1.0, 2.0, 3.0, 4.0, 1.0, 2.0} : w.Write(d) : Next
        End Using
        Return f
    End Function

    <Fact>
    Public Sub ShapefileReadsHeaderAndPolygon()
        Dim f = WriteShp(5, 3)
        Dim shp = Shapefile.FromFile(f)
        Assert.Equal(("9994", 102, 1000, ShapeTypeEnum.Polygon, 3.0, 4.0), (shp.Header.FileCode, shp.Header.FileLength, shp.Header.FileVersion, shp.Header.ShapeType, shp.Header.Xmax, shp.Header.Ymax))
        Dim rec = Assert.Single(shp.Records)
        Assert.Equal((1, 48), (rec.Header.RecordNo, rec.Header.ContentsLength))
        Dim pg = Assert.IsType(Of RecordShapePolygon)(rec.Shape)
        Assert.Equal((1, 3, 0), (pg.NumParts, pg.NumPoints, pg.Parts(0)))
        Assert.Equal((3.0, 4.0), (pg.Points(1).X, pg.Points(1).Y))
        ' With True, Records comes back Nothing.
        Assert.Null(Shapefile.FromFile(f, True).Records)
    End Sub

    <Fact>
    Public Sub ShapefileRefusesBadCountsUnknownShapesAndMissingFiles()
        ' 1000 points are declared but only three are written.
        Assert.Throws(Of InvalidDataException)(Function() Shapefile.FromFile(WriteShp(5, 1000)))
        Assert.Equal("実装してないシェープタイプです...(･д･)", Assert.Throws(Of Exception)(Function() Shapefile.FromFile(WriteShp(1, 3))).Message)
        Assert.Throws(Of FileNotFoundException)(Function() Shapefile.FromFile(Path.GetTempFileName() & ".none"))
    End Sub
End Class
