' Extends PrintDocument with page bookkeeping for a known page count. OnBeginPrint resets the
' counters. On the first page, OnPrintPage applies a SomePages range; on every page it may draw a
' page-number label outside the margin bounds. It then sets HasMorePages from zero-based current
' and last page indexes. CurrentPage, LastPage, MaxPage and m_abortPrint are exposed to
' subclasses; m_abortPrint is set when the requested range starts beyond the document.
Imports System.Drawing
Imports System.Drawing.Printing

''' <summary>
''' 印刷した最大ページ数を返すなど機能を加えた PrintDocument です。
''' </summary>
''' <remarks></remarks>
Public Class SuperPrintDocument
    Inherits System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Zero-based index of the next page to print. OnPrintPage advances it after drawing the label.
    ''' </summary>
    Private m_currentPage As Integer
    Private m_lastPage As Integer
    Private m_maxPage As Integer
    ''' <summary>
    ''' Counts pages printed in this job, starting at 1. A printed range 3 to 5 is therefore
    ''' labelled 1, 2 and 3.
    ''' </summary>
    Private m_pageNo As Integer
    Private m_pageTotalNo As Integer
    Protected m_abortPrint As Boolean
    Private m_drawPageNo As Boolean = True
    Private m_pageNoFont As Font
    Private m_pageNoColor As Color
    Private m_pageNoAlign As HeaderAlign
    Private m_pageNoFooter As Boolean
    Private m_pageNoFormat As String

    Public Property DrawPageNo() As Boolean
        Get
            Return m_drawPageNo
        End Get
        Set(value As Boolean)
            m_drawPageNo = value
        End Set
    End Property

    ''' <summary>
    ''' DrawPageNo を True にすることで印刷される、ページ番号のスタイルをセットします。
    ''' </summary>
    ''' <param name="font">フォント</param>
    ''' <param name="color">色</param>
    ''' <param name="horzAlign">横位置</param>
    ''' <param name="isFooter">フッター領域かどうか</param>
    ''' <param name="format">書式指定。デフォルトは"{0}/{1}"(1/5 の形式で出力される。)</param>
    ''' <remarks></remarks>
    Public Sub SetPageNoStyle(font As Font, color As Color, Optional horzAlign As HeaderAlign = HeaderAlign.Center, Optional isFooter As Boolean = False, Optional format As String = "{0}/{1}")
        m_pageNoFont = font
        m_pageNoColor = color
        m_pageNoAlign = horzAlign
        m_pageNoFooter = isFooter
        m_pageNoFormat = format
    End Sub

    ''' <summary>
    ''' 現在のページ（最初のページは0）
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property CurrentPage() As Integer
        Get
            ' Subtracting 1 turns the already advanced counter into the index of the page just
            ' handled by OnPrintPage.
            Return m_currentPage - 1
        End Get
    End Property

    ''' <summary>
    ''' 印刷する最後のページ番号
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property LastPage() As Integer
        Get
            Return m_lastPage
        End Get
    End Property

    ''' <summary>
    ''' 印刷最大ページ数
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Property MaxPage() As Integer
        Get
            Return m_maxPage
        End Get
        Set(ByVal value As Integer)
            ' Setting MaxPage also resets the last index to the final page, dropping any narrower
            ' range.
            m_maxPage = value
            'lastpage側も初期化
            m_lastPage = value - 1
        End Set

    End Property

    Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnBeginPrint(e)

        'プロパティ初期化
        m_currentPage = 0
        m_lastPage = m_maxPage - 1

        m_pageNo = 0
        m_pageTotalNo = 0

        m_abortPrint = False

    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        MyBase.OnPrintPage(e)

        m_pageNo += 1

        ' Runs once, on the first page. A FromPage past MaxPage cancels the job. Otherwise ToPage
        ' is clamped and the 1-based range becomes zero-based indexes. Example: MaxPage 5 and
        ' range 2 to 9 give ToPage 5, current index 1 and last index 4.
        If m_currentPage = 0 AndAlso e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages Then
            If e.PageSettings.PrinterSettings.FromPage > m_maxPage Then
                e.Cancel = True
                m_abortPrint = True
                Return
            Else
                If e.PageSettings.PrinterSettings.ToPage > m_maxPage Then
                    e.PageSettings.PrinterSettings.ToPage = m_maxPage
                End If
                m_currentPage = e.PageSettings.PrinterSettings.FromPage - 1
                m_lastPage = e.PageSettings.PrinterSettings.ToPage - 1
            End If
        End If

        'ページNo
        If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages Then
            ' The label's total is the clamped range size (4 in the example above); otherwise it
            ' is MaxPage.
            m_pageTotalNo = e.PageSettings.PrinterSettings.ToPage - e.PageSettings.PrinterSettings.FromPage + 1
        Else
            m_pageTotalNo = m_maxPage
        End If
        If m_drawPageNo Then
            Dim str As String = String.Format(m_pageNoFormat, m_pageNo, m_pageTotalNo)
            Dim sz As SizeF
            Dim x As Integer = 0
            Dim y As Integer = 0
            sz = e.Graphics.MeasureString(str, m_pageNoFont)
            Select Case m_pageNoAlign
                Case HeaderAlign.Left
                    x = e.MarginBounds.Left
                Case HeaderAlign.Center
                    x = CInt(e.MarginBounds.Left + ((e.MarginBounds.Width - sz.Width) / 2))
                Case HeaderAlign.Right
                    x = CInt(e.MarginBounds.Right - sz.Width)
            End Select
            If m_pageNoFooter Then
                ' A footer label sits one text height below the bottom margin, and a header label
                ' one text height above the top margin, so both fall outside MarginBounds.
                y = CInt(e.MarginBounds.Bottom + sz.Height)
            Else
                y = CInt(e.MarginBounds.Top - sz.Height)
            End If
            Using br As New SolidBrush(m_pageNoColor)
                e.Graphics.DrawString(str, m_pageNoFont, br, x, y)
            End Using
        End If

        m_currentPage += 1

        ' The job continues while the next index is not past the last. With last index 4, printing
        ' index 4 ends it.
        If m_currentPage > m_lastPage Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

    End Sub

    Protected Overrides Sub OnEndPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnEndPrint(e)
    End Sub

    ''' <summary>
    ''' Page-number defaults are a 10-point font, black, centered, above the margin, with the
    ''' number/total format.
    ''' </summary>
    Public Sub New(ByVal maxPage As Integer)
        m_maxPage = maxPage
        m_lastPage = maxPage - 1
        m_pageNoFont = New Font("Arial", 10)
        m_pageNoColor = Color.Black
        m_pageNoAlign = HeaderAlign.Center
        m_pageNoFooter = False
        m_pageNoFormat = "{0}/{1}"
    End Sub

End Class
