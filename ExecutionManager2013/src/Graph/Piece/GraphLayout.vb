' Computes where each piece of the graph image goes inside a given rectangle. After a MARGIN
' inset, the header takes a strip at the top and the footer a strip at the bottom, each sized by
' asking its renderer. The remainder is split into maxNum equal-width line columns, with an extra
' gap before the fifth. Each column is divided into a Y-label strip on the left, an X-label strip
' across the top and the plot area below and to the right. The regions come back in a Result that
' GraphImage passes to the renderers.
Namespace Graph.Piece
Public NotInheritable Class GraphLayout
    Private Const MARGIN As Integer = 10        'ヘッダ，フッタ，グラフ領域とそれ以外の領域との間隔余白
    Private Const INTERVAL_MARGIN As Integer = 10   '４列目と５列目との間隔余白

    Public Sub New()

    End Sub

    Public Shared Function Create(ByVal g As Graphics, ByVal rect As Rectangle, ByVal headerDat As HeaderPartData, ByVal lineDats As List(Of LinePartData), ByVal footerDat As FooterPartData, ByVal maxNum As Integer) As Result
        Dim result As New Result()
        Dim rectLayout As Rectangle = rect
        ' Inflate with negative values shrinks every side: a rect of (0,0,820,600) becomes
        ' (10,10,800,580).
        rectLayout.Inflate(-MARGIN, -MARGIN)

        'ヘッダ部サイズ
        If headerDat IsNot Nothing Then
            Dim 幅 As Integer = HeaderPartRenderer.GetObject().QueryHeight(g, headerDat, rectLayout)
            result.HeaderPartRegion = New Rectangle(rectLayout.Left, rectLayout.Top, rectLayout.Width, 幅)
            rectLayout = New Rectangle(rectLayout.Left, rectLayout.Top + 幅, rectLayout.Width, rectLayout.Height - 幅)
        End If

        If footerDat IsNot Nothing Then
            Dim height As Integer = FooterPartRenderer.GetObject().QueryHeight(g, footerDat, rectLayout)
            result.FooterPartRegion = New Rectangle(rectLayout.Left, rectLayout.Bottom - height, rectLayout.Width, height)
            ' Subtracting MARGIN as well leaves a gap between the plot columns and the footer;
            ' there is no such gap under the header.
            rectLayout = New Rectangle(rectLayout.Left, rectLayout.Top, rectLayout.Width, rectLayout.Height - height - MARGIN)  '入れたくないのでこの余白を引く
        End If

        If lineDats IsNot Nothing AndAlso lineDats.Count > 0 Then
            Dim frp As LinePartRenderer = LinePartRenderer.GetObject()
            Dim 縦列間隔 As Integer = 0
            If (maxNum > 4) Then
                縦列間隔 = INTERVAL_MARGIN
            End If

            '１列あたりの幅
            Dim width As Integer = (rectLayout.Width - 縦列間隔) \ maxNum
            Dim height2 As Integer = rectLayout.Height
            Dim login As Integer = rectLayout.Left
            Dim top As Integer = rectLayout.Top
            For i As Integer = 0 To lineDats.Count - 1
                If i >= maxNum Then Exit For
                '４列目と５列目との間隔
                If i = 4 Then login += 縦列間隔
                ' The Y strip's width is the sum of the caption and top-value widths from
                ' QueryWidthOfYCoodLabel. It is reserved in every column, whether or not that
                ' column later draws Y labels.
                Dim resultLinePart As New ResultLinePart()
                'Ｙ座標ラベルの幅
                Dim yscr As Integer() = frp.QueryWidthOfYCoodLabel(g, lineDats(i))
                '座標ラベルの高さを確保する
                Dim pct As Integer = frp.QueryHeightOfXCoordLabel(g, lineDats(i))
                'Ｘ座標描画領域
                resultLinePart.XCoordPartRegion = New Rectangle(login + yscr(0) + yscr(1), top, width - (yscr(0) + yscr(1)), pct)
                'Ｙ座標描画領域（Ｙ座標最大値表示領域を含む）
                resultLinePart.YCoordPartRegion = New Rectangle(login, top + pct, yscr(0) + yscr(1), height2 - pct)
                'グラフ描画領域
                resultLinePart.GraphPartRegion = New Rectangle(login + yscr(0) + yscr(1), top + pct, width - (yscr(0) + yscr(1)), height2 - pct)
                result.LinePartRegions.Add(resultLinePart)
                ' Advances by the full column width, so the Y strip and plot of adjacent columns
                ' touch.
                login += width
            Next
        End If

        Return result
    End Function

    Public Class ResultLinePart
        Public XCoordPartRegion As Rectangle
        Public YCoordPartRegion As Rectangle
        Public GraphPartRegion As Rectangle
    End Class

    Public Class Result
        Public HeaderPartRegion As Rectangle
        ''' <summary>
        ''' Starts empty and stays empty when no line data are given, so callers can always take its
        ''' Count.
        ''' </summary>
        Public LinePartRegions As List(Of ResultLinePart) = New List(Of ResultLinePart)()
        Public FooterPartRegion As Rectangle
    End Class
End Class
End Namespace
