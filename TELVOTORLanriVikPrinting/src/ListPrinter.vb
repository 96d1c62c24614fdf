' Lays out a titled table across printed pages with GDI+. The caller fills Title, Headers,
' ColumnHeader and Rows, then calls CreateBuffer once with the page graphics and printable
' rectangle. CreateBuffer measures text and stores section heights, rows per page, page count and
' column widths in a private RenderInfo, optionally shrinking the cell font to fit the width.
' After that, Render is called once per zero-based page index. Render reads only that stored
' layout, so changing data, fonts or margins requires another CreateBuffer call.
Imports System.Drawing
Imports System.Text

Public Class ListPrinter
    Private m_title As Header
    ''' <summary>
    ''' Each entry is drawn as one line at the table origin, below the centered title. All entries
    ''' use HeaderFont, since entries carry no font of their own.
    ''' </summary>
    Private m_headers As List(Of Header)
    ''' <summary>
    ''' Its cell count defines the number of columns, and per-column layout is indexed by it. It
    ''' needs at least one cell, and no row may have more cells than it.
    ''' </summary>
    Private m_columnHeader As Row
    Private m_rows As List(Of Row)
    Private m_titleFont As Font
    Private m_headerFont As Font
    Private m_columnHeaderFont As Font
    Private m_cellFont As Font
    ''' <summary>
    ''' Layout written by CreateBuffer. It is Nothing until the first call, and Render depends on
    ''' it.
    ''' </summary>
    Private m_renderInfo As RenderInfo

    Public Property Title() As Header
        Get
            Return m_title
        End Get
        Set(value As Header)
            m_title = value
        End Set
    End Property

    Public Property Headers() As List(Of Header)
        Get
            Return m_headers
        End Get
        Set(value As List(Of Header))
            m_headers = value
        End Set
    End Property

    Public Property ColumnHeader() As Row
        Get
            Return m_columnHeader
        End Get
        Set(value As Row)
            m_columnHeader = value
        End Set
    End Property

    Public Property Rows() As List(Of Row)
        Get
            Return m_rows
        End Get
        Set(value As List(Of Row))
            m_rows = value
        End Set
    End Property

    Public Property TitleFont() As Font
        Get
            Return m_titleFont
        End Get
        Set(value As Font)
            m_titleFont = value
        End Set
    End Property

    Public Property HeaderFont() As Font
        Get
            Return m_headerFont
        End Get
        Set(value As Font)
            m_headerFont = value
        End Set
    End Property

    Public Property ColumnHeaderFont() As Font
        Get
            Return m_columnHeaderFont
        End Get
        Set(value As Font)
            m_columnHeaderFont = value
        End Set
    End Property

    Public Property CellFont() As Font
        Get
            Return m_cellFont
        End Get
        Set(value As Font)
            m_cellFont = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a fresh StringFormat for a cell rectangle: a single unclipped line, vertically
    ''' centered. The horizontal Near/Center/Far setting comes from the cell alignment. Callers
    ''' dispose the result with Using.
    ''' </summary>
    Private Function getCellStringFormat(align As Alignment) As StringFormat
        Dim sf As New StringFormat()
        sf.FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.NoClip
        sf.LineAlignment = StringAlignment.Center
        Select Case align
            Case Alignment.Left
                sf.Alignment = StringAlignment.Near
            Case Alignment.Center
                sf.Alignment = StringAlignment.Center
            Case Alignment.Right
                sf.Alignment = StringAlignment.Far
        End Select
        Return sf
    End Function

    ''' <summary>
    ''' Sums the measured title height and each header line's height, each padded by the shared
    ''' Header.Margin. Render advances its top position by these same measurements, so the two must
    ''' stay in step.
    ''' </summary>
    Private Function calcHeaderPartHeight(g As Graphics, border As Rectangle) As Integer
        Dim height As Integer = 0
        Dim titleSize As SizeF = g.MeasureString(m_title.Text, m_titleFont)
        titleSize = Header.Margin.Apply(titleSize)
        height = CInt(height + titleSize.Height)
        For Each hdr As Header In m_headers
            Dim hdrSize As SizeF = g.MeasureString(hdr.Text, m_headerFont)
            hdrSize = Header.Margin.Apply(hdrSize)
            height = CInt(height + hdrSize.Height)
        Next
        Return height
    End Function

    ''' <summary>
    ''' Takes the tallest column header cell, padded by Cell.Margin. A header whose text has extra
    ''' lines therefore makes the whole header row taller.
    ''' </summary>
    Private Function calcColumnHeaderPartHeight(g As Graphics, border As Rectangle) As Integer
        Dim height As Integer = 0
        For i As Integer = 0 To m_columnHeader.Cells.Count - 1
            Dim sz As SizeF = g.MeasureString(m_columnHeader.Cells(i).Text, m_columnHeaderFont)
            sz = Cell.Margin.Apply(sz)
            height = CInt(Math.Max(height, sz.Height))
        Next
        Return height
    End Function

    ''' <summary>
    ''' Counts bytes in code page 932 rather than characters, so a character that encodes to two
    ''' bytes weighs 2. These weights pick each column's longest text and drive the automatic font
    ''' size.
    ''' </summary>
    Private Function lenB(str As String) As Integer
        Return Encoding.GetEncoding(932).GetByteCount(str)
    End Function

    ''' <summary>
    ''' Computes and stores the page layout and returns the page count. With autoFontSize, the cell
    ''' font is resized in inches to fit the width and reused for column headers. With divMaxColumn,
    ''' every column gets the same width, sized for the single longest text. Otherwise each column
    ''' is sized to its own longest cell or header text.
    ''' </summary>
    Public Function CreateBuffer(g As Graphics, border As Rectangle, Optional autoFontSize As Boolean = True, Optional divMaxColumn As Boolean = False) As Integer
        m_renderInfo = New RenderInfo()
        ' Holds one slot per column header cell, starting empty. Row cell c updates slot c. On a
        ' tie the earlier row's text stays, because only a strictly greater byte length replaces
        ' it.
        Dim longest As New List(Of String)()
        For i As Integer = 0 To m_columnHeader.Cells.Count - 1
            longest.Add("")
        Next
        For r As Integer = 0 To m_rows.Count - 1
            For c As Integer = 0 To m_rows(r).Cells.Count - 1
                If lenB(m_rows(r).Cells(c).Text) > lenB(longest(c)) Then
                    longest(c) = m_rows(r).Cells(c).Text
                End If
            Next
        Next

        If divMaxColumn Then
            If autoFontSize Then
                Dim maxLen As Integer = 0
                For n As Integer = 0 To longest.Count - 1
                    Dim longestLine As String = ""
                    ' Header text may hold several lines separated by carriage returns; only the
                    ' longest line counts.
                    Dim lines As String() = m_columnHeader.Cells(n).Text.Split(ControlChars.Cr)
                    For Each line As String In lines
                        If lenB(line) > lenB(longestLine) Then
                            longestLine = line
                        End If
                    Next
                    ' maxLen ends as the largest byte length among all header lines and longest
                    ' cell texts in any column.
                    maxLen = Math.Max(Math.Max(lenB(longestLine), lenB(longest(n))), maxLen)
                Next
                Dim ratio As Single = 1.8F
                ' Every column is budgeted as if it held maxLen bytes. Example: width 800 with 4
                ' columns and margins of 1+1 gives (800 - 8) * 0.01 / (20 * 4) = 0.099 for maxLen
                ' 20, and 0.099 * 1.8 ≈ 0.178.
                Dim unitSize As Single = CSng((border.Width - longest.Count * (Cell.Margin.Left + Cell.Margin.Right)) * 0.01 / (maxLen * m_columnHeader.Cells.Count))
                Dim fontSize As Single = unitSize * ratio
                ' The size is capped by a value derived from the header font's point size. A
                ' 7-point header font gives 7 * 0.0138 = 0.0966, so the 0.178 above is cut to
                ' 0.0966.
                If fontSize > m_headerFont.SizeInPoints * 0.0138 Then
                    fontSize = CSng(m_headerFont.SizeInPoints * 0.0138)
                End If
                ' GraphicsUnit.Inch makes fontSize an inch measure. The column header font then
                ' becomes the same object, so both draw at one size.
                m_cellFont = New Font(m_cellFont.FontFamily, fontSize, m_cellFont.Style, GraphicsUnit.Inch)
                m_columnHeaderFont = m_cellFont
            End If
            m_renderInfo.ヘッダ高さ = calcHeaderPartHeight(g, border)
            m_renderInfo.カラムヘッダ高さ = calcColumnHeaderPartHeight(g, border)
            ' Row height comes from one measured character plus Cell.Margin, so multi-line cell
            ' text gets no extra height.
            Dim cellSize As SizeF = g.MeasureString("1", m_cellFont)
            m_renderInfo.セル高さ = CInt(Cell.Margin.Apply(cellSize).Height)
            ' Rows per page fill what is left of the border after the header lines and column
            ' header row, rounded down. Example: height 1000, 60 for headers, 20 for the column
            ' header and cell height 18 give 920 \ 18 = 51 rows.
            m_renderInfo.最大行数 = (border.Height - m_renderInfo.ヘッダ高さ - m_renderInfo.カラムヘッダ高さ) \ m_renderInfo.セル高さ
            ' Floating division rounds partial pages up: 120 rows at 51 per page gives 2.35, hence
            ' 3 pages. No rows gives 0 pages.
            m_renderInfo.総ページ数 = CInt(Math.Ceiling(m_rows.Count / m_renderInfo.最大行数))
            ' CInt rounds, so 1000 / 6 = 166.67 becomes 167 per column, and the table ends up 2
            ' units wider than the border.
            Dim colWidth As Integer = CInt(border.Width / m_columnHeader.Cells.Count)
            For p As Integer = 0 To m_columnHeader.Cells.Count - 1
                m_renderInfo.カラムサイズ.Add(colWidth)
            Next
        Else
            If autoFontSize Then
                Dim totalLen As Integer = 0
                For n As Integer = 0 To longest.Count - 1
                    Dim longestLine As String = ""
                    Dim lines As String() = m_columnHeader.Cells(n).Text.Split(ControlChars.Cr)
                    For Each line As String In lines
                        If lenB(line) > lenB(longestLine) Then
                            longestLine = line
                        End If
                    Next
                    totalLen += Math.Max(lenB(longestLine), lenB(longest(n)))
                Next
                Dim ratio As Single = 1.8F
                ' Budgets by the sum of each column's largest byte length. Example: 792 usable
                ' width and lengths summing to 50 give 792 * 0.01 / 50 = 0.1584, times 1.8 ≈
                ' 0.285, then capped as above. If the sum is zero with positive width, the
                ' floating infinity it produces is replaced by the cap.
                Dim unitSize As Single = CSng((border.Width - longest.Count * (Cell.Margin.Left + Cell.Margin.Right)) * 0.01 / totalLen)
                Dim fontSize As Single = unitSize * ratio
                If fontSize > m_headerFont.SizeInPoints * 0.0138 Then
                    fontSize = CSng(m_headerFont.SizeInPoints * 0.0138)
                End If
                m_cellFont = New Font(m_cellFont.FontFamily, fontSize, m_cellFont.Style, GraphicsUnit.Inch)
                m_columnHeaderFont = m_cellFont
            End If
            m_renderInfo.ヘッダ高さ = calcHeaderPartHeight(g, border)
            m_renderInfo.カラムヘッダ高さ = calcColumnHeaderPartHeight(g, border)
            Dim cellSize As SizeF = g.MeasureString("1", m_cellFont)
            m_renderInfo.セル高さ = CInt(Cell.Margin.Apply(cellSize).Height)
            m_renderInfo.最大行数 = (border.Height - m_renderInfo.ヘッダ高さ - m_renderInfo.カラムヘッダ高さ) \ m_renderInfo.セル高さ
            m_renderInfo.総ページ数 = CInt(Math.Ceiling(m_rows.Count / m_renderInfo.最大行数))
            ' Only each column's byte-longest cell text is measured, not every cell. The width is
            ' the wider of that text and the header text, both padded by Cell.Margin and measured
            ' in the possibly resized fonts.
            For z As Integer = 0 To longest.Count - 1
                cellSize = g.MeasureString(longest(z), m_cellFont)
                cellSize = Cell.Margin.Apply(cellSize)
                Dim headerSize As SizeF = g.MeasureString(m_columnHeader.Cells(z).Text, m_columnHeaderFont)
                headerSize = Cell.Margin.Apply(headerSize)
                m_renderInfo.カラムサイズ.Add(CInt(Math.Max(cellSize.Width, headerSize.Width)))
            Next
        End If
        Return m_renderInfo.総ページ数
    End Function

    ''' <summary>
    ''' Renders one page with the table aligned to the left edge of the border.
    ''' </summary>
    Public Sub Render(g As Graphics, border As Rectangle, page As Integer)
        Render(g, border, page, ListPrinterRenderPosition.Left)
    End Sub

    ''' <summary>
    ''' Draws one zero-based page, in order: title, header lines, grid, column header texts, then
    ''' the page's rows. CreateBuffer must have run first. renderPosition moves only the origin of
    ''' the header lines and table; the title always centers on the whole border.
    ''' </summary>
    Public Sub Render(g As Graphics, border As Rectangle, page As Integer, renderPosition As ListPrinterRenderPosition)
        Dim origin As Point
        Dim top As Integer = border.Top
        Select Case renderPosition
            Case ListPrinterRenderPosition.Left
                origin = New Point(border.Left, border.Top)
            Case ListPrinterRenderPosition.Center
                Dim centerWidth As Integer = 0
                For i As Integer = 0 To m_columnHeader.Cells.Count - 1
                    centerWidth += m_renderInfo.カラムサイズ(i)
                Next
                ' Example: border left 50, width 700 and columns totalling 500 place the table at
                ' 50 + 100 = 150.
                origin = New Point(border.Left + (border.Width - centerWidth) \ 2, border.Top)
            Case ListPrinterRenderPosition.Right
                Dim rightWidth As Integer = 0
                For i As Integer = 0 To m_columnHeader.Cells.Count - 1
                    rightWidth += m_renderInfo.カラムサイズ(i)
                Next
                origin = New Point(border.Right - rightWidth, border.Top)
        End Select

        ' Example: with 51 rows per page and 120 rows, page 2 starts at row 102. Its computed last
        ' row, 152, is clipped to 119, so 18 rows are drawn.
        Dim firstRow As Integer = page * m_renderInfo.最大行数
        Dim lastRow As Integer = firstRow + m_renderInfo.最大行数 - 1
        If lastRow >= m_rows.Count Then
            lastRow = m_rows.Count - 1
        End If
        Dim rowCount As Integer = lastRow - firstRow + 1

        Dim str As String = m_title.Text
        Dim titleSize As SizeF = g.MeasureString(str, m_titleFont)
        titleSize = Header.Margin.Apply(titleSize)
        ' The padded title width is taken from the border width, then halved with integer division
        ' to center the title.
        Dim x As Integer = CInt(border.Left + CLng(border.Width - titleSize.Width) \ 2L)
        g.DrawString(str, m_titleFont, Brushes.Black, x, top)
        top = CInt(top + titleSize.Height)

        For Each hdr As Header In m_headers
            str = hdr.Text
            Dim hdrSize As SizeF = g.MeasureString(str, m_headerFont)
            hdrSize = Header.Margin.Apply(hdrSize)
            x = origin.X
            g.DrawString(str, m_headerFont, Brushes.Black, x, top)
            top = CInt(top + hdrSize.Height)
        Next

        ' Vertical lines are drawn only between columns; the frame rectangle supplies the outer
        ' edges.
        Dim gridPen As New Pen(Color.Black, 0.5F)
        x = origin.X
        For c As Integer = 0 To m_columnHeader.Cells.Count - 2
            g.DrawLine(gridPen, x + m_renderInfo.カラムサイズ(c), top, x + m_renderInfo.カラムサイズ(c), top + m_renderInfo.カラムヘッダ高さ + rowCount * m_renderInfo.セル高さ)
            x += m_renderInfo.カラムサイズ(c)
        Next
        ' After the loop, x sits at the start of the last column. Adding that column's width gives
        ' the right edge used by the frame and horizontal lines.
        x += m_renderInfo.カラムサイズ(m_columnHeader.Cells.Count - 1)
        Dim frame As New Rectangle(origin.X, top, x - origin.X, m_renderInfo.カラムヘッダ高さ + rowCount * m_renderInfo.セル高さ)
        g.DrawRectangle(gridPen, frame)
        ' Separates the column header row from the data. The loop below adds one line between each
        ' pair of data rows.
        g.DrawLine(gridPen, frame.Left, frame.Top + m_renderInfo.カラムヘッダ高さ, frame.Right, frame.Top + m_renderInfo.カラムヘッダ高さ)
        For r As Integer = 1 To rowCount - 1
            g.DrawLine(gridPen, frame.Left, frame.Top + m_renderInfo.カラムヘッダ高さ + m_renderInfo.セル高さ * r, frame.Right, frame.Top + m_renderInfo.カラムヘッダ高さ + m_renderInfo.セル高さ * r)
        Next
        gridPen.Dispose()

        x = origin.X
        For c As Integer = 0 To m_columnHeader.Cells.Count - 1
            Dim headerRect As New Rectangle(x, top, m_renderInfo.カラムサイズ(c), m_renderInfo.カラムヘッダ高さ)
            Using headerFormat As StringFormat = getCellStringFormat(m_columnHeader.Cells(c).Align)
                g.DrawString(m_columnHeader.Cells(c).Text, m_columnHeaderFont, Brushes.Black, headerRect, headerFormat)
            End Using
            x += m_renderInfo.カラムサイズ(c)
        Next
        top += m_renderInfo.カラムヘッダ高さ

        Dim normalFont As Font = m_cellFont
        ' One bold variant of the cell font is made per page and disposed at the end, rather than
        ' one per bold cell.
        Dim boldFont As New Font(m_cellFont, FontStyle.Bold)
        For r As Integer = firstRow To lastRow
            x = origin.X
            For c As Integer = 0 To m_rows(r).Cells.Count - 1
                Dim rect As New Rectangle(x, top, m_renderInfo.カラムサイズ(c), m_renderInfo.セル高さ)
                ' The shared Brushes.Black must not be disposed, so only a brush built from a
                ' cell's own color is disposed after drawing.
                Dim textBrush As Brush = Brushes.Black
                If m_rows(r).Cells(c).Color.HasValue Then
                    textBrush = New SolidBrush(m_rows(r).Cells(c).Color.Value)
                End If
                Using cellFormat As StringFormat = getCellStringFormat(m_rows(r).Cells(c).Align)
                    If m_rows(r).Cells(c).Bold Then
                        g.DrawString(m_rows(r).Cells(c).Text, boldFont, textBrush, rect, cellFormat)
                    Else
                        g.DrawString(m_rows(r).Cells(c).Text, normalFont, textBrush, rect, cellFormat)
                    End If
                End Using
                If m_rows(r).Cells(c).Color.HasValue Then
                    textBrush.Dispose()
                End If
                ' Border lines are drawn after the text and over the grid. Each edge is drawn only
                ' when its color is set, using a default-width pen in that color.
                If m_rows(r).Cells(c).DrawBorderLine Then
                    If m_rows(r).Cells(c).BorderLineTop.HasValue Then
                        Using borderPen As New Pen(m_rows(r).Cells(c).BorderLineTop.Value)
                            g.DrawLine(borderPen, New Point(rect.Left, rect.Top), New Point(rect.Right, rect.Top))
                        End Using
                    End If
                    If m_rows(r).Cells(c).BorderLineLeft.HasValue Then
                        Using borderPen As New Pen(m_rows(r).Cells(c).BorderLineLeft.Value)
                            g.DrawLine(borderPen, New Point(rect.Left, rect.Top), New Point(rect.Left, rect.Bottom))
                        End Using
                    End If
                    If m_rows(r).Cells(c).BorderLineRight.HasValue Then
                        Using borderPen As New Pen(m_rows(r).Cells(c).BorderLineRight.Value)
                            g.DrawLine(borderPen, New Point(rect.Right, rect.Top), New Point(rect.Right, rect.Bottom))
                        End Using
                    End If
                    If m_rows(r).Cells(c).BorderLineBottom.HasValue Then
                        Using borderPen As New Pen(m_rows(r).Cells(c).BorderLineBottom.Value)
                            g.DrawLine(borderPen, New Point(rect.Left, rect.Bottom), New Point(rect.Right, rect.Bottom))
                        End Using
                    End If
                End If
                x += m_renderInfo.カラムサイズ(c)
            Next
            top += m_renderInfo.セル高さ
        Next
        boldFont.Dispose()
    End Sub

    ''' <summary>
    ''' Fonts are in points, all in the given face: the title is 10 and underlined, header lines are
    ''' 7, and column headers and cells are 6. No layout exists until CreateBuffer runs.
    ''' </summary>
    Public Sub New(Optional fontFace As String = "ＭＳ ゴシック")
        m_title = New Header()
        m_headers = New List(Of Header)()
        m_columnHeader = New Row()
        m_rows = New List(Of Row)()
        m_renderInfo = Nothing
        m_titleFont = New Font(fontFace, 10.0F, FontStyle.Underline)
        m_headerFont = New Font(fontFace, 7.0F)
        m_columnHeaderFont = New Font(fontFace, 6.0F)
        m_cellFont = New Font(fontFace, 6.0F)
    End Sub

    ''' <summary>
    ''' Padding in whole units around measured text. A margin of 1 on every side turns a 40 x 12
    ''' size into 42 x 14.
    ''' </summary>
    Public Class Margin
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer

        ''' <summary>
        ''' Expands outward: the origin moves up and left by Left and Top, and each axis grows by
        ''' both of its margins.
        ''' </summary>
        Public Function Apply(r As Rectangle) As Rectangle
            Dim result As New Rectangle(r.Left - Left, r.Top - Top, r.Width + Right + Left, r.Height + Bottom + Top)
            Return result
        End Function

        Public Function Apply(s As SizeF) As SizeF
            Dim result As New SizeF(s.Width + Right + Left, s.Height + Bottom + Top)
            Return result
        End Function

        Public Sub New(Optional l As Integer = 0, Optional t As Integer = 0, Optional r As Integer = 0, Optional b As Integer = 0)
            Left = l
            Top = t
            Right = r
            Bottom = b
        End Sub
    End Class

    ''' <summary>
    ''' Inside ListPrinter the name Header resolves to this nested type, not the top-level Header
    ''' with its font and color, so Title and Headers hold these. Margin is Shared, so changing it
    ''' affects every ListPrinter.
    ''' </summary>
    Public Class Header
        Public Text As String
        Public Align As Alignment
        Public Shared Margin As ListPrinter.Margin = New ListPrinter.Margin(1, 1, 1, 1)
    End Class

    ''' <summary>
    ''' Color and the four BorderLine colors are optional. The border colors matter only when
    ''' DrawBorderLine is True. The Shared Margin feeds every cell height and width calculation in
    ''' every ListPrinter.
    ''' </summary>
    Public Class Cell
        Public Text As String
        Public Align As Alignment
        Public Bold As Boolean
        Public Color As Nullable(Of System.Drawing.Color)
        Public DrawBorderLine As Boolean
        Public BorderLineTop As Nullable(Of System.Drawing.Color)
        Public BorderLineLeft As Nullable(Of System.Drawing.Color)
        Public BorderLineBottom As Nullable(Of System.Drawing.Color)
        Public BorderLineRight As Nullable(Of System.Drawing.Color)
        Public Shared Margin As ListPrinter.Margin = New ListPrinter.Margin(1, 1, 1, 1)

        Public Sub New()
            Bold = False
            Color = Nothing
            DrawBorderLine = False
            BorderLineTop = Nothing
            BorderLineLeft = Nothing
            BorderLineBottom = Nothing
            BorderLineRight = Nothing
        End Sub
    End Class

    Public Class Row
        Public Cells As List(Of Cell)

        Public Sub New()
            Cells = New List(Of Cell)()
        End Sub
    End Class

    ''' <summary>
    ''' Written by CreateBuffer and read by Render. カラムサイズ holds one width per column, in column
    ''' header order.
    ''' </summary>
    Private Class RenderInfo
        Public ヘッダ高さ As Integer
        Public カラムヘッダ高さ As Integer
        Public セル高さ As Integer
        Public 最大行数 As Integer
        Public 総ページ数 As Integer
        Public カラムサイズ As List(Of Integer)

        Public Sub New()
            カラムサイズ = New List(Of Integer)()
        End Sub
    End Class

    Public Enum Alignment
        Left = 0
        Center = 1
        Right = 2
    End Enum
End Class
