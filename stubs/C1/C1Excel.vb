' Stand-in for ComponentOne C1Excel (C1.C1Excel), written from its callers (ExecutionManager2013 Print/ExcelAGM.vb,
' ExcelAGMForm.vb). The book is kept in memory; Save hands it to NPOI, which writes the .xls
' (or .xlsx for FileFormat.OpenXml) with the cells, formulas, styles, merges, print settings and pictures.
Imports System.IO
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel

Namespace C1.C1Excel

    Public Enum FileFormat
        [Default]
        OpenXml
    End Enum

    Public Enum XLAlignHorzEnum
        General
        Left
        Center
        Right
    End Enum

    ''' <summary>
    ''' Only three line styles exist here, while C1Excel's XLLineStyleEnum also offers others such
    ''' as Medium, Thick and Double.
    ''' </summary>
    Public Enum XLLineStyleEnum
        None
        Thin
        Hair
    End Enum

    Public Class C1XLBook
        Public Property DefaultFont As Font = New Font("Arial", 10)
        Public ReadOnly Property Sheets As New XLSheetCollection

        Public Sub New()
            Sheets.Add()
        End Sub

        ''' <summary>96 dpi: one pixel is 15 twips (1/20 point).</summary>
        Public Shared Function PixelsToTwips(ByVal pixels As Double) As Integer
            Return CInt(pixels * 15)
        End Function

        Public Sub Save(ByVal fileName As String, ByVal format As FileFormat)
            Dim wb As IWorkbook = If(format = FileFormat.OpenXml, CType(New XSSFWorkbook(), IWorkbook), New HSSFWorkbook())
            Dim f0 = wb.GetFontAt(0)
            f0.FontName = FontName(DefaultFont)
            f0.FontHeightInPoints = DefaultFont.SizeInPoints
            Dim w As New BookWriter(wb)
            ' Sheets first, so formulas can name any sheet of the book.
            For Each s In Sheets
                wb.CreateSheet(s.Name)
            Next
            For i = 0 To Sheets.Count - 1
                w.Write(Sheets(i), wb.GetSheetAt(i))
            Next
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub
    End Class

    Friend Module FontNames
        ''' <summary>The family asked for, even where this machine substitutes another.</summary>
        Friend Function FontName(ByVal f As Font) As String
            Return If(String.IsNullOrEmpty(f.OriginalFontName), f.Name, f.OriginalFontName)
        End Function
    End Module

    Public Class XLSheetCollection
        Inherits System.Collections.ObjectModel.Collection(Of XLSheet)

        Public Overloads Function Add() As XLSheet
            Dim n = Count + 1
            While Me.Any(Function(s) s.Name = "Sheet" & n)
                n += 1
            End While
            Dim sheet As New XLSheet With {.Name = "Sheet" & n}
            Add(sheet)
            Return sheet
        End Function
    End Class

    Public Class XLSheet
        Friend ReadOnly Cells As New SortedDictionary(Of Long, XLCell)
        Friend ReadOnly RowMap As New SortedDictionary(Of Integer, XLRow)
        Friend ReadOnly ColumnMap As New SortedDictionary(Of Integer, XLColumn)

        Public Property Name As String
        Public Property DefaultColumnWidth As Integer = -1
        Public Property DefaultRowHeight As Integer = -1
        Public ReadOnly Property MergedCells As New List(Of XLCellRange)
        Public ReadOnly Property PrintSettings As New XLPrintSettings

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal col As Integer) As XLCell
            Get
                Dim key = CLng(row) * 65536 + col
                Dim c As XLCell = Nothing
                If Not Cells.TryGetValue(key, c) Then
                    c = New XLCell
                    Cells(key) = c
                End If
                Return c
            End Get
        End Property

        Public ReadOnly Property Rows(ByVal index As Integer) As XLRow
            Get
                If Not RowMap.ContainsKey(index) Then RowMap(index) = New XLRow
                Return RowMap(index)
            End Get
        End Property

        Public ReadOnly Property Columns(ByVal index As Integer) As XLColumn
            Get
                If Not ColumnMap.ContainsKey(index) Then ColumnMap(index) = New XLColumn
                Return ColumnMap(index)
            End Get
        End Property
    End Class

    Public Class XLCell
        Public Property Value As Object
        Public Property Formula As String
        Public Property Style As XLStyle
    End Class

    Public Class XLRow
        ''' <summary>Twips; -1 keeps the sheet's default.</summary>
        Public Property Height As Integer = -1
        Public Property PageBreak As Boolean
    End Class

    Public Class XLColumn
        ''' <summary>Twips; -1 keeps the sheet's default.</summary>
        Public Property Width As Integer = -1
        Public Property Visible As Boolean = True
    End Class

    Public Class XLCellRange
        Public ReadOnly RowFrom, RowTo, ColumnFrom, ColumnTo As Integer
        Public Sub New(ByVal rowFrom As Integer, ByVal rowTo As Integer, ByVal colFrom As Integer, ByVal colTo As Integer)
            Me.RowFrom = rowFrom : Me.RowTo = rowTo : ColumnFrom = colFrom : ColumnTo = colTo
        End Sub
    End Class

    Public Class XLPrintSettings
        Public Property Landscape As Boolean
        Public Property CenterHorizontal As Boolean
        Public Property CenterVertical As Boolean
        ''' <summary>0 leaves the page count free.</summary>
        Public Property FitPagesAcross As Integer
        Public Property FitPagesDown As Integer
        Public Property PaperKind As Printing.PaperKind = Printing.PaperKind.A4
        ''' <summary>Excel header/footer codes: &amp;L, &amp;C, &amp;R open the sections.</summary>
        Public Property Header As String = ""
        Public Property Footer As String = ""
    End Class

    Public Class XLStyle
        Public Property Font As Font
        Public Property AlignHorz As XLAlignHorzEnum = XLAlignHorzEnum.General
        Public Property BorderLeft As XLLineStyleEnum
        Public Property BorderTop As XLLineStyleEnum
        Public Property BorderRight As XLLineStyleEnum
        Public Property BorderBottom As XLLineStyleEnum
        Public Property Format As String = ""

        ''' <summary>
        ''' Here the book argument is ignored and the style belongs to no book, whereas C1Excel
        ''' creates the style for the given book.
        ''' </summary>
        Public Sub New(ByVal book As C1XLBook)
        End Sub

        Friend Function Key() As String
            Dim f = If(Font Is Nothing, "", FontName(Font) & "|" & Font.SizeInPoints & "|" & CInt(Font.Style))
            Return String.Join(";", f, AlignHorz, BorderLeft, BorderTop, BorderRight, BorderBottom, Format)
        End Function
    End Class

    ''' <summary>A picture placed as a cell's Value: its top-left at the cell plus (Left, Top), all in twips.</summary>
    Public Class XLPictureShape
        Public ReadOnly Property Image As Image
        Public ReadOnly Property Left As Integer
        Public ReadOnly Property Top As Integer
        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Height As Integer

        Public Sub New(ByVal image As Image, ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer)
            Me.Image = image : Me.Left = left : Me.Top = top : Me.Width = width : Me.Height = height
        End Sub
    End Class

    ''' <summary>Copies one XLSheet into an NPOI sheet, sharing fonts and styles across the book.</summary>
    Friend Class BookWriter
        Private ReadOnly _wb As IWorkbook
        Private ReadOnly _styles As New Dictionary(Of String, ICellStyle)
        Private ReadOnly _fonts As New Dictionary(Of String, IFont)

        Public Sub New(ByVal wb As IWorkbook)
            _wb = wb
        End Sub

        Public Sub Write(ByVal src As XLSheet, ByVal sh As ISheet)
            If src.DefaultColumnWidth >= 0 Then sh.DefaultColumnWidth = Math.Max(1, CInt(src.DefaultColumnWidth / 15 / 7))
            If src.DefaultRowHeight >= 0 Then sh.DefaultRowHeight = CShort(src.DefaultRowHeight)
            For Each kv In src.ColumnMap
                If kv.Value.Width >= 0 Then sh.SetColumnWidth(kv.Key, Math.Min(255 * 256, kv.Value.Width / 15 / 7 * 256))
                If Not kv.Value.Visible Then sh.SetColumnHidden(kv.Key, True)
            Next
            For Each kv In src.RowMap
                If kv.Value.Height >= 0 Then GetRow(sh, kv.Key).Height = CShort(kv.Value.Height)
                If kv.Value.PageBreak Then sh.SetRowBreak(kv.Key)
            Next
            Dim drawing As IDrawing = Nothing
            For Each kv In src.Cells
                Dim r = CInt(kv.Key \ 65536), c = CInt(kv.Key Mod 65536)
                Dim cell = GetRow(sh, r).CreateCell(c)
                Dim x = kv.Value
                If x.Style IsNot Nothing Then cell.CellStyle = GetStyle(x.Style)
                If Not String.IsNullOrEmpty(x.Formula) Then
                    cell.SetCellFormula(x.Formula)
                ElseIf TypeOf x.Value Is XLPictureShape Then
                    If drawing Is Nothing Then drawing = sh.CreateDrawingPatriarch()
                    AddPicture(sh, drawing, r, c, DirectCast(x.Value, XLPictureShape))
                ElseIf TypeOf x.Value Is String OrElse TypeOf x.Value Is Char Then
                    cell.SetCellValue(x.Value.ToString())
                ElseIf TypeOf x.Value Is Boolean Then
                    cell.SetCellValue(CBool(x.Value))
                ElseIf TypeOf x.Value Is DateTime Then
                    cell.SetCellValue(CDate(x.Value))
                ElseIf x.Value IsNot Nothing AndAlso IsNumeric(x.Value) Then
                    cell.SetCellValue(CDbl(x.Value))
                ElseIf x.Value IsNot Nothing Then
                    cell.SetCellValue(x.Value.ToString())
                End If
            Next
            For Each m In src.MergedCells
                sh.AddMergedRegion(New CellRangeAddress(m.RowFrom, m.RowTo, m.ColumnFrom, m.ColumnTo))
            Next
            Dim p = src.PrintSettings
            sh.PrintSetup.Landscape = p.Landscape
            sh.PrintSetup.PaperSize = CShort(p.PaperKind)
            sh.HorizontallyCenter = p.CenterHorizontal
            sh.VerticallyCenter = p.CenterVertical
            If p.FitPagesAcross > 0 OrElse p.FitPagesDown > 0 Then
                sh.FitToPage = True
                sh.PrintSetup.FitWidth = CShort(p.FitPagesAcross)
                sh.PrintSetup.FitHeight = CShort(p.FitPagesDown)
            End If
            SetSections(sh.Header, p.Header)
            SetSections(sh.Footer, p.Footer)
            sh.ForceFormulaRecalculation = True
        End Sub

        Private Shared Function GetRow(ByVal sh As ISheet, ByVal r As Integer) As IRow
            Return If(sh.GetRow(r), sh.CreateRow(r))
        End Function

        Private Shared Sub SetSections(ByVal hf As IHeaderFooter, ByVal text As String)
            Dim parts = System.Text.RegularExpressions.Regex.Split(If(text, ""), "(&[LCR])")
            Dim cur = "&C"
            For Each part In parts
                If part = "&L" OrElse part = "&C" OrElse part = "&R" Then
                    cur = part
                ElseIf part <> "" Then
                    Select Case cur
                        Case "&L" : hf.Left = part
                        Case "&C" : hf.Center = part
                        Case Else : hf.Right = part
                    End Select
                End If
            Next
        End Sub

        Private Function GetStyle(ByVal s As XLStyle) As ICellStyle
            Dim key = s.Key()
            Dim cs As ICellStyle = Nothing
            If _styles.TryGetValue(key, cs) Then Return cs
            cs = _wb.CreateCellStyle()
            If s.Font IsNot Nothing Then cs.SetFont(GetFont(s.Font))
            cs.Alignment = CType([Enum].Parse(GetType(HorizontalAlignment), s.AlignHorz.ToString()), HorizontalAlignment)
            cs.BorderLeft = Border(s.BorderLeft)
            cs.BorderTop = Border(s.BorderTop)
            cs.BorderRight = Border(s.BorderRight)
            cs.BorderBottom = Border(s.BorderBottom)
            If Not String.IsNullOrEmpty(s.Format) Then cs.DataFormat = _wb.CreateDataFormat().GetFormat(s.Format)
            _styles(key) = cs
            Return cs
        End Function

        Private Shared Function Border(ByVal l As XLLineStyleEnum) As BorderStyle
            Select Case l
                Case XLLineStyleEnum.Thin : Return BorderStyle.Thin
                Case XLLineStyleEnum.Hair : Return BorderStyle.Hair
                Case Else : Return BorderStyle.None
            End Select
        End Function

        Private Function GetFont(ByVal f As Font) As IFont
            Dim key = FontName(f) & "|" & f.SizeInPoints & "|" & CInt(f.Style)
            Dim nf As IFont = Nothing
            If _fonts.TryGetValue(key, nf) Then Return nf
            nf = _wb.CreateFont()
            nf.FontName = FontName(f)
            nf.FontHeightInPoints = f.SizeInPoints
            nf.IsBold = f.Bold
            nf.IsItalic = f.Italic
            If f.Underline Then nf.Underline = FontUnderlineType.Single
            _fonts(key) = nf
            Return nf
        End Function

        ''' <summary>Anchors the picture from its cell over as many columns and rows as its size needs.</summary>
        Private Sub AddPicture(ByVal sh As ISheet, ByVal drawing As IDrawing, ByVal row As Integer, ByVal col As Integer, ByVal pic As XLPictureShape)
            Dim bytes As Byte()
            ' Drawn onto a bitmap first, so a metafile is stored as PNG too.
            Using bmp As New Bitmap(Math.Max(1, pic.Image.Width), Math.Max(1, pic.Image.Height)), ms As New MemoryStream
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    g.DrawImage(pic.Image, 0, 0, bmp.Width, bmp.Height)
                End Using
                bmp.Save(ms, Imaging.ImageFormat.Png)
                bytes = ms.ToArray()
            End Using
            Dim idx = _wb.AddPicture(bytes, PictureType.PNG)
            Dim hssf = TypeOf _wb Is HSSFWorkbook
            Dim colPx = Function(c As Integer) sh.GetColumnWidthInPixels(c)
            Dim rowPx = Function(r As Integer) CSng(If(sh.GetRow(r) Is Nothing, sh.DefaultRowHeightInPoints, sh.GetRow(r).HeightInPoints)) * 96 / 72
            Dim a = _wb.GetCreationHelper().CreateClientAnchor()
            Dim c1 = col, r1 = row, c2 = col, r2 = row
            Dim x1 = pic.Left / 15.0, y1 = pic.Top / 15.0
            Dim x2 = x1 + pic.Width / 15.0, y2 = y1 + pic.Height / 15.0
            While x1 >= colPx(c1) : x1 -= colPx(c1) : c1 += 1 : End While
            While x2 > colPx(c2) : x2 -= colPx(c2) : c2 += 1 : End While
            While y1 >= rowPx(r1) : y1 -= rowPx(r1) : r1 += 1 : End While
            While y2 > rowPx(r2) : y2 -= rowPx(r2) : r2 += 1 : End While
            a.Col1 = c1 : a.Row1 = r1 : a.Col2 = c2 : a.Row2 = r2
            If hssf Then
                ' HSSF offsets are fractions of the cell: 1/1024 of its width, 1/256 of its height.
                a.Dx1 = CInt(x1 / colPx(c1) * 1023) : a.Dx2 = CInt(x2 / colPx(c2) * 1023)
                a.Dy1 = CInt(y1 / rowPx(r1) * 255) : a.Dy2 = CInt(y2 / rowPx(r2) * 255)
            Else
                a.Dx1 = CInt(x1 * 9525) : a.Dx2 = CInt(x2 * 9525) : a.Dy1 = CInt(y1 * 9525) : a.Dy2 = CInt(y2 * 9525)
            End If
            a.AnchorType = AnchorType.MoveAndResize
            drawing.CreatePicture(a, idx)
        End Sub
    End Class

End Namespace
