' Holds an ordered list of ChartDataPart items and paints them into a grid cell as a pie chart or
' as horizontal bars, with an optional title, total line and per-part labels. Draw hands off to
' DrawCell. Pick repeats DrawCell's layout steps so it can map a point back to the index of the
' part under it: inset the cell by 3 pixels, sum the values, cut the title band from the top and
' the total band from the bottom, then fit the chart area. Any change to the layout in one of
' these methods must be made in the other, or clicks will stop matching what is drawn. When the
' values sum to zero, nothing is painted and Pick returns -1.
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Editors
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Circle paints a pie inside a centered square; Bar paints one horizontal bar per part, stacked
''' from top to bottom.
''' </summary>
Public Enum ExtChartStyle
    Circle
    Bar
End Enum
''' <summary>
''' DrawCell draws labels only when OnPie is selected, for both chart styles.
''' </summary>
Public Enum ExtChartEditorLabelStyle
    OnPie
    Outside
End Enum

Public Class ExtChartEditor
    Inherits CustomEditor
    Implements IList(Of ChartDataPart)

#Region "members"
    ''' <summary>
    ''' List order is both drawing order and the index space that Pick returns and Item uses.
    ''' </summary>
    Protected m_data As List(Of ChartDataPart) = New List(Of ChartDataPart)()
    Protected m_chartStyle As ExtChartStyle = ExtChartStyle.Circle
    Protected m_drawLabel As Boolean = False
    Protected m_drawLabelStyle As ExtChartEditorLabelStyle = ExtChartEditorLabelStyle.OnPie
    Protected m_drawLabelShadow As Boolean = False
    Protected m_drawValueString As Boolean = False
    Protected m_title As String = ""
    Protected m_drawTitle As Boolean = False
    ''' <summary>
    ''' Composite format string passed to String.Format with the sum of all values as argument {0}.
    ''' </summary>
    Protected m_total As String = "{0}"
    Protected m_drawTotal As Boolean = False

#End Region

#Region "properties"
    ''' <summary>
    ''' Six-entry shared palette; the property returns this same array, so writing into it changes
    ''' the colors every caller sees. DrawCell takes its colors from each part's DivisionPart.Color,
    ''' not from here.
    ''' </summary>
    Protected Shared m_sampleColors() As Color = New Color() {Color.FromArgb(255, 100, 100), Color.FromArgb(100, 100, 255), Color.FromArgb(100, 255, 100), Color.FromArgb(255, 255, 100), Color.FromArgb(100, 255, 255), Color.FromArgb(255, 100, 255)}

    Public Shared ReadOnly Property SampleColors() As Color()
        Get
            Return m_sampleColors
        End Get
    End Property

    Public Property ChartStyle() As ExtChartStyle
        Get
            Return m_chartStyle
        End Get
        Set(ByVal value As ExtChartStyle)
            m_chartStyle = value
        End Set
    End Property

    Public Property DrawLabel() As Boolean
        Get
            Return m_drawLabel
        End Get
        Set(ByVal value As Boolean)
            m_drawLabel = value
        End Set
    End Property

    Public Property DrawLabelStyle() As ExtChartEditorLabelStyle
        Get
            Return m_drawLabelStyle
        End Get
        Set(ByVal value As ExtChartEditorLabelStyle)
            m_drawLabelStyle = value
        End Set
    End Property

    Public Property DrawLabelShadow() As Boolean
        Get
            Return m_drawLabelShadow
        End Get
        Set(ByVal value As Boolean)
            m_drawLabelShadow = value
        End Set
    End Property

    Public Property DrawValueString() As Boolean
        Get
            Return m_drawValueString
        End Get
        Set(ByVal value As Boolean)
            m_drawValueString = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return m_title
        End Get
        Set(ByVal value As String)
            m_title = value
        End Set
    End Property

    Public Property DrawTitle() As Boolean
        Get
            Return m_drawTitle
        End Get
        Set(ByVal value As Boolean)
            m_drawTitle = value
        End Set
    End Property

    Public Property Total() As String
        Get
            Return m_total
        End Get
        Set(ByVal value As String)
            m_total = value
        End Set
    End Property

    Public Property DrawTotal() As Boolean
        Get
            Return m_drawTotal
        End Get
        Set(ByVal value As Boolean)
            m_drawTotal = value
        End Set
    End Property
#End Region

#Region "Ilist"
    ''' <summary>
    ''' The list members forward straight to m_data, so changes made through them are seen by the
    ''' next DrawCell or Pick call.
    ''' </summary>
    Public Sub Add(ByVal item As ChartDataPart) Implements System.Collections.Generic.ICollection(Of ChartDataPart).Add
        m_data.Add(item)
    End Sub

    Public Sub Clear() Implements System.Collections.Generic.ICollection(Of ChartDataPart).Clear
        m_data.Clear()
    End Sub

    Public Function Contains(ByVal item As ChartDataPart) As Boolean Implements System.Collections.Generic.ICollection(Of ChartDataPart).Contains
        Return m_data.Contains(item)
    End Function

    Public Sub CopyTo(ByVal array() As ChartDataPart, ByVal arrayIndex As Integer) Implements System.Collections.Generic.ICollection(Of ChartDataPart).CopyTo
        m_data.CopyTo(array, arrayIndex)
    End Sub

    Public ReadOnly Property Count() As Integer Implements System.Collections.Generic.ICollection(Of ChartDataPart).Count
        Get
            Return m_data.Count
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean Implements System.Collections.Generic.ICollection(Of ChartDataPart).IsReadOnly
        Get
            ' The list can always be changed through this interface.
            Return False
        End Get
    End Property

    Public Function Remove(ByVal item As ChartDataPart) As Boolean Implements System.Collections.Generic.ICollection(Of ChartDataPart).Remove
        Return m_data.Remove(item)
    End Function

    Public Function GetEnumerator() As System.Collections.Generic.IEnumerator(Of ChartDataPart) Implements System.Collections.Generic.IEnumerable(Of ChartDataPart).GetEnumerator
        Return m_data.GetEnumerator()
    End Function

    Public Function IndexOf(ByVal item As ChartDataPart) As Integer Implements System.Collections.Generic.IList(Of ChartDataPart).IndexOf
        Return m_data.IndexOf(item)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal item As ChartDataPart) Implements System.Collections.Generic.IList(Of ChartDataPart).Insert
        m_data.Insert(index, item)
    End Sub
    Public Property Item(ByVal index As Integer) As ChartDataPart Implements System.Collections.Generic.IList(Of ChartDataPart).Item
        Get
            Return CType(m_data(index), ChartDataPart)
        End Get
        Set(ByVal value As ChartDataPart)
            m_data(index) = value
        End Set
    End Property

    Public Sub RemoveAt(ByVal index As Integer) Implements System.Collections.Generic.IList(Of ChartDataPart).RemoveAt
        m_data.RemoveAt(index)
    End Sub

    ''' <summary>
    ''' Non-generic enumeration goes over the same m_data items as the generic one.
    ''' </summary>
    Public Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return CType(m_data.GetEnumerator(), System.Collections.IEnumerator)
    End Function
    ''' <summary>
    ''' Sorts m_data in place with the ascending or descending comparer, which changes both the
    ''' slice order and the indices Pick returns.
    ''' </summary>
    Public Sub Sort(ByVal ascend As Boolean)
        If ascend Then
            m_data.Sort(New ChartDataPartComparerAscend())
        Else
            m_data.Sort(New ChartDataPartComparerDescend())

        End If
    End Sub
#End Region

#Region "editor methods overriding"
    ''' <summary>
    ''' Adds nothing to the base editor's termination.
    ''' </summary>
    Protected Overrides Sub Terminate(ByVal cellPackge As CellPackage, ByVal embeddedControl As System.Windows.Forms.Control, ByVal canceled As Boolean)
        MyBase.Terminate(cellPackge, embeddedControl, canceled)
    End Sub

    ''' <summary>
    ''' Returns the index in m_data of the slice or bar under pos, or -1 when none is hit or the
    ''' values sum to zero; g and font are used only to measure the title and total so the layout
    ''' matches DrawCell.
    ''' </summary>
    Public Overloads Function Pick(ByVal g As Graphics, ByVal rectangle As Rectangle, ByVal font As Font, ByVal pos As Point) As Integer
        Dim ret As Integer = -1
        ' Shrinks the area by 3 pixels on each side, as DrawCell does; a 100x60 cell at (0,0)
        ' becomes 94x54 at (3,3).
        rectangle.Inflate(-3, -3)
        Dim sum As Decimal = 0
        For i As Integer = 0 To m_data.Count - 1
            sum += m_data(i).ValuePart.Value
        Next
        If sum = 0 Then
            Return ret
        End If
        Dim titleSize As SizeF = New SizeF(0.0F, 0.0F)
        If m_drawTitle Then
            titleSize = g.MeasureString(m_title, font)
        End If
        ' Removes the title's measured height from the top; when no title is drawn the height is
        ' zero and the rectangle is unchanged.
        rectangle = New Rectangle(rectangle.X, CInt(rectangle.Y + titleSize.Height), rectangle.Width, CInt(rectangle.Height - titleSize.Height))
        Dim totalSize As New SizeF(0.0F, 0.0F)
        If m_drawTotal Then
            ' Formats the total text the same way DrawCell does, so its measured height is the
            ' same.
            Dim str As String = [String].Format(m_total, sum)
            totalSize = g.MeasureString(str, font)
        End If

        ' Removes the total's height from the bottom.
        rectangle = New Rectangle(rectangle.X, rectangle.Y, rectangle.Width, CInt(rectangle.Height - totalSize.Height))
        Dim side As Integer = 0
        Dim dataRect As Rectangle = New Rectangle()
        Select Case Me.m_chartStyle
            Case ExtChartStyle.Circle
                ' The pie fits a square whose side is the smaller dimension, centered in the free
                ' space; for 94x40 the side is 40 and the square starts 27 pixels to the right.
                side = Math.Min(rectangle.Width, rectangle.Height)
                dataRect = New Rectangle(CInt(rectangle.X + (rectangle.Width - side) / 2), CInt(rectangle.Y + (rectangle.Height - side) / 2), side, side)
            Case ExtChartStyle.Bar
                ' For bars, side is half the smaller dimension and later caps each bar's height.
                side = CInt(Math.Min(rectangle.Width, rectangle.Height) / 2)
                dataRect = rectangle
        End Select

        Select Case Me.m_chartStyle
            Case ExtChartStyle.Circle
                ' The hit test works on pos as an offset from the pie's center.
                Dim center As Point = New Point(CInt((dataRect.Right + dataRect.Left) / 2), CInt((dataRect.Bottom + dataRect.Top) / 2))
                Dim radius As Single = CSng(dataRect.Width / 2)
                Dim start As Integer = 0
                For k As Integer = 0 To m_data.Count - 1
                    ' Slice size in whole degrees, rounded; values 1 and 2 with sum 3 give 120 and
                    ' 240 degrees.
                    Dim delta As Integer = Convert.ToInt32(m_data(k).ValuePart.Value * 360 / sum)
                    ' The last slice is tested up to a full turn so rounding leaves no gap,
                    ' matching DrawCell filling 360 minus start.
                    If k = m_data.Count - 1 Then
                        Dim pointF As Point = New Point(pos.X - center.X, pos.Y - center.Y)
                        If Telvotor.LanriVik.Common.ElTabelle.Geometry.PieContainsAPoint(radius, CSng(start * Math.PI / 180), CSng(2 * Math.PI), pointF) Then
                            ret = k
                            Exit For
                        End If
                    Else
                        Dim pointF As Point = New Point(pos.X - center.X, pos.Y - center.Y)
                        ' Angles are converted from degrees to radians before the containment
                        ' test.
                        If Telvotor.LanriVik.Common.ElTabelle.Geometry.PieContainsAPoint(radius, CSng(start * Math.PI / 180), CSng((start + delta) * Math.PI / 180), pointF) Then
                            ret = k
                            Exit For
                        End If
                    End If

                    start += delta
                Next
            Case ExtChartStyle.Bar
                ' Bars are scaled so the largest value fills the full width; values 5 and 10 in a
                ' 100-pixel width give bars of 50 and 100 pixels.
                Dim maxVal As Decimal = Decimal.MinValue
                For k As Integer = 0 To m_data.Count - 1
                    maxVal = Math.Max(maxVal, m_data(k).ValuePart.Value)
                Next
                ' Bar height is the equal share of the height, capped by side; height 60 with two
                ' parts gives 30, and with one part 60 is capped to 30 when side is 30.
                Dim rectHeigth As Integer = CInt(Math.Min(dataRect.Height / m_data.Count, side))
                ' Centers the stack of bars vertically; one 30-pixel bar in a 60-pixel area starts
                ' 15 pixels down.
                Dim firstRectY As Integer = CInt(dataRect.Y + (dataRect.Height - rectHeigth * m_data.Count) / 2)
                For k As Integer = 0 To m_data.Count - 1
                    ' Rebuilds each bar's rectangle exactly as DrawCell does and returns the first
                    ' bar containing pos.
                    Dim rect As Rectangle = New Rectangle(dataRect.X, firstRectY + k * rectHeigth, Convert.ToInt32(m_data(k).ValuePart.Value * dataRect.Width / maxVal), rectHeigth)
                    If rect.Contains(pos.X, pos.Y) Then
                        ret = k
                        Exit For
                    End If
                Next
        End Select

        Return ret
    End Function

    ''' <summary>
    ''' Paints the chart into rectangle; the layout steps must stay in line with Pick's so hit
    ''' testing matches what is drawn.
    ''' </summary>
    Public Sub DrawCell(ByVal g As Graphics, ByVal rectangle As Rectangle, ByVal font As Font, ByVal foreColor As Color, ByVal backColor As Color)

        rectangle.Inflate(-3, -3)
        Dim sum As Decimal = 0
        For i As Integer = 0 To m_data.Count - 1
            sum += m_data(i).ValuePart.Value
        Next
        If Not (sum = 0) Then
            Dim titleSize As SizeF = New SizeF(0.0F, 0.0F)
            If m_drawTitle Then
                titleSize = g.MeasureString(m_title, font)
                Using titleBrush As New SolidBrush(foreColor)
                    ' The title is centered horizontally on the top edge of the inset area.
                    g.DrawString(m_title, font, titleBrush, rectangle.Left + (rectangle.Width - titleSize.Width) / 2, rectangle.Top)
                End Using
            End If
            rectangle = New Rectangle(rectangle.X, CInt(rectangle.Y + titleSize.Height), rectangle.Width, CInt(rectangle.Height - titleSize.Height))
            Dim totalSize As SizeF = New SizeF(0.0F, 0.0F)
            If m_drawTotal Then
                Dim str As String = [String].Format(m_total, sum)
                totalSize = g.MeasureString(str, font)
                Using totalBrush As New SolidBrush(foreColor)
                    ' The total sits centered on the bottom edge of the area left after the title.
                    g.DrawString(str, font, totalBrush, rectangle.Left + (rectangle.Width - totalSize.Width) / 2, rectangle.Bottom - totalSize.Height)
                End Using
            End If
            rectangle = New Rectangle(rectangle.X, rectangle.Y, rectangle.Width, CInt(rectangle.Height - totalSize.Height))

            Dim side As Integer = 0
            Dim dataRect As Rectangle = New Rectangle()
            Select Case Me.m_chartStyle
                Case ExtChartStyle.Circle
                    side = Math.Min(rectangle.Width, rectangle.Height)
                    dataRect = New Rectangle(CInt(rectangle.X + (rectangle.Width - side) / 2), CInt(rectangle.Y + (rectangle.Height - side) / 2), side, side)
                Case ExtChartStyle.Bar
                    side = CInt(Math.Min(rectangle.Width, rectangle.Height) / 2)
                    dataRect = rectangle
            End Select
            Select Case Me.m_chartStyle
                Case ExtChartStyle.Circle

                    Dim start As Integer = 0
                    For k As Integer = 0 To m_data.Count - 1
                        Dim delta As Integer = Convert.ToInt32(m_data(k).ValuePart.Value * 360 / sum)
                        ' Each slice gets its own brush, which is disposed right after filling.
                        Dim brush As SolidBrush = New SolidBrush(m_data(k).DivisionPart.Color)
                        If k = m_data.Count - 1 Then
                            ' The last slice runs from its start to 360 degrees, so rounded slice
                            ' sizes still close the circle.
                            g.FillPie(brush, dataRect, start, 360 - start)
                        Else
                            g.FillPie(brush, dataRect, start, delta)
                        End If
                        brush.Dispose()

                        start += delta
                    Next
                    ' Each label sits at half the radius on its slice's middle angle; GDI+
                    ' measures FillPie angles clockwise with y pointing down, and negating y twice
                    ' keeps the label on that same side. With two equal parts the first middle
                    ' angle is pi/2, which puts its label r/2 below the center, inside the lower
                    ' half that the first slice fills.
                    If m_drawLabel AndAlso m_drawLabelStyle = ExtChartEditorLabelStyle.OnPie Then
                        Dim start1 As Single = 0.0F
                        For k As Integer = 0 To m_data.Count - 1
                            ' Slice angle in radians from the exact ratio, not the rounded degrees
                            ' used for filling, so a label can sit slightly off the middle of its
                            ' drawn slice.
                            Dim delta As Single = CSng(Convert.ToDouble((m_data(k).ValuePart.Value * 2)) * Math.PI / Convert.ToDouble(sum))
                            Dim radius As Single = CSng(side / 2)
                            Dim dx As Single = CSng(radius * Math.Cos(CDbl(start1 + delta / 2)) / 2)
                            Dim y As Single = CSng(-radius * Math.Sin(CDbl(start1 + delta / 2)) / 2)
                            Dim labelSize As SizeF = g.MeasureString(m_data(k).DivisionPart.Label, font)
                            Dim x As Single = CSng(dx + dataRect.Left + dataRect.Width / 2)
                            Dim y1 As Single = CSng(-y + dataRect.Top + dataRect.Height / 2)
                            If m_drawLabelShadow Then
                                ' The shadow is the text drawn in white one pixel to the right,
                                ' before the black text is drawn over it.
                                g.DrawString(m_data(k).DivisionPart.Label, font, Brushes.White, x - labelSize.Width / 2 + 1, y1 - labelSize.Height / 2)
                            End If
                            g.DrawString(m_data(k).DivisionPart.Label, font, Brushes.Black, x - labelSize.Width / 2, y1 - labelSize.Height / 2)
                            If m_drawValueString Then
                                If m_drawLabelShadow Then
                                    ' The value string goes one text line below the label, aligned
                                    ' with the label's left edge.
                                    g.DrawString(m_data(k).ValuePart.StringRep, font, Brushes.White, x - labelSize.Width / 2 + 1, y1 + labelSize.Height / 2)
                                End If
                                g.DrawString(m_data(k).ValuePart.StringRep, font, Brushes.Black, x - labelSize.Width / 2, y1 + labelSize.Height / 2)
                            End If

                            start1 += delta
                        Next
                    End If

                Case ExtChartStyle.Bar

                    Dim maxVal As Decimal = Decimal.MinValue
                    For k As Integer = 0 To m_data.Count - 1
                        maxVal = Math.Max(maxVal, m_data(k).ValuePart.Value)
                    Next
                    Dim rectHeigth As Integer = CInt(Math.Min(dataRect.Height / m_data.Count, side))
                    Dim firstRectY As Integer = CInt(dataRect.Y + (dataRect.Height - rectHeigth * m_data.Count) / 2)
                    For k As Integer = 0 To m_data.Count - 1
                        ' Bar width is the value's share of maxVal times the available width.
                        Dim rect As Rectangle = New Rectangle(dataRect.X, firstRectY + k * rectHeigth, Convert.ToInt32(m_data(k).ValuePart.Value * dataRect.Width / maxVal), rectHeigth)
                        Dim brush As SolidBrush = New SolidBrush(m_data(k).DivisionPart.Color)
                        g.FillRectangle(brush, rect)
                        brush.Dispose()

                    Next
                    ' Bar labels are centered inside their bar, and are also subject to the OnPie
                    ' setting.
                    If m_drawLabel AndAlso m_drawLabelStyle = ExtChartEditorLabelStyle.OnPie Then
                        For k As Integer = 0 To m_data.Count - 1
                            Dim rect As Rectangle = New Rectangle(dataRect.X, firstRectY + k * rectHeigth, Convert.ToInt32(m_data(k).ValuePart.Value * dataRect.Width / maxVal), rectHeigth)
                            Dim labelSize As SizeF = g.MeasureString(m_data(k).DivisionPart.Label, font)
                            ' The label is centered in the bar but never starts left of it; a
                            ' 20-pixel bar with a 50-pixel label gives -15 for the offset, so the
                            ' label starts at the bar's left edge.
                            Dim start As Integer = CInt(Math.Max(rect.X + (rect.Width - labelSize.Width) / 2, rect.Left))

                            Dim [end] As Integer = CInt(start + labelSize.Width)
                            If m_drawLabelShadow Then
                                g.DrawString(m_data(k).DivisionPart.Label, font, Brushes.White, start + 1, rect.Y + (rect.Height - labelSize.Height) / 2)
                            End If
                            g.DrawString(m_data(k).DivisionPart.Label, font, Brushes.Black, start, rect.Y + (rect.Height - labelSize.Height) / 2)
                            If m_drawValueString Then
                                ' The value string starts 10 pixels after the label's right end.
                                start = Math.Max([end] + 10, rect.Left)

                                If m_drawLabelShadow Then
                                    g.DrawString(m_data(k).ValuePart.StringRep, font, Brushes.White, start + 1, rect.Y + (rect.Height - labelSize.Height) / 2)
                                End If
                                g.DrawString(m_data(k).ValuePart.StringRep, font, Brushes.Black, start, rect.Y + (rect.Height - labelSize.Height) / 2)
                            End If
                        Next
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' The chart is painted first and the base editor then draws over it with the same cell
    ''' package.
    ''' </summary>
    Protected Overrides Sub Draw(ByVal g As Graphics, ByVal rectangle As Rectangle, ByVal cellPackge As CellPackage)

        DrawCell(g, rectangle, cellPackge.Font, cellPackge.ForeColor, cellPackge.BackColor)
        MyBase.Draw(g, rectangle, cellPackge)
    End Sub
#End Region

End Class
