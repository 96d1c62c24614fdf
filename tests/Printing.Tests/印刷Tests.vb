Imports System.Drawing.Printing
Imports System.IO
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Printing
Imports Xunit

''' <summary>TELVOTORLanriVikPrinting の印刷（頁番号、一覧、シートの印刷）。</summary>
Public Class 印刷Tests

    ''' <summary>
    ''' A three-page document built through MyBase.New(3). After the base handler runs it records
    ''' CurrentPage for each page that was not aborted, so tests can see which 0-based pages were
    ''' really printed.
    ''' </summary>
    Private Class 三頁
        Inherits SuperPrintDocument
        Public 頁 As New List(Of Integer)
        Public Sub New()
            MyBase.New(3)
        End Sub
        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If Not m_abortPrint Then 頁.Add(CurrentPage)
        End Sub
    End Class

    ''' <summary>
    ''' Encodes a page as PNG bytes so two renderings can be compared by content.
    ''' </summary>
    Private Shared Function PNG(ByVal b As Bitmap) As Byte()
        Using m As New MemoryStream()
            b.Save(m, Imaging.ImageFormat.Png)
            Return m.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Asks for pages fromPage to toPage, numbered from 1 as a user would type them.
    ''' </summary>
    Private Shared Function 範囲(ByVal fromPage As Integer, ByVal toPage As Integer) As PageSettings
        Dim ps As New PageSettings()
        ps.PrinterSettings.PrintRange = PrintRange.SomePages
        ps.PrinterSettings.ToPage = toPage
        ps.PrinterSettings.FromPage = fromPage
        Return ps
    End Function

    <Fact>
    Public Sub SuperPrintDocumentは頁に番号を振り範囲を守る()
        Dim d As New 三頁()
        d.SetPageNoStyle(New Font("Arial", 12), Color.Black, HeaderAlign.Right, True)
        Dim pages = 印刷(d)
        Assert.Equal({0, 1, 2}, d.頁)
        ' 番号は下余白の外、右寄せ
        Assert.True(描いてある(pages(2), New Rectangle(600, 1000, 150, 60)))
        Assert.False(描いてある(pages(2), New Rectangle(0, 0, 850, 1000)))
        Dim d2 As New 三頁()
        ' A range of 2–5 on a three-page document prints pages 2 and 3, which are indices 1 and 2.
        ' The part of the range past the last page is simply not printed.
        Assert.Equal(2, 印刷(d2, 範囲(2, 5)).Count)
        Assert.Equal({1, 2}, d2.頁)
        Dim d3 As New 三頁()
        ' Pages 4–5 lie beyond all three pages, so the job yields no pages.
        Assert.Empty(印刷(d3, 範囲(4, 5)))
    End Sub

    <Fact>
    Public Sub ListPrinterは見出しと行を頁の中に割り付ける()
        Dim lp As New ListPrinter()
        lp.Title.Text = "杭一覧"
        lp.Headers.Add(New ListPrinter.Header() With {.Text = "現場：試験"})
        For Each h As String In {"No", "杭番", "深度"}
            lp.ColumnHeader.Cells.Add(New ListPrinter.Cell() With {.Text = h})
        Next
        Dim border As New Rectangle(100, 100, 650, 900)
        Using b As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(b)
            g.PageUnit = GraphicsUnit.Display
            ' CreateBuffer returns the page count, which is 0 while there are no rows, even with a
            ' title and headers set.
            Assert.Equal(0, lp.CreateBuffer(g, border))
            For i As Integer = 1 To 300
                Dim row As New ListPrinter.Row()
                For Each t As String In {CStr(i), "A-" & i, "12.50"}
                    row.Cells.Add(New ListPrinter.Cell() With {.Text = t})
                Next
                lp.Rows.Add(row)
            Next
            Dim pages As Integer = lp.CreateBuffer(g, border)
            ' 300 rows need more than one page but fewer pages than rows.
            Assert.InRange(pages, 2, 299)
            ' 各頁とも表は枠の中に収まる（最終頁は残りの行だけ）
            For p As Integer = 0 To pages - 1
                g.Clear(Color.White)
                lp.Render(g, border, p)
                ' The strip from y = 900 to 1000 inside the border has ink on every page except
                ' the last. This shows that full pages are filled to the bottom before a page
                ' break.
                Assert.True(描いてある(b, New Rectangle(100, 900, 650, 100)) = (p < pages - 1), "page " & p)
                ' Nothing is drawn more than 3 pixels past the border's bottom (1000) or right
                ' edge (750).
                Assert.False(描いてある(b, New Rectangle(0, 1003, 850, 97)), "page " & p)
                Assert.False(描いてある(b, New Rectangle(753, 0, 97, 1100)), "page " & p)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ElTabellePrintはシートのセルを行の順に頁へ描く()
        Dim s As Sheet = 表(3, 60)
        Dim d As New ElTabellePrint(s)
        d.Title.Text = "一覧"
        Dim pages = 印刷(d)
        ' Sixty rows of three cells fill two pages.
        Assert.Equal(2, pages.Count)
        ' 1 行目の文字を消すと 1 頁目だけが変わる
        s(1, 0).Text = ""
        Dim again = 印刷(d)
        ' Only page 1 changes, which shows that row 0 is drawn on the first page alone.
        Assert.NotEqual(PNG(pages(0)), PNG(again(0)))
        Assert.Equal(PNG(pages(1)), PNG(again(1)))
        ' 開始頁 2 は 2 頁目と同じ 1 頁、終了頁 1 は 1 頁だけ
        d.PageStart = 2
        ' With start page 2, a single page is printed, and it is identical to the earlier second
        ' page.
        Assert.Equal({PNG(again(1))}, 印刷(d).Select(AddressOf PNG))
        d.PageStart = -1
        d.PageEnd = 1
        Assert.Single(印刷(d))
        ' 隠した行は印刷しない
        d.PageEnd = -1
        ' Hiding rows 10–39 leaves 30 visible rows, which fit on one page.
        For r As Integer = 10 To 39
            s.Rows(r).Hidden = True
        Next
        Assert.Single(印刷(d))
    End Sub

    <Fact>
    Public Sub ElTabellePrintR2はシートの見出しとセルを頁に割り付ける()
        Dim s As Sheet = 表(3, 60)
        s.ColumnHeaders(0, 0).Caption = "No."
        s.Rows(5).Hidden = True
        Dim d As New ElTabellePrintR2(s)
        d.Title.Text = "一覧"
        Dim pages = 印刷(d)
        Assert.Equal(2, pages.Count)
        Dim texts As List(Of String) = d.Cells.Select(Function(c) c.Text).ToList()
        ' Cells holds the 3 column headers plus 3 cells for each of the 59 visible rows. Hidden
        ' row 5 contributes none.
        Assert.Equal(3 + 59 * 3, texts.Count)
        Assert.Contains("No.", texts)
        Assert.Contains("2,59", texts)
        Assert.DoesNotContain("0,5", texts)
        Assert.True(描いてある(pages(1), New Rectangle(100, 130, 240, 40)))
    End Sub

    <Fact>
    Public Sub SuperPrintDocumentは範囲印刷の後の全頁印刷で全頁を出す()
        Dim d As New 三頁()
        Assert.Single(印刷(d, 範囲(1, 1)))
        d.頁.Clear()
        ' A new job with default settings prints all three pages again, so the range from the
        ' previous job is not carried over.
        Assert.Equal(3, 印刷(d).Count)
        Assert.Equal({0, 1, 2}, d.頁)
    End Sub

    Private Shared Function 行(ByVal r As Integer) As CellPrinterCell
        ' One cell whose range starts and ends at column 0, row r.
        Return New CellPrinterCell() With {.Text = CStr(r), .Range = New CellPrinterRange(New CellPrinterCellPosition(0, r), New CellPrinterCellPosition(0, r))}
    End Function

    <Fact>
    Public Sub CellPrinterは枠付きで範囲が頁数を越えても落ちない()
        Dim d As New CellPrinter() With {.DrawGridFrame = True}
        d.Cells.Add(行(0))
        ' The single cell fits on one page, but the range asks for pages 1–2. The job is expected
        ' to finish with two pages rather than fail.
        Assert.Equal(2, 印刷(d, 範囲(1, 2)).Count)
    End Sub
End Class
