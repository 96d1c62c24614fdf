' Draws one line-chart column of the graph image: axes, tick marks, optional grid, axis captions
' and values, the data curve, a selected-point marker and a labelled maximum-value marker.
' GraphLayout calls the two Query methods on the shared instance to size the label strips.
' GraphImage then builds a RenderParam for each column from those regions and calls Render. The
' Query methods and renderGraphPart round up the top tick value the same way, so the reserved
' label width matches the drawn label. The X axis runs along the top of the plot, and Y values
' grow downward from it.
Imports TELVOTOR.LanriVik.Control

Namespace Graph.Piece
Public NotInheritable Class LinePartRenderer
    ''' <summary>
    ''' Both gaps are 2 px. The width reserved with HORZ_GAP and the caption offset drawn with
    ''' VERT_GAP line up only while the two stay equal.
    ''' </summary>
    Private Const HORZ_GAP As Integer = 2
    Private Const VERT_GAP As Integer = 2

    Private Shared m_instance As LinePartRenderer = Nothing

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Lazily creates the shared instance. The renderer keeps no per-call state, so one instance
    ''' serves every column.
    ''' </summary>
    Public Shared Function GetObject() As LinePartRenderer
        If m_instance Is Nothing Then
            m_instance = New LinePartRenderer()
        End If
        Return m_instance
    End Function

    ''' <summary>
    ''' Reserves two text lines: renderGraphPart draws the X caption on the first and the tick
    ''' values on the second, VERT_GAP below it. Only the caption string is measured, for both
    ''' lines.
    ''' </summary>
    Public Function QueryHeightOfXCoordLabel(ByVal g As Graphics, ByVal data As LinePartData) As Integer
        Return CInt(g.MeasureString(data.XCoordLabel, data.XCoordLabelFont).Height * 2.0F + VERT_GAP)
    End Function

    Public Function QueryWidthOfYCoodLabel(ByVal g As Graphics, ByVal data As LinePartData) As Integer()
        ' Element 0 is the caption height, which becomes a width because the caption is drawn
        ' rotated 90°. Element 1 is the width of the top Y tick value, the maximum Y rounded up
        ' to a whole interval as in renderGraphPart. Both include HORZ_GAP.
        Dim labelYCount As Integer = CInt(CLng(data.MaxValueSet.Y) \ data.YCoordInterval)
        ' Example: a maximum Y of 23.5 with interval 5 rounds to 24, and 24 \ 5 gives 4. Since 20
        ' is below 23.5, the count becomes 5 and the top label is 25.
        If CDec(data.YCoordInterval * labelYCount) < data.MaxValueSet.Y Then
            labelYCount += 1
        End If
        ' A maximum of zero would give no intervals. Forcing one keeps a top label and keeps the
        ' later spacing and pixels-per-unit divisions finite.
        If labelYCount = 0 Then labelYCount = 1
        Return {CInt(g.MeasureString(data.YCoordLabel, data.YCoordLabelFont).Height + HORZ_GAP), CInt(g.MeasureString(RenderUtil.repDecimal(New Decimal(labelYCount * data.YCoordInterval)), data.YCoordLabelFont).Width + HORZ_GAP)}
    End Function

    ''' <summary>
    ''' Per-call bundle: the target Graphics, the three regions from GraphLayout, the column data,
    ''' whether to draw Y labels, and the index of the highlighted point, where -1 means none.
    ''' </summary>
    Public Class RenderParam
        Private m_target As Graphics = Nothing
        Private m_graphPartRegion As Rectangle
        Private m_xCoordPartRegion As Rectangle
        Private m_yCoordPartRegion As Rectangle
        Private m_data As LinePartData
        '*** ここから追加 2015/10/01 ***
        Private m_renderYCoordLabel As Boolean = True
        '*** ここまで追加 2015/10/01 ***
        '*** ここから追加 2015/11/10 ***
        Private m_selectedPointIndex As Integer = -1
        '*** ここまで追加 2015/11/10 ***

        Public Property Target() As Graphics
            Get
                Return m_target
            End Get
            Set(ByVal value As Graphics)
                m_target = value
            End Set
        End Property

        Public Property GraphPartRegion() As Rectangle
            Get
                Return m_graphPartRegion
            End Get
            Set(ByVal value As Rectangle)
                m_graphPartRegion = value
            End Set
        End Property

        Public Property XCoordPartRegion() As Rectangle
            Get
                Return m_xCoordPartRegion
            End Get
            Set(ByVal value As Rectangle)
                m_xCoordPartRegion = value
            End Set
        End Property

        Public Property YCoordPartRegion() As Rectangle
            Get
                Return m_yCoordPartRegion
            End Get
            Set(ByVal value As Rectangle)
                m_yCoordPartRegion = value
            End Set
        End Property

        Public Property Data() As LinePartData
            Get
                Return m_data
            End Get
            Set(ByVal value As LinePartData)
                m_data = value
            End Set
        End Property

        Public Property RenderYCoordLabel() As Boolean
            Get
                Return m_renderYCoordLabel
            End Get
            Set(ByVal value As Boolean)
                m_renderYCoordLabel = value
            End Set
        End Property

        Public Property SelectedPointIndex() As Integer
            Get
                Return m_selectedPointIndex
            End Get
            Set(ByVal value As Integer)
                m_selectedPointIndex = value
            End Set
        End Property

        Public Sub New(ByVal g As Graphics, ByVal xCoordRegion As Rectangle, ByVal yCoordRegion As Rectangle, ByVal graphPartRegion As Rectangle, ByVal data As LinePartData, ByVal renderYCoordLabel As Boolean, Optional ByVal selectedPointIndex As Integer = -1)
            m_target = g
            m_xCoordPartRegion = xCoordRegion
            m_yCoordPartRegion = yCoordRegion
            m_graphPartRegion = graphPartRegion
            m_data = data
            '*** ここから追加 2015/10/01 ***
            m_renderYCoordLabel = renderYCoordLabel
            '*** ここまで追加 2015/10/01 ***
            '*** ここから追加 2015/11/10 ***
            m_selectedPointIndex = selectedPointIndex
            '*** ここまで追加 2015/11/10 ***
        End Sub
    End Class

    Private Sub renderCoordLabelPart(ByVal rp As RenderParam)
    End Sub

    ''' <summary>
    ''' Draws the X axis with its caption, values and ticks, then the Y axis with optional labels,
    ''' ticks and grid, then the clipped curve and markers. Every pen, brush and region created here
    ''' is disposed before returning. The clip and the rotation are reset to defaults, which also
    ''' discards any the caller had set.
    ''' </summary>
    Private Sub renderGraphPart(ByVal rp As RenderParam)
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer

        ' The origin is inset by half of each tick length so that tick halves sticking out left of
        ' the Y axis or above the X axis stay inside the plot region. The axes then run to the
        ' region's right and bottom edges.
        Dim baseOrigin As New Point(CInt(rp.GraphPartRegion.Left + (rp.Data.YCoordIntervalWidth / 2.0)), CInt(rp.GraphPartRegion.Top + (rp.Data.XCoordIntervalWidth / 2.0)))
        Dim baseWidth As Integer = CInt(rp.GraphPartRegion.Width - (rp.Data.YCoordIntervalWidth / 2.0)) 'Ｘ軸の長さ
        Dim baseHeight As Integer = CInt(rp.GraphPartRegion.Height - (rp.Data.XCoordIntervalWidth / 2.0))    'Ｙ軸の長さ
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim penGrid As Pen = SuperPen.Create(Convert.ToInt32(us.印刷_グラフ_座標グリッド線幅), us.印刷_グラフ_座標グリッド線色, CType(us.印刷_グラフ_座標グリッド線種, SuperPen.Pattern))
        Dim penX As New Pen(rp.Data.XCoordColor, rp.Data.XCoordWidth)
        Dim brushX As New SolidBrush(rp.Data.XCoordLabelColor)
        Dim intervalX As Integer = rp.Data.XCoordInterval
        ' Same round-up as QueryWidthOfYCoodLabel: the last X label is the first multiple of the
        ' interval at or above the maximum X.
        Dim labelXCount As Integer = CInt(CLng(rp.Data.MaxValueSet.X) \ intervalX)
        If CDec(intervalX * labelXCount) < rp.Data.MaxValueSet.X Then
            labelXCount += 1
        End If
        If labelXCount = 0 Then labelXCount = 1

        '１行目、２行目
        left = baseOrigin.X
        top = baseOrigin.Y
        right = left + baseWidth
        bottom = top
        rp.Target.DrawLine(penX, left, top, right, bottom)
        Dim size As SizeF = rp.Target.MeasureString(rp.Data.XCoordLabel, rp.Data.XCoordLabelFont)
        left = CInt(rp.XCoordPartRegion.Left + ((rp.XCoordPartRegion.Width - size.Width) / 2.0F))
        top = rp.XCoordPartRegion.Top
        rp.Target.DrawString(rp.Data.XCoordLabel, rp.Data.XCoordLabelFont, brushX, left, top)
        ' Tick values go on the second line of the strip sized by QueryHeightOfXCoordLabel.
        Dim labelXTop As Single = top + size.Height + VERT_GAP
        Dim szValue As String
        ' Pixel spacing between ticks. With the right edge 300 px from the origin and 5 intervals,
        ' ticks fall every 60 px and an interval of 5 labels 0, 5, 10, 15 and 20 here, with 25 at
        ' the edge.
        Dim w As Single = CSng((rp.GraphPartRegion.Right - baseOrigin.X) / labelXCount)
        For i As Integer = 0 To labelXCount - 1
            szValue = RenderUtil.repDecimal(New Decimal(i * intervalX))
            size = rp.Target.MeasureString(szValue, rp.Data.XCoordLabelFont)
            left = CInt(baseOrigin.X + (w * i) - (size.Width / 2.0F))
            top = CInt(labelXTop)
            rp.Target.DrawString(szValue, rp.Data.XCoordLabelFont, brushX, left, top)
            left = CInt(baseOrigin.X + (w * i))
            top = CInt(baseOrigin.Y - (rp.Data.XCoordIntervalWidth / 2.0))
            right = left
            bottom = top + rp.Data.XCoordIntervalWidth
            ' No grid line at i = 0, because that position is the Y axis itself.
            If i > 0 AndAlso us.印刷_グラフ_座標グリッド描画 Then
                rp.Target.DrawLine(penGrid, left, baseOrigin.Y, right, rp.GraphPartRegion.Bottom)
            End If
            rp.Target.DrawLine(penX, left, top, right, bottom)
        Next
        ' The last label and tick sit exactly on the plot's right edge, outside the loop, so
        ' rounding in w cannot move them.
        Dim strv As String = RenderUtil.repDecimal(New Decimal(labelXCount * intervalX))
        size = rp.Target.MeasureString(strv, rp.Data.XCoordLabelFont)
        left = CInt(rp.GraphPartRegion.Right - (size.Width / 2.0F))
        top = CInt(labelXTop)
        rp.Target.DrawString(strv, rp.Data.XCoordLabelFont, brushX, left, top)
        left = rp.GraphPartRegion.Right
        top = CInt(baseOrigin.Y - (rp.Data.XCoordIntervalWidth / 2.0))
        right = left
        bottom = top + rp.Data.XCoordIntervalWidth
        If us.印刷_グラフ_座標グリッド描画 Then
            rp.Target.DrawLine(penGrid, left, baseOrigin.Y, right, rp.GraphPartRegion.Bottom)
        End If
        rp.Target.DrawLine(penX, left, top, right, bottom)
        penX.Dispose()
        brushX.Dispose()

        '１列目
        Dim penY As New Pen(rp.Data.YCoordColor, rp.Data.YCoordWidth)
        Dim brushY As New SolidBrush(rp.Data.YCoordLabelColor)
        Dim intervalY As Integer = rp.Data.YCoordInterval
        Dim labelYCount As Integer = CInt(CLng(rp.Data.MaxValueSet.Y) \ intervalY)
        If CDec(intervalY * labelYCount) < rp.Data.MaxValueSet.Y Then
            labelYCount += 1
        End If
        If labelYCount = 0 Then labelYCount = 1

        left = baseOrigin.X
        top = baseOrigin.Y
        right = left
        bottom = top + baseHeight
        rp.Target.DrawLine(penY, left, top, right, bottom)
        ' The caption takes the first part of the Y strip and the values the part after it,
        ' matching the two widths from QueryWidthOfYCoodLabel.
        Dim labelYLeft As Integer = rp.YCoordPartRegion.Left
        If rp.RenderYCoordLabel Then
            size = rp.Target.MeasureString(rp.Data.YCoordLabel, rp.Data.YCoordLabelFont)
            ' Rotating 90° about this point makes the caption read downward, with its line height
            ' extending to the left. It therefore occupies the strip from labelYLeft plus the gap
            ' up to this x.
            rp.Target.TranslateTransform(labelYLeft + size.Height + VERT_GAP, rp.YCoordPartRegion.Top)
            rp.Target.RotateTransform(90.0F)
            rp.Target.DrawString(rp.Data.YCoordLabel, rp.Data.YCoordLabelFont, brushY, 0.0F, 0.0F)
            ' The identity transform stops later drawing from being rotated.
            rp.Target.ResetTransform()
            labelYLeft = CInt(labelYLeft + (size.Height + VERT_GAP))

            w = CSng((rp.GraphPartRegion.Bottom - baseOrigin.Y) / labelYCount)
            ' Starts at 1: zero is not labelled on the Y axis because it sits at the origin,
            ' beside the X axis's 0.
            For i As Integer = 1 To labelYCount - 1
                szValue = RenderUtil.repDecimal(New Decimal(i * intervalY))
                size = rp.Target.MeasureString(szValue, rp.Data.YCoordLabelFont)
                left = labelYLeft
                top = CInt(baseOrigin.Y + (w * i) - (size.Height / 2.0F))
                rp.Target.DrawString(szValue, rp.Data.YCoordLabelFont, brushY, left, top)
            Next
            ' The top value, for example 25 for a maximum of 23.5 and interval 5, is centred on
            ' the bottom edge, the axis's lowest point.
            strv = RenderUtil.repDecimal(New Decimal(labelYCount * intervalY))
            size = rp.Target.MeasureString(strv, rp.Data.YCoordLabelFont)
            left = labelYLeft
            top = CInt(rp.GraphPartRegion.Bottom - (size.Height / 2.0F))
            rp.Target.DrawString(strv, rp.Data.YCoordLabelFont, brushY, left, top)
        End If

        ' When the label branch is skipped, w still holds the X spacing, so it is recomputed for
        ' the Y ticks and grid rows.
        w = CSng((rp.GraphPartRegion.Bottom - baseOrigin.Y) / labelYCount)
        For i As Integer = 0 To labelYCount - 1
            left = CInt(baseOrigin.X - (rp.Data.YCoordIntervalWidth / 2.0))
            top = CInt(baseOrigin.Y + (w * i))
            right = left + rp.Data.YCoordIntervalWidth
            bottom = top
            If us.印刷_グラフ_座標グリッド描画 Then
                rp.Target.DrawLine(penGrid, baseOrigin.X, top, rp.GraphPartRegion.Right, bottom)
            End If
            rp.Target.DrawLine(penY, left, top, right, bottom)
        Next
        left = CInt(baseOrigin.X - (rp.Data.YCoordIntervalWidth / 2.0))
        top = rp.GraphPartRegion.Bottom
        right = left + rp.Data.YCoordIntervalWidth
        bottom = top
        If us.印刷_グラフ_座標グリッド描画 Then
            rp.Target.DrawLine(penGrid, baseOrigin.X, top, rp.GraphPartRegion.Right, bottom)
        End If
        rp.Target.DrawLine(penY, left, top, right, bottom)
        ' The axis pens and grid pen are released here; from this point only pen and brush are
        ' used.
        penY.Dispose()
        brushY.Dispose()
        penGrid.Dispose()

        '描画
        Dim rect As Rectangle = rp.GraphPartRegion
        rect.Inflate(5, 5) 'アイコンがかかるので、少し大きめの領域を指定する
        Dim clipRegion As New Region(rect)
        ' The clip confines the curve and markers to the slightly enlarged plot, so anything
        ' mapped outside it is cut off rather than drawn over the labels.
        rp.Target.Clip = clipRegion
        Dim pen As Pen = SuperPen.Create(rp.Data.LineWidth, rp.Data.LineColor, rp.Data.LineStyle)
        Dim brush As New SolidBrush(rp.Data.LineColor)
        ' Pixels per data unit along X. A 300 px axis with interval 5 and 5 intervals gives 300 /
        ' 25 = 12, so X = 10 lands 120 px right of the origin.
        Dim unitX As Single = CSng(baseWidth / (intervalX * labelXCount))   '1pxあたりの値
        Dim unitY As Single = CSng(baseHeight / (intervalY * labelYCount))

        Dim points As New List(Of Point)
        For i As Integer = 0 To rp.Data.ValueSets.Count - 1
            Dim value As ValueSet = rp.Data.ValueSets(i)
            ' Each value maps to the origin plus value times pixels per unit. Y is added, so
            ' larger values plot lower.
            points.Add(New Point(CInt(Convert.ToSingle(value.X) * unitX + baseOrigin.X), CInt(Convert.ToSingle(value.Y) * unitY + baseOrigin.Y)))
        Next
        If points.Count > 0 Then
            ' Two or more points are joined by a cardinal spline using the user's tension; a
            ' single point is drawn as a zero-length line.
            If points.Count > 1 Then
                rp.Target.DrawCurve(pen, points.ToArray(), Convert.ToSingle(us.グラフ_折れ線_テンション))
            Else
                rp.Target.DrawLine(pen, points(0), points(0))
            End If
            '選択データの表示
            If rp.SelectedPointIndex >= 0 Then
                If us.グラフ_選択点表示 Then
                    ' SelectedPointIndex must be a valid index into ValueSets here. The red square
                    ' of the configured size is centred on that point.
                    Dim value As ValueSet = rp.Data.ValueSets(rp.SelectedPointIndex)
                    Dim pointRect As New Rectangle(CInt(Convert.ToSingle(value.X) * unitX + baseOrigin.X - (us.グラフ_選択点サイズ / 2.0)), CInt(Convert.ToSingle(value.Y) * unitY + baseOrigin.Y - (us.グラフ_選択点サイズ / 2.0)), us.グラフ_選択点サイズ, us.グラフ_選択点サイズ)
                    rp.Target.FillRectangle(Brushes.Red, pointRect)
                End If
            End If
            If rp.Data.MaxValueRep.Length > 0 Then
                Dim pointRect As Rectangle
                ' Filtered coordinates (X_index_filter, X_filter, Y_filter) are used only when
                ' either setting is on and the column is 回転トルク, 電流 or 圧入力. Every other case marks
                ' the raw X_index point.
                If us.杭最大値_着点 OrElse us.読込_除外深度_有効 Then
                    If LinePartData.ColumnT.回転トルク = rp.Data.Column OrElse LinePartData.ColumnT.電流 = rp.Data.Column OrElse LinePartData.ColumnT.圧入力 = rp.Data.Column Then
                        Dim value As ValueSet = rp.Data.ValueSets(rp.Data.MaxValueSet.X_index_filter)
                        pointRect = New Rectangle(CInt(Convert.ToSingle(value.X_filter) * unitX + baseOrigin.X - (us.グラフ_最大値点サイズ / 2.0)), CInt(Convert.ToSingle(value.Y_filter) * unitY + baseOrigin.Y - (us.グラフ_最大値点サイズ / 2.0)), us.グラフ_最大値点サイズ, us.グラフ_最大値点サイズ)
                    Else
                        Dim value As ValueSet = rp.Data.ValueSets(rp.Data.MaxValueSet.X_index)
                        pointRect = New Rectangle(CInt(Convert.ToSingle(value.X) * unitX + baseOrigin.X - (us.グラフ_最大値点サイズ / 2.0)), CInt(Convert.ToSingle(value.Y) * unitY + baseOrigin.Y - (us.グラフ_最大値点サイズ / 2.0)), us.グラフ_最大値点サイズ, us.グラフ_最大値点サイズ)
                    End If
                Else
                    Dim value As ValueSet = rp.Data.ValueSets(rp.Data.MaxValueSet.X_index)
                    pointRect = New Rectangle(CInt(Convert.ToSingle(value.X) * unitX + baseOrigin.X - (us.グラフ_最大値点サイズ / 2.0)), CInt(Convert.ToSingle(value.Y) * unitY + baseOrigin.Y - (us.グラフ_最大値点サイズ / 2.0)), us.グラフ_最大値点サイズ, us.グラフ_最大値点サイズ)
                End If
                ' The marker is filled in the line's own colour.
                rp.Target.FillRectangle(brush, pointRect)

                'テキストの描画位置を確認する
                Dim size1 As SizeF = rp.Target.MeasureString(rp.Data.MaxValueRep, rp.Data.YCoordLabelFont)
                ' The text goes right of and below the marker, flipping left or up when it would
                ' pass the plot's right or bottom edge. The right check allows 10 px of overhang:
                ' with the marker's right at 290, text 40 wide and the edge at 300, 291 + 40 - 10
                ' = 321 > 300, so the text moves left.
                Dim size1_left As Integer = pointRect.Right + 1
                If size1_left + size1.Width - 10 > rp.GraphPartRegion.Right Then
                    size1_left = CInt(pointRect.Left - size1.Width - 1)
                End If
                Dim size1_top As Integer = pointRect.Bottom + 1
                If size1_top + size1.Height > rp.GraphPartRegion.Bottom Then
                    size1_top = CInt(pointRect.Top - size1.Height - 1)
                End If
                rp.Target.DrawString(rp.Data.MaxValueRep, rp.Data.YCoordLabelFont, brush, size1_left, size1_top)
            End If
        End If
        ' Removing the clip keeps later drawing on the same Graphics, such as the next column,
        ' from being confined to this plot.
        rp.Target.ResetClip()
        clipRegion.Dispose()
        pen.Dispose()
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Entry point GraphImage calls for each column. renderCoordLabelPart has an empty body, so
    ''' renderGraphPart does all the drawing.
    ''' </summary>
    Public Sub Render(ByVal rp As RenderParam)
        renderCoordLabelPart(rp)
        renderGraphPart(rp)
    End Sub
End Class
End Namespace
