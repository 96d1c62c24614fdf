Imports TELVOTOR.LanriVik.Control
Imports ExecutionManager2013.Graph.OnlySectionData

Namespace Graph.Old2
    ''' <summary>
    ''' 集約グラフ：すべての線を1つのグラフに重ねて描く。X軸（時間か深度）は上端に共通で、
    ''' Y軸は線ごとの目盛を左に並べ、値は下へ伸びる。区間データがあれば右に深度目盛を合わせて描く。
    ''' </summary>
    Public NotInheritable Class LinePartRenderer
        ''' <summary>
        ''' Horizontal padding in pixels; yLabelWidth adds it on both sides of every label strip,
        ''' and tick values are right-aligned one gap in from the strip's right edge.
        ''' </summary>
        Private Const HORZ_GAP As Integer = 2
        ''' <summary>
        ''' Vertical gap in pixels, used between the X tick values and the axis and inside the X
        ''' label band.
        ''' </summary>
        Private Const VERT_GAP As Integer = 2
        ''' <summary>
        ''' Space between the graph's right edge and the section table; depth-match lines also run
        ''' across this gap.
        ''' </summary>
        Private Const SECTION_GAP As Integer = 10

        Private Shared m_instance As LinePartRenderer = Nothing

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Returns one shared instance, created on the first call. The renderer has no instance
        ''' fields, so every call to Render works only from its RenderParam.
        ''' </summary>
        Public Shared Function GetObject() As LinePartRenderer
            If m_instance Is Nothing Then
                m_instance = New LinePartRenderer()
            End If
            Return m_instance
        End Function

        ''' <summary>
        ''' Holds everything for one Render call; its values are set only by the constructor.
        ''' </summary>
        Public NotInheritable Class RenderParam
            Private m_target As Graphics
            Private m_region As Rectangle
            Private m_data As LinePartData
            Private m_selectedPointIndex As Integer

            Public ReadOnly Property Target() As Graphics
                Get
                    Return m_target
                End Get
            End Property

            Public ReadOnly Property Region() As Rectangle
                Get
                    Return m_region
                End Get
            End Property

            Public ReadOnly Property Data() As LinePartData
                Get
                    Return m_data
                End Get
            End Property

            ''' <summary>
            ''' -1 は選択点なし
            ''' </summary>
            Public ReadOnly Property SelectedPointIndex() As Integer
                Get
                    Return m_selectedPointIndex
                End Get
            End Property

            Public Sub New(ByVal g As Graphics, ByVal rect As Rectangle, ByVal data As LinePartData, ByVal selectedPointIndex As Integer)
                m_target = g
                m_region = rect
                m_data = data
                m_selectedPointIndex = selectedPointIndex
            End Sub
        End Class

        ''' <summary>
        ''' 目盛の個数。最大値を目盛間隔の倍数に切り上げ、最低1。
        ''' </summary>
        Private Shared Function tickCount(ByVal max As Decimal, ByVal interval As Integer) As Integer
            ' A non-positive interval is treated as 1. Example: max 23.5 and interval 10 gives 23
            ' \ 10 = 2, and 20 < 23.5 raises it to 3. Max 20 gives exactly 2. Max 0 or a negative
            ' max gives 1.
            If interval <= 0 Then interval = 1
            Dim n As Integer = CInt(CLng(Math.Floor(max)) \ interval)
            If CDec(interval * n) < max Then n += 1
            If n <= 0 Then n = 1
            Return n
        End Function

        ''' <summary>
        ''' 線1本分のY軸ラベル帯の幅（回転した見出しの高さ＋目盛値の幅）
        ''' </summary>
        Private Function yLabelWidth(ByVal g As Graphics, ByVal lp As LinePartDataPart) As Integer
            ' The top tick value n*interval is measured as the widest label, e.g. max 23.5 and
            ' interval 10 measure "30". The caption's height counts toward the width because the
            ' caption is drawn turned 90 degrees.
            Dim n As Integer = tickCount(lp.MaxValueSet.Y, lp.YCoordInterval)
            Dim maxLabel As String = RenderUtil.repDecimal(New Decimal(n * lp.YCoordInterval))
            Return CInt(g.MeasureString(lp.YCoordLabel, lp.YCoordLabelFont).Height + g.MeasureString(maxLabel, lp.YCoordLabelFont).Width) + HORZ_GAP * 2
        End Function

        Public Sub Render(ByVal rp As RenderParam)
            Dim g As Graphics = rp.Target
            Dim lines As List(Of LinePartDataPart) = rp.Data.Lines
            ' With no lines nothing is drawn; the first line supplies all X-axis styling for the
            ' shared top axis.
            If lines.Count = 0 Then Return
            Dim us As UserSetting = UserSetting.GetObject(True)
            Dim first As LinePartDataPart = lines(0)

            '--- レイアウト
            Dim sec As SectionPartData = rp.Data.Section
            Dim secWidth As Integer = 0
            Dim secHead As Integer = 0
            Dim secTotal As Integer = 0
            ' The section sizes are queried before layout because they set the graph's top, right
            ' and bottom margins.
            If sec IsNot Nothing Then
                Dim spr As SectionPartRenderer = SectionPartRenderer.GetObject()
                secWidth = spr.QueryWidth(g, sec)
                secHead = spr.QueryHeaderHeight(g, sec)
                secTotal = spr.QueryTotalHeight(g, sec)
            End If
            Dim captionH As Single = g.MeasureString(first.XCoordLabel, first.XCoordLabelFont).Height
            ' The band holds two rows: the caption on top and the X tick values below it.
            Dim xLabelH As Integer = CInt(captionH * 2.0F + VERT_GAP)
            Dim strips As New List(Of Integer)
            Dim stripsW As Integer = 0
            For Each lp As LinePartDataPart In lines
                Dim w As Integer = yLabelWidth(g, lp)
                strips.Add(w)
                stripsW += w
            Next
            ' The top is pushed below the taller of the X label band and the section header, so
            ' the section header lines up above the graph. The height is set on the next line
            ' because it depends on this Top.
            Dim graph As New Rectangle(rp.Region.Left + stripsW, rp.Region.Top + Math.Max(xLabelH, secHead), _
                rp.Region.Width - stripsW - If(sec Is Nothing, 0, secWidth + SECTION_GAP), 0)
            ' secTotal is left free below the graph for the section table's lower part.
            graph.Height = rp.Region.Bottom - graph.Top - secTotal
            If graph.Width <= 0 AndAlso sec IsNot Nothing Then
                ' Too narrow for the section table beside the graph: the graph is drawn without it.
                sec = Nothing
                ' In this fallback the layout is rebuilt with only the X label band above and the
                ' full region width and height.
                graph = New Rectangle(rp.Region.Left + stripsW, rp.Region.Top + xLabelH, rp.Region.Width - stripsW, rp.Region.Height - xLabelH)
            End If
            ' If there is no room left, nothing is drawn at all.
            If graph.Width <= 0 OrElse graph.Height <= 0 Then Return

            Dim penGrid As Pen = SuperPen.Create(Convert.ToSingle(us.印刷_グラフ_座標グリッド線幅), us.印刷_グラフ_座標グリッド線色, CType(us.印刷_グラフ_座標グリッド線種, SuperPen.Pattern))

            '--- X軸（上端・共通）
            Dim maxX As Decimal = 0D
            ' maxX starts at 0, so the shared axis covers the largest X over all lines and never a
            ' negative range.
            For Each lp As LinePartDataPart In lines
                maxX = Math.Max(maxX, lp.MaxValueSet.X)
            Next
            Dim intervalX As Integer = Math.Max(first.XCoordInterval, 1)
            Dim countX As Integer = tickCount(maxX, intervalX)
            Dim penX As New Pen(first.XCoordColor, first.XCoordWidth)
            Dim brushX As New SolidBrush(first.XCoordLabelColor)
            g.DrawLine(penX, graph.Left, graph.Top, graph.Right, graph.Top)
            Dim sz As SizeF = g.MeasureString(first.XCoordLabel, first.XCoordLabelFont)
            g.DrawString(first.XCoordLabel, first.XCoordLabelFont, brushX, CSng(graph.Left + (graph.Width - sz.Width) / 2.0F), graph.Top - xLabelH)
            ' Example: a width of 500 with countX 3 gives about 166.7 px per tick, labelled 0, 10,
            ' 20 and 30.
            Dim stepX As Single = CSng(graph.Width / countX)
            ' This draws countX+1 ticks, including 0. No grid line is drawn at i = 0 because it
            ' falls on the Y axis.
            For i As Integer = 0 To countX
                Dim x As Single = graph.Left + stepX * i
                Dim s As String = RenderUtil.repDecimal(New Decimal(i * intervalX))
                sz = g.MeasureString(s, first.XCoordLabelFont)
                g.DrawString(s, first.XCoordLabelFont, brushX, x - sz.Width / 2.0F, graph.Top - sz.Height - VERT_GAP)
                If i > 0 AndAlso us.印刷_グラフ_座標グリッド描画 Then
                    g.DrawLine(penGrid, x, graph.Top, x, graph.Bottom)
                End If
                g.DrawLine(penX, x, graph.Top - first.XCoordIntervalHeight \ 2, x, graph.Top + first.XCoordIntervalHeight \ 2)
            Next
            ' Pixels per X data unit. The axis spans intervalX*countX, not maxX, so e.g.
            ' 500/(10*3) is about 16.67. A curve whose maximum is not a multiple of the interval
            ' ends short of the right edge.
            Dim unitX As Single = CSng(graph.Width / (intervalX * countX))
            penX.Dispose()
            brushX.Dispose()

            '--- Y軸（線ごとのラベル帯）
            Dim stripLeft As Integer = rp.Region.Left
            ' Strips are placed left to right in list order, each starting where the previous one
            ' ended. Each line keeps its own Y scale.
            For n As Integer = 0 To lines.Count - 1
                Dim lp As LinePartDataPart = lines(n)
                Dim countY As Integer = tickCount(lp.MaxValueSet.Y, lp.YCoordInterval)
                Dim stepY As Single = CSng(graph.Height / countY)
                Dim brushY As New SolidBrush(lp.YCoordLabelColor)
                Dim penY As New Pen(lp.YCoordColor, lp.YCoordWidth)
                sz = g.MeasureString(lp.YCoordLabel, lp.YCoordLabelFont)
                ' 見出しは90度回転して帯の左端に置く
                g.TranslateTransform(stripLeft + sz.Height, graph.Top)
                g.RotateTransform(90.0F)
                g.DrawString(lp.YCoordLabel, lp.YCoordLabelFont, brushY, 0.0F, 0.0F)
                ' Without this reset, later drawing would stay rotated. It also drops any
                ' transform that was set on g before Render.
                g.ResetTransform()
                Dim labelRight As Single = stripLeft + strips(n) - HORZ_GAP
                ' Starting at 1 skips the 0 label, since 0 is at the top edge, where the X axis
                ' is.
                For i As Integer = 1 To countY
                    Dim y As Single = graph.Top + stepY * i
                    Dim s As String = RenderUtil.repDecimal(New Decimal(i * lp.YCoordInterval))
                    Dim szv As SizeF = g.MeasureString(s, lp.YCoordLabelFont)
                    ' Labels are right-aligned at labelRight and centred vertically on their tick.
                    g.DrawString(s, lp.YCoordLabelFont, brushY, labelRight - szv.Width, y - szv.Height / 2.0F)
                    ' 目盛と格子は最初の線のみ
                    If n = 0 Then
                        ' Grid lines follow the first line's ticks only. Labels of other lines can
                        ' fall between them when their tick counts differ.
                        If us.印刷_グラフ_座標グリッド描画 Then
                            g.DrawLine(penGrid, graph.Left, y, graph.Right, y)
                        End If
                        g.DrawLine(penY, graph.Left - lp.YCoordIntervalWidth \ 2, y, graph.Left + lp.YCoordIntervalWidth \ 2, y)
                    End If
                Next
                ' Only one vertical axis line is drawn, at graph.Left.
                If n = 0 Then g.DrawLine(penY, graph.Left, graph.Top, graph.Left, graph.Bottom)
                stripLeft += strips(n)
                brushY.Dispose()
                penY.Dispose()
            Next
            penGrid.Dispose()

            '--- 区間（深度目盛を深度の線に合わせる）
            If sec IsNot Nothing Then
                ' The section region starts secHead above the graph and reaches secTotal below it.
                ' This fills the margins reserved in the layout so depths line up with the graph.
                Dim secRegion As New Rectangle(graph.Right + SECTION_GAP, graph.Top - secHead, secWidth, graph.Height + secHead + secTotal)
                ' Here the section is always drawn in the 施工タブ form.
                SectionPartRenderer.GetObject().Render_施工タブ形式(New SectionPartRendererParam(g, secRegion, sec))
                If sec.深度一致線描画 Then
                    For Each sp As SectionPartData.SectionPart In sec.Sections
                        ' Each section's end depth is mapped through the graph rectangle, so the
                        ' line meets the matching depth on the graph.
                        Dim y As Single = SectionPartRenderer.depthToY(graph, sec, sp.終了深度m)
                        g.DrawLine(sec.深度一致線, graph.Left, y, graph.Right + SECTION_GAP, y)
                    Next
                End If
            End If

            '--- 線
            Dim clip As Rectangle = graph
            clip.Inflate(5, 5) 'アイコンがかかるので、少し大きめの領域を指定する
            Dim clipRegion As New Region(clip)
            ' The curves are drawn last and only under this clip, so axes, labels and the section
            ' table are not cut. ResetClip afterwards clears any clip that was set before.
            g.Clip = clipRegion
            For Each lp As LinePartDataPart In lines
                renderLine(g, graph, lp, unitX, rp.SelectedPointIndex, us)
            Next
            g.ResetClip()
            clipRegion.Dispose()
        End Sub

        Private Sub renderLine(ByVal g As Graphics, ByVal graph As Rectangle, ByVal lp As LinePartDataPart, ByVal unitX As Single, ByVal selectedPointIndex As Integer, ByVal us As UserSetting)
            ' Lines without values are skipped; points(0) below relies on there being at least one
            ' point.
            If lp.ValueSets.Count = 0 Then Return
            Dim countY As Integer = tickCount(lp.MaxValueSet.Y, lp.YCoordInterval)
            ' Values grow downward from graph.Top. Example: height 300 with interval 10 and 3
            ' ticks gives 10 px per unit.
            Dim unitY As Single = CSng(graph.Height / (Math.Max(lp.YCoordInterval, 1) * countY))
            Dim toPoint = Function(x As Decimal, y As Decimal) New PointF(Convert.ToSingle(x) * unitX + graph.Left, Convert.ToSingle(y) * unitY + graph.Top)

            Dim pen As Pen = SuperPen.Create(lp.LineWidth, lp.LineColor, lp.LineStyle)
            Dim brush As New SolidBrush(lp.LineColor)
            Dim points As New List(Of PointF)
            For Each v As ValueSet In lp.ValueSets
                points.Add(toPoint(v.X, v.Y))
            Next
            If points.Count > 1 Then
                ' Two or more points are drawn as a spline with the user's tension. A single point
                ' is drawn as a zero-length line.
                g.DrawCurve(pen, points.ToArray(), Convert.ToSingle(us.グラフ_折れ線_テンション))
            Else
                g.DrawLine(pen, points(0), points(0))
            End If

            '選択データの表示
            If selectedPointIndex >= 0 AndAlso selectedPointIndex < points.Count AndAlso us.グラフ_選択点表示 Then
                Dim p As PointF = points(selectedPointIndex)
                Dim s As Single = us.グラフ_選択点サイズ
                g.FillRectangle(Brushes.Red, p.X - s / 2.0F, p.Y - s / 2.0F, s, s)
            End If

            '最大値の表示
            If lp.MaxValueRep.Length > 0 Then
                Dim mp As PointF
                ' For the three listed columns, with either setting on, the marker uses the
                ' filtered index and the filtered coordinates. Otherwise it uses the raw point at
                ' the Y maximum.
                Dim filtered As Boolean = (us.杭最大値_着点 OrElse us.読込_除外深度_有効) AndAlso _
                    (lp.Column = LinePartDataPart.ColumnT.回転トルク OrElse lp.Column = LinePartDataPart.ColumnT.電流 OrElse lp.Column = LinePartDataPart.ColumnT.圧入力)
                If filtered Then
                    Dim v As ValueSet = lp.ValueSets(lp.MaxValueSet.X_index_filter)
                    mp = toPoint(v.X_filter, v.Y_filter)
                Else
                    Dim v As ValueSet = lp.ValueSets(lp.MaxValueSet.Y_index)
                    mp = toPoint(v.X, v.Y)
                End If
                Dim s As Single = us.グラフ_最大値点サイズ
                Dim mark As New RectangleF(mp.X - s / 2.0F, mp.Y - s / 2.0F, s, s)
                g.FillRectangle(brush, mark)
                ' 右下に書き、はみ出すときは左・上へ回す
                Dim sz As SizeF = g.MeasureString(lp.MaxValueRep, lp.YCoordLabelFont)
                Dim tx As Single = mark.Right + 1
                ' The 10 px allowance lets the label pass the right edge a little before it is
                ' flipped to the left side. Anything past the 5 px clip margin is cut off.
                If tx + sz.Width - 10 > graph.Right Then tx = mark.Left - sz.Width - 1
                Dim ty As Single = mark.Bottom + 1
                ' If the label would run below the graph, it is moved above the marker instead.
                If ty + sz.Height > graph.Bottom Then ty = mark.Top - sz.Height - 1
                g.DrawString(lp.MaxValueRep, lp.YCoordLabelFont, brush, tx, ty)
            End If
            pen.Dispose()
            brush.Dispose()
        End Sub
    End Class
End Namespace
