Imports System.Drawing

Namespace Graph.OnlySectionData
    ''' <summary>
    ''' 区間グラフを描く。列は 深度・区間流量・区間羽根切。
    ''' Render は区間ごとに同じ高さの行で、Render_施工タブ形式 は深度目盛に合わせた高さで描く。
    ''' </summary>
    Public NotInheritable Class SectionPartRenderer
        ''' <summary>
        ''' Padding in pixels. It is added on both sides of each measured column width and to the
        ''' header and TOTAL row heights. It is also the tick length and the label gap on the depth
        ''' scale.
        ''' </summary>
        Private Const PAD As Integer = 4

        ''' <summary>
        ''' Shared instance handed out by GetObject. The renderer keeps no state between drawings,
        ''' so one object serves every call.
        ''' </summary>
        Private Shared m_instance As SectionPartRenderer = Nothing

        ''' <summary>
        ''' Creates the instance on the first call and returns that same object on later calls.
        ''' </summary>
        Public Shared Function GetObject() As SectionPartRenderer
            If m_instance Is Nothing Then
                m_instance = New SectionPartRenderer
            End If
            Return m_instance
        End Function

        ''' <summary>
        ''' Depth column width is the widest of the GL label, the final-depth label and, when the
        ''' TOTAL row is drawn, the TOTAL label.
        ''' </summary>
        Private Function depthWidth(ByVal g As Graphics, ByVal data As SectionPartData) As Integer
            Dim w As Single = g.MeasureString(data.Label_GL, data.Font_目盛).Width
            ' The final-depth label is measured with the scale maximum 目盛間隔m × 目盛個数 rather than
            ' with 最終深度m.
            w = Math.Max(w, g.MeasureString(data.Label_最終深度 & RenderUtil.repFix2Decimal(data.目盛最大m), data.Font_目盛).Width)
            If data.TOTAL描画 Then w = Math.Max(w, g.MeasureString(data.Label_TOTAL, data.Font_TOTALラベル).Width)
            Return CInt(w) + PAD * 2
        End Function

        ''' <summary>
        ''' One width is shared by the flow and vane columns, so the two columns are always equally
        ''' wide. It is the widest of both headers, every section value and, when TOTAL is drawn,
        ''' both totals.
        ''' </summary>
        Private Function valueWidth(ByVal g As Graphics, ByVal data As SectionPartData) As Integer
            Dim w As Single = Math.Max(g.MeasureString(data.Label_流量, data.Font_ヘッダー).Width, g.MeasureString(data.Label_羽根, data.Font_ヘッダー).Width)
            For Each sp As SectionPartData.SectionPart In data.Sections
                w = Math.Max(w, g.MeasureString(sp.区間流量, data.Font_データ).Width)
                w = Math.Max(w, g.MeasureString(sp.区間羽根, data.Font_データ).Width)
            Next
            If data.TOTAL描画 Then
                w = Math.Max(w, g.MeasureString(data.Data_TOTAL_流量, data.Font_TOTALデータ).Width)
                w = Math.Max(w, g.MeasureString(data.Data_TOTAL_羽根, data.Font_TOTALデータ).Width)
            End If
            Return CInt(w) + PAD * 2
        End Function

        ''' <summary>
        ''' 描画に要る幅（深度列＋流量列＋羽根切列）
        ''' </summary>
        Public Function QueryWidth(ByVal g As Graphics, ByVal data As SectionPartData) As Integer
            ' The value width counts twice because the flow and vane columns share it, matching
            ' the x1, x2 and x3 positions in renderCommon.
            Return depthWidth(g, data) + valueWidth(g, data) * 2
        End Function

        ''' <summary>
        ''' 区間表形式：見出し行、区間ごとの行、TOTAL行
        ''' </summary>
        Public Sub Render(ByVal rp As SectionPartRendererParam)
            Dim d As SectionPartData = rp.Data
            ' Kept at least 1 so the division below is defined when there are no sections.
            Dim n As Integer = Math.Max(d.Sections.Count, 1)
            ' Preferred row height is 1.5 times the data font's line height; for example, a 12 px
            ' line gives 18 px.
            Dim rowH As Single = rp.Target.MeasureString("0", d.Font_データ).Height * 1.5F
            Dim body As Rectangle = bodyRegion(rp)
            ' Rows shrink only when they would overflow the body. For example, a body 100 high
            ' with 8 sections gives 12.5, which replaces 18. With 3 sections 33.3 keeps 18, and
            ' the rows end above the body bottom.
            rowH = Math.Min(rowH, CSng(body.Height / n))
            Dim tops As New List(Of Single)
            ' Makes Count+1 boundaries, where row i spans tops(i) to tops(i+1). For example, 3
            ' sections of 18 px at body top 40 give 40, 58, 76, 94.
            For i As Integer = 0 To d.Sections.Count
                tops.Add(body.Top + rowH * i)
            Next
            renderCommon(rp, body, tops, False)
        End Sub

        ''' <summary>
        ''' 施工タブ形式：深度目盛（目盛間隔m × 目盛個数）に合わせて区間を描く
        ''' </summary>
        Public Sub Render_施工タブ形式(ByVal rp As SectionPartRendererParam)
            Dim d As SectionPartData = rp.Data
            Dim body As Rectangle = bodyRegion(rp)
            Dim tops As New List(Of Single)
            ' Each row starts at its section's start depth and ends where the next section starts,
            ' so any gap between sections is drawn as part of the earlier row.
            For Each sp As SectionPartData.SectionPart In d.Sections
                tops.Add(depthToY(body, d, sp.開始深度m))
            Next
            If d.Sections.Count > 0 Then
                ' The closing boundary is the last section's end depth. With no sections, one
                ' boundary at the body top keeps tops non-empty for the TOTAL placement in
                ' renderCommon.
                tops.Add(depthToY(body, d, d.Sections(d.Sections.Count - 1).終了深度m))
            Else
                tops.Add(body.Top)
            End If
            renderCommon(rp, body, tops, True)
        End Sub

        ''' <summary>
        ''' 深度(m)を本体領域のY座標にする
        ''' </summary>
        Public Shared Function depthToY(ByVal body As Rectangle, ByVal d As SectionPartData, ByVal depthm As Decimal) As Single
            ' A non-positive scale maximum maps every depth to the body top, which avoids dividing
            ' by zero.
            If d.目盛最大m <= 0 Then Return body.Top
            ' Uses a linear mapping. For example, with a scale maximum of 5 m, body top 50 and
            ' height 200, depth 2.5 gives 50 + 200 × 2.5 / 5 = 150. Depths past the scale maximum
            ' land below the body.
            Return CSng(body.Top + body.Height * depthm / d.目盛最大m)
        End Function

        ''' <summary>
        ''' 見出し行の高さ
        ''' </summary>
        Public Function QueryHeaderHeight(ByVal g As Graphics, ByVal data As SectionPartData) As Integer
            Return CInt(g.MeasureString(data.Label_流量, data.Font_ヘッダー).Height) + PAD
        End Function

        ''' <summary>
        ''' TOTAL行の高さ（描かないときは0）
        ''' </summary>
        Public Function QueryTotalHeight(ByVal g As Graphics, ByVal data As SectionPartData) As Integer
            If Not data.TOTAL描画 Then Return 0
            Return CInt(g.MeasureString(data.Label_TOTAL, data.Font_TOTALラベル).Height) + PAD
        End Function

        ''' <summary>
        ''' 見出し行とTOTAL行を除いた本体の領域
        ''' </summary>
        Private Function bodyRegion(ByVal rp As SectionPartRendererParam) As Rectangle
            ' Takes the header strip off the top and the TOTAL strip off the bottom of the region.
            ' The TOTAL strip is 0 high when TOTAL is not drawn.
            Dim headH As Integer = QueryHeaderHeight(rp.Target, rp.Data)
            Dim totalH As Integer = QueryTotalHeight(rp.Target, rp.Data)
            Return New Rectangle(rp.Region.Left, rp.Region.Top + headH, rp.Region.Width, rp.Region.Height - headH - totalH)
        End Function

        ''' <summary>
        ''' Draws the header, section rows, depth labels and TOTAL row from the boundaries in tops.
        ''' The scaled flag selects the depth-axis layout and also pins TOTAL to the body bottom.
        ''' Every pen, brush and format created here is disposed at the end.
        ''' </summary>
        Private Sub renderCommon(ByVal rp As SectionPartRendererParam, ByVal body As Rectangle, ByVal tops As List(Of Single), ByVal scaled As Boolean)
            Dim g As Graphics = rp.Target
            Dim d As SectionPartData = rp.Data
            Dim brush As New SolidBrush(d.ForeColor)
            Dim pen As New Pen(d.ForeColor)
            Dim wD As Integer = depthWidth(g, d)
            Dim wV As Integer = valueWidth(g, d)
            ' Columns run from the left: depth at xD, flow at x1 and vane at x2, with x3 as the
            ' right edge of the vane column.
            Dim xD As Integer = rp.Region.Left
            Dim x1 As Integer = xD + wD
            Dim x2 As Integer = x1 + wV
            Dim x3 As Integer = x2 + wV
            Dim sfC As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            Dim sfR As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
            Dim b流量 As New SolidBrush(d.流量背景色)
            Dim b羽根 As New SolidBrush(d.羽根背景色)

            '見出し
            Dim head As New RectangleF(x1, rp.Region.Top, wV, body.Top - rp.Region.Top)
            g.DrawString(d.Label_流量, d.Font_ヘッダー, brush, head, sfC)
            head.X = x2
            g.DrawString(d.Label_羽根, d.Font_ヘッダー, brush, head, sfC)
            ' Draws one frame around both header cells together.
            g.DrawRectangle(pen, x1, rp.Region.Top, wV * 2, body.Top - rp.Region.Top)

            '区間
            For i As Integer = 0 To d.Sections.Count - 1
                Dim sp As SectionPartData.SectionPart = d.Sections(i)
                Dim top As Single = tops(i)
                Dim h As Single = tops(i + 1) - top
                ' A row with zero or negative height (equal or descending boundaries) is skipped
                ' entirely, including its depth-match line.
                If h <= 0 Then Continue For
                Dim r1 As New RectangleF(x1, top, wV, h)
                Dim r2 As New RectangleF(x2, top, wV, h)
                g.FillRectangle(b流量, r1)
                g.FillRectangle(b羽根, r2)
                g.DrawRectangle(pen, r1.X, r1.Y, r1.Width, r1.Height)
                g.DrawRectangle(pen, r2.X, r2.Y, r2.Width, r2.Height)
                g.DrawString(sp.区間流量, d.Font_データ, brush, r1, sfC)
                g.DrawString(sp.区間羽根, d.Font_データ, brush, r2, sfC)
                ' In the row layout the end depth is right-aligned in the depth column and centred
                ' vertically in the row, because sfR uses centre line alignment.
                If Not scaled Then
                    '区間表では行の下端にその区間の終了深度
                    g.DrawString(RenderUtil.repFix2Decimal(sp.終了深度m), d.Font_目盛, brush, New RectangleF(xD, top, wD - PAD, h), sfR)
                End If
                If d.深度一致線描画 Then
                    ' Draws across all three columns at the row's lower boundary.
                    g.DrawLine(d.深度一致線, xD, top + h, x3, top + h)
                End If
            Next

            '深度
            g.DrawString(d.Label_GL, d.Font_目盛, brush, xD, body.Top)
            ' Only the scaled layout draws the vertical axis and tick labels. The row layout shows
            ' each section's end depth in its own row instead.
            If scaled Then
                g.DrawLine(pen, x1, body.Top, x1, body.Bottom)
                For k As Integer = 1 To d.目盛個数
                    ' Tick k sits at depth 目盛間隔m × k, so the last tick lands on the body bottom.
                    ' For example, 2 m spacing with 4 ticks gives 2, 4, 6 and 8 m.
                    Dim y As Single = depthToY(body, d, d.目盛間隔m * k)
                    g.DrawLine(pen, x1 - PAD, y, x1, y)
                    Dim s As String = RenderUtil.repDecimal(d.目盛間隔m * k)
                    Dim sz As SizeF = g.MeasureString(s, d.Font_目盛)
                    ' The label ends PAD to the left of the tick and is centred vertically on it.
                    g.DrawString(s, d.Font_目盛, brush, x1 - PAD - sz.Width, y - sz.Height / 2)
                Next
                If d.Sections.Count > 0 Then
                    '最終深度は線の上に書く
                    Dim s As String = d.Label_最終深度 & RenderUtil.repFix2Decimal(d.最終深度m)
                    Dim sz As SizeF = g.MeasureString(s, d.Font_目盛)
                    ' The text's bottom edge sits on the last boundary, which is the last
                    ' section's end depth.
                    g.DrawString(s, d.Font_目盛, brush, xD, tops(tops.Count - 1) - sz.Height)
                End If
            End If

            'TOTAL
            If d.TOTAL描画 Then
                ' In the row layout TOTAL follows directly under the last row, which can be above
                ' the body bottom. The scaled layout places it at the body bottom.
                Dim y As Single = tops(tops.Count - 1)
                If scaled Then y = body.Bottom
                ' This height equals the TOTAL strip that bodyRegion reserved.
                Dim h As Single = rp.Region.Bottom - body.Bottom
                g.DrawString(d.Label_TOTAL, d.Font_TOTALラベル, brush, New RectangleF(xD, y, wD, h), sfC)
                g.DrawRectangle(pen, x1, y, wV, h)
                g.DrawRectangle(pen, x2, y, wV, h)
                g.DrawString(d.Data_TOTAL_流量, d.Font_TOTALデータ, brush, New RectangleF(x1, y, wV, h), sfC)
                g.DrawString(d.Data_TOTAL_羽根, d.Font_TOTALデータ, brush, New RectangleF(x2, y, wV, h), sfC)
            End If
            brush.Dispose()
            pen.Dispose()
            sfC.Dispose()
            sfR.Dispose()
            b流量.Dispose()
            b羽根.Dispose()
        End Sub
    End Class
End Namespace
