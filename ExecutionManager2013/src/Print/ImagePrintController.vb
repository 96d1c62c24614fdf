Imports System.Drawing
Imports System.Drawing.Printing

Namespace Print

    ''' <summary>
    ''' 各ページをいったん絵（1/100 インチを 1 ドット、プレビューと同じ）に描き、それをプリンタのページに写す印刷処理。
    ''' Mono のプリンタ描画は文字の位置だけ 1/100 インチではなくポイントで置く（線とずれる）ため。
    ''' 絵を細かくする座標の変換は、グラフの描画が縦書きの後に ResetTransform で消すので使えない。
    ''' </summary>
    Public Class ImagePrintController
        Inherits StandardPrintController

        ''' <summary>
        ''' Both calls share these fields for the page in progress, so they must alternate: each
        ''' start creates a bitmap and its Graphics, and each end uses them and disposes them.
        ''' </summary>
        Private m_printer As Graphics
        Private m_page As Bitmap
        Private m_g As Graphics
        Private m_bounds As Rectangle

        Public Overrides Function OnStartPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs) As Graphics
            m_printer = MyBase.OnStartPage(document, e)
            ' 用紙全体（Mono の PageBounds は横向きでも縦の寸法のまま）
            Dim ps As PaperSize = e.PageSettings.PaperSize
            ' PaperSize is in hundredths of an inch, so a portrait A4 of 827 by 1169 becomes 1169
            ' by 827 in landscape.
            m_bounds = If(e.PageSettings.Landscape, New Rectangle(0, 0, ps.Height, ps.Width), New Rectangle(0, 0, ps.Width, ps.Height))
            m_page = New Bitmap(m_bounds.Width, m_bounds.Height)
            ' 1 ドット = 1/100 インチなので、文字が実寸になるよう 100 dpi とする
            m_page.SetResolution(100, 100)
            m_g = Graphics.FromImage(m_page)
            m_g.Clear(Color.White)
            Return m_g
        End Function

        Public Overrides Sub OnEndPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs)
            ' The bitmap's Graphics is released before the bitmap is copied onto the printer page
            ' over the same paper rectangle.
            m_g.Dispose()
            m_printer.DrawImage(m_page, m_bounds)
            m_page.Dispose()
            MyBase.OnEndPage(document, e)
        End Sub
    End Class

End Namespace
