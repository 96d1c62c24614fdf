' Lays out and draws a header band with up to two text lines in a left, a center and a right
' column. QueryHeight reports the height the band needs, and Render draws the same layout into the
' rectangle carried by a RenderParam. Both compute the side-column width from the widest center
' line, so the reported height matches the drawing only for the same Graphics, font, data and
' region width. Entries beyond the second in any buffer are ignored.
Imports System.Drawing.Graphics
Imports System.Drawing.StringFormat
Imports System.Drawing.SystemIcons
Imports System.Math

Namespace Graph

    Public NotInheritable Class HeaderPartRenderer

        Private Const VERT_GAP As Integer = 2

        Private Shared m_instance As HeaderPartRenderer = Nothing

        ''' <summary>
        ''' Lazily creates a single renderer and returns that same object on every later call; no
        ''' per-call state lives in it.
        ''' </summary>
        Public Shared Function GetObject() As HeaderPartRenderer
            If (m_instance Is Nothing) Then m_instance = New HeaderPartRenderer
            Return m_instance
        End Function

#Region "描画時のサイズ"

        ''' <summary>
        ''' Each call returns a fresh top-left-aligned format that its caller must dispose.
        ''' </summary>
        Private Function getStringFormat() As StringFormat
            Return New StringFormat With {.Alignment = StringAlignment.Near, .LineAlignment = StringAlignment.Near}
        End Function

        ''' <summary>
        ''' The result is the tallest of the three columns plus 4 pixels. Example: one 16-high
        ''' center line, a 16-high left line and right lines of 16 and 16 give max(16, 16, 16 + 2 +
        ''' 16) + 4 = 38.
        ''' </summary>
        Public Function QueryHeight(ByVal g As Graphics, ByVal data As HeaderPartData, ByVal baseRegion As Rectangle) As Integer
            Dim SF As StringFormat = Me.getStringFormat
            Dim sz As SizeF
            Dim CenterRegionMaxHeight As Integer = 0
            Dim CenterRegionMaxWidth As Integer = 0
            ' The center column's width is its widest unwrapped line; a second line adds its
            ' height plus 2.
            If data.CenterStringBuffer.Count > 0 Then
                sz = g.MeasureString(data.CenterStringBuffer(0).ToString, data.Font)
                CenterRegionMaxWidth = sz.Width
                CenterRegionMaxHeight += sz.Height
                If data.CenterStringBuffer.Count > 1 Then
                    sz = g.MeasureString(data.CenterStringBuffer(1).ToString, data.Font)
                    CenterRegionMaxWidth = Max(sz.Width, CenterRegionMaxWidth)
                    CenterRegionMaxHeight += (2 + sz.Height)
                End If
            End If
            ' The remaining width is split evenly and rounded half to even, so 401 / 2 = 200.5
            ' gives 200 for each side.
            Dim LRRegionWidth As Integer = (baseRegion.Width - CenterRegionMaxWidth) / 2.0R
            Dim LeftRegionWidth As Integer = LRRegionWidth
            Dim LeftRegionHeight As Integer = 0
            ' 左上部の高さを計算します。
            Dim RightRegionWidth As Integer = LeftRegionWidth
            Dim RightRegionHeight As Integer
            ' A left entry draws Head, then Tail in the width Head did not use; the line's height
            ' is the taller of the two.
            If data.LeftStringBuffer.Count > 0 Then
                Dim hh As Integer = 0
                sz = g.MeasureString(data.LeftStringBuffer(0).Head, data.Font, New SizeF(LeftRegionWidth, baseRegion.Height), SF)
                hh = sz.Height
                sz = g.MeasureString(data.LeftStringBuffer(0).Tail, data.Font, New SizeF(LeftRegionWidth - sz.Width, baseRegion.Height), SF)
                hh = Max(sz.Height, hh)
                LeftRegionHeight += hh
                If data.LeftStringBuffer.Count > 1 Then
                    hh = 0
                    ' The second left line's box is limited to the height below the first line.
                    sz = g.MeasureString(data.LeftStringBuffer(1).Head, data.Font, New SizeF(LeftRegionWidth, baseRegion.Height - LeftRegionHeight), SF)
                    hh = sz.Height
                    sz = g.MeasureString(data.LeftStringBuffer(1).Tail, data.Font, New SizeF(LeftRegionWidth - sz.Width, baseRegion.Height - LeftRegionHeight), SF)
                    hh = Max(sz.Height, hh)
                    LeftRegionHeight += (2 + hh)
                End If
            End If
            ' 右上部の高さを計算します。
            RightRegionHeight = 0
            If data.RightStringBuffer.Count > 0 Then
                ' Right lines are measured without a layout box, as Render draws them, so they
                ' never wrap.
                sz = g.MeasureString(data.RightStringBuffer(0).ToString, data.Font)
                RightRegionHeight += sz.Height
                If data.RightStringBuffer.Count > 1 Then
                    sz = g.MeasureString(data.RightStringBuffer(1).ToString, data.Font)
                    RightRegionHeight += (2 + sz.Height)
                End If
            End If
            SF.Dispose()
            Return Max(Max(LeftRegionHeight, CenterRegionMaxHeight), RightRegionHeight) + (3 + 1) ' 下部に罫線をひきます。下の部分に1ピクセル
        End Function
#End Region

        ''' <summary>
        ''' Carries the Graphics, target rectangle and header data into Render; the values are set
        ''' once by the constructor and only read afterwards.
        ''' </summary>
        Public Class RenderParam

            Private m_target As Graphics
            Private m_region As Rectangle
            Private m_data As HeaderPartData

            Public ReadOnly Property Target As Graphics
                Get
                    Return m_target
                End Get
            End Property

            Public ReadOnly Property Region As Rectangle
                Get
                    Return m_region
                End Get
            End Property

            Public ReadOnly Property Data As HeaderPartData
                Get
                    Return m_data
                End Get
            End Property

            Public Sub New(ByVal g As Graphics, ByVal rect As Rectangle, ByVal data As HeaderPartData)
                m_target = Nothing
                m_target = g
                m_region = rect
                m_data = data
            End Sub
        End Class

        ''' <summary>
        ''' Paints the header in rp.Region with rp.Data's font and color. Only left text is laid out
        ''' in boxes and can wrap; center and right lines are drawn at a point.
        ''' </summary>
        Public Sub Render(ByVal rp As HeaderPartRenderer.RenderParam)
            Dim FontBrush As New SolidBrush(rp.Data.ForeColor)
            Dim CR_Left As Integer
            Dim sz As SizeF
            Dim SF As StringFormat = Me.getStringFormat
            Dim CenterRegionMaxWidth As Integer = 0
            If rp.Data.CenterStringBuffer.Count > 0 Then
                sz = rp.Target.MeasureString(rp.Data.CenterStringBuffer(0).ToString, rp.Data.Font)
                CenterRegionMaxWidth = sz.Width
                If rp.Data.CenterStringBuffer.Count > 1 Then
                    sz = rp.Target.MeasureString(rp.Data.CenterStringBuffer(1).ToString, rp.Data.Font)
                    CenterRegionMaxWidth = Max(sz.Width, CenterRegionMaxWidth)
                End If
            End If
            ' Rounding half to even here matches QueryHeight's implicit conversion, giving the
            ' same side width.
            Dim LRRegionWidth As Integer = Round((rp.Region.Width - CenterRegionMaxWidth) / 2.0R)
            If rp.Data.LeftStringBuffer.Count > 0 Then
                Dim DrawRect As New RectangleF(0F, 0F, 0F, 0F)
                Dim LeftRegionBottom As Integer = 0
                If rp.Data.LeftStringBuffer.Count > 0 Then
                    Dim hh As Integer = 0
                    DrawRect = New RectangleF(rp.Region.Left, rp.Region.Top, LRRegionWidth, rp.Region.Height)
                    rp.Target.DrawString(rp.Data.LeftStringBuffer(0).Head, rp.Data.Font, FontBrush, DrawRect, SF)
                    sz = rp.Target.MeasureString(rp.Data.LeftStringBuffer(0).Head, rp.Data.Font, New SizeF(LRRegionWidth, rp.Region.Height), SF)
                    hh = sz.Height
                    ' Tail begins at Left plus Head's width: a 90-pixel Head in a 150-pixel column
                    ' leaves Tail 60.
                    DrawRect = New RectangleF(rp.Region.Left + sz.Width, rp.Region.Top, LRRegionWidth - sz.Width, rp.Region.Height)
                    rp.Target.DrawString(rp.Data.LeftStringBuffer(0).Tail, rp.Data.Font, FontBrush, DrawRect, SF)
                    sz = rp.Target.MeasureString(rp.Data.LeftStringBuffer(0).Tail, rp.Data.Font, New SizeF(LRRegionWidth - sz.Width, rp.Region.Height), SF)
                    hh = Max(sz.Height, hh)

                    LeftRegionBottom = (hh + 2) ' 下部に2ピクセルの余白を追加します。
                End If
                If rp.Data.LeftStringBuffer.Count > 1 Then
                    ' The second left line is pushed down by the first line's height plus 2.
                    DrawRect = New RectangleF(rp.Region.Left, rp.Region.Top + LeftRegionBottom, LRRegionWidth, rp.Region.Height - LeftRegionBottom)
                    rp.Target.DrawString(rp.Data.LeftStringBuffer(1).Head, rp.Data.Font, FontBrush, DrawRect, SF)
                    sz = rp.Target.MeasureString(rp.Data.LeftStringBuffer(1).Head, rp.Data.Font, New SizeF(LRRegionWidth, rp.Region.Height - LeftRegionBottom), SF)
                    DrawRect = New RectangleF(rp.Region.Left + sz.Width, rp.Region.Top + LeftRegionBottom, LRRegionWidth - sz.Width, rp.Region.Height - LeftRegionBottom)
                    rp.Target.DrawString(rp.Data.LeftStringBuffer(1).Tail, rp.Data.Font, FontBrush, DrawRect, SF)
                End If
            End If
            If rp.Data.CenterStringBuffer.Count > 0 Then
                sz = rp.Target.MeasureString(rp.Data.CenterStringBuffer(0).ToString, rp.Data.Font)
                ' Centering uses the first center line's width only; the second line is drawn at
                ' the same x.
                CR_Left = Round(rp.Region.Left + (rp.Region.Width - sz.Width) / 2.0F)
                If rp.Data.CenterStringBuffer.Count > 0 Then
                    rp.Target.DrawString(rp.Data.CenterStringBuffer(0).ToString(), rp.Data.Font, FontBrush, CR_Left, rp.Region.Top)
                End If
                If rp.Data.CenterStringBuffer.Count > 1 Then
                    rp.Target.DrawString(rp.Data.CenterStringBuffer(1).ToString(), rp.Data.Font, FontBrush, CR_Left, rp.Region.Top + sz.Height + 2)
                End If
            End If
            If rp.Data.RightStringBuffer.Count > 0 Then
                sz = rp.Target.MeasureString(rp.Data.RightStringBuffer(0).ToString, rp.Data.Font)
                If rp.Data.RightStringBuffer.Count > 1 Then
                    Dim sz2 As SizeF = rp.Target.MeasureString(rp.Data.RightStringBuffer(1).ToString, rp.Data.Font)
                    ' Both right lines share the x taken from the wider one, whose right end meets
                    ' the region's right edge.
                    If sz2.Width > sz.Width Then sz = sz2
                End If
                CR_Left = Round(rp.Region.Right - sz.Width)
                If rp.Data.RightStringBuffer.Count > 0 Then
                    rp.Target.DrawString(rp.Data.RightStringBuffer(0).ToString(), rp.Data.Font, FontBrush, CR_Left, rp.Region.Top)
                End If
                If rp.Data.RightStringBuffer.Count > 1 Then
                    ' The offset uses the height of whichever right line is wider, plus 2.
                    rp.Target.DrawString(rp.Data.RightStringBuffer(1).ToString(), rp.Data.Font, FontBrush, CR_Left, rp.Region.Top + sz.Height + 2)
                End If
            End If
            FontBrush.Dispose()
            SF.Dispose()
        End Sub

    End Class

End Namespace
