Imports System.Drawing
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Common.ElTabelle

''' <summary>
''' ElTabellePrint の 1 ページ分の描画。列幅と行高さはシートのものをそのまま使う。
''' </summary>
Partial Public Class ElTabellePrint

    ''' <summary>
    ''' 1 ページを描画する。m_drawTruly が False のときは位置とカレント行だけを進める。
    ''' </summary>
    Private Sub printPageCore(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' drawPageHeader はヘッダーの下端を m_recordTop に足すので、0 から始める
        m_recordTop = 0
        drawPageHeader(e)
        ' Starts as a zero-size rectangle at the left margin and grows by union with each header
        ' row and record, ending as the outline of the printed table.
        m_recordFrame = New Rectangle(e.MarginBounds.Left, m_recordTop, 0, 0)

        '列ヘッダー（各ページの先頭に印刷する）
        For hr As Integer = 0 To m_sheet.ColumnHeaders.MaxRows - 1
            Dim x As Integer = e.MarginBounds.Left
            Dim h As Integer = m_sheet.ColumnHeaders.GetRow(hr).Height
            If m_printRowHeader Then
                ' The corner header fills the row-header column above the records, just as each
                ' record's row header widens its row.
                Dim w As Integer = m_sheet.CornerHeaders(0, hr).Size.Width
                drawBox(e, m_sheet.CornerHeaders(0, hr).Caption, m_sheet.CornerHeaders(0, hr).Font, New Rectangle(x, m_recordTop, w, h), StringAlignment.Center)
                x += w
            End If
            For c As Integer = 0 To m_sheet.MaxColumns - 1
                If Not m_sheet.Columns(c).Hidden Then
                    Dim w As Integer = m_sheet.Columns(c).Width
                    drawBox(e, m_sheet.ColumnHeaders(c, hr).Caption, m_sheet.ColumnHeaders(c, hr).Font, New Rectangle(x, m_recordTop, w, h), StringAlignment.Center)
                    x += w
                End If
            Next
            ' x minus the left margin is the width drawn for this header row. For example, a
            ' 40-wide corner plus visible columns of 80 and 60 gives a 180-wide band.
            m_recordFrame = Rectangle.Union(m_recordFrame, New Rectangle(e.MarginBounds.Left, m_recordTop, x - e.MarginBounds.Left, h))
            m_recordTop += h
        Next

        ' Records are laid out from the m_recordTop that the header rows left behind.
        drawCells(e)
        ' Counted even when m_drawTruly is False, so a pass that only measures still numbers its
        ' pages.
        m_pageNo += 1
    End Sub

    ''' <summary>
    ''' カレント行（m_currentRow）を 1 行描画し、m_recordTop を行の高さだけ進める。
    ''' </summary>
    Private Sub drawCurrentRecord(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim x As Integer = e.MarginBounds.Left
        Dim h As Integer = m_sheet.Rows(m_currentRow).Height
        If m_printRowHeader Then
            ' 行ヘッダーは見出しが無ければ行番号（1 から）
            Dim rh As GrapeCity.Win.ElTabelleSheet.Header = m_sheet.RowHeaders(0, m_currentRow)
            Dim caption As String = rh.Caption
            ' Example: row index 4 with no caption prints "5".
            If String.IsNullOrEmpty(caption) Then
                caption = (m_currentRow + 1).ToString
            End If
            drawBox(e, caption, rh.Font, New Rectangle(x, m_recordTop, rh.Size.Width, h), StringAlignment.Center)
            x += rh.Size.Width
        End If
        For c As Integer = 0 To m_sheet.MaxColumns - 1
            If m_sheet.Columns(c).Hidden Then
                Continue For
            End If
            Dim cell As Cell = m_sheet(c, m_currentRow)
            Dim r As New Rectangle(x, m_recordTop, m_sheet.Columns(c).Width, h)
            Dim text As String = CellUtil.GetCaption(m_sheet, New Position(c, m_currentRow))
            Dim align As StringAlignment = StringAlignment.Near
            ' Any horizontal alignment other than Center and Right, including default and left,
            ' prints flush left (Near).
            Select Case CellUtil.GetAlignHorizontal(m_sheet, New Position(c, m_currentRow))
                Case AlignHorizontal.Center
                    align = StringAlignment.Center
                Case AlignHorizontal.Right
                    align = StringAlignment.Far
            End Select
            ' In a non-drawing pass, neither background nor text is painted. drawCellBorder is
            ' still called, and x and m_recordTop still advance.
            If m_drawTruly Then
                If m_fillBackColor Then
                    Using backBrush As New SolidBrush(cell.BackColor)
                        e.Graphics.FillRectangle(backBrush, r)
                    End Using
                End If
                ' Monochrome output forces black text; colour output uses DisabledForeColor for
                ' cells that are not Enabled.
                Dim fore As Color = Color.Black
                If m_colorPrint Then
                    fore = If(cell.Enabled, cell.ForeColor, cell.DisabledForeColor)
                End If
                drawText(e, text, cell.Font, fore, r, align, cell.AlignVertical)
            End If
            drawCellBorder(e, cell, r)
            x += r.Width
        Next
        m_recordFrame = Rectangle.Union(m_recordFrame, New Rectangle(e.MarginBounds.Left, m_recordTop, x - e.MarginBounds.Left, h))
        m_recordTop += h
    End Sub

    ''' <summary>
    ''' 見出しのセルを細線の枠付きで描画する。
    ''' </summary>
    Private Sub drawBox(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal text As String, ByVal font As Font, ByVal r As Rectangle, ByVal align As StringAlignment)
        ' Headings paint nothing in a non-drawing pass, but their callers still advance x and
        ' m_recordTop.
        If Not m_drawTruly Then
            Return
        End If
        drawText(e, text, font, Color.Black, r, align, AlignVertical.Default)
        ' The border follows m_colorPrint like the cell text: m_borderLineColor in colour, black
        ' otherwise.
        Using p As New System.Drawing.Pen(If(m_colorPrint, m_borderLineColor, Color.Black), m_thinLineWidth)
            e.Graphics.DrawRectangle(p, r)
        End Using
    End Sub

    Private Sub drawText(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal text As String, ByVal font As Font, ByVal color As Color, ByVal r As Rectangle, ByVal align As StringAlignment, ByVal vAlign As AlignVertical)
        ' A new format is built for each call and disposed at the end. Text never wraps, so a long
        ' caption stays on one line.
        Dim sf As New StringFormat()
        sf.Alignment = align
        Select Case vAlign
            Case AlignVertical.Top
                sf.LineAlignment = StringAlignment.Near
            Case AlignVertical.Bottom
                sf.LineAlignment = StringAlignment.Far
            Case Else
                sf.LineAlignment = StringAlignment.Center
        End Select
        ' NoClip なら列幅をはみ出す文字もそのまま印刷する
        sf.FormatFlags = StringFormatFlags.NoWrap
        If m_noClip Then
            sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoClip
        End If
        Using textBrush As New SolidBrush(color)
            ' The text area is inset 2 units on each side: a cell at X=100 with width 50 draws its
            ' text between X 102 and 148.
            e.Graphics.DrawString(text, font, textBrush, New RectangleF(r.X + 2, r.Y, r.Width - 4, r.Height), sf)
        End Using
        sf.Dispose()
    End Sub

End Class
