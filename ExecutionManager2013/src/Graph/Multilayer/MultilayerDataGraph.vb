' Draws a one-page multilayer result sheet onto a Graphics surface from a MultilayerDataSet.
' Render is the only public entry. It maps a 297 by 210 logical grid onto the target rectangle and
' stores the inverse vertical scale in _size_unscale. It then calls the header, top, main and
' footer renderers in that order. Each private renderer builds its own fonts, pens, brushes and
' string formats from the user settings, multiplies their sizes by _size_unscale, draws at fixed
' logical coordinates, and disposes what it created; the top and main renderers walk
' dataset.Parts, while the header and footer read the single Header and Footer objects.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Prop = ExecutionManager2013.My.Resources

Namespace Graph.Multilayer


    Public Class MultilayerDataGraph

        ''' <summary>
        ''' Inverse of the vertical scale set in Render, 210 / rect.Height. Font sizes and pen
        ''' widths are multiplied by it so the page transform scales them back to their configured
        ''' size. For rect.Height = 840 the scale is 4 and this field is 0.25, so a 9 pt font is
        ''' created at 2.25 and draws as 9. Only Render assigns it, so the private renderers must
        ''' run after that assignment; before it, the field holds 0 and every Font constructor here
        ''' would be given a zero size.
        ''' </summary>
        Dim _size_unscale As Single
        ''' <summary>
        ''' Used only as H_HEADER * 2 \ 6, which integer-divides 50 by 6 to give 8. That is the
        ''' height in logical units of each main-table column header.
        ''' </summary>
        Const H_HEADER As Integer = 25

        ''' <summary>
        ''' Top edge of the main table in logical units, and every column restarts its header at
        ''' this y. With the 8-unit header and 33 rows of 4, the grid runs from y = 49 to 181. The
        ''' right-hand total and judgement rows then sit at 181 and 185, ending at 189.
        ''' </summary>
        Const H_MAIN As Integer = 41

        ''' <summary>
        ''' Row cap for the main table. The grid loops run 0 To M_ROWS and so draw 33 empty cells,
        ''' while the data loops stop once a part has written M_ROWS (32) values.
        ''' </summary>
        Const M_ROWS As Integer = 32 '0~32
        Const F_MAIN As Integer = 186

        ''' <summary>
        ''' Left-block column widths. At 22 each, the six columns start at x = 10, 32, 54, 76, 98
        ''' and 120 and end at 142. That is the same right edge as the five layer columns in
        ''' render_top_part (37 + 5 × 21).
        ''' </summary>
        Const W_GRID_深度_左 As Single = 22.0
        Const W_GRID_貫入速度_左 As Single = 22.0
        Const W_GRID_スラリー吐出量_左 As Single = 22.0
        Const W_GRID_羽根切回転_左 As Single = 22.0
        Const W_GRID_回転トルク_左 As Single = 22.0
        Const W_GRID_圧入力_左 As Single = 22.0


        ''' <summary>
        ''' Gap between the two blocks: 142 + 12 puts the first right-block column at x = 154.
        ''' </summary>
        Const W_GRID_中間 As Single = 12.0

        ''' <summary>
        ''' Right-block column widths. From 154 the six columns end at 286, the same right edge as
        ''' the time values in render_top_part (261 + 25).
        ''' </summary>
        Const W_GRID_深度_右 As Single = 22.0
        Const W_GRID_貫入速度_右 As Single = 22.0
        Const W_GRID_スラリー吐出量_右 As Single = 22.0
        Const W_GRID_羽根切回転_右 As Single = 22.0
        Const W_GRID_回転トルク_右 As Single = 22.0
        Const W_GRID_圧入力_右 As Single = 22.0

        ''' <summary>
        ''' Draws the sheet title near the top edge and six fields of dataset.Header, each at a
        ''' fixed point, in two rows at y = 15 and y = 20 with columns at x = 0, 150 and 235.
        ''' </summary>
        Private Sub render_header_part(ByVal g As Graphics, _
          ByVal rect As Rectangle, _
          ByVal dataset As MultilayerDataSet)


            Dim prp As ResMessage = ResMessage.GetObject
            Dim usr As UserSetting = UserSetting.GetObject(True)

            ' The header font comes from its own user setting, separate from the table font. It is
            ' scaled by _size_unscale so it keeps its configured size after Render's transform.
            Dim f As Font = New Font(usr.多層_グラフ_ヘッダー_フォント.FontFamily, usr.多層_グラフ_ヘッダー_フォント.Size * _size_unscale, GraphicsUnit.Point)
            Dim b As Brush = Brushes.Black

            ' The title font is a fixed 8 pt and, unlike every other font here, is not multiplied
            ' by _size_unscale. Its drawn size therefore grows and shrinks with the target
            ' rectangle.
            Using tf As New Font("ＭＳ 明朝", 8, GraphicsUnit.Point)
                g.DrawString("杭 打 設 結 果 表", _
                   tf, _
                   Brushes.Black, _
                   95, 1)
            End Using

            ' These strings are drawn at a point rather than into a rectangle, so long values are
            ' neither wrapped nor limited to a column and can run into the next field to the
            ' right.
            g.DrawString(dataset.Header.現場, f, b, 0, 15)
            g.DrawString(dataset.Header.杭No_号棟_杭番, f, b, 0, 20)
            g.DrawString(dataset.Header.担当, f, b, 150, 15)
            g.DrawString(dataset.Header.機械名, f, b, 150, 20)
            g.DrawString(dataset.Header.施工日時, f, b, 235, 15)
            g.DrawString(dataset.Header.施工時間, f, b, 235, 20)
            ' Only the scaled header font needs disposing here. Both brushes used are the shared
            ' Brushes.Black, and the Using block has already released the title font.
            f.Dispose()

        End Sub

        ''' <summary>
        ''' Draws the bottom band: a title at y = 186, three judgement rows at y = 190, 194 and 198,
        ''' and a two-line legend at 202 and 206. Every row shares one layout: a shaded 27-wide
        ''' label cell, five bordered 21-wide value cells from a Footer array indexed 0 to 4, a
        ''' 7-unit gap, then a run of title, value and unit cells. One cursor pair, 着底判定_left and
        ''' 着底判定_top, is advanced after each cell and reset to x = 10 at the start of each row. The
        ''' position of every later cell therefore depends on all the widths added before it in that
        ''' row.
        ''' </summary>
        Private Sub render_footer_part(ByVal g As Graphics, _
         ByVal rect As Rectangle, _
         ByVal dataset As MultilayerDataSet)

            Dim ft As Font = Nothing
            Dim fn As Font = Nothing
            Dim b As Brush = Brushes.Black

            Dim prp As ResMessage = ResMessage.GetObject
            Dim usr As UserSetting = UserSetting.GetObject(True)

            ' フォントの設定
            ft = New Font(usr.グラフ_多層_フォント.FontFamily, usr.グラフ_多層_フォント.Size * _size_unscale, GraphicsUnit.Point)
            ' ft holds the user-chosen table font and is used for labels and captions. fn uses a
            ' fixed font family for data values. Both take the size from the same user setting
            ' times _size_unscale.
            fn = New Font("ＭＳ 明朝", usr.グラフ_多層_フォント.Size * _size_unscale, GraphicsUnit.Point)

            'ラベルの背景色
            Dim bX As New SolidBrush(usr.グラフ_階層_ラベル枠背景色)
            ' A pen width of 1 × _size_unscale comes out at about one device unit after the
            ' transform, whatever the size of the target rectangle.
            Dim pn As New Pen(Brushes.Black, 1 * _size_unscale)

            'ラベルのフォーマットオブジェクトの生成
            Dim fsCC As New StringFormat 'ラベルの背景色と枠線（中央）
            fsCC.Alignment = StringAlignment.Center
            fsCC.LineAlignment = StringAlignment.Center
            ' FitBlackBox and NoClip let label glyphs extend past their 4-unit-high cells instead
            ' of being cut at the cell edge.
            fsCC.FormatFlags = StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip

            Dim fsNC As New StringFormat 'ラベルの背景色と枠線（左寄せ）
            fsNC.Alignment = StringAlignment.Near
            fsNC.LineAlignment = StringAlignment.Center
            fsNC.FormatFlags = StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip

            Dim fsFC As New StringFormat 'データ（右寄せ）
            fsFC.Alignment = StringAlignment.Far
            fsFC.LineAlignment = StringAlignment.Center
            ' Data values use a single unwrapped line (NoWrap with LineLimit), right-aligned and
            ' vertically centred in the cell.
            fsFC.FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.LineLimit Or StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip

            Dim rectF As RectangleF

            ' The title sits at y = 186, inside the vertical span of the main table's total and
            ' judgement rows (181 to 189). It does not collide with them because those rows start
            ' at x = 154.
            rectF = New RectangleF(10, 186, 22, 4)
            g.DrawString(dataset.Footer.Label_FOOTER_TITLE, ft, Brushes.Black, rectF, fsCC)


            '　・着底判定　：　深度
            Dim 着底判定_top As Single = 190
            Dim 着底判定_left As Single = 10

            ' Row label cell, shaded and bordered, with the label and its unit joined into one
            ' centred string.
            rectF = New RectangleF(着底判定_left, 着底判定_top, 27, 4)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.Footer.Label_深度 + dataset.Footer.Label_深度_単位, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 27

            ' Five value cells at x = 37, 58, 79, 100 and 121, ending at 142. Data_着底判定_深度 must
            ' hold at least five entries, since indices 0 to 4 are read unconditionally.
            For i = 0 To 4
                rectF = New RectangleF(着底判定_left, 着底判定_top, 21, 4)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString(dataset.Footer.Data_着底判定_深度(i), fn, Brushes.Black, rectF, fsFC)
                着底判定_left += 21
            Next

            '　・基準軸回転
            着底判定_left += 7

            ' After the 7-unit gap the cursor is at x = 149, where this row's title goes with a
            ' width of 22.
            rectF = New RectangleF(着底判定_left, 着底判定_top, 22, 4)
            g.DrawString(dataset.Footer.Label_基準軸回転_Title, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 22

            着底判定_left += 22
            ' The extra 22 added just above leaves this row's second title slot empty, so the
            ' value run starts at x = 193 as in the two rows below. Value cells are 22/3 ≈ 7.33
            ' wide and unit cells 33 wide, which puts the three values at x = 193, 233.33 and
            ' 273.67.
            rectF = New RectangleF(着底判定_left, 着底判定_top, 22.0 / 3, 4)
            g.DrawString(dataset.Footer.Data_基準軸回転_計算結果, fn, Brushes.Black, rectF, fsFC)
            着底判定_left += (22.0 / 3)

            rectF = New RectangleF(着底判定_left, 着底判定_top, 33, 4)
            g.DrawString(dataset.Footer.Label_計算結果_単位, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 33.0

            rectF = New RectangleF(着底判定_left, 着底判定_top, 22.0 / 3, 4)
            g.DrawString(dataset.Footer.Data_基準軸回転_羽根回数, fn, Brushes.Black, rectF, fsFC)
            着底判定_left += (22.0 / 3)

            rectF = New RectangleF(着底判定_left, 着底判定_top, 33, 4)
            g.DrawString(dataset.Footer.Label_羽根回数_単位, ft, Brushes.Black, rectF, fsCC)

            着底判定_left += 33.0

            rectF = New RectangleF(着底判定_left, 着底判定_top, 22.0 / 3, 4)
            g.DrawString(dataset.Footer.Data_基準軸回転_羽根枚数, fn, Brushes.Black, rectF, fsFC)
            着底判定_left += (22.0 / 3)

            ' The last unit cell is pulled back 6 units. The cursor is at 273.67 + 7.33 = 281, so
            ' the cell spans 275 to 297 and ends exactly at the 297-unit right edge set by
            ' Render's scale instead of 6 units past it.
            rectF = New RectangleF(着底判定_left - 6, 着底判定_top, 22, 4)
            g.DrawString(dataset.Footer.Label_羽根枚数_単位, ft, Brushes.Black, rectF, fsCC)

            着底判定_top += 4
            着底判定_left = 10

            '　・着底判定　：　速度
            rectF = New RectangleF(着底判定_left, 着底判定_top, 27, 4)
            ' The second row, 4 units lower at y = 194, repeats the shaded label cell and the
            ' five-cell layout with the 速度 values.
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.Footer.Label_速度 + dataset.Footer.Label_速度_単位, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 27

            For i = 0 To 4
                rectF = New RectangleF(着底判定_left, 着底判定_top, 21, 4)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                ' Data_着底判定_速度 is likewise read at indices 0 to 4, so it needs five entries.
                g.DrawString(dataset.Footer.Data_着底判定_速度(i), fn, Brushes.Black, rectF, fsFC)
                着底判定_left += 21
            Next

            '　・先端処理部　：　基準軸回転
            着底判定_left += 7

            ' Unlike the first row, this row fills both title slots, at x = 149 and 171. Its
            ' values therefore start at x = 193, the same column as the row above.
            rectF = New RectangleF(着底判定_left, 着底判定_top, 22, 4)
            g.DrawString(dataset.Footer.Label_先端処理部_Title, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 22

            rectF = New RectangleF(着底判定_left, 着底判定_top, 22, 4)
            g.DrawString(dataset.Footer.Label_先端処理部_基準軸回転_Title, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 22

            rectF = New RectangleF(着底判定_left, 着底判定_top, 22.0 / 3, 4)
            g.DrawString(dataset.Footer.Data_先端処理部_基準軸回転_計算結果, fn, Brushes.Black, rectF, fsFC)
            着底判定_left += (22.0 / 3)

            rectF = New RectangleF(着底判定_left, 着底判定_top, 33, 4)
            g.DrawString(dataset.Footer.Label_計算結果_単位, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 33.0

            rectF = New RectangleF(着底判定_left, 着底判定_top, 22.0 / 3, 4)
            g.DrawString(dataset.Footer.Data_先端処理部_基準軸回転_羽根回数, fn, Brushes.Black, rectF, fsFC)
            着底判定_left += (22.0 / 3)

            rectF = New RectangleF(着底判定_left, 着底判定_top, 33, 4)
            g.DrawString(dataset.Footer.Label_羽根回数_単位, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 33.0

            rectF = New RectangleF(着底判定_left, 着底判定_top, 22.0 / 3, 4)
            g.DrawString(dataset.Footer.Data_先端処理部_基準軸回転_羽根枚数, fn, Brushes.Black, rectF, fsFC)
            着底判定_left += (22.0 / 3)

            ' Same 6-unit pull-back as the first row's final unit cell, ending this row at x = 297
            ' too.
            rectF = New RectangleF(着底判定_left - 6, 着底判定_top, 22, 4)
            g.DrawString(dataset.Footer.Label_羽根枚数_単位, ft, Brushes.Black, rectF, fsCC)

            着底判定_top += 4
            着底判定_left = 10


            '　・着底判定　：　回転トルク
            rectF = New RectangleF(着底判定_left, 着底判定_top, 27, 4)
            ' The third row at y = 198 uses the same label cell and five value cells, filled with
            ' the 回転トルク values.
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.Footer.Label_回転トルク + dataset.Footer.Label_回転トルク_単位, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 27

            For i = 0 To 4
                rectF = New RectangleF(着底判定_left, 着底判定_top, 21, 4)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                ' Read at indices 0 to 4 like the other two judgement arrays.
                g.DrawString(dataset.Footer.Data_着底判定_回転トルク(i), fn, Brushes.Black, rectF, fsFC)
                着底判定_left += 21
            Next
            '　・先端処理部　：　実績軸回転
            着底判定_left += 7

            着底判定_left += 22

            ' The cursor has passed the first title slot (149, plus the 22 added above), so the
            ' 実績軸回転 title shares x = 171 with the title in the row above and its values again
            ' start at 193.
            rectF = New RectangleF(着底判定_left, 着底判定_top, 22, 4)
            g.DrawString(dataset.Footer.Label_先端処理部_実績軸回転_Title, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 22

            rectF = New RectangleF(着底判定_left, 着底判定_top, 22.0 / 3, 4)
            g.DrawString(dataset.Footer.Data_先端処理部_実績軸回転_計算結果, fn, Brushes.Black, rectF, fsFC)
            着底判定_left += (22.0 / 3)

            rectF = New RectangleF(着底判定_left, 着底判定_top, 33, 4)
            g.DrawString(dataset.Footer.Label_計算結果_単位, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 33.0

            rectF = New RectangleF(着底判定_left, 着底判定_top, 22.0 / 3, 4)
            g.DrawString(dataset.Footer.Data_先端処理部_実績軸回転_羽根回数, fn, Brushes.Black, rectF, fsFC)
            着底判定_left += (22.0 / 3)

            rectF = New RectangleF(着底判定_left, 着底判定_top, 33, 4)
            g.DrawString(dataset.Footer.Label_羽根回数_単位, ft, Brushes.Black, rectF, fsCC)
            着底判定_left += 33.0

            rectF = New RectangleF(着底判定_left, 着底判定_top, 22.0 / 3, 4)
            g.DrawString(dataset.Footer.Data_先端処理部_実績軸回転_羽根枚数, fn, Brushes.Black, rectF, fsFC)
            着底判定_left += (22.0 / 3)

            rectF = New RectangleF(着底判定_left - 6, 着底判定_top, 22, 4)
            g.DrawString(dataset.Footer.Label_羽根枚数_単位, ft, Brushes.Black, rectF, fsCC)

            '*  : 空掘部　**　：　先端処理部
            着底判定_top += 4
            着底判定_left = 10

            ' The legend uses fsNC, left-aligned in 44-wide cells at y = 202 and 206, below the
            ' third judgement row; the second line ends at y = 210, the bottom of the logical
            ' page.
            rectF = New RectangleF(着底判定_left, 着底判定_top, 44, 4)
            g.DrawString("*  : 空掘部　　", ft, Brushes.Black, rectF, fsNC)
            着底判定_top += 4
            rectF = New RectangleF(着底判定_left, 着底判定_top, 44, 4)
            g.DrawString("** : 先端処理部", ft, Brushes.Black, rectF, fsNC)

            ' Disposes each font, brush, pen and format this method created. Brushes.Black is a
            ' shared stock brush and is left alone.
            ft.Dispose()
            fn.Dispose()
            bX.Dispose()
            pn.Dispose()
            fsCC.Dispose()
            fsNC.Dispose()
            fsFC.Dispose()

        End Sub

        ''' <summary>
        ''' Draws the layer-settings table between the sheet header and the main grid (y = 25 to
        ''' 37), and three time fields to its right. Each part redraws the same cells at the same
        ''' coordinates. With more than one part, each later part's values are drawn over the
        ''' earlier ones.
        ''' </summary>
        Private Sub render_top_part(ByVal g As Graphics, _
            ByVal rect As Rectangle, _
            ByVal dataset As MultilayerDataSet)

            Dim ft As Font = Nothing
            Dim fn As Font = Nothing

            Dim prp As ResMessage = ResMessage.GetObject
            Dim usr As UserSetting = UserSetting.GetObject(True)

            ft = New Font(usr.グラフ_多層_フォント.FontFamily, usr.グラフ_多層_フォント.Size * _size_unscale, GraphicsUnit.Point)
            fn = New Font("ＭＳ 明朝", usr.グラフ_多層_フォント.Size * _size_unscale, GraphicsUnit.Point)
            Dim pn As New Pen(Brushes.Black, 1 * _size_unscale)
            Dim bX As New SolidBrush(usr.グラフ_階層_ラベル枠背景色)

            Dim rectF As RectangleF

            Dim fsCC As New StringFormat 'ラベルの背景色と枠線（中央）
            fsCC.Alignment = StringAlignment.Center
            fsCC.LineAlignment = StringAlignment.Center
            fsCC.FormatFlags = StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip
            Dim fsFC As New StringFormat 'データ（右寄せ）
            fsFC.Alignment = StringAlignment.Far
            fsFC.LineAlignment = StringAlignment.Center
            fsFC.FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.LineLimit Or StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip

            ' This counter is reset per part, so each part's columns start from the first
            ' column.
            Dim i As Integer = 0
            ' Every coordinate in this loop body is fixed, so one pass draws the whole settings
            ' table and time block for one part.
            For Each part As MultilayerDataSetPart In dataset.Parts
                i = 0
                '空掘部

                ' ヘッダー
                rectF = New RectangleF(10, 25, 27, 4)
                ' In the left caption column, the top cell at y = 25 is shaded but has no text and
                ' sits beside the layer names. The two cells below it hold the row captions.
                g.FillRectangle(bX, rectF)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                rectF = New RectangleF(10, 29, 27, 4)
                g.FillRectangle(bX, rectF)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString("境界深度(m)", ft, Brushes.Black, rectF, fsCC)
                rectF = New RectangleF(10, 33, 27, 4)
                g.FillRectangle(bX, rectF)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString("基準ｽﾗﾘｰ量(L/m)", ft, Brushes.Black, rectF, fsCC)

                ' The loop below stops once i passes 4, which keeps lbl(i) inside this array
                ' whatever the record count.
                Dim lbl(6) As String
                lbl(0) = "空掘"
                lbl(1) = "第1層"
                lbl(2) = "第2層"
                lbl(3) = "第3層"
                lbl(4) = "第4層"
                lbl(5) = "第5層"
                lbl(6) = "第6層"

                For Each rcd As MultilayerDataSetPartRecord_階層設定 In part.Records_階層設定

                    ' Column i starts at 37 + i × 21, giving 37, 58, 79, 100 and 121 for i = 0 to
                    ' 4. The fifth column ends at 142, the right edge of the main table's left
                    ' block.
                    Dim x As Integer = 37 + i * 21
                    Dim w As Integer = 21

                    rectF = New RectangleF(x, 25, w, 4)
                    g.FillRectangle(bX, rectF)
                    g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                    g.DrawString(lbl(i), ft, Brushes.Black, rectF, fsCC)
                    rectF = New RectangleF(x, 29, w, 4)
                    g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                    ' Both setting values use fsCC and are centred, unlike the right-aligned
                    ' values in the main table.
                    g.DrawString(rcd.Data_目標深度, fn, Brushes.Black, rectF, fsCC)
                    rectF = New RectangleF(x, 33, w, 4)
                    g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                    g.DrawString(rcd.Data_流量, fn, Brushes.Black, rectF, fsCC)

                    i += 1
                    ' Stops after five records. A part with more than five Records_階層設定 shows only
                    ' the first five, and a part with fewer leaves the remaining columns undrawn.
                    If (i > 4) Then
                        Exit For
                    End If
                Next
                ' ヘッダー
                rectF = New RectangleF(231, 25, 30, 4)
                ' Time captions take x = 231 with a width of 30, and values take x = 261 with a
                ' width of 25, so this block ends at 286 like the main table's right block.
                g.FillRectangle(bX, rectF)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString("貫入開始時間", ft, Brushes.Black, rectF, fsCC)
                rectF = New RectangleF(231, 29, 30, 4)
                g.FillRectangle(bX, rectF)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString("貫入終了時間", ft, Brushes.Black, rectF, fsCC)
                rectF = New RectangleF(231, 33, 30, 4)
                g.FillRectangle(bX, rectF)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString("造成終了時間", ft, Brushes.Black, rectF, fsCC)

                ' The time values come from the part itself rather than from a record, and are
                ' centred in bordered, unshaded cells.
                rectF = New RectangleF(261, 25, 25, 4)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString(part.Data_貫入開始時間, fn, Brushes.Black, rectF, fsCC)
                rectF = New RectangleF(261, 29, 25, 4)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString(part.Data_貫入終了時間, fn, Brushes.Black, rectF, fsCC)
                rectF = New RectangleF(261, 33, 25, 4)
                g.DrawRectangle(pn, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString(part.Data_造成終了時間, fn, Brushes.Black, rectF, fsCC)


            Next
            ' Fonts, pen, brush and formats are created once before the part loop and disposed
            ' once after it.
            ft.Dispose()
            fn.Dispose()
            pn.Dispose()
            bX.Dispose()
            fsCC.Dispose()
            fsFC.Dispose()
        End Sub

        ''' <summary>
        ''' Draws the two six-column data blocks of the main table. Every column follows the same
        ''' sequence. bw_top is reset to H_MAIN, a shaded 8-unit header is drawn, and then 33 empty
        ''' 4-unit cells are drawn from y = 49 while bw_bottom tracks their end. Record values are
        ''' then written one per row from y = 49, and bw_left finally advances by the column width.
        ''' The left block reads Records_貫入 and the right block reads Records_ダブリング_引抜, and the
        ''' right block adds two summary rows starting at bw_bottom.
        ''' </summary>
        Private Sub render_main_part(ByVal g As Graphics, _
          ByVal rect As Rectangle, _
          ByVal dataset As MultilayerDataSet)

            Dim ft As Font = Nothing
            Dim fn As Font = Nothing
            Dim rectF As RectangleF
            Dim b As Brush = Brushes.Black

            Dim prp As ResMessage = ResMessage.GetObject
            Dim usr As UserSetting = UserSetting.GetObject(True)

            ft = New Font(usr.グラフ_多層_フォント.FontFamily, usr.グラフ_多層_フォント.Size * _size_unscale, GraphicsUnit.Point)
            fn = New Font("ＭＳ 明朝", usr.グラフ_多層_フォント.Size * _size_unscale, GraphicsUnit.Point)
            Dim p As Pen = New Pen(b, 1 * _size_unscale)
            Dim bX As New SolidBrush(usr.グラフ_階層_ラベル枠背景色)
            ' bw_left is the running x of the current column. bw_top is the y of the next data
            ' row. bw_bottom ends at the bottom of the grid and later places the summary rows.
            Dim bw_left As Single = 10
            Dim bw_top As Single
            Dim bw_bottom As Single

            Dim fsCC As New StringFormat 'ラベルの背景色と枠線（中央）
            fsCC.Alignment = StringAlignment.Center
            fsCC.LineAlignment = StringAlignment.Center
            fsCC.FormatFlags = StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip

            Dim fsFC As New StringFormat 'データ（右寄せ）
            fsFC.Alignment = StringAlignment.Far
            fsFC.LineAlignment = StringAlignment.Center
            fsFC.FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.LineLimit Or StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip

            'ヘッダー
            bw_top = H_MAIN
            ' The header height is H_HEADER * 2 \ 6 = 8 with integer division, so data rows begin
            ' at 41 + 8 = 49.
            rectF = New RectangleF(bw_left, bw_top, W_GRID_深度_左, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_深度, ft, b, rectF, fsCC)

            bw_top += rectF.Height
            bw_bottom = bw_top
            ' 0 To M_ROWS draws 33 cells, covering y = 49 to 181.
            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_深度_左, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            ' bw_top is not reset between parts, so each part's values continue below the previous
            ' part's. nn is reset for each part, so the M_ROWS limit applies to each part
            ' separately and not to the total.
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_貫入 In part.Records_貫入

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_深度_左, 4)
                    g.DrawString(rcd.Data_深度, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    ' For a single part with 32 or more records, bw_top stops at 49 + 32 × 4 =
                    ' 177, so the 33rd grid cell (177 to 181) gets no value.
                    If (nn >= M_ROWS) Then Exit For

                Next
            Next

            bw_left += W_GRID_深度_左

            'ヘッダー
            bw_top = H_MAIN
            ' Same header, grid and value sequence as the depth column, with values from
            ' Data_貫入速度.
            rectF = New RectangleF(bw_left, bw_top, W_GRID_貫入速度_左, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_貫入速度, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top
            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_貫入速度_左, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_貫入 In part.Records_貫入

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_貫入速度_左, 4)
                    g.DrawString(rcd.Data_貫入速度, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    If (nn >= M_ROWS) Then Exit For
                Next
            Next

            bw_left += W_GRID_貫入速度_左
            'ヘッダー
            bw_top = H_MAIN
            ' Same sequence with Data_スラリー吐出量 values.
            rectF = New RectangleF(bw_left, bw_top, W_GRID_スラリー吐出量_左, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_スラリー吐出量, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top
            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_スラリー吐出量_左, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_貫入 In part.Records_貫入

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_スラリー吐出量_左, 4)
                    g.DrawString(rcd.Data_スラリー吐出量, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    If (nn >= M_ROWS) Then Exit For
                Next
            Next

            bw_left += W_GRID_スラリー吐出量_左
            'ヘッダー
            bw_top = H_MAIN
            ' Same sequence with Data_羽根切回転 values under the Label_羽根切回数 header.
            rectF = New RectangleF(bw_left, bw_top, W_GRID_羽根切回転_左, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_羽根切回数, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top
            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_羽根切回転_左, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_貫入 In part.Records_貫入

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_羽根切回転_左, 4)
                    g.DrawString(rcd.Data_羽根切回転, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    If (nn >= M_ROWS) Then Exit For
                Next
            Next

            bw_left += W_GRID_羽根切回転_左

            'ヘッダー
            bw_top = H_MAIN
            ' Same sequence with Data_回転トルク values.
            rectF = New RectangleF(bw_left, bw_top, W_GRID_回転トルク_左, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_回転トルク, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top
            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_回転トルク_左, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_貫入 In part.Records_貫入

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_回転トルク_左, 4)
                    g.DrawString(rcd.Data_回転トルク, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    If (nn >= M_ROWS) Then Exit For
                Next
            Next
            bw_left += W_GRID_回転トルク_左

            'ヘッダー
            bw_top = H_MAIN
            ' Same sequence with Data_圧入力 values. This is the last column of the left block, which
            ' ends at x = 142.
            rectF = New RectangleF(bw_left, bw_top, W_GRID_圧入力_左, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_圧入力, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top
            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_圧入力_左, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_貫入 In part.Records_貫入

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_圧入力_左, 4)
                    g.DrawString(rcd.Data_圧入力, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    If (nn >= M_ROWS) Then Exit For
                Next
            Next
            bw_left += W_GRID_圧入力_左

            ' Adds the 12-unit gap, so the right block starts at x = 154.
            bw_left += W_GRID_中間

            'ヘッダー
            bw_top = H_MAIN
            ' The right block repeats the six column headers. Its values come from
            ' Records_ダブリング_引抜 instead of Records_貫入.
            rectF = New RectangleF(bw_left, bw_top, W_GRID_深度_右, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_深度, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top

            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_深度_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            ' Same per-part loop as the left block, so later parts again continue below earlier
            ' ones and each part is capped at M_ROWS.
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_ダブリング_引抜 In part.Records_ダブリング_引抜

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_深度_右, 4)
                    g.DrawString(rcd.Data_深度, fn, b, rectF, fsFC)
                    bw_top += rectF.Height
                    nn += 1
                    If (nn >= M_ROWS) Then Exit For
                Next
            Next

            ' bw_bottom is 181 here, the bottom of the grid, so the two caption cells sit directly
            ' beneath it at y = 181 and 185. They are placed from bw_bottom rather than bw_top, so
            ' they stay put whatever the number of records.
            bw_top = bw_bottom
            rectF = New RectangleF(bw_left, bw_top, W_GRID_深度_右, 4)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString("合計(L)", ft, b, rectF, fsCC)
            bw_top += rectF.Height
            rectF = New RectangleF(bw_left, bw_top, W_GRID_深度_右, 4)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString("判定   ", ft, b, rectF, fsCC)

            bw_left += W_GRID_深度_右


            'ヘッダー
            bw_top = H_MAIN
            rectF = New RectangleF(bw_left, bw_top, W_GRID_貫入速度_右, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_貫入速度, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top

            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_貫入速度_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_ダブリング_引抜 In part.Records_ダブリング_引抜

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_貫入速度_右, 4)
                    g.DrawString(rcd.Data_貫入速度, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    If (nn >= M_ROWS) Then Exit For
                Next
            Next
            ' This column's summary cells are drawn once per part at the same y, so each part's
            ' Data_判定_貫入速度 is drawn over the previous one.
            For Each part As MultilayerDataSetPart In dataset.Parts
                ' Resetting to bw_bottom inside the loop places every part's summary at y = 181
                ' and 185, level with the caption cells in the depth column.
                bw_top = bw_bottom
                rectF = New RectangleF(bw_left, bw_top, W_GRID_貫入速度_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString("-", ft, b, rectF, fsCC)
                bw_top += rectF.Height
                rectF = New RectangleF(bw_left, bw_top, W_GRID_貫入速度_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString(part.Data_判定_貫入速度, ft, b, rectF, fsCC)
            Next

            bw_left += W_GRID_貫入速度_右
            'ヘッダー
            bw_top = H_MAIN
            rectF = New RectangleF(bw_left, bw_top, W_GRID_スラリー吐出量_右, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_スラリー吐出量, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top

            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_スラリー吐出量_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_ダブリング_引抜 In part.Records_ダブリング_引抜

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_スラリー吐出量_右, 4)
                    g.DrawString(rcd.Data_スラリー吐出量, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    If (nn >= M_ROWS) Then Exit For
                Next
            Next

            ' Here the first summary row carries the part's Data_合計_スラリー吐出量 in the data font,
            ' right-aligned under the 合計(L) caption. The second row carries the judgement text,
            ' centred.
            For Each part As MultilayerDataSetPart In dataset.Parts
                bw_top = bw_bottom
                rectF = New RectangleF(bw_left, bw_top, W_GRID_スラリー吐出量_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString(part.Data_合計_スラリー吐出量, fn, b, rectF, fsFC)
                bw_top += rectF.Height
                rectF = New RectangleF(bw_left, bw_top, W_GRID_スラリー吐出量_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString(part.Data_判定_スラリー吐出量, ft, b, rectF, fsCC)
            Next

            bw_left += W_GRID_スラリー吐出量_右

            'ヘッダー
            bw_top = H_MAIN
            rectF = New RectangleF(bw_left, bw_top, W_GRID_羽根切回転_右, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_羽根切回数, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top

            ' This column's grid and record cap use the literal 32 rather than M_ROWS. The values
            ' match now, but a change to M_ROWS would leave this column at 33 cells and 32
            ' records.
            For i = 0 To 32
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_羽根切回転_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_ダブリング_引抜 In part.Records_ダブリング_引抜

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_羽根切回転_右, 4)
                    g.DrawString(rcd.Data_羽根切回転, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    If (nn >= 32) Then Exit For
                Next
            Next

            For Each part As MultilayerDataSetPart In dataset.Parts
                bw_top = bw_bottom
                rectF = New RectangleF(bw_left, bw_top, W_GRID_羽根切回転_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString("-", ft, b, rectF, fsCC)
                bw_top += rectF.Height
                rectF = New RectangleF(bw_left, bw_top, W_GRID_羽根切回転_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                g.DrawString(part.Data_判定_羽根切回転, ft, b, rectF, fsCC)
            Next
            bw_left += W_GRID_羽根切回転_右


            'ヘッダー
            bw_top = H_MAIN
            rectF = New RectangleF(bw_left, bw_top, W_GRID_回転トルク_右, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_回転トルク, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top

            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_回転トルク_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_ダブリング_引抜 In part.Records_ダブリング_引抜

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_回転トルク_右, 4)
                    g.DrawString(rcd.Data_回転トルク, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    If (nn >= M_ROWS) Then Exit For
                Next
            Next

            ' Torque has no per-part summary. Both summary cells get a fixed dash, drawn once
            ' after the loops.
            bw_top = bw_bottom
            rectF = New RectangleF(bw_left, bw_top, W_GRID_回転トルク_右, 4)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString("-", ft, b, rectF, fsCC)
            bw_top += rectF.Height
            rectF = New RectangleF(bw_left, bw_top, W_GRID_回転トルク_右, 4)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString("-", ft, b, rectF, fsCC)

            bw_left += W_GRID_回転トルク_右

            'ヘッダー
            bw_top = H_MAIN
            rectF = New RectangleF(bw_left, bw_top, W_GRID_圧入力_右, H_HEADER * 2 \ 6)
            g.FillRectangle(bX, rectF)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString(dataset.ColumnHeader.Label_圧入力, ft, b, rectF, fsCC)
            bw_top += rectF.Height
            bw_bottom = bw_top

            For i = 0 To M_ROWS
                rectF = New RectangleF(bw_left, bw_bottom, W_GRID_圧入力_右, 4)
                g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
                bw_bottom += rectF.Height
            Next
            For Each part As MultilayerDataSetPart In dataset.Parts
                Dim nn As Integer = 0
                ' データ
                For Each rcd As MultilayerDataSetPartRecord_ダブリング_引抜 In part.Records_ダブリング_引抜

                    rectF = New RectangleF(bw_left, bw_top, W_GRID_圧入力_右, 4)
                    g.DrawString(rcd.Data_圧入力, fn, b, rectF, fsFC)
                    bw_top += rectF.Height

                    nn += 1
                    If (nn >= M_ROWS) Then Exit For
                Next
            Next
            ' The last column ends the same way, so the right block's summary rows finish at x =
            ' 286.
            bw_top = bw_bottom
            rectF = New RectangleF(bw_left, bw_top, W_GRID_圧入力_右, 4)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString("-", ft, b, rectF, fsCC)
            bw_top += rectF.Height
            rectF = New RectangleF(bw_left, bw_top, W_GRID_圧入力_右, 4)
            g.DrawRectangle(p, rectF.Left, rectF.Top, rectF.Width, rectF.Height)
            g.DrawString("-", ft, b, rectF, fsCC)
            bw_left += 22.0

            ' Only the objects built in this method are disposed. b is the shared Brushes.Black.
            ft.Dispose()
            fn.Dispose()
            p.Dispose()
            bX.Dispose()
            fsCC.Dispose()
            fsFC.Dispose()

        End Sub

        ''' <summary>
        ''' Sets up the page transform and runs the four renderers. With for_print False the surface
        ''' is first cleared to the display background colour; for printing nothing is cleared, so
        ''' existing content stays beneath the drawing. An empty Parts collection draws nothing
        ''' beyond that clear and leaves _size_unscale and the transform unchanged.
        ''' </summary>
        Public Sub Render(ByVal g As Graphics, _
                            ByVal rect As Rectangle, _
                            ByVal dataset As MultilayerDataSet, _
                            ByVal for_print As Boolean)

            Dim usr As UserSetting = UserSetting.GetObject(True)

            If (for_print = False) Then
                g.Clear(usr.表示色_背景)
            End If

            ' Drawing only happens when there is at least one part, because the top and main
            ' renderers build their content from dataset.Parts.
            If (dataset.Parts.Count <> 0) Then
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                ' ResetTransform drops any transform left by the caller or by an earlier call, so
                ' repeated renders on one Graphics do not compound the scaling.
                g.ResetTransform()
                g.TranslateTransform(rect.Left, rect.Top)
                ' Maps a 297 by 210 logical page onto rect, scaling x and y separately, so a rect
                ' with other proportions stretches the drawing. For a rect of 1188 × 840 both
                ' factors are 4.
                g.ScaleTransform(rect.Width / 297, rect.Height / 210)
                ' Only the vertical factor is used. When the two factors differ, fonts and pens
                ' are corrected for height but are still stretched horizontally.
                _size_unscale = 210 / rect.Height

                ' Header first, then the layer table (y = 25 to 37), the main grid (41 to 189) and
                ' the footer (186 to 210). Each of them depends on the _size_unscale value and the
                ' transform set just above.
                Me.render_header_part(g, rect, dataset)
                Me.render_top_part(g, rect, dataset)
                Me.render_main_part(g, rect, dataset)
                Me.render_footer_part(g, rect, dataset)
            End If

        End Sub

    End Class

End Namespace
