Namespace Graph.MultilayerDays

    ''' <summary>
    ''' 杭打設日報1枚を 297 x 210 の論理ページに描き、Render で対象の矩形に合わせて拡大する。
    ''' 上にヘッダー、中央に杭ごとの表（M_ROWS 行まで）、下に日計と累計。
    ''' </summary>
    Public Class MultilayerDataGraphDays

        ''' <summary>
        ''' フォントとペンの大きさをページの拡大から戻す係数。Render が設定する。
        ''' </summary>
        Dim _size_unscale As Single

        ''' <summary>
        ''' The header row starts at y 25, and each row is 4 high; the two-row header ends at 33, so
        ''' 36 data rows reach 33 + 36 × 4 = 177 and end before the footer at 185.
        ''' </summary>
        Const H_MAIN As Single = 25
        Const H_CELL As Single = 4
        Const M_ROWS As Integer = 36
        Const F_MAIN As Single = 185
        Const X_LEFT As Single = 25

        ''' <summary>
        ''' These drawing objects are created at the start of Render and disposed at its end, so the
        ''' helpers may only run inside Render.
        ''' </summary>
        Private m_font As Font
        Private m_fontData As Font
        Private m_pen As Pen
        Private m_back As Brush
        Private m_fsCC As StringFormat
        Private m_fsFC As StringFormat

        ''' <summary>
        ''' 見出しの枠（背景色あり）
        ''' </summary>
        Private Sub label_cell(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single, ByVal text As String)
            ' The background fill comes before the border so that the fill does not cover the
            ' outline.
            g.FillRectangle(m_back, x, y, w, h)
            g.DrawRectangle(m_pen, x, y, w, h)
            g.DrawString(text, m_font, Brushes.Black, New RectangleF(x, y, w, h), m_fsCC)
        End Sub

        ''' <summary>
        ''' データの枠（右寄せ）
        ''' </summary>
        Private Sub data_cell(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal text As String)
            ' Data cells are always one row high, H_CELL, whatever height the header above them
            ' has.
            g.DrawRectangle(m_pen, x, y, w, H_CELL)
            g.DrawString(text, m_fontData, Brushes.Black, New RectangleF(x, y, w, H_CELL), m_fsFC)
        End Sub

        ''' <summary>
        ''' 1列分：見出し（group があれば上段にまとめ見出し）と各杭の値
        ''' </summary>
        Private Sub render_column(ByVal g As Graphics, ByRef x As Single, ByVal w As Single, ByVal label As String, ByVal sub_label As Boolean, _
                                  ByVal parts As List(Of MultilayerDataSetPartDays), ByVal value As Func(Of MultilayerDataSetPartDays, String))
            ' A sub-label sits in the lower header row (y 29), under a group label drawn
            ' separately; otherwise the label spans both header rows (y 25, height 8).
            If sub_label Then
                label_cell(g, x, H_MAIN + H_CELL, w, H_CELL, label)
            Else
                label_cell(g, x, H_MAIN, w, H_CELL * 2, label)
            End If
            Dim y As Single = H_MAIN + H_CELL * 2
            ' M_ROWS rows are always drawn: pieces past the 36th are not shown, and rows with no
            ' piece get an empty bordered cell.
            For i As Integer = 0 To M_ROWS - 1
                Dim text As String = ""
                If i < parts.Count Then text = value(parts(i))
                data_cell(g, x, y, w, text)
                y += H_CELL
            Next
            ' x is ByRef, so each call leaves it at its own right edge and the next column starts
            ' there.
            x += w
        End Sub

        Private Sub render_header_part(ByVal g As Graphics, ByVal dataset As MultilayerDataSetDays)
            Dim usr As UserSetting = UserSetting.GetObject(True)
            ' The size is multiplied by _size_unscale to cancel the page scaling, so the header
            ' text keeps about its configured size whatever the target height.
            Dim f As New Font(usr.多層_グラフ_ヘッダー_フォント.FontFamily, usr.多層_グラフ_ヘッダー_フォント.Size * _size_unscale, GraphicsUnit.Point)
            ' The title font is not multiplied by _size_unscale, so the title grows and shrinks
            ' with the target rectangle.
            Using tf As New Font("ＭＳ 明朝", 8, GraphicsUnit.Point)
                g.DrawString("杭 打 設 日 報", tf, Brushes.Black, 120, 1)
            End Using
            g.DrawString(dataset.Header.現場, f, Brushes.Black, 0, 15)
            g.DrawString(dataset.Header.担当, f, Brushes.Black, 0, 20)
            g.DrawString(dataset.Header.施工日時, f, Brushes.Black, 235, 15)
            f.Dispose()
        End Sub

        Private Sub render_main_part(ByVal g As Graphics, ByVal dataset As MultilayerDataSetDays)
            Dim ch As MultilayerColumnHeaderDataSetDays = dataset.ColumnHeader
            Dim parts As List(Of MultilayerDataSetPartDays) = dataset.Parts
            Dim x As Single = X_LEFT

            ' Starting at X_LEFT 25, the widths add up to 247, so the table ends at x 272 on the
            ' 297-wide page.
            render_column(g, x, 20, ch.Label_号棟, False, parts, Function(p) p.Data_号棟)
            render_column(g, x, 20, ch.Label_杭番, False, parts, Function(p) p.Data_杭番)
            render_column(g, x, 22, ch.Label_貫入開始時間, False, parts, Function(p) p.Data_貫入開始時間)
            render_column(g, x, 22, ch.Label_造成終了時間, False, parts, Function(p) p.Data_造成終了時間)
            ' The group label spans the next three 20-wide columns (60) and does not advance x, so
            ' those columns draw their labels beneath it.
            label_cell(g, x, H_MAIN, 60, H_CELL, ch.Label_打設長)
            render_column(g, x, 20, ch.Label_貫入長, True, parts, Function(p) p.Data_貫入長)
            render_column(g, x, 20, ch.Label_空掘長, True, parts, Function(p) p.Data_空掘長)
            render_column(g, x, 20, ch.Label_改良長, True, parts, Function(p) p.Data_改良長)
            render_column(g, x, 25, ch.Label_スラリー吐出量, False, parts, Function(p) p.Data_スラリー吐出量)
            ' Width 58 equals the 22 + 18 + 18 of the three material columns beneath it.
            label_cell(g, x, H_MAIN, 58, H_CELL, ch.Label_材料使用料)
            render_column(g, x, 22, ch.Label_セメント, True, parts, Function(p) p.Data_セメント)
            render_column(g, x, 18, ch.Label_添加材1, True, parts, Function(p) p.Data_添加材1)
            render_column(g, x, 18, ch.Label_添加材2, True, parts, Function(p) p.Data_添加材2)
            render_column(g, x, 20, ch.Label_配合比, False, parts, Function(p) p.Data_配合比)
        End Sub

        ''' <summary>
        ''' 日計（この日の杭）と累計（これまでの杭）の集計表
        ''' </summary>
        Private Sub render_footer_part(ByVal g As Graphics, ByVal dataset As MultilayerDataSetDays)
            Dim ft As MultilayerFooterDataSetDays = dataset.Footer
            ' The widths, labels, day and total arrays are read by the same index, so all four
            ' need nine entries in the same order.
            Dim widths() As Single = {40, 22, 22, 22, 22, 25, 22, 18, 18}
            Dim labels() As String = {ft.Label_合計, ft.Label_本数, ft.Label_貫入長, "空掘長(m)", ft.Label_改良長, ft.Label_スラリー吐出量, ft.Label_セメント, ft.Label_添加材1, ft.Label_添加材2}
            Dim day() As String = {ft.Label_日計, ft.Data_本数_日計, ft.Data_貫入長_合計, ft.Data_空掘長_合計, ft.Data_改良長_合計, ft.Data_スラリー吐出量_合計, ft.Data_セメント_合計, ft.Data_添加材1_合計, ft.Data_添加材2_合計}
            Dim total() As String = {ft.Label_累計, ft.Data_本数_累計, ft.Data_貫入長_累計, ft.Data_空掘長_累計, ft.Data_改良長_累計, ft.Data_スラリー吐出量_累計, ft.Data_セメント_累計, ft.Data_添加材1_累計, ft.Data_添加材2_累計}
            Dim x As Single = X_LEFT
            For i As Integer = 0 To widths.Length - 1
                label_cell(g, x, F_MAIN, widths(i), H_CELL, labels(i))
                ' Column 0 holds the row titles (合計, 日計, 累計) and uses label cells with background;
                ' the other columns hold values in right-aligned data cells.
                If i = 0 Then
                    label_cell(g, x, F_MAIN + H_CELL, widths(i), H_CELL, day(i))
                    label_cell(g, x, F_MAIN + H_CELL * 2, widths(i), H_CELL, total(i))
                Else
                    data_cell(g, x, F_MAIN + H_CELL, widths(i), day(i))
                    data_cell(g, x, F_MAIN + H_CELL * 2, widths(i), total(i))
                End If
                x += widths(i)
            Next
        End Sub

        ''' <summary>
        ''' 297 x 210 のページを rect に合わせて描く。画面用のときは背景色で消してから描く。杭がなければ何も描かない。
        ''' </summary>
        Public Sub Render(ByVal g As Graphics, ByVal rect As Rectangle, ByVal dataset As MultilayerDataSetDays, ByVal for_print As Boolean)
            Dim usr As UserSetting = UserSetting.GetObject(True)
            ' Only screen output is cleared to the background colour; print output draws onto the
            ' target as it is.
            If Not for_print Then
                g.Clear(usr.表示色_背景)
            End If
            ' The check comes after the clear, so on screen an empty dataset still leaves a
            ' cleared background.
            If dataset.Parts.Count = 0 Then Return

            g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            ' Any transform the caller set is discarded before the page is mapped onto rect.
            g.ResetTransform()
            g.TranslateTransform(rect.Left, rect.Top)
            ' The 297 × 210 page is stretched onto rect on each axis separately, so a rect with
            ' another aspect ratio distorts the drawing.
            g.ScaleTransform(rect.Width / 297.0F, rect.Height / 210.0F)
            ' Only the height scale is undone; for example a rect 630 high gives a scale of 3 and
            ' an unscale of 1/3.
            _size_unscale = 210.0F / rect.Height

            m_font = New Font(usr.グラフ_多層_フォント.FontFamily, usr.グラフ_多層_フォント.Size * _size_unscale, GraphicsUnit.Point)
            m_fontData = New Font("ＭＳ 明朝", usr.グラフ_多層_フォント.Size * _size_unscale, GraphicsUnit.Point)
            ' A width of _size_unscale page units scales back to about one device unit vertically.
            m_pen = New Pen(Brushes.Black, 1 * _size_unscale)
            m_back = New SolidBrush(usr.グラフ_多層_ラベル枠背景色)
            m_fsCC = New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip}
            m_fsFC = New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.FitBlackBox Or StringFormatFlags.NoClip}

            Me.render_header_part(g, dataset)
            Me.render_main_part(g, dataset)
            Me.render_footer_part(g, dataset)
            ' The transform is reset before returning so later drawing on g is not scaled.
            g.ResetTransform()
            m_font.Dispose()
            m_fontData.Dispose()
            m_pen.Dispose()
            m_back.Dispose()
            m_fsCC.Dispose()
            m_fsFC.Dispose()
        End Sub

    End Class

End Namespace
