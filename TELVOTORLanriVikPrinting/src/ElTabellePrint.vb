' Prints a GrapeCity ElTabelle Sheet through the standard PrintDocument events, putting a title, a
' page number and aligned header lines at the top of each page, then the sheet's rows inside a
' frame. OnBeginPrint resets the counters, and each OnPrintPage call renders one page through
' printPageCore. m_currentRow carries the next sheet row from page to page, and m_recordTop holds
' the vertical position where the next content is placed. drawPageHeader and drawCells measure and
' advance their state whether or not they draw. m_drawTruly decides whether the Graphics actually
' receives output, which lets pages before the start page be laid out silently. DrawFirstPage
' replays the begin, page and end handlers on a Graphics the caller supplies.
Imports System.Drawing
Imports GrapeCity.Win.ElTabelleSheet

Partial Public Class ElTabellePrint
    Inherits System.Drawing.Printing.PrintDocument

    Private m_sheet As Sheet
    Public Property Sheet() As Sheet
        Get
            Return m_sheet
        End Get
        Set(ByVal value As Sheet)
            m_sheet = value
        End Set
    End Property

    ''' <summary>
    ''' The title prints centred at the top margin; the constructor replaces its font with an 18
    ''' point one.
    ''' </summary>
    Private m_title As Header = New Header()
    Public Property Title() As Header
        Get
            Return m_title
        End Get
        Set(ByVal value As Header)
            m_title = value
        End Set
    End Property

    ''' <summary>
    ''' Headers are grouped by alignment, and each list prints as its own column under the title,
    ''' top to bottom in the order added.
    ''' </summary>
    Private m_headersLeft As List(Of Header) = New List(Of Header)
    Private m_headersCenter As List(Of Header) = New List(Of Header)
    Private m_headersRight As List(Of Header) = New List(Of Header)

    Private m_printRowHeader As Boolean = False
    ''' <summary>
    ''' A value of -1 means no start page; OnPrintPage skips pages only when this is greater than 1,
    ''' and both limits are overwritten when the print dialog selects a page range.
    ''' </summary>
    Private m_pageStart As Integer = -1

    Private m_pageEnd As Integer = -1
    ''' <summary>
    ''' The border colour and header fore colours apply only when m_colorPrint is True; otherwise
    ''' pens and brushes are black.
    ''' </summary>
    Private m_borderLineColor As Color = Color.Black
    Private m_fillBackColor As Boolean = False
    Private m_colorPrint As Boolean = False
    Private m_pageNoFont As Font = New Font("ＭＳ 明朝", 10, FontStyle.Regular, GraphicsUnit.Point)
    Private m_noClip As Boolean = True


    Public Property PageNoFont() As Font
        Get
            Return m_pageNoFont
        End Get
        Set(ByVal value As Font)
            m_pageNoFont = value
        End Set
    End Property

    Public Property BorderLineColor() As Color
        Get
            Return m_borderLineColor
        End Get
        Set(ByVal value As Color)
            m_borderLineColor = value
        End Set
    End Property

    Public Property FillBackColor() As Boolean
        Get
            Return m_fillBackColor
        End Get
        Set(value As Boolean)
            m_fillBackColor = value
        End Set
    End Property

    Public Property ColorPrint() As Boolean
        Get
            Return m_colorPrint
        End Get
        Set(ByVal value As Boolean)
            m_colorPrint = value
        End Set
    End Property

    Public Property PageStart() As Integer
        Get
            Return m_pageStart
        End Get
        Set(ByVal value As Integer)
            m_pageStart = value
        End Set
    End Property

    Public Property PageEnd() As Integer
        Get
            Return m_pageEnd
        End Get
        Set(ByVal value As Integer)
            m_pageEnd = value
        End Set
    End Property

    Public Property PrintRowHeader() As Boolean
        Get
            Return m_printRowHeader
        End Get
        Set(ByVal value As Boolean)
            m_printRowHeader = value
        End Set
    End Property

    Public Property NoClip() As Boolean
        Get
            Return m_noClip
        End Get
        Set(value As Boolean)
            m_noClip = value
        End Set
    End Property

    ''' <summary>
    ''' The thin width is used for borders with no style and for dashed, dotted and double borders;
    ''' the fat width is used for other styles and for the outer record frame.
    ''' </summary>
    Private m_thinLineWidth As Single = 0.4F
    Public Property ThinLineWidth() As Single
        Get
            Return m_thinLineWidth
        End Get
        Set(ByVal value As Single)
            m_thinLineWidth = value
        End Set
    End Property

    Private m_fatLineWidth As Single = 1.0F
    Public Property FatLineWidth() As Single
        Get
            Return m_fatLineWidth
        End Get
        Set(ByVal value As Single)
            m_fatLineWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Only the three alignment lists are emptied; the title is kept.
    ''' </summary>
    Public Sub ClearHeader()
        m_headersLeft.Clear()
        m_headersCenter.Clear()
        m_headersRight.Clear()
    End Sub

    ''' <summary>
    ''' A header whose Align is not Left, Center or Right matches no Case and is dropped silently.
    ''' </summary>
    Public Sub AddHeader(ByVal h As Header)
        Select Case h.Align
            Case HeaderAlign.Left
                m_headersLeft.Add(h)
            Case HeaderAlign.Center
                m_headersCenter.Add(h)
            Case HeaderAlign.Right
                m_headersRight.Add(h)
        End Select
    End Sub

    Public Sub New(ByVal s As Sheet)
        m_sheet = s
        m_title.Font = New Font("ＭＳ 明朝", 18, FontStyle.Regular, GraphicsUnit.Point)
    End Sub

    ''' <summary>
    ''' m_pageNo counts pages from 1, m_recordTop is the y coordinate for the next content,
    ''' m_currentRow is the index of the next sheet row, and m_drawTruly switches real drawing on or
    ''' off.
    ''' </summary>
    Private m_pageNo As Integer
    Private m_recordTop As Integer
    Private m_currentRow As Integer
    Private m_recordFrame As Rectangle = New Rectangle()

    Private m_drawTruly As Boolean

    ''' <summary>
    ''' Every item is measured even when m_drawTruly is False, so the height the header block
    ''' reserves is the same whether or not the page is visible.
    ''' </summary>
    Private Sub drawPageHeader(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim ph As Integer = 0
        Dim ptext As String
        Dim pfont As Font
        Dim pbrush As Brush
        Dim psize As SizeF
        Dim px As Integer
        Dim py As Integer
        Dim pTop As Integer
        Dim pHeight As Integer
        Dim ph2 As Integer
        'taitoru
        ptext = m_title.Text
        pfont = m_title.Font
        pbrush = Brushes.Black
        psize = e.Graphics.MeasureString(ptext, pfont)
        ' Centring works like this: with a margin left of 100, a width of 600 and a text width of
        ' 200, px is 100 + (600 - 200) / 2 = 300.
        px = e.MarginBounds.Left + (e.MarginBounds.Width - psize.Width) / 2
        py = e.MarginBounds.Top
        If m_drawTruly Then
            e.Graphics.DrawString(ptext, pfont, pbrush, px, py)
        End If
        ' pTop is the bottom of the title, and all three header columns start from here.
        pTop = py + psize.Height
        ph = Math.Max(ph, pTop)
        pHeight = pTop
        'nanpagii
        ptext = (String.Format("Page:{0}", m_pageNo))
        pfont = m_pageNoFont
        pbrush = Brushes.Black
        psize = e.Graphics.MeasureString(ptext, pfont)
        ' Right alignment puts the text's right edge on the margin; with a margin right of 700 and
        ' a text width of 60, px is 640.
        px = e.MarginBounds.Right - psize.Width
        py = e.MarginBounds.Top
        If m_drawTruly Then
            e.Graphics.DrawString(ptext, pfont, pbrush, px, py)
        End If
        py = py + psize.Height
        ' pHeight becomes the lower of the title bottom and the page number bottom.
        pHeight = Math.Max(py, pHeight)

        ph = Math.Max(ph, pHeight)
        'left
        ph2 = pTop
        py = pTop
        For Each h As Header In m_headersLeft
            ptext = h.Text
            pfont = h.Font
            If (m_colorPrint) Then
                pbrush = New SolidBrush(h.ForeColor)
            Else
                pbrush = Brushes.Black
            End If
            psize = e.Graphics.MeasureString(ptext, pfont)
            px = e.MarginBounds.Left
            If m_drawTruly Then
                e.Graphics.DrawString(ptext, pfont, pbrush, px, py)
            End If
            py = py + psize.Height
            ' Only a brush created here is disposed, because Brushes.Black is a shared system
            ' brush.
            If (m_colorPrint) Then pbrush.Dispose()
        Next
        ph2 = Math.Max(py, ph2)
        py = pTop
        'center
        For Each h As Header In m_headersCenter
            ptext = h.Text
            pfont = h.Font
            If (m_colorPrint) Then
                pbrush = New SolidBrush(h.ForeColor)
            Else
                pbrush = Brushes.Black
            End If
            psize = e.Graphics.MeasureString(ptext, pfont)
            px = e.MarginBounds.Left + (e.MarginBounds.Width - psize.Width) / 2
            If m_drawTruly Then
                e.Graphics.DrawString(ptext, pfont, pbrush, px, py)
            End If
            py = py + psize.Height
            If (m_colorPrint) Then pbrush.Dispose()
        Next
        ph2 = Math.Max(py, ph2)
        py = pTop
        'right
        For Each h As Header In m_headersRight
            ptext = h.Text
            pfont = h.Font
            If (m_colorPrint) Then
                pbrush = New SolidBrush(h.ForeColor)
            Else
                pbrush = Brushes.Black
            End If
            psize = e.Graphics.MeasureString(ptext, pfont)
            px = e.MarginBounds.Right - psize.Width
            If m_drawTruly Then
                e.Graphics.DrawString(ptext, pfont, pbrush, px, py)
            End If
            py = py + psize.Height
            If (m_colorPrint) Then pbrush.Dispose()
        Next
        ph2 = Math.Max(py, ph2)
        ' For example, with the title ending at 130, two 20-high left headers end at 170 and one
        ' 25-high centre header ends at 155, so ph is 170.
        ph = Math.Max(ph, ph2)

        ' m_recordTop is increased rather than assigned, so its value before the call matters;
        ' with ph 170 it grows by 180, including the 10 unit gap.
        m_recordTop += ph
        m_recordTop += 10
    End Sub

    ''' <summary>
    ''' BorderLineからPen作成時設定するLineや型を指定。
    ''' </summary>
    ''' <param name="border"></param>
    ''' <returns></returns>
    Private Function createPenForBorder(ByVal border As BorderLine) As System.Drawing.Pen
        Dim p As System.Drawing.Pen = Nothing
        ' A border with no line style still gets a thin pen, so cells without a set border print a
        ' thin grid line.
        If border.IsLineStyleNone Then
            If (m_colorPrint) Then
                p = New System.Drawing.Pen(m_borderLineColor, m_thinLineWidth)
            Else
                p = New System.Drawing.Pen(Color.Black, m_thinLineWidth)
            End If
        Else
            ' Styled borders start with the fat width; dashed, dot-dot-dashed, dotted and double
            ' lines drop back to the thin width, and solid and other styles stay fat. The caller
            ' owns the returned pen and must dispose it.
            If m_colorPrint Then
                p = New System.Drawing.Pen(m_borderLineColor, m_fatLineWidth)
            Else
                p = New System.Drawing.Pen(Color.Black, m_fatLineWidth)
            End If

            Select Case border.LineStyle
                Case BorderLineStyle.DashLine
                    p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                    p.Width = m_thinLineWidth
                Case BorderLineStyle.DashDotDotLine
                    p.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
                    p.Width = m_thinLineWidth
                Case BorderLineStyle.DottedLine
                    p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
                    p.Width = m_thinLineWidth
                Case BorderLineStyle.DoubleLine
                    p.Width = m_thinLineWidth
            End Select
        End If
        Return p
    End Function

    ''' <summary>
    ''' Each of the four sides gets its own pen from createPenForBorder, and that pen is disposed
    ''' before the next side is drawn.
    ''' </summary>
    Private Sub drawCellBorder(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal cell As Cell, ByVal r As Rectangle)
        Dim b As BorderLine
        Dim p As System.Drawing.Pen
        Dim x1, y1, x2, y2 As Integer
        'left
        b = cell.GetBorder(Borders.Left)
        p = createPenForBorder(b)
        x1 = r.Left
        y1 = r.Top
        x2 = x1
        y2 = y1 + r.Height
        If m_drawTruly Then
            Select Case b.LineStyle
                Case BorderLineStyle.DoubleLine
                    ' A double border is drawn as two thin parallel strokes, one unit to each side
                    ' of the cell edge, so they are 2 units apart.
                    e.Graphics.DrawLine(p, x1 - 1, y1, x2 - 1, y2)
                    e.Graphics.DrawLine(p, x1 + 1, y1, x2 + 1, y2)
                Case Else
                    e.Graphics.DrawLine(p, x1, y1, x2, y2)
            End Select
        End If
        'right
        p.Dispose()
        b = cell.GetBorder(Borders.Right)
        p = createPenForBorder(b)
        x1 = r.Right
        y1 = r.Top
        x2 = x1
        y2 = y1 + r.Height
        If m_drawTruly Then
            Select Case b.LineStyle
                Case BorderLineStyle.DoubleLine
                    e.Graphics.DrawLine(p, x1 - 1, y1, x2 - 1, y2)
                    e.Graphics.DrawLine(p, x1 + 1, y1, x2 + 1, y2)
                Case Else
                    e.Graphics.DrawLine(p, x1, y1, x2, y2)
            End Select
        End If
        'top
        p.Dispose()
        b = cell.GetBorder(Borders.Top)
        p = createPenForBorder(b)
        x1 = r.Left
        y1 = r.Top
        x2 = x1 + r.Width
        y2 = y1
        If m_drawTruly Then
            Select Case b.LineStyle
                Case BorderLineStyle.DoubleLine
                    e.Graphics.DrawLine(p, x1, y1 - 1, x2, y2 - 1)
                    e.Graphics.DrawLine(p, x1, y1 + 1, x2, y2 + 1)
                Case Else
                    e.Graphics.DrawLine(p, x1, y1, x2, y2)
            End Select
        End If
        'bottom
        p.Dispose()
        b = cell.GetBorder(Borders.Bottom)
        p = createPenForBorder(b)
        x1 = r.Left
        y1 = r.Bottom
        x2 = r.Right
        y2 = y1
        If m_drawTruly Then
            Select Case b.LineStyle
                Case BorderLineStyle.DoubleLine
                    e.Graphics.DrawLine(p, x1, y1 - 1, x2, y2 - 1)
                    e.Graphics.DrawLine(p, x1, y1 + 1, x2, y2 + 1)
                Case Else
                    e.Graphics.DrawLine(p, x1, y1, x2, y2)
            End Select
        End If
        p.Dispose()

    End Sub

    ''' <summary>
    ''' レコード部分を描画 
    ''' </summary>
    ''' <param name="e"></param>
    Private Sub drawCells(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        'レコードを書き込める現在の状態（ページ）
        'レコード１行を描画
        For i As Integer = m_currentRow To m_sheet.MaxRows - 1
            ' The bottom check runs before each row, so a row that begins just above the margin is
            ' still drawn and may run past it; the page ends at the first row that starts at or
            ' below the bottom.
            If m_recordTop >= e.MarginBounds.Bottom Then
                Exit For
            End If
            ' Hidden rows produce no output but still advance m_currentRow, so they are not
            ' revisited on the next page.
            If (Not m_sheet.Rows(i).Hidden) Then
                drawCurrentRecord(e)
            End If
            m_currentRow += 1
        Next
        ' The frame is drawn after the rows, using the m_recordFrame rectangle as it stands at
        ' that point.
        Dim p As System.Drawing.Pen
        If (m_colorPrint) Then
            p = New System.Drawing.Pen(m_borderLineColor, m_fatLineWidth)
        Else
            p = New System.Drawing.Pen(Color.Black, m_fatLineWidth)
        End If
        If m_drawTruly Then
            e.Graphics.DrawRectangle(p, m_recordFrame)
        End If
        p.Dispose()
    End Sub

#Region "OnPrint関連ハンドラ"
    ''' <summary>
    ''' The page and row counters and m_drawTruly are reset here, so each new print job starts from
    ''' the first row with drawing on.
    ''' </summary>
    Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnBeginPrint(e)
        m_pageNo = 1
        m_currentRow = 0
        m_drawTruly = True
    End Sub
    Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        MyBase.OnPrintPage(e)

        '固定印刷設定（印刷ダイアログ設定）を内部に取り込む
        If e.PageSettings.PrinterSettings.PrintRange = System.Drawing.Printing.PrintRange.SomePages Then
            m_pageStart = e.PageSettings.PrinterSettings.FromPage
            m_pageEnd = e.PageSettings.PrinterSettings.ToPage
        End If

        'カレントシートの印刷についてだけの実装
        '実印刷開始ページまでスキップ
        If m_pageNo = 1 And m_pageNo < m_pageStart Then

            '描画をしないで一ページづつ進める
            m_drawTruly = False
            For i As Integer = m_pageNo To m_pageStart - 1
                printPageCore(e)
                ' If the rows run out before the start page is reached, nothing remains to print
                ' and the job is cancelled.
                If m_currentRow >= m_sheet.MaxRows Then
                    e.Cancel = True
                    Exit Sub
                End If
            Next

            m_drawTruly = True
        End If

        printPageCore(e)

        '終了ページ以降は印刷を担保しない
        If m_pageEnd <> -1 And m_pageNo > m_pageEnd Then
            e.HasMorePages = False
        ElseIf m_currentRow >= m_sheet.MaxRows Then '全レコード出力終了
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

    End Sub

    Protected Overrides Sub OnEndPrint(e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnEndPrint(e)

    End Sub
    Protected Overrides Sub OnQueryPageSettings(ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs)
        MyBase.OnQueryPageSettings(e)

    End Sub
#End Region

    ''' <summary>
    ''' Exactly one OnPrintPage pass runs and HasMorePages is ignored, so only one page of content
    ''' reaches g; the PageStart and PageEnd handling still applies to that pass.
    ''' </summary>
    Public Sub DrawFirstPage(ByVal g As System.Drawing.Graphics, ByVal marginBound As System.Drawing.Rectangle, ByVal pageBound As System.Drawing.Rectangle, ByVal ps As System.Drawing.Printing.PageSettings)
        '!!!First page only!!!
        Dim pea As System.Drawing.Printing.PrintEventArgs = New System.Drawing.Printing.PrintEventArgs()
        OnBeginPrint(pea)
        Dim pea2 As System.Drawing.Printing.PrintPageEventArgs = New System.Drawing.Printing.PrintPageEventArgs(g, marginBound, pageBound, ps)
        OnPrintPage(pea2)
        Dim pea3 As System.Drawing.Printing.PrintEventArgs = New System.Drawing.Printing.PrintEventArgs()
        OnEndPrint(pea3)
    End Sub

End Class
