' Draws a fixed-layout report page with GDI+: a title and three text fields from dataset.Header,
' then a ruled table whose column labels come from dataset.ColumnHeader and whose text rows come
' one per element of dataset.Parts. Render is the public entry point. It maps a 410 by 297 logical
' page onto the target rectangle and stores the inverse vertical scale in _size_unscale. Only then
' does it call render_header_part followed by render_main_part. Both helpers rely on that
' transform and on _size_unscale already being set, because they build every font and pen from it.
Option Strict Off

Imports EMData

Namespace Graph.MultilayerAll
    ''' <summary>
    ''' The only state kept between calls is _size_unscale, which Render recomputes on every call,
    ''' so one instance can serve successive screen and print renders.
    ''' </summary>
    Public Class MultilayerDataGraphAll

#Region "定数定義"
        Const H_HEADER As Integer = 25

        Const H_MAIN As Integer = 25

        ''' <summary>
        ''' Upper bound of the inclusive row loops, so each column is ruled with M_ROWS + 1 = 65
        ''' cells of height 4: 260 units from y = 33 down to y = 293, just inside the 297-unit page
        ''' height.
        ''' </summary>
        Const M_ROWS As Integer = 64

        Const F_MAIN As Integer = 193

        ''' <summary>
        ''' Column widths in logical page units on a 410-wide page. A group header's width must
        ''' equal the sum of its sub-columns, because x advances only by sub-column widths: 本数 27 =
        ''' 13.5 + 13.5, 日計 and 累計 60 = 18 + 18 + 24, each material group 69 = 13 + 13 + 15 + 15 +
        ''' 13.
        ''' </summary>
        Const W_GRID_月日 As Single = 13
        Const W_GRID_本数 As Single = 27
        Const W_GRID_本数_日計 As Single = 13.5
        Const W_GRID_本数_累計 As Single = 13.5
        Const W_GRID_日計 As Single = 60
        Const W_GRID_日計_打設長 As Single = 18
        Const W_GRID_日計_改良長 As Single = 18
        Const W_GRID_日計_改良土量 As Single = 24
        Const W_GRID_累計 As Single = 60
        Const W_GRID_累計_打設長 As Single = 18
        Const W_GRID_累計_改良長 As Single = 18
        Const W_GRID_累計_改良土量 As Single = 24
        Const W_GRID_セメント As Single = 69
        Const W_GRID_セメント_入荷 As Single = 13
        Const W_GRID_セメント_使用 As Single = 13
        Const W_GRID_セメント_入荷累計 As Single = 15
        Const W_GRID_セメント_使用累計 As Single = 15
        Const W_GRID_セメント_残 As Single = 13
        Const W_GRID_添加材1 As Single = 69
        Const W_GRID_添加材1_入荷 As Single = 13
        Const W_GRID_添加材1_使用 As Single = 13
        Const W_GRID_添加材1_入荷累計 As Single = 15
        Const W_GRID_添加材1_使用累計 As Single = 15
        Const W_GRID_添加材1_残 As Single = 13
        Const W_GRID_添加材2 As Single = 69
        Const W_GRID_添加材2_入荷 As Single = 13
        Const W_GRID_添加材2_使用 As Single = 13
        Const W_GRID_添加材2_入荷累計 As Single = 15
        Const W_GRID_添加材2_使用累計 As Single = 15
        Const W_GRID_添加材2_残 As Single = 13
        ''' <summary>
        ''' With x starting at 10, the table's right edge is 10 + 13 + 27 + 60 + 60 + 3 × 69 + 18 =
        ''' 395, leaving 15 units of the 410-wide page as a right margin.
        ''' </summary>
        Const W_GRID_備考 As Single = 18
#End Region

#Region "プライベート変数"
        ''' <summary>
        ''' Factor 297 / rect.Height, set by Render and read by both helpers to shrink font sizes
        ''' and the pen width so the vertical ScaleTransform does not enlarge them; it is 0 until
        ''' Render has run.
        ''' </summary>
        Dim _size_unscale As Single
#End Region

#Region "Renderメソッド(GraphBaseをオーバーライド)"
        ''' <summary>
        ''' Writes the title and three header strings at fixed coordinates that are already in the
        ''' 410 by 297 page space, since Render has applied the world transform; the machine name at
        ''' x = 345 therefore sits near the right edge whatever the rectangle size.
        ''' </summary>
        Private Sub render_header_part(ByVal g As Graphics, ByVal rect As Rectangle, ByVal dataset As MultilayerDataSetAll)
            Dim res_message As ResMessage = ResMessage.GetObject
            Dim user_setting As UserSetting = UserSetting.GetObject(True)

            ' Configured header font scaled by _size_unscale: with rect.Height = 594 the vertical
            ' scale is 2 and the factor 0.5, so a 10 pt setting is built as 5 pt and appears at
            ' about 10 pt on the device.
            Dim header_font As New Font(user_setting.多層_グラフ_ヘッダー_フォント.FontFamily, _
                                 user_setting.多層_グラフ_ヘッダー_フォント.Size * Me._size_unscale, _
                                 GraphicsUnit.Point)
            ' Stock framework brush shared across the process; it is never disposed here and must
            ' not be.
            Dim text_brush As Brush = Brushes.Black

            'タイトル
            Using tf As New Font("ＭＳ 明朝", 8, GraphicsUnit.Point)
                ' The title font is a fixed 8 pt and is not multiplied by _size_unscale, so unlike
                ' the other header text it grows and shrinks with the target rectangle.
                g.DrawString("地 盤 改 良 打 設 総 括 表", tf, Brushes.Black, 130, 1)
            End Using

            '現場
            g.DrawString(dataset.Header.現場, header_font, text_brush, 0, 15)

            '担当
            g.DrawString(dataset.Header.担当, header_font, text_brush, 0, 20)

            '機械名
            g.DrawString(dataset.Header.機械名, header_font, text_brush, 345, 20)
            ' Only the font created in this method is released; the stock brush is left alone.
            header_font.Dispose()

        End Sub

        ''' <summary>
        ''' Builds the table column by column from left to right, advancing x by each leaf column's
        ''' width. For each column it draws the header cell or cells with a filled background, then
        ''' rules M_ROWS + 1 empty cells of height 4 below the header. For columns that carry data,
        ''' it then writes one string per element of dataset.Parts into successive rows from the
        ''' same start. Grid and text are separate passes, so the ruled row count is fixed while the
        ''' text row count follows the part count.
        ''' </summary>
        Private Sub render_main_part(ByVal g As Graphics, ByVal rect As Rectangle, ByVal dataset As MultilayerDataSetAll)
            Dim res_message As ResMessage = ResMessage.GetObject
            Dim user_setting As UserSetting = UserSetting.GetObject(True)

            ' Label font for header cells, scaled like the header font so its on-screen point size
            ' does not depend on rect.Height.
            Dim label_font As New Font(user_setting.グラフ_多層_フォント.FontFamily, _
                                 user_setting.グラフ_多層_フォント.Size * Me._size_unscale, _
                                 GraphicsUnit.Point)

            ' Data values use a fixed family with the configured size, so changing the family of
            ' グラフ_多層_フォント affects labels only, not values.
            Dim font_data As Font = New Font("ＭＳ 明朝", _
                                             user_setting.グラフ_多層_フォント.Size * Me._size_unscale, _
                                             GraphicsUnit.Point)

            ' Pen width is multiplied by _size_unscale like the fonts, so the vertical scale does
            ' not thicken the grid lines.
            Dim grid_pen As New Pen(Brushes.Black, 1.0 * Me._size_unscale)

            ' Fill for header cells only; cells in the data area are outlined and never filled.
            Dim brush_bg As New SolidBrush(user_setting.グラフ_階層_ラベル枠背景色)

            Dim x As Single
            Dim y As Single

            ' Left margin of the table in logical units; every later column position is this value
            ' plus the widths of the columns before it.
            x = 10

            Dim Center_format As New StringFormat
            Center_format.Alignment = StringAlignment.Center
            Center_format.LineAlignment = StringAlignment.Center
            ' No NoWrap flag here, so a long header label may wrap onto a second line inside its
            ' cell; NoClip lets text that does not fit extend past the cell.
            Center_format.FormatFlags = StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip

            Dim Far_format As New StringFormat
            Far_format.Alignment = StringAlignment.Far
            Far_format.LineAlignment = StringAlignment.Center
            ' Values are right-aligned and vertically centred in their 4-unit row; NoWrap and
            ' LineLimit keep each value on one line, and NoClip lets an overlong value spill
            ' leftwards over the cell border instead of being cut.
            Far_format.FormatFlags = StringFormatFlags.FitBlackBox Or StringFormatFlags.NoWrap Or StringFormatFlags.LineLimit Or StringFormatFlags.NoClip

            Dim r As RectangleF

            'ホンバン

            '月日
            y = 25
            ' 月日 has no sub-header, so its header cell is 8 tall and covers both header bands (y =
            ' 25 to 33); the data area of every column therefore begins at y = 33.
            r = New RectangleF(x, y, W_GRID_月日, 8)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_月日, label_font, Brushes.Black, r, Center_format)
            ' y is now 33, the position of the first data row, which the text loop below starts
            ' from.
            y += r.Height

            ' y1 walks down the ruled cells while y stays at the first data row for the text pass.
            Dim y1 As Single = y
            ' Inclusive bounds: 0 To 64 draws 65 cells regardless of how many parts there are.
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_月日, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            ' One row per part in collection order; this loop is not limited by M_ROWS, so a 66th
            ' part would be written below the last ruled cell.
            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_月日, 4)
                g.DrawString(part.Data_月日, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next


            ' x moves by the leaf column width only; group headers never advance x.
            x += W_GRID_月日

            '本数 集計
            y = 25
            ' Group header in the upper band (y = 25 to 29) spanning both 本数 sub-columns; x is not
            ' advanced after it, so the first sub-column starts at the same x = 23.
            r = New RectangleF(x, y, W_GRID_本数, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_本数, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            '本数 日計
            y = 29
            ' Sub-header in the lower band at y = 29; after it y becomes 33, lining up with the
            ' single-level 月日 column.
            r = New RectangleF(x, y, W_GRID_本数_日計, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_本数_日計, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            'ホンバン データ
            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_本数_日計, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_本数_日計, 4)
                g.DrawString(part.Data_本数_日計, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next

            ' The second 本数 sub-column starts at x = 23 + 13.5 = 36.5.
            x += W_GRID_本数_日計

            '本数 累計
            y = 29
            r = New RectangleF(x, y, W_GRID_本数_累計, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_本数_累計, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            'ホンバン データ
            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_本数_累計, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_本数_累計, 4)
                g.DrawString(part.Data_本数_累計, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next

            x += W_GRID_本数_累計

            '日計
            y = 25
            ' 日計 group at x = 50 (10 + 13 + 13.5 + 13.5), spanning 60 units over its three
            ' sub-columns.
            r = New RectangleF(x, y, W_GRID_日計, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_日計, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            '日計 (打設長)
            y = 29
            ' First 日計 sub-column shares the group's x; each following sub-column is offset by the
            ' widths before it, 18 then 18 more.
            r = New RectangleF(x, y, W_GRID_日計_打設長, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_日計_打設長, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            'ホンバン データ
            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_日計_打設長, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_日計_打設長, 4)
                g.DrawString(part.Data_日計_打設長, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next

            x += W_GRID_日計_打設長

            '日計 (改良長)
            y = 29
            r = New RectangleF(x, y, W_GRID_日計_改良長, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_日計_改良長, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            'ホンバン データ
            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_日計_改良長, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_日計_改良長, 4)
                g.DrawString(part.Data_日計_改良長, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next

            x += W_GRID_日計_改良長

            '日計 (改良土量)
            y = 29
            r = New RectangleF(x, y, W_GRID_日計_改良土量, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_日計_改良土量, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            'ホンバン データ
            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_日計_改良土量, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_日計_改良土量, 4)
                g.DrawString(part.Data_日計_改良土量, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next

            x += W_GRID_日計_改良土量

            '累計
            y = 25
            ' 累計 group at x = 110, laid out exactly like 日計 with the same three widths.
            r = New RectangleF(x, y, W_GRID_累計, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_累計, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            '累計 (打設長)
            y = 29
            r = New RectangleF(x, y, W_GRID_累計_打設長, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_累計_打設長, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            'ホンバン データ
            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_累計_打設長, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_累計_打設長, 4)
                g.DrawString(part.Data_累計_打設長, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next

            x += W_GRID_累計_打設長

            '累計 (改良長)
            y = 29
            r = New RectangleF(x, y, W_GRID_累計_改良長, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_累計_改良長, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            'ホンバン データ
            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_累計_改良長, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_累計_改良長, 4)
                g.DrawString(part.Data_累計_改良長, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next

            x += W_GRID_累計_改良長

            '累計 (改良土量)
            y = 29
            r = New RectangleF(x, y, W_GRID_累計_改良土量, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_累計_改良土量, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            'ホンバン データ
            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_累計_改良土量, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_累計_改良土量, 4)
                g.DrawString(part.Data_累計_改良土量, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next

            x += W_GRID_累計_改良土量

            'セメント
            y = 25
            ' セメント group at x = 170, spanning 69 units over five sub-columns.
            r = New RectangleF(x, y, W_GRID_セメント, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_セメント, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y = 29
            ' セメント_入荷 is only ruled; no value from Parts is written into it, unlike セメント_使用 and
            ' セメント_使用累計.
            r = New RectangleF(x, y, W_GRID_セメント_入荷, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_セメント_入荷, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_セメント_入荷, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_セメント_入荷

            y = 29
            r = New RectangleF(x, y, W_GRID_セメント_使用, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_セメント_使用, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_セメント_使用, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            ' Values for セメント_使用 start at y = 33 like every other data column, so row n of each
            ' column comes from the same part.
            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_セメント_使用, 4)
                g.DrawString(part.Data_セメント_使用, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next

            x += W_GRID_セメント_使用

            y = 29
            ' セメント_入荷累計 is ruled only, with no text pass.
            r = New RectangleF(x, y, W_GRID_セメント_入荷累計, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_セメント_入荷累計, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_セメント_入荷累計, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_セメント_入荷累計

            y = 29
            r = New RectangleF(x, y, W_GRID_セメント_使用累計, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_セメント_使用累計, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_セメント_使用累計, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            For Each part As MultilayerDataSetPartAll In dataset.Parts
                r = New RectangleF(x, y, W_GRID_セメント_使用累計, 4)
                g.DrawString(part.Data_セメント_使用累計, font_data, Brushes.Black, r, Far_format)
                y += r.Height
            Next

            x += W_GRID_セメント_使用累計

            y = 29
            ' セメント_残 is ruled only; it is the last セメント sub-column, ending at x = 239.
            r = New RectangleF(x, y, W_GRID_セメント_残, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_セメント_残, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_セメント_残, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            '添加材1
            x += W_GRID_セメント_残

            y = 25
            ' 添加材1 group at x = 239; none of its five sub-columns receives values from Parts, only
            ' a header and ruled cells.
            r = New RectangleF(x, y, W_GRID_添加材1, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材1, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y = 29
            r = New RectangleF(x, y, W_GRID_添加材1_入荷, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材1_入荷, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_添加材1_入荷, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_添加材1_入荷

            y = 29
            r = New RectangleF(x, y, W_GRID_添加材1_使用, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材1_使用, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_添加材1_使用, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_添加材1_使用

            y = 29
            r = New RectangleF(x, y, W_GRID_添加材1_入荷累計, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材1_入荷累計, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_添加材1_入荷累計, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_添加材1_入荷累計

            y = 29
            r = New RectangleF(x, y, W_GRID_添加材1_使用累計, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材1_使用累計, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_添加材1_使用累計, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_添加材1_使用累計

            y = 29
            r = New RectangleF(x, y, W_GRID_添加材1_残, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材1_残, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_添加材1_残, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            '添加材2
            x += W_GRID_添加材1_残

            y = 25
            ' 添加材2 group at x = 308, mirroring 添加材1: five ruled sub-columns with headers and no
            ' values.
            r = New RectangleF(x, y, W_GRID_添加材2, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材2, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y = 29
            r = New RectangleF(x, y, W_GRID_添加材2_入荷, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材2_入荷, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_添加材2_入荷, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_添加材2_入荷

            y = 29
            r = New RectangleF(x, y, W_GRID_添加材2_使用, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材2_使用, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_添加材2_使用, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_添加材2_使用

            y = 29
            r = New RectangleF(x, y, W_GRID_添加材2_入荷累計, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材2_入荷累計, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_添加材2_入荷累計, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_添加材2_入荷累計

            y = 29
            r = New RectangleF(x, y, W_GRID_添加材2_使用累計, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材2_使用累計, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_添加材2_使用累計, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_添加材2_使用累計

            y = 29
            r = New RectangleF(x, y, W_GRID_添加材2_残, 4)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_添加材2_残, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_添加材2_残, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            '備考
            x += W_GRID_添加材2_残

            y = 25
            ' 備考 at x = 377 has no sub-header, so like 月日 its header cell is 8 tall; its 18-unit
            ' width brings the table to x = 395.
            r = New RectangleF(x, y, W_GRID_備考, 8)
            g.FillRectangle(brush_bg, r)
            g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
            g.DrawString(dataset.ColumnHeader.Label_備考, label_font, Brushes.Black, r, Center_format)
            y += r.Height

            y1 = y
            For i As Integer = 0 To M_ROWS
                r = New RectangleF(x, y1, W_GRID_備考, 4)
                g.DrawRectangle(grid_pen, r.Left, r.Top, r.Width, r.Height)
                y1 += r.Height
            Next

            x += W_GRID_備考

            ' Releases every GDI+ object created in this method; Brushes.Black is a stock brush
            ' and is deliberately not included.
            label_font.Dispose()
            font_data.Dispose()
            grid_pen.Dispose()
            brush_bg.Dispose()
            Center_format.Dispose()
            Far_format.Dispose()

        End Sub

        ''' <summary>
        ''' Entry point that prepares the Graphics state and then draws the header and the table.
        ''' When for_print is False the surface is first cleared to the configured background, so an
        ''' empty dataset still leaves a blank screen. When printing, nothing at all is drawn for an
        ''' empty dataset.
        ''' </summary>
        Public Sub Render(ByVal g As Graphics, ByVal rect As Rectangle, ByVal dataset As MultilayerDataSetAll, ByVal for_print As Boolean)

            Dim user_setting As UserSetting = UserSetting.GetObject(True)

            If for_print = False Then
                g.Clear(user_setting.表示色_背景)
            End If

            ' Returns after the clear but before any transform change, so an empty dataset leaves
            ' the caller's Graphics transform untouched.
            If dataset.Parts.Count = 0 Then
                Return
            End If

            ' This hint applies to every string drawn in this call, including print output.
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

            ' Discards any transform left by the caller or an earlier call, so the translate and
            ' scale below are not compounded.
            g.ResetTransform()

            g.TranslateTransform(rect.Left, rect.Top)

            ' Maps the 410 by 297 logical page onto rect. The two factors differ when rect's
            ' aspect ratio is not 410:297: a rect of 820 by 297 gives 2 horizontally and 1
            ' vertically, stretching the drawing sideways while _size_unscale stays 1.
            g.ScaleTransform(rect.Width / 410.0F, _
                             rect.Height / 297.0F)


            'X方向にも拡大率が足られていた場合の補正率
            'この値を掛ける事により、本来のサイズに戻す
            Me._size_unscale = 297.0F / rect.Height


            ' Must run after _size_unscale is assigned, since the header font is built from it.
            Me.render_header_part(g, rect, dataset)


            ' Also depends on _size_unscale for its fonts and pen, and draws in the same
            ' transformed page space as the header.
            Me.render_main_part(g, rect, dataset)


        End Sub
#End Region

    End Class
End Namespace
