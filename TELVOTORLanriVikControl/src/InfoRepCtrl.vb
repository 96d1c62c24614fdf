''' <summary>
''' お知らせ表示。ギザギザの縁取りの中に文字列を描く。
''' </summary>
Public Class InfoRepCtrl
    Inherits System.Windows.Forms.Control

    ''' <summary>
    ''' The angle is in degrees and is clamped to 10–89 during painting. The width is the tooth
    ''' height, with a minimum of 1.
    ''' </summary>
    Public Property GizagizaAngle As Single = 60.0!
    Public Property GizagizaWidth As Single = 5.0!
    Public Property GizagizaLineWidth As Integer = 1
    Public Property GizagizaBackColor As Color = Color.LightYellow
    Public Property GizagizaLineColor As Color = Color.RoyalBlue
    Public Property TextAlign As ContentAlignment = ContentAlignment.MiddleCenter

    Public Sub New()
        ' UserPaint together with AllPaintingInWmPaint means the whole control, background
        ' included, is drawn in OnPaint.
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        ' The text is drawn by OnPaint, so changing it needs a repaint.
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim h As Single = Math.Max(1.0!, GizagizaWidth)
        ' 歯の幅は高さ h と角度から決める
        Dim tooth As Single = CSng(Math.Max(2.0, 2 * h / Math.Tan(Math.Max(10.0, Math.Min(GizagizaAngle, 89.0)) * Math.PI / 180)))
        ' Subtracting 1 keeps the right and bottom edges inside the drawable area.
        Dim w As Single = Width - 1, hh As Single = Height - 1
        Dim pts As New List(Of PointF)
        Dim x As Single, y As Single, k As Integer
        k = 0 : x = 0
        ' The four loops walk the edges clockwise, starting with top left-to-right. Each point
        ' alternates between the edge and h pixels inward, which produces the zigzag, and all
        ' points form one polygon.
        While x < w : pts.Add(New PointF(x, If(k Mod 2 = 0, 0, h))) : x += tooth / 2 : k += 1 : End While
        k = 0 : y = 0
        While y < hh : pts.Add(New PointF(If(k Mod 2 = 0, w, w - h), y)) : y += tooth / 2 : k += 1 : End While
        k = 0 : x = w
        While x > 0 : pts.Add(New PointF(x, If(k Mod 2 = 0, hh, hh - h))) : x -= tooth / 2 : k += 1 : End While
        k = 0 : y = hh
        While y > 0 : pts.Add(New PointF(If(k Mod 2 = 0, 0, h), y)) : y -= tooth / 2 : k += 1 : End While
        ' A very small control can yield too few points to make a polygon, so nothing is drawn
        ' then.
        If pts.Count >= 3 Then
            Using b As New SolidBrush(GizagizaBackColor), p As New Pen(GizagizaLineColor, GizagizaLineWidth)
                e.Graphics.FillPolygon(b, pts.ToArray())
                e.Graphics.DrawPolygon(p, pts.ToArray())
            End Using
        End If
        ' The text area shrinks on every side by the tooth height plus 2, which keeps the text
        ' clear of the border.
        Dim inner As Rectangle = Rectangle.Inflate(ClientRectangle, -CInt(Math.Ceiling(h)) - 2, -CInt(Math.Ceiling(h)) - 2)
        TextRenderer.DrawText(e.Graphics, Text, Font, inner, ForeColor, 書式(TextAlign))
    End Sub

    Private Shared Function 書式(ByVal a As ContentAlignment) As TextFormatFlags
        ' Left and top alignment are the zero flags, so only center/right and middle/bottom add a
        ' flag. WordBreak always wraps long text.
        Dim f As TextFormatFlags = TextFormatFlags.WordBreak
        Select Case a
            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : f = f Or TextFormatFlags.HorizontalCenter
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : f = f Or TextFormatFlags.Right
        End Select
        Select Case a
            Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight : f = f Or TextFormatFlags.VerticalCenter
            Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight : f = f Or TextFormatFlags.Bottom
        End Select
        Return f
    End Function

End Class
