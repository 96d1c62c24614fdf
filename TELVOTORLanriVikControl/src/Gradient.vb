Imports System.Drawing.Drawing2D

''' <summary>
''' SuperPanel と SuperLabel の背景のグラデーション描画。
''' </summary>
Friend Module GradientPainter

    ''' <summary>Gradient が有効で色が揃っていれば rect を塗って True を返す。</summary>
    Public Function Paint(ByVal g As Graphics, ByVal rect As Rectangle, ByVal gradient As Boolean, ByVal mode As ExtGradientMode,
                          ByVal startColor As Color, ByVal endColor As Color) As Boolean
        ' Returning False lets the caller paint its normal background. Because both colors start
        ' as Color.Empty, turning Gradient on has no effect until both colors are set. Zero-sized
        ' areas are skipped before any brush is built.
        If Not gradient OrElse mode = ExtGradientMode.None OrElse startColor.IsEmpty OrElse endColor.IsEmpty _
           OrElse rect.Width <= 0 OrElse rect.Height <= 0 Then Return False
        Select Case mode
            Case ExtGradientMode.Circle, ExtGradientMode.Bounds
                ' 中心が StartColor、外周が EndColor
                Using path As New GraphicsPath()
                    ' For Bounds the path is the rectangle itself, so the colors fade from the
                    ' center toward every edge.
                    If mode = ExtGradientMode.Circle Then path.AddEllipse(rect) Else path.AddRectangle(rect)
                    Using b As New PathGradientBrush(path)
                        b.CenterColor = startColor
                        ' A single surround color is used for every point on the path.
                        b.SurroundColors = New Color() {endColor}
                        ' The path brush paints only inside the path. Filling the whole rectangle
                        ' with EndColor first covers the corners that an ellipse leaves out.
                        Using back As New SolidBrush(endColor)
                            g.FillRectangle(back, rect)
                        End Using
                        g.FillPath(b, path)
                    End Using
                End Using
            Case Else
                ' Vertical is the fallback for both Vertical and Vertical180, Horizontal covers
                ' Horizontal and RightToLeft, and DownRight runs diagonally from top-left to
                ' bottom-right. None never reaches this point.
                Dim lm As LinearGradientMode = LinearGradientMode.Vertical
                If mode = ExtGradientMode.Horizontal OrElse mode = ExtGradientMode.RightToLeft Then lm = LinearGradientMode.Horizontal
                If mode = ExtGradientMode.DownRight Then lm = LinearGradientMode.ForwardDiagonal
                ' Vertical180 は下から上、RightToLeft は右から左
                Dim reverse As Boolean = (mode = ExtGradientMode.Vertical180 OrElse mode = ExtGradientMode.RightToLeft)
                ' Reversing swaps the colors handed to the brush, so Vertical180 puts EndColor at
                ' the top and StartColor at the bottom.
                Using b As New LinearGradientBrush(rect, If(reverse, endColor, startColor), If(reverse, startColor, endColor), lm)
                    g.FillRectangle(b, rect)
                End Using
        End Select
        ' True tells the caller the background is already painted, so it skips the base painting.
        Return True
    End Function

End Module

''' <summary>背景をグラデーションで塗れるパネル</summary>
Public Class SuperPanel
    Inherits Panel

    ''' <summary>
    ''' With these defaults the gradient is off and the colors are empty, so the panel paints like a
    ''' plain Panel.
    ''' </summary>
    Private m_gradient As Boolean = False
    Private m_mode As ExtGradientMode = ExtGradientMode.Vertical
    Private m_start As Color = Color.Empty
    Private m_end As Color = Color.Empty

    Public Sub New()
        ' ResizeRedraw repaints the whole area on resize, because the gradient stretches across
        ' ClientRectangle. Double buffering reduces flicker.
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Public Property Gradient As Boolean
        Get
            Return m_gradient
        End Get
        Set(ByVal value As Boolean)
            ' Each setter invalidates the control, so the change appears on the next paint.
            m_gradient = value : Invalidate()
        End Set
    End Property

    Public Property GradientMode As ExtGradientMode
        Get
            Return m_mode
        End Get
        Set(ByVal value As ExtGradientMode)
            m_mode = value : Invalidate()
        End Set
    End Property

    Public Property StartColor As Color
        Get
            Return m_start
        End Get
        Set(ByVal value As Color)
            m_start = value : Invalidate()
        End Set
    End Property

    Public Property EndColor As Color
        Get
            Return m_end
        End Get
        Set(ByVal value As Color)
            m_end = value : Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        ' The base background is painted only when no gradient was drawn.
        If Not GradientPainter.Paint(e.Graphics, ClientRectangle, m_gradient, m_mode, m_start, m_end) Then MyBase.OnPaintBackground(e)
    End Sub

End Class

''' <summary>背景をグラデーションで塗れるラベル</summary>
Public Class SuperLabel
    Inherits Label

    ''' <summary>
    ''' These fields and properties mirror SuperPanel exactly and go through the same painter.
    ''' </summary>
    Private m_gradient As Boolean = False
    Private m_mode As ExtGradientMode = ExtGradientMode.Vertical
    Private m_start As Color = Color.Empty
    Private m_end As Color = Color.Empty

    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Public Property Gradient As Boolean
        Get
            Return m_gradient
        End Get
        Set(ByVal value As Boolean)
            m_gradient = value : Invalidate()
        End Set
    End Property

    Public Property GradientMode As ExtGradientMode
        Get
            Return m_mode
        End Get
        Set(ByVal value As ExtGradientMode)
            m_mode = value : Invalidate()
        End Set
    End Property

    Public Property StartColor As Color
        Get
            Return m_start
        End Get
        Set(ByVal value As Color)
            m_start = value : Invalidate()
        End Set
    End Property

    Public Property EndColor As Color
        Get
            Return m_end
        End Get
        Set(ByVal value As Color)
            m_end = value : Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        ' The label's own background is painted only when GradientPainter declines. Text drawing
        ' in OnPaint is left to Label.
        If Not GradientPainter.Paint(e.Graphics, ClientRectangle, m_gradient, m_mode, m_start, m_end) Then MyBase.OnPaintBackground(e)
    End Sub

End Class
