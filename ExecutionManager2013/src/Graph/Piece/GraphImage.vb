' Renders a complete graph image into a new bitmap. It clears the bitmap to the user's background
' colour, asks GraphLayout for the header, footer and per-column regions, and then hands each
' region and its data to the matching renderer. At most MAX_NUM line columns are laid out, and
' only the first and fifth columns draw their Y-axis caption and values. The Graphics is released
' before the bitmap is returned to the caller.
Namespace Graph.Piece
Public NotInheritable Class GraphImage
    ''' <summary>
    ''' Caps the number of line columns. It is also passed to GraphLayout, which divides the width
    ''' into this many equal columns even when fewer have data.
    ''' </summary>
    Private Const MAX_NUM As Integer = 8 '折れ線の最大数(時系列データを自作しているため)

    'ビットマップの作成
    Public Shared Function CreateBitmap(ByVal w As Integer, ByVal h As Integer, ByVal gds As GraphDataSet, Optional ByVal selectedPointIndex As Integer = -1) As Bitmap
        ' A zero width or height returns Nothing instead of a bitmap.
        If w = 0 Or h = 0 Then
            Return Nothing
        End If

        Dim bmp As New Bitmap(w, h)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Try
            Dim rect As Rectangle = New Rectangle(0, 0, w, h)
            Dim us As UserSetting = UserSetting.GetObject(True)

            g.Clear(us.表示色_背景)

            'イメージの全体レイアウトを決定する
            Dim glr As GraphLayout.Result = GraphLayout.Create(g, rect, gds.HeaderPartData, gds.LinePartDatas, gds.FooterPartData, MAX_NUM)

            'ヘッダ部描画
            If gds.HeaderPartData IsNot Nothing Then
                Dim param1 As New HeaderPartRenderer.RenderParam(g, glr.HeaderPartRegion, gds.HeaderPartData)
                HeaderPartRenderer.GetObject().Render(param1)
            End If

            'フッタ部描画
            If gds.FooterPartData IsNot Nothing Then
                Dim fp As New FooterPartRenderer.RenderParam(g, glr.FooterPartRegion, gds.FooterPartData)
                FooterPartRenderer.GetObject().Render(fp)
            End If

            'グラフ部描画
            If gds.LinePartDatas IsNot Nothing Then
                Dim lpr As LinePartRenderer = LinePartRenderer.GetObject()
                For i As Integer = 0 To gds.LinePartDatas.Count - 1
                    ' The layout drops columns beyond MAX_NUM, so data past that count is never
                    ' drawn.
                    If i >= glr.LinePartRegions.Count Then Exit For
                    Dim param2 As New LinePartRenderer.RenderParam(g, glr.LinePartRegions(i).XCoordPartRegion, glr.LinePartRegions(i).YCoordPartRegion, glr.LinePartRegions(i).GraphPartRegion, gds.LinePartDatas(i), False, selectedPointIndex)
                    ' Columns 0 and 4 start each group of four, the second group after the
                    ' INTERVAL_MARGIN gap. Every other column is built with False and draws no Y
                    ' labels.
                    If i = 0 Or i = 4 Then
                        '１列目か５列目なら左にＹ座標ラベルを出力
                        param2.RenderYCoordLabel = True
                    End If
                    lpr.Render(param2)
                Next
            End If

        Finally
            g.Dispose()
        End Try

        Return bmp
    End Function
End Class
End Namespace
