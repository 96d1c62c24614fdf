' A stand-in for the GrapeCity ElTabelle grid, written from its callers:
' the sheet's data side. Cells, rows and columns, their insertion and removal (both keep MaxRows
' as it is), selection blocks, the active cell, borders, swap, move and sort.
Imports System.ComponentModel
Imports GrapeCity.Win.ElTabelleSheet.Editors

Partial Public Class Sheet
    Inherits Control
    Implements ISupportInitialize

    Friend Const DefaultRowHeight As Integer = 20
    Friend Const DefaultRowHeaderWidth As Integer = 40

    Friend ReadOnly m_cols As New List(Of Column)
    Friend ReadOnly m_rows As New List(Of Row)
    Friend ReadOnly m_headerRowHeights As New List(Of Integer) From {DefaultRowHeight}
    Friend ReadOnly m_rowHeaderWidths As New List(Of Integer) From {DefaultRowHeaderWidth}
    Friend ReadOnly m_corner As New Dictionary(Of Point, Header)
    Friend ReadOnly DefaultEditor As New TextEditor()

    Private m_active As New Point(0, 0)
    Private m_cellPosition As New Position(0, 0)
    Private ReadOnly m_blocks As New List(Of Range)
    Private m_redraw As Boolean = True

    Public ReadOnly Property Columns As ColumnCollection
    Public ReadOnly Property Rows As RowCollection
    Public ReadOnly Property ColumnHeaders As HeaderCollection
    Public ReadOnly Property RowHeaders As HeaderCollection
    Public ReadOnly Property CornerHeaders As HeaderCollection
    Public Property HScrollCount As Integer = 1
    Public Property VScrollCount As Integer = 1
    Public Property ViewMode As ViewMode = ViewMode.Normal

    Public Event ValueChanged As EventHandler(Of ValueChangedEventArgs)
    Public Event CellNotify As EventHandler(Of CellNotifyEventArgs)
    Public Event EnterEdit As EventHandler(Of EnterEditEventArgs)
    Public Event LeaveEdit As EventHandler(Of LeaveEditEventArgs)

    Public Sub New()
        Columns = New ColumnCollection(Me)
        Rows = New RowCollection(Me)
        ColumnHeaders = New HeaderCollection(Me, HeaderCollection.Kind.Columns)
        RowHeaders = New HeaderCollection(Me, HeaderCollection.Kind.Rows)
        CornerHeaders = New HeaderCollection(Me, HeaderCollection.Kind.Corner)
        InitializeView()
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

#Region "cells, rows and columns"
    ''' <summary>The cell at (column, row); addressing past the last column or row adds up to it.</summary>
    Default Public ReadOnly Property Item(column As Integer, row As Integer) As Cell
        Get
            If column < 0 Then Throw New ArgumentOutOfRangeException(NameOf(column))
            If row < 0 Then Throw New ArgumentOutOfRangeException(NameOf(row))
            If column >= MaxColumns Then MaxColumns = column + 1
            If row >= MaxRows Then MaxRows = row + 1
            Return m_rows(row).CellAt(column)
        End Get
    End Property

    Public Property MaxColumns As Integer
        Get
            Return m_cols.Count
        End Get
        Set(v As Integer)
            v = Math.Max(0, v)
            While m_cols.Count < v
                m_cols.Add(New Column(Me))
            End While
            If m_cols.Count > v Then
                m_cols.RemoveRange(v, m_cols.Count - v)
                For Each r As Row In m_rows
                    If r.Cells.Count > v Then r.Cells.RemoveRange(v, r.Cells.Count - v)
                Next
            End If
            Relayout()
        End Set
    End Property

    Public Property MaxRows As Integer
        Get
            Return m_rows.Count
        End Get
        Set(v As Integer)
            v = Math.Max(0, v)
            Dim n As Integer = m_rows.Count
            While m_rows.Count < v
                m_rows.Add(New Row(Me))
            End While
            If m_rows.Count > v Then m_rows.RemoveRange(v, m_rows.Count - v)
            Reindex(n)
            Relayout()
        End Set
    End Property

    ''' <summary>The layout as SheetData: rows, and each column's caption and width.</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Data As SheetData
        Get
            Dim d As New SheetData() With {.MaxRows = MaxRows}
            For c As Integer = 0 To MaxColumns - 1
                d.Captions.Add(ColumnHeaders(c, 0).Caption)
                d.Widths.Add(m_cols(c).Width)
            Next
            Return d
        End Get
        Set(v As SheetData)
            If v Is Nothing Then Return
            MaxColumns = v.Captions.Count
            For c As Integer = 0 To v.Captions.Count - 1
                ColumnHeaders(c, 0).Caption = v.Captions(c)
                m_cols(c).Width = v.Widths(c)
                If v.Editors.Count > c AndAlso v.Editors(c) IsNot Nothing Then m_cols(c).Editor = v.Editors(c)
            Next
            MaxRows = v.MaxRows
        End Set
    End Property

    ''' <summary>Inserts blank rows at row; as many rows fall off the end, so MaxRows stays.</summary>
    Public Sub InsertRow(row As Integer, count As Integer)
        Dim n As Integer = MaxRows
        If row < 0 OrElse row >= n OrElse count <= 0 Then Return
        For i As Integer = 1 To count
            m_rows.Insert(row, New Row(Me))
        Next
        m_rows.RemoveRange(n, m_rows.Count - n)
        Reindex(row)
        Relayout()
    End Sub

    ''' <summary>Removes rows from row on; as many blank rows come at the end, so MaxRows stays.</summary>
    Public Sub RemoveRow(row As Integer, Optional count As Integer = 1)
        If row < 0 OrElse row >= MaxRows Then Return
        count = Math.Min(count, MaxRows - row)
        m_rows.RemoveRange(row, count)
        For i As Integer = 1 To count
            m_rows.Add(New Row(Me))
        Next
        Reindex(row)
        Relayout()
    End Sub

    ''' <summary>Rows know their index, so a cell finds its position at once.</summary>
    Private Sub Reindex(from As Integer)
        For i As Integer = from To m_rows.Count - 1
            m_rows(i).Index = i
        Next
    End Sub

    Friend Sub OnCellValueChanged(c As Cell)
        Repaint()
        RaiseEvent ValueChanged(Me, New ValueChangedEventArgs(c.Position))
    End Sub

    Protected Overridable Sub OnCellNotify(e As CellNotifyEventArgs)
        RaiseEvent CellNotify(Me, e)
    End Sub
#End Region

#Region "the cell at CellPosition"
    Public Property CellPosition As Position
        Get
            Return New Position(m_cellPosition.Column, m_cellPosition.Row)
        End Get
        Set(v As Position)
            m_cellPosition = New Position(v.Column, v.Row)
        End Set
    End Property

    ''' <summary>A copy of the editor of the cell at CellPosition; set it back to change that cell.</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property CellEditor As CellEditor
        Get
            Return DirectCast(Item(m_cellPosition.Column, m_cellPosition.Row).Editor.Clone(), CellEditor)
        End Get
        Set(v As CellEditor)
            Item(m_cellPosition.Column, m_cellPosition.Row).Editor = v
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property CellValue As Object
        Get
            Return Item(m_cellPosition.Column, m_cellPosition.Row).Value
        End Get
        Set(v As Object)
            Item(m_cellPosition.Column, m_cellPosition.Row).Value = v
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property CellText As String
        Get
            Return Item(m_cellPosition.Column, m_cellPosition.Row).Text
        End Get
        Set(v As String)
            Item(m_cellPosition.Column, m_cellPosition.Row).Text = v
        End Set
    End Property
#End Region

#Region "active cell and selection"
    ''' <summary>The active cell; (-1, -1) on a sheet without rows or columns.</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ActivePosition As Position
        Get
            If MaxRows = 0 OrElse MaxColumns = 0 Then Return New Position(-1, -1)
            Return New Position(Math.Min(m_active.X, MaxColumns - 1), Math.Min(m_active.Y, MaxRows - 1))
        End Get
        Set(v As Position)
            If EditState Then EndEdit(True)
            m_active = New Point(Math.Max(0, v.Column), Math.Max(0, v.Row))
            m_anchor = m_active
            m_selEnd = m_active
            m_blocks.Clear()
            EnsureVisible(m_active)
            Repaint()
        End Set
    End Property

    Public ReadOnly Property ActiveCell As Cell
        Get
            Dim p As Position = ActivePosition
            If p.Row < 0 Then Return Nothing
            Return Item(p.Column, p.Row)
        End Get
    End Property

    ''' <summary>The selected blocks; with none selected, the active cell.</summary>
    Public Function GetBlocks(Optional type As BlocksType = BlocksType.Normal) As Range()
        If MaxRows = 0 OrElse MaxColumns = 0 Then Return New Range() {}
        If m_blocks.Count > 0 Then
            Return m_blocks.Select(Function(b) ClipBlock(b)).ToArray()
        End If
        Dim p As Position = ActivePosition
        Return New Range() {New Range(p.Column, p.Row, p.Column, p.Row)}
    End Function

    ''' <summary>A whole-row or whole-column block reaches to the sheet's current edges.</summary>
    Private Function ClipBlock(b As Range) As Range
        Dim lastCol As Integer = Math.Max(0, MaxColumns - 1), lastRow As Integer = Math.Max(0, MaxRows - 1)
        Select Case b.RangeStyle
            Case RangeStyle.Row : Return New Range(0, Math.Min(b.TopRow, lastRow), lastCol, Math.Min(b.BottomRow, lastRow), b.RangeStyle)
            Case RangeStyle.Column : Return New Range(Math.Min(b.LeftColumn, lastCol), 0, Math.Min(b.RightColumn, lastCol), lastRow, b.RangeStyle)
            Case RangeStyle.All : Return New Range(0, 0, lastCol, lastRow, b.RangeStyle)
        End Select
        Return New Range(Math.Min(b.LeftColumn, lastCol), Math.Min(b.TopRow, lastRow), Math.Min(b.RightColumn, lastCol), Math.Min(b.BottomRow, lastRow), b.RangeStyle)
    End Function

    Public Sub UIClearAllSelection()
        m_blocks.Clear()
        Repaint()
    End Sub
#End Region

#Region "ranges"
    ''' <summary>Draws the line on the given outer sides of the range.</summary>
    Public Sub SetBorder(range As Range, line As BorderLine, sides As Borders)
        For r As Integer = range.TopRow To range.BottomRow
            For c As Integer = range.LeftColumn To range.RightColumn
                Dim b() As BorderLine = Item(c, r).Content.Borders
                If (sides And Borders.Left) <> 0 AndAlso c = range.LeftColumn Then b(0) = line
                If (sides And Borders.Top) <> 0 AndAlso r = range.TopRow Then b(1) = line
                If (sides And Borders.Right) <> 0 AndAlso c = range.RightColumn Then b(2) = line
                If (sides And Borders.Bottom) <> 0 AndAlso r = range.BottomRow Then b(3) = line
            Next
        Next
        Repaint()
    End Sub

    Private Function Snapshot(range As Range) As List(Of Tuple(Of CellContent, Object))
        Dim l As New List(Of Tuple(Of CellContent, Object))
        For r As Integer = range.TopRow To range.BottomRow
            For c As Integer = range.LeftColumn To range.RightColumn
                Dim cell As Cell = Item(c, r)
                l.Add(Tuple.Create(cell.Content.Clone(), cell.m_tag))
            Next
        Next
        Return l
    End Function

    Private Sub Restore(range As Range, l As List(Of Tuple(Of CellContent, Object)), withTags As Boolean)
        Dim i As Integer = 0
        For r As Integer = range.TopRow To range.BottomRow
            For c As Integer = range.LeftColumn To range.RightColumn
                Dim cell As Cell = Item(c, r)
                cell.Content = l(i).Item1
                If withTags Then cell.m_tag = l(i).Item2
                i += 1
            Next
        Next
    End Sub

    Private Function Target(range As Range, dest As Position) As Range
        Return New Range(dest.Column, dest.Row, dest.Column + range.ColumnCount - 1, dest.Row + range.RowCount - 1)
    End Function

    ''' <summary>Exchanges the range's cells with those at dest. Mode All exchanges tags and the rows' tags too.</summary>
    Public Sub Swap(range As Range, dest As Position, mode As DataTransferMode)
        Dim other As Range = Target(range, dest)
        Dim a = Snapshot(range), b = Snapshot(other)
        Dim all As Boolean = mode = DataTransferMode.All
        Restore(other, a, all)
        Restore(range, b, all)
        If all AndAlso range.TopRow <> other.TopRow Then
            Dim tags As List(Of Object) = (From r In Enumerable.Range(range.TopRow, range.RowCount) Select m_rows(r).Tag).ToList()
            Dim tags2 As List(Of Object) = (From r In Enumerable.Range(other.TopRow, other.RowCount) Select m_rows(r).Tag).ToList()
            For i As Integer = 0 To range.RowCount - 1
                m_rows(other.TopRow + i).Tag = tags(i)
            Next
            For i As Integer = 0 To range.RowCount - 1
                m_rows(range.TopRow + i).Tag = tags2(i)
            Next
        End If
        Repaint()
    End Sub

    ''' <summary>Moves the range's cells to dest, leaving the source cells blank. Mode All moves tags too.</summary>
    Public Shadows Sub Move(range As Range, dest As Position, mode As DataTransferMode)
        Dim a = Snapshot(range)
        Dim blank = a.Select(Function(t) Tuple.Create(New CellContent(), CObj(Nothing))).ToList()
        Dim all As Boolean = mode = DataTransferMode.All
        Restore(range, blank, all)
        Restore(Target(range, dest), a, all)
        Repaint()
    End Sub

    ''' <summary>Sorts all rows ascending by the items' columns in turn (rows equal on every key keep their order); items with order None are left out.</summary>
    Public Sub Sort(items As SortItem())
        Dim keys As SortItem() = items.Where(Function(k) k IsNot Nothing AndAlso k.Order <> SortOrder.None).ToArray()
        If keys.Length = 0 Then Return
        If EditState Then EndEdit(True)
        Dim indexed = m_rows.Select(Function(r, i) Tuple.Create(r, i)).ToList()
        indexed.Sort(Function(x, y)
                         For Each k As SortItem In keys
                             Dim vx As Object = x.Item1.CellAt(k.Column).Value
                             Dim vy As Object = y.Item1.CellAt(k.Column).Value
                             Dim d As Integer = If(k.Comparer IsNot Nothing, k.Comparer.Compare(vx, vy), CompareValues(vx, vy, k.CaseSensitive))
                             If d <> 0 Then Return d
                         Next
                         Return x.Item2.CompareTo(y.Item2)
                     End Function)
        m_rows.Clear()
        m_rows.AddRange(indexed.Select(Function(t) t.Item1))
        Reindex(0)
        Repaint()
    End Sub

    ''' <summary>No value first, then numbers by size, then text.</summary>
    Private Shared Function CompareValues(x As Object, y As Object, caseSensitive As Boolean) As Integer
        If x Is Nothing OrElse y Is Nothing Then Return If(x Is Nothing, 0, 1) - If(y Is Nothing, 0, 1)
        Dim nx As Boolean = Not TypeOf x Is String AndAlso IsNumeric(x), ny As Boolean = Not TypeOf y Is String AndAlso IsNumeric(y)
        If nx AndAlso ny Then Return CDec(x).CompareTo(CDec(y))
        If nx <> ny Then Return If(nx, -1, 1)
        Return String.Compare(Convert.ToString(x), Convert.ToString(y), Not caseSensitive)
    End Function
#End Region

End Class
