Namespace GIS.ESRI


    ''' <summary>
    ''' Mirrors the fixed 100-byte main file header. It has nine 4-byte integers (36 bytes) followed
    ''' by eight 8-byte doubles (64 bytes). Dummy1 to Dummy5 take the unused integers between the
    ''' file code and the file length, so that the later fields line up.
    ''' </summary>
    Public Class HeaderClass

        Public FileCode As String
        Public Dummy1 As Integer
        Public Dummy2 As Integer
        Public Dummy3 As Integer
        Public Dummy4 As Integer
        Public Dummy5 As Integer
        Public FileLength As Integer
        Public FileVersion As Integer
        Public ShapeType As ShapeTypeEnum
        Public Xmin As Double
        Public Ymin As Double
        Public Xmax As Double
        Public Ymax As Double
        Public Zmin As Double
        Public Zmax As Double
        Public Mmin As Double
        Public Mmax As Double

        Public Shared Function CreateFromStream(ByVal br As System.IO.BinaryReader) As HeaderClass
            Dim this As New HeaderClass

            ' The first seven integers pass through Endian.ConvertInt32 because the shapefile
            ' format stores them big-endian. Version and shape type are little-endian, so
            ' BinaryReader reads them directly. FileCode is a String, so it receives the converted
            ' integer as text.
            this.FileCode = Endian.ConvertInt32(br.ReadInt32)
            this.Dummy1 = Endian.ConvertInt32(br.ReadInt32)
            this.Dummy2 = Endian.ConvertInt32(br.ReadInt32)
            this.Dummy3 = Endian.ConvertInt32(br.ReadInt32)
            this.Dummy4 = Endian.ConvertInt32(br.ReadInt32)
            this.Dummy5 = Endian.ConvertInt32(br.ReadInt32)
            this.FileLength = Endian.ConvertInt32(br.ReadInt32)
            this.FileVersion = br.ReadInt32

            this.ShapeType = br.ReadInt32

            ' The bounds arrive in file order: X, Y, Z and M ranges as little-endian doubles.
            this.Xmin = br.ReadDouble
            this.Ymin = br.ReadDouble
            this.Xmax = br.ReadDouble
            this.Ymax = br.ReadDouble
            this.Zmin = br.ReadDouble
            this.Zmax = br.ReadDouble
            this.Mmin = br.ReadDouble
            this.Mmax = br.ReadDouble

            Return this
        End Function

        ''' <summary>
        ''' The multi-line dump leaves out the Dummy fields.
        ''' </summary>
        Public Overrides Function ToString() As String

            Return "FileCode:" + FileCode.ToString + vbNewLine + _
                "FileLength:" + FileLength.ToString + vbNewLine + _
                "FileVersion:" + FileVersion.ToString + vbNewLine + _
                "ShapeType:" + ShapeType.ToString + vbNewLine + _
                "Xmin:" + Xmin.ToString + vbNewLine + _
                "Ymin:" + Ymin.ToString + vbNewLine + _
                "Xmax:" + Xmax.ToString + vbNewLine + _
                "Ymax:" + Ymax.ToString + vbNewLine + _
                "Zmin:" + Zmin.ToString + vbNewLine + _
                "Zmax:" + Zmax.ToString + vbNewLine + _
                "Mmin:" + Mmin.ToString + vbNewLine + _
                "Mmax:" + Mmax.ToString

        End Function

    End Class

    ''' <summary>
    ''' Pairs one record header with the shape parsed from that record's content.
    ''' </summary>
    Public Class RecordClass
        Public Header As RecordHeaderClass
        Public Shape As RecordShapeBase

        ''' <summary>
        ''' Maps the shape-type integer to a subclass and lets it read its content. For a value not
        ''' listed here it returns Nothing and reads nothing more, so the caller's Shape is Nothing.
        ''' It uses no instance state.
        ''' </summary>
        Public Function CreateShapeFromStream(ByVal shapeType As ShapeTypeEnum, ByVal br As System.IO.BinaryReader) As RecordShapeBase
            Dim this As RecordShapeBase = Nothing

            Select Case shapeType
                Case ShapeTypeEnum.NullShape
                    this = New RecordShapeNullShape
                Case ShapeTypeEnum.Point
                    this = New RecordShapePoint
                Case ShapeTypeEnum.PolyLine
                    this = New RecordShapePolyLine
                Case ShapeTypeEnum.Polygon
                    this = New RecordShapePolygon
                Case ShapeTypeEnum.MultiPoint
                    this = New RecordShapeMultiPoint
                Case ShapeTypeEnum.PointZ
                    this = New RecordShapePointZ
                Case ShapeTypeEnum.PolyLineZ
                    this = New RecordShapePolyLineZ
                Case ShapeTypeEnum.PolygonZ
                    this = New RecordShapePolygonZ
                Case ShapeTypeEnum.MultiPointZ
                    this = New RecordShapeMultiPointZ
                Case ShapeTypeEnum.PointM
                    this = New RecordShapePointM
                Case ShapeTypeEnum.PolyLineM
                    this = New RecordShapePolyLineM
                Case ShapeTypeEnum.PolygonM
                    this = New RecordShapePolygonM
                Case ShapeTypeEnum.MultiPointM
                    this = New RecordShapeMultiPointM
                Case ShapeTypeEnum.MultiPatch
                    this = New RecordShapeMultiPatch
            End Select

            If this IsNot Nothing Then
                this.BuildFromStream(br)
            End If

            Return this
        End Function

        ''' <summary>
        ''' The order of reads is fixed: the 8-byte record header first, then the shape type as a
        ''' little-endian integer, then the shape content.
        ''' </summary>
        Public Shared Function CreateFromStream(ByVal br As System.IO.BinaryReader) As RecordClass

            Dim this As New RecordClass
            this.Header = RecordHeaderClass.CreateFromStream(br)
            ' The shape type comes from each record, not from the file header. It is read here, so
            ' every BuildFromStream starts just after it.
            this.Shape = this.CreateShapeFromStream(br.ReadInt32, br)

            Return this
        End Function

    End Class

    Public Class RecordHeaderClass
        Public RecordNo As Integer
        Public ContentsLength As Integer

        ''' <summary>
        ''' Both values are big-endian. In the shapefile format, ContentsLength is counted in 16-bit
        ''' words. Nothing here uses it, so a record is never skipped by its length.
        ''' </summary>
        Public Shared Function CreateFromStream(ByVal br As System.IO.BinaryReader) As RecordHeaderClass
            Dim this As New RecordHeaderClass
            this.RecordNo = Endian.ConvertInt32(br.ReadInt32)
            this.ContentsLength = Endian.ConvertInt32(br.ReadInt32)
            Return this
        End Function

    End Class

    ''' <summary>
    ''' One X/Y pair of doubles, shared by the shape classes below.
    ''' </summary>
    Public Class Point
        Public X As Double
        Public Y As Double
    End Class
    ''' <summary>
    ''' The default BuildFromStream throws a plain Exception. Any subclass without an override
    ''' therefore fails as soon as a record of its type is read, which ends FromFile with that
    ''' exception. ShapeType is set only by the subclass constructors that assign it.
    ''' </summary>
    Public MustInherit Class RecordShapeBase
        Public ShapeType As ShapeTypeEnum

        Public Overridable Sub BuildFromStream(ByVal br As System.IO.BinaryReader)
            Throw New Exception("実装してないシェープタイプです...(･д･)")

        End Sub

    End Class
    Public Class RecordShapeNullShape
        Inherits RecordShapeBase

        ''' <summary>
        ''' A null shape has no content after its type integer, so nothing is read.
        ''' </summary>
        Public Overrides Sub BuildFromStream(ByVal br As System.IO.BinaryReader)
        End Sub

        Public Sub New()
            Me.ShapeType = ShapeTypeEnum.NullShape
        End Sub


    End Class
    Public Class RecordShapePoint
        Inherits RecordShapeBase

    End Class
    Public Class RecordShapePolyLine
        Inherits RecordShapeBase

    End Class
    Public Class RecordShapePolygon
        Inherits RecordShapeBase

        ''' <summary>
        ''' The layout is Box (Xmin, Ymin, Xmax, Ymax), the two counts, Parts, then Points. In the
        ''' shapefile format, each Parts entry is the index in Points where a ring starts.
        ''' </summary>
        Public Box(0 To 3) As Double
        Public NumParts As Integer
        Public NumPoints As Integer
        Public Parts() As Integer
        Public Points() As Point

        Public Overrides Sub BuildFromStream(ByVal br As System.IO.BinaryReader)
            For i As Integer = 0 To 3
                Me.Box(i) = br.ReadDouble
            Next

            Me.NumParts = br.ReadInt32
            Me.NumPoints = br.ReadInt32

            ' Bad counts are rejected before the arrays are sized. A count of zero passes and
            ' gives an empty array, because ReDim with bounds 0 To -1 has length zero.
            CheckCounts(br, Me.NumParts, Me.NumPoints)

            ReDim Me.Parts(0 To Me.NumParts - 1)
            For i As Integer = 0 To Me.NumParts - 1
                Me.Parts(i) = br.ReadInt32
            Next

            ReDim Me.Points(0 To Me.NumPoints - 1)
            For i As Integer = 0 To Me.NumPoints - 1
                ' The Point is stored before its fields are filled. It is the same object either
                ' way, so the order makes no difference.
                Dim pt As New Point
                Me.Points(i) = pt

                pt.X = br.ReadDouble
                pt.Y = br.ReadDouble
            Next
        End Sub

        ''' <summary>
        ''' A polygon needs 4 bytes per part and 16 per point. For example, 2 parts and 10 points
        ''' need 8 + 160 = 168 bytes. CLng keeps the product in Long; in Integer, 200,000,000 points
        ''' times 16 would overflow. The check compares against the rest of the whole stream, not
        ''' against this record. Streams that cannot seek get only the sign check.
        ''' </summary>
        Private Shared Sub CheckCounts(ByVal br As System.IO.BinaryReader, ByVal numParts As Integer, ByVal numPoints As Integer)
            If numParts < 0 OrElse numPoints < 0 Then
                Throw New System.IO.InvalidDataException("Invalid part or point count.")
            End If
            If br.BaseStream.CanSeek Then
                Dim remaining As Long = br.BaseStream.Length - br.BaseStream.Position
                If CLng(numParts) * 4 + CLng(numPoints) * 16 > remaining Then
                    Throw New System.IO.InvalidDataException("Invalid part or point count.")
                End If
            End If
        End Sub

        Public Sub New()
            Me.ShapeType = ShapeTypeEnum.Polygon
        End Sub

    End Class
    Public Class RecordShapeMultiPoint
        Inherits RecordShapeBase

    End Class
    Public Class RecordShapePointZ
        Inherits RecordShapeBase

    End Class
    Public Class RecordShapePolyLineZ
        Inherits RecordShapeBase

        ''' <summary>
        ''' Compared with the polygon layout, the Z range and Zarray, then the M range and Marray,
        ''' follow the points. Each array has NumPoints entries.
        ''' </summary>
        Public Box(0 To 3) As Double
        Public NumParts As Integer
        Public NumPoints As Integer
        Public Parts() As Integer
        Public Points() As Point
        Public Zmin As Double
        Public Zmax As Double
        Public Zarray() As Double
        Public Mmin As Double
        Public Mmax As Double
        Public Marray() As Double

        Public Overrides Sub BuildFromStream(ByVal br As System.IO.BinaryReader)
            For i As Integer = 0 To 3
                Me.Box(i) = br.ReadDouble
            Next

            Me.NumParts = br.ReadInt32
            Me.NumPoints = br.ReadInt32

            CheckCounts(br, Me.NumParts, Me.NumPoints)

            ReDim Me.Parts(0 To Me.NumParts - 1)
            For i As Integer = 0 To Me.NumParts - 1
                Me.Parts(i) = br.ReadInt32
            Next

            ReDim Me.Points(0 To Me.NumPoints - 1)
            For i As Integer = 0 To Me.NumPoints - 1
                Dim pt As New Point
                Me.Points(i) = pt

                pt.X = br.ReadDouble
                pt.Y = br.ReadDouble
            Next

            Me.Zmin = br.ReadDouble
            Me.Zmax = br.ReadDouble

            ReDim Me.Zarray(0 To Me.NumPoints - 1)
            For i As Integer = 0 To Me.NumPoints - 1
                Me.Zarray(i) = br.ReadDouble
            Next

            ' The M block is always read after Z, so the stream must contain it.
            Me.Mmin = br.ReadDouble
            Me.Mmax = br.ReadDouble

            ReDim Me.Marray(0 To Me.NumPoints - 1)
            For i As Integer = 0 To Me.NumPoints - 1
                Me.Marray(i) = br.ReadDouble
            Next

        End Sub

        ''' <summary>
        ''' Each point takes 32 bytes (X, Y, Z and M, 8 bytes each), and 32 more are added for the
        ''' four range doubles. For example, 1 part and 3 points need 4 + 96 + 32 = 132 bytes.
        ''' </summary>
        Private Shared Sub CheckCounts(ByVal br As System.IO.BinaryReader, ByVal numParts As Integer, ByVal numPoints As Integer)
            If numParts < 0 OrElse numPoints < 0 Then
                Throw New System.IO.InvalidDataException("Invalid part or point count.")
            End If
            If br.BaseStream.CanSeek Then
                Dim remaining As Long = br.BaseStream.Length - br.BaseStream.Position
                If CLng(numParts) * 4 + CLng(numPoints) * 32 + 32 > remaining Then
                    Throw New System.IO.InvalidDataException("Invalid part or point count.")
                End If
            End If
        End Sub

        Public Sub New()
            Me.ShapeType = ShapeTypeEnum.PolyLineZ
        End Sub

    End Class
    Public Class RecordShapePolygonZ
        Inherits RecordShapeBase

    End Class
    Public Class RecordShapeMultiPointZ
        Inherits RecordShapeBase

    End Class
    Public Class RecordShapePointM
        Inherits RecordShapeBase

    End Class
    Public Class RecordShapePolyLineM
        Inherits RecordShapeBase

    End Class
    Public Class RecordShapePolygonM
        Inherits RecordShapeBase

    End Class
    Public Class RecordShapeMultiPointM
        Inherits RecordShapeBase

    End Class
    Public Class RecordShapeMultiPatch
        Inherits RecordShapeBase

    End Class

    ''' <summary>
    ''' The file is read once through FromFile; the properties only expose what it parsed.
    ''' </summary>
    Public Class Shapefile
        Protected _header As HeaderClass
        Protected _records As List(Of RecordClass)

        Public ReadOnly Property Header() As HeaderClass
            Get
                Return _header
            End Get
        End Property

        ''' <summary>
        ''' Nothing when FromFile was called with headerOnly set.
        ''' </summary>
        Public ReadOnly Property Records() As List(Of RecordClass)
            Get
                Return _records
            End Get
        End Property

        Public Shared Function FromFile(ByVal filename As String, Optional ByVal headerOnly As Boolean = False) As Shapefile
            Dim this As New Shapefile

            ' FileShare.Read lets other readers open the file meanwhile but blocks writers.
            Using fs As New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                Using br As New System.IO.BinaryReader(fs)
                    this._header = HeaderClass.CreateFromStream(br)

                    If headerOnly = False Then
                        this._records = New List(Of RecordClass)
                        ' Reading stops when the position reaches the file length. If any record
                        ' reader throws, the Using blocks close the file and the exception leaves
                        ' FromFile.
                        Do While br.BaseStream.Position < br.BaseStream.Length
                            Dim rec As RecordClass = RecordClass.CreateFromStream(br)
                            this._records.Add(rec)
                        Loop
                    End If
                End Using
            End Using

            Return this
        End Function
    End Class
End Namespace
