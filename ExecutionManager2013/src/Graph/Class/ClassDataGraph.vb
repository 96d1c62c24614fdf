Namespace Graph.Class

    ''' <summary>
    ''' 階層グラフ1枚を 297 x 210 の論理ページに描き、Render で対象の矩形に合わせて拡大する。
    ''' 左に深度を縦軸にした折れ線、右に階層・区間の表、上にヘッダー、下にフッター。
    ''' </summary>
    Public Class ClassDataGraph

        ''' <summary>
        ''' フォントとペンの大きさをページの拡大から戻す係数。Render が設定する。
        ''' </summary>
        Dim _size_unscale As Single

        ''' <summary>
        ''' Logical page size. Every position below is in these units, and Render scales the page to
        ''' the target rectangle.
        ''' </summary>
        Const W_PAGE As Single = 297
        Const H_PAGE As Single = 210
        ''' <summary>
        ''' Vertical band shared by the graph and the table. Column headers start at TOP_MAIN, data
        ''' ends at BOTTOM_MAIN, and the footer is drawn just below it.
        ''' </summary>
        Const TOP_MAIN As Single = 20
        Const BOTTOM_MAIN As Single = 195
        ''' <summary>
        ''' Left and right bounds of the line graph and of the table, with a 6-unit gap between the
        ''' two.
        ''' </summary>
        Const LEFT_GRAPH As Single = 22
        Const RIGHT_GRAPH As Single = 82
        Const LEFT_TABLE As Single = 88
        Const RIGHT_TABLE As Single = 287
        ''' <summary>
        ''' Column header height and preferred row height. render_table_part shrinks rows below
        ''' H_ROW when they do not fit.
        ''' </summary>
        Const H_COLHEADER As Single = 8
        Const H_ROW As Single = 4

        ''' <summary>
        ''' 表の1列：見出し、幅の比、階層ごとの列か、値の取り出し
        ''' </summary>
        Private Class Column
            Public Label As String
            Public Weight As Single
            ''' <summary>
            ''' True for a column that shows one value per part in a box spanning all its rows; such
            ''' a column uses PartText, and the others use RecordText.
            ''' </summary>
            Public PartLevel As Boolean
            Public PartText As Func(Of ClassDataSetPart, String)
            Public RecordText As Func(Of ClassDataSetPartRecord, String)
            ''' <summary>
            ''' Optional per-record background. Color.Empty means the cell is not filled.
            ''' </summary>
            Public RecordBack As Func(Of ClassDataSetPartRecord, Color)
        End Class

        ''' <summary>
        ''' Builds the table columns in display order. The part depth range, both target columns and
        ''' the record depth range are always present; the rest depend on UserSetting switches.
        ''' </summary>
        Private Function columns(ByVal ds As ClassDataSet) As List(Of Column)
            Dim us As UserSetting = UserSetting.GetObject(True)
            Dim h As ClassColumnHeaderDataSet = ds.ColumnHeader
            Dim none As Color = Color.Empty
            Dim cols As New List(Of Column)
            ' Weights are relative. With every optional column off the total is 2 + 1 + 1 + 2 = 6,
            ' so each range column gets a third of the table width.
            If us.グラフ_階層_列_階層 Then cols.Add(New Column With {.Label = h.Label_階層, .Weight = 1.2F, .PartLevel = True, .PartText = Function(p) p.Data_階層表記})
            If us.グラフ_階層_列_添加量 Then cols.Add(New Column With {.Label = h.Label_添加量, .Weight = 1, .PartLevel = True, .PartText = Function(p) p.Data_添加量})
            cols.Add(New Column With {.Label = h.Label_階層深度範囲, .Weight = 2, .PartLevel = True, .PartText = Function(p) p.Data_階層深度範囲_開始 & "-" & p.Data_階層深度範囲_終了})
            cols.Add(New Column With {.Label = h.Label_目標流量, .Weight = 1, .PartLevel = True, .PartText = Function(p) p.Data_目標流量})
            cols.Add(New Column With {.Label = h.Label_目標羽根切, .Weight = 1, .PartLevel = True, .PartText = Function(p) p.Data_目標羽根切})
            cols.Add(New Column With {.Label = h.Label_深度範囲, .Weight = 2, .RecordText = Function(r) r.Data_深度範囲_開始 & "-" & r.Data_深度範囲_終了})
            If us.グラフ_階層_列_距離 Then cols.Add(New Column With {.Label = h.Label_距離, .Weight = 1, .RecordText = Function(r) r.Data_距離})
            If us.グラフ_階層_列_貫入速度 Then cols.Add(New Column With {.Label = h.Label_貫入速度, .Weight = 1, .RecordText = Function(r) r.Data_貫入速度})
            ' Both flow columns share one rule, and both blade columns share the other: a cell is
            ' coloured only where the record's 実施 flag is set, otherwise it gets Empty and no
            ' fill.
            Dim flowBack As Func(Of ClassDataSetPartRecord, Color) = Function(r) If(r.Flag_実施流量, us.グラフ_階層_流量背景色, none)
            Dim bladeBack As Func(Of ClassDataSetPartRecord, Color) = Function(r) If(r.Flag_実施羽根切, us.グラフ_階層_羽根背景色, none)
            If us.グラフ_階層_列_実施流量1 Then cols.Add(New Column With {.Label = h.Label_実施流量1, .Weight = 1, .RecordText = Function(r) r.Data_実施流量1, .RecordBack = flowBack})
            If us.グラフ_階層_列_実施流量2 Then cols.Add(New Column With {.Label = h.Label_実施流量2, .Weight = 1, .RecordText = Function(r) r.Data_実施流量2, .RecordBack = flowBack})
            If us.グラフ_階層_列_実施羽根切1 Then cols.Add(New Column With {.Label = h.Label_実施羽根切1, .Weight = 1, .RecordText = Function(r) r.Data_実施羽根切1, .RecordBack = bladeBack})
            If us.グラフ_階層_列_実施羽根切2 Then cols.Add(New Column With {.Label = h.Label_実施羽根切2, .Weight = 1, .RecordText = Function(r) r.Data_実施羽根切2, .RecordBack = bladeBack})
            If us.グラフ_階層_列_回転トルク Then cols.Add(New Column With {.Label = h.Label_回転トルク, .Weight = 1, .RecordText = Function(r) r.Data_回転トルク})
            If us.グラフ_階層_列_圧入力 Then cols.Add(New Column With {.Label = h.Label_圧入力, .Weight = 1, .RecordText = Function(r) r.Data_圧入力})
            Return cols
        End Function

        ''' <summary>
        ''' 空でない項目を空白でつないだ1行
        ''' </summary>
        Private Shared Function joinItems(ByVal ParamArray items() As String) As String
            ' Nothing and empty items are dropped before joining with a full-width space, so
            ' missing fields leave no doubled separators.
            Return String.Join("　", items.Where(Function(s) Not String.IsNullOrEmpty(s)).ToArray())
        End Function

        Private Sub render_header_part(ByVal g As Graphics, ByVal ds As ClassDataSet)
            Dim us As UserSetting = UserSetting.GetObject(True)
            ' Multiplying by _size_unscale cancels the page scale, so the header text keeps its
            ' configured point size whatever the size of rect.
            Dim f As New Font(us.階層_グラフ_ヘッダー_フォント.FontFamily, us.階層_グラフ_ヘッダー_フォント.Size * _size_unscale, GraphicsUnit.Point)
            Dim h As ClassHeaderDataSet = ds.Header
            ' Two header lines at y 3 and 10 page units, each starting 10 units from the left
            ' edge.
            g.DrawString(joinItems(h.現場, h.担当, h.施工日時, h.施工時間), f, Brushes.Black, 10, 3)
            g.DrawString(joinItems(h.号棟, h.杭番, h.改良径, h.WC, h.羽根枚数, h.セメント比重), f, Brushes.Black, 10, 10)
            f.Dispose()
        End Sub

        Private Sub render_footer_part(ByVal g As Graphics, ByVal ds As ClassDataSet)
            Dim us As UserSetting = UserSetting.GetObject(True)
            Dim f As New Font(us.グラフ_階層_フォント.FontFamily, us.グラフ_階層_フォント.Size * _size_unscale, GraphicsUnit.Point)
            Dim ft As ClassFooterDataSet = ds.Footer
            ' The footer line sits 4 units below the main area.
            g.DrawString(joinItems(ft.最大深度, ft.左グラフ, ft.積算流量, ft.積算羽根切), f, Brushes.Black, 10, BOTTOM_MAIN + 4)
            f.Dispose()
        End Sub

        ''' <summary>
        ''' 左の折れ線。縦軸が深度(GL から下へ)、横軸が値。階層の境界に横線、空掘部は背景色。
        ''' </summary>
        Private Sub render_graph_part(ByVal g As Graphics, ByVal ds As ClassDataSet)
            Dim us As UserSetting = UserSetting.GetObject(True)
            Dim res As ResMessage = ResMessage.GetObject()
            Dim lg As Old2.LinePartDataPart = ds.LineGraph
            Dim f As New Font(us.グラフ_階層_フォント.FontFamily, us.グラフ_階層_フォント.Size * _size_unscale, GraphicsUnit.Point)
            ' The pen width is unscaled in the same way, so lines keep about the same thickness at
            ' any rect size.
            Dim pn As New Pen(Brushes.Black, 1 * _size_unscale)
            ' The plot starts below the column-header band, which holds the axis titles and value
            ' labels.
            Dim top As Single = TOP_MAIN + H_COLHEADER
            Dim height As Single = BOTTOM_MAIN - top
            Dim width As Single = RIGHT_GRAPH - LEFT_GRAPH

            '深度目盛（1m単位、最大深度を切り上げ）
            Dim maxDepth As Decimal = Math.Max(lg.MaxValueSet.X, 0D)
            For Each part As ClassDataSetPart In ds.Parts
                maxDepth = Math.Max(maxDepth, UnitConverter.cm2m(part.Data_階層深度範囲_終了Raw))
            Next
            ' At least 1, so a graph with no depth still has a positive divisor in yOf.
            Dim depthCount As Integer = Math.Max(CInt(Math.Ceiling(maxDepth)), 1)
            ' For example, a maximum of 23.2 m gives 24 > 20, so the step is 5 and the axis is
            ' rounded up to 25 with ticks at 5 to 25. A maximum of 12.1 m gives 13 ticks, one per
            ' metre.
            Dim depthStep As Integer = If(depthCount > 20, 5, 1)
            depthCount = CInt(Math.Ceiling(depthCount / depthStep)) * depthStep
            ' Maps a depth in metres linearly onto page y: depth 0 (GL) is at top, and depthCount
            ' is at top + height.
            Dim yOf = Function(depthm As Decimal) CSng(top + height * depthm / depthCount)

            '空掘部
            For Each part As ClassDataSetPart In ds.Parts
                ' Shading comes before the frame, boundaries and line so that they are drawn over
                ' it.
                If part.空掘 Then
                    Dim y0 As Single = yOf(UnitConverter.cm2m(part.Data_階層深度範囲_開始Raw))
                    Dim y1 As Single = yOf(UnitConverter.cm2m(part.Data_階層深度範囲_終了Raw))
                    Using bK As New SolidBrush(us.グラフ_階層_空掘背景色)
                        g.FillRectangle(bK, LEFT_GRAPH, y0, width, y1 - y0)
                    End Using
                End If
            Next

            '縦軸（深度）
            Dim sfR As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
            g.DrawString(res.GetMessage("グラフ_階層_深度_深度"), f, Brushes.Black, New RectangleF(0, TOP_MAIN, LEFT_GRAPH - 1, H_COLHEADER), sfR)
            g.DrawString(res.GetMessage("グラフ_階層_深度_GL"), f, Brushes.Black, New RectangleF(0, top - 2, LEFT_GRAPH - 1, 4), sfR)
            ' Ticks start at depthStep, because depth 0 is labelled GL instead of with a number.
            For d As Integer = depthStep To depthCount Step depthStep
                Dim y As Single = yOf(d)
                g.DrawLine(pn, LEFT_GRAPH - 1, y, LEFT_GRAPH, y)
                g.DrawString(d.ToString(), f, Brushes.Black, New RectangleF(0, y - 2, LEFT_GRAPH - 1, 4), sfR)
            Next
            g.DrawRectangle(pn, LEFT_GRAPH, top, width, height)

            '横軸（値）
            Dim interval As Integer = Math.Max(lg.YCoordInterval, 1)
            ' For example, a maximum value of 230 with interval 50 gives Ceiling(4.6) = 5 steps,
            ' labelled 0 to 250.
            Dim valueCount As Integer = Math.Max(CInt(Math.Ceiling(lg.MaxValueSet.Y / interval)), 1)
            Dim sfC As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            g.DrawString(lg.YCoordLabel, f, Brushes.Black, New RectangleF(LEFT_GRAPH, TOP_MAIN, width, H_COLHEADER / 2), sfC)
            For i As Integer = 0 To valueCount
                Dim x As Single = LEFT_GRAPH + width * i / valueCount
                g.DrawLine(pn, x, top - 1, x, top)
                g.DrawString(RenderUtil.repDecimal(i * interval), f, Brushes.Black, New RectangleF(x - 5, TOP_MAIN + H_COLHEADER / 2, 10, H_COLHEADER / 2), sfC)
            Next

            '階層の境界
            Dim pnDash As New Pen(Brushes.Gray, 1 * _size_unscale) With {.DashStyle = Drawing2D.DashStyle.Dash}
            For Each part As ClassDataSetPart In ds.Parts
                Dim y As Single = yOf(UnitConverter.cm2m(part.Data_階層深度範囲_終了Raw))
                g.DrawLine(pnDash, LEFT_GRAPH, y, RIGHT_GRAPH, y)
            Next

            '折れ線（X が深度、Y が値）
            If lg.ValueSets.Count > 0 Then
                Dim pts As New List(Of PointF)
                For Each v As ValueSet In lg.ValueSets
                    ' The line's X is depth and its Y is the value, so they swap on the page: the
                    ' value runs left to right over interval * valueCount, and the depth runs down
                    ' through yOf.
                    pts.Add(New PointF(CSng(LEFT_GRAPH + width * v.Y / (interval * valueCount)), yOf(v.X)))
                Next
                Dim lp As New Pen(lg.LineColor, lg.LineWidth * _size_unscale)
                ' The clip keeps any part of the line outside the plot frame from being drawn over
                ' the labels or the table.
                g.SetClip(New RectangleF(LEFT_GRAPH, top, width, height))
                ' DrawLines needs at least two points, so a single value draws nothing.
                If pts.Count > 1 Then
                    g.DrawLines(lp, pts.ToArray())
                End If
                g.ResetClip()
                lp.Dispose()
            End If
            f.Dispose()
            pn.Dispose()
            sfR.Dispose()
            sfC.Dispose()
            pnDash.Dispose()
        End Sub

        ''' <summary>
        ''' 右の表。区間1つが1行で、階層ごとの列は階層の行をまとめて1つの枠にする。
        ''' </summary>
        Private Sub render_table_part(ByVal g As Graphics, ByVal ds As ClassDataSet)
            Dim us As UserSetting = UserSetting.GetObject(True)
            Dim cols As List(Of Column) = columns(ds)
            ' Each part takes one row per record, and at least one so that a part without records
            ' still shows its part-level cells.
            Dim rows As Integer = 0
            For Each part As ClassDataSetPart In ds.Parts
                rows += Math.Max(part.Records.Count, 1)
            Next
            Dim rowH As Single = H_ROW
            ' For example, 50 rows would need 200 units but only 167 (195 - 20 - 8) are available,
            ' so each row becomes 3.34 units.
            If rows > 0 Then rowH = Math.Min(H_ROW, (BOTTOM_MAIN - TOP_MAIN - H_COLHEADER) / rows)
            ' 行が詰まるときは文字も小さくする
            Dim fsize As Single = us.グラフ_階層_フォント.Size * _size_unscale * rowH / H_ROW
            ' With rowH 3.34 the body font is 3.34 / 4 = 83.5% of the configured size, while the
            ' header font fh keeps the full size.
            Dim f As New Font(us.グラフ_階層_フォント.FontFamily, fsize, GraphicsUnit.Point)
            Dim fh As New Font(us.グラフ_階層_フォント.FontFamily, us.グラフ_階層_フォント.Size * _size_unscale, GraphicsUnit.Point)
            Dim pn As New Pen(Brushes.Black, 1 * _size_unscale)
            Dim bX As New SolidBrush(us.グラフ_階層_ラベル枠背景色)
            Dim bK As New SolidBrush(us.グラフ_階層_空掘背景色)
            Dim sfC As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoClip}
            ' Record values are right-aligned on one line and may run past the cell instead of
            ' wrapping.
            Dim sfF As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.NoClip}

            Dim totalWeight As Single = cols.Sum(Function(c) c.Weight)
            Dim x As Single = LEFT_TABLE
            For Each col As Column In cols
                ' Each column gets its weight's share of the 199-unit table width, and x
                ' accumulates so the last column ends at RIGHT_TABLE.
                Dim w As Single = (RIGHT_TABLE - LEFT_TABLE) * col.Weight / totalWeight
                Dim r As New RectangleF(x, TOP_MAIN, w, H_COLHEADER)
                g.FillRectangle(bX, r)
                g.DrawRectangle(pn, r.X, r.Y, r.Width, r.Height)
                g.DrawString(col.Label, fh, Brushes.Black, r, sfC)

                ' Every column restarts at the top of the body and walks through all parts with
                ' the same row heights, so the rows line up across columns.
                Dim y As Single = TOP_MAIN + H_COLHEADER
                For Each part As ClassDataSetPart In ds.Parts
                    Dim n As Integer = Math.Max(part.Records.Count, 1)
                    If col.PartLevel Then
                        ' A part-level cell is one merged box spanning the part's n rows, with its
                        ' text centred.
                        r = New RectangleF(x, y, w, rowH * n)
                        If part.空掘 Then g.FillRectangle(bK, r)
                        g.DrawRectangle(pn, r.X, r.Y, r.Width, r.Height)
                        g.DrawString(col.PartText(part), f, Brushes.Black, r, sfC)
                    Else
                        For i As Integer = 0 To n - 1
                            r = New RectangleF(x, y + rowH * i, w, rowH)
                            ' Shading for 空掘 takes priority over any record background.
                            If part.空掘 Then
                                g.FillRectangle(bK, r)
                            ElseIf col.RecordBack IsNot Nothing AndAlso i < part.Records.Count Then
                                Dim c As Color = col.RecordBack(part.Records(i))
                                If Not c.IsEmpty Then
                                    Using bc As New SolidBrush(c)
                                        g.FillRectangle(bc, r)
                                    End Using
                                End If
                            End If
                            g.DrawRectangle(pn, r.X, r.Y, r.Width, r.Height)
                            ' The filler row of an empty part gets a frame but no text.
                            If i < part.Records.Count Then
                                g.DrawString(col.RecordText(part.Records(i)), f, Brushes.Black, r, sfF)
                            End If
                        Next
                    End If
                    y += rowH * n
                Next
                x += w
            Next
            f.Dispose()
            fh.Dispose()
            pn.Dispose()
            bX.Dispose()
            bK.Dispose()
            sfC.Dispose()
            sfF.Dispose()
        End Sub

        ''' <summary>
        ''' 297 x 210 のページを rect に合わせて描く。画面用のときは背景色で消してから描く。
        ''' </summary>
        Public Sub Render(ByVal g As Graphics, ByVal rect As Rectangle, ByVal dataset As ClassDataSet, ByVal for_print As Boolean)
            Dim us As UserSetting = UserSetting.GetObject(True)
            If Not for_print Then
                ' On screen the old image is cleared even when there is nothing to draw. For
                ' printing, the page is not cleared.
                g.Clear(us.表示色_背景)
            End If
            If dataset.Parts.Count = 0 Then Return

            g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            ' Any transform set by the caller is discarded. The origin then moves to rect and x
            ' and y are scaled separately, so the drawing stretches to the shape of rect.
            g.ResetTransform()
            g.TranslateTransform(rect.Left, rect.Top)
            g.ScaleTransform(rect.Width / W_PAGE, rect.Height / H_PAGE)
            ' This must be set before the parts are drawn, because each one reads it for its fonts
            ' and pens. It uses the height only, so when rect is stretched horizontally, text
            ' widens with it.
            _size_unscale = H_PAGE / rect.Height

            Me.render_header_part(g, dataset)
            Me.render_graph_part(g, dataset)
            Me.render_table_part(g, dataset)
            Me.render_footer_part(g, dataset)
            ' The Graphics is left with an identity transform, so later drawing by the caller is
            ' not scaled.
            g.ResetTransform()
        End Sub

    End Class

End Namespace
