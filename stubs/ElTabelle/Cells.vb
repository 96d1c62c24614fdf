' A stand-in for the GrapeCity ElTabelle grid, written from its callers:
' cells, columns, rows and headers. A cell that sets none takes its text colours from its row,
' and its font, editor and enabled state from its column.
Imports GrapeCity.Win.ElTabelleSheet.Editors

''' <summary>What a cell holds and shows; Swap and Move carry these between cells.</summary>
Friend Class CellContent
    Public Value As Object
    Public Editor As CellEditor
    Public Formula As String
    Public BackColor As Color = Color.Empty
    Public ForeColor As Color = Color.Empty
    Public DisabledForeColor As Color = Color.Empty
    Public Font As Font
    Public Enabled As Boolean?
    Public AlignHorizontal As AlignHorizontal
    Public AlignVertical As AlignVertical
    Public PatternStyle As PatternStyle = PatternStyle.None
    Public PatternColor As Color = Color.Black
    Public Borders(3) As BorderLine

    Public Function Clone() As CellContent
        Dim c As CellContent = DirectCast(MemberwiseClone(), CellContent)
        c.Borders = DirectCast(Borders.Clone(), BorderLine())
        Return c
    End Function
End Class

Public Class Cell
    Private ReadOnly m_sheet As Sheet
    Friend ReadOnly OwnerRow As Row
    Friend ReadOnly ColumnIndex As Integer
    Friend Content As New CellContent()
    Friend m_tag As Object

    Friend Sub New(sheet As Sheet, row As Row, column As Integer)
        m_sheet = sheet
        OwnerRow = row
        ColumnIndex = column
    End Sub

    Private ReadOnly Property Col As Column
        Get
            Return m_sheet.Columns(ColumnIndex)
        End Get
    End Property

    Friend ReadOnly Property Position As Position
        Get
            Return New Position(ColumnIndex, OwnerRow.Index)
        End Get
    End Property

    ''' <summary>Setting a different value raises the sheet's ValueChanged.</summary>
    Public Property Value As Object
        Get
            Return Content.Value
        End Get
        Set(v As Object)
            If Object.Equals(Content.Value, v) Then Return
            Content.Value = v
            m_sheet.OnCellValueChanged(Me)
        End Set
    End Property

    Public Property Text As String
        Get
            Return Editor.FormatValue(Content.Value)
        End Get
        Set(v As String)
            Value = Editor.ParseText(v)
        End Set
    End Property

    Public Property Tag As Object
        Get
            Return m_tag
        End Get
        Set(v As Object)
            m_tag = v
        End Set
    End Property

    Public Property Editor As CellEditor
        Get
            If Content.Editor IsNot Nothing Then Return Content.Editor
            If Col.Editor IsNot Nothing Then Return Col.Editor
            Return m_sheet.DefaultEditor
        End Get
        Set(v As CellEditor)
            Content.Editor = v
            m_sheet.Repaint()
        End Set
    End Property

    Public Property Formula As String
        Get
            Return Content.Formula
        End Get
        Set(v As String)
            Content.Formula = v
        End Set
    End Property

    Public Property BackColor As Color
        Get
            If Not Content.BackColor.IsEmpty Then Return Content.BackColor
            Return Color.White
        End Get
        Set(v As Color)
            Content.BackColor = v
            m_sheet.Repaint()
        End Set
    End Property

    Public Property ForeColor As Color
        Get
            If Not Content.ForeColor.IsEmpty Then Return Content.ForeColor
            If Not OwnerRow.ForeColor.IsEmpty Then Return OwnerRow.ForeColor
            Return Color.Black
        End Get
        Set(v As Color)
            Content.ForeColor = v
            m_sheet.Repaint()
        End Set
    End Property

    Public Property DisabledForeColor As Color
        Get
            If Not Content.DisabledForeColor.IsEmpty Then Return Content.DisabledForeColor
            If Not OwnerRow.DisabledForeColor.IsEmpty Then Return OwnerRow.DisabledForeColor
            Return SystemColors.GrayText
        End Get
        Set(v As Color)
            Content.DisabledForeColor = v
            m_sheet.Repaint()
        End Set
    End Property

    Public Property Font As Font
        Get
            If Content.Font IsNot Nothing Then Return Content.Font
            Return Col.Font
        End Get
        Set(v As Font)
            Content.Font = v
            m_sheet.Repaint()
        End Set
    End Property

    Public Property Enabled As Boolean
        Get
            If Content.Enabled.HasValue Then Return Content.Enabled.Value
            Return Col.Enabled
        End Get
        Set(v As Boolean)
            Content.Enabled = v
            m_sheet.Repaint()
        End Set
    End Property

    Public Property AlignHorizontal As AlignHorizontal
        Get
            Return Content.AlignHorizontal
        End Get
        Set(v As AlignHorizontal)
            Content.AlignHorizontal = v
            m_sheet.Repaint()
        End Set
    End Property

    Public Property AlignVertical As AlignVertical
        Get
            Return Content.AlignVertical
        End Get
        Set(v As AlignVertical)
            Content.AlignVertical = v
            m_sheet.Repaint()
        End Set
    End Property

    Public Property PatternStyle As PatternStyle
        Get
            Return Content.PatternStyle
        End Get
        Set(v As PatternStyle)
            Content.PatternStyle = v
            m_sheet.Repaint()
        End Set
    End Property

    Public Property PatternColor As Color
        Get
            Return Content.PatternColor
        End Get
        Set(v As Color)
            Content.PatternColor = v
            m_sheet.Repaint()
        End Set
    End Property

    ''' <summary>The line on one side (Left, Top, Right or Bottom); a side never set has style None.</summary>
    Public Function GetBorder(side As Borders) As BorderLine
        Dim b As BorderLine = Content.Borders(SideIndex(side))
        Return If(b, New BorderLine())
    End Function

    Friend Shared Function SideIndex(side As Borders) As Integer
        Select Case side
            Case Borders.Left : Return 0
            Case Borders.Top : Return 1
            Case Borders.Right : Return 2
            Case Borders.Bottom : Return 3
        End Select
        Throw New ArgumentException("One side only", NameOf(side))
    End Function
End Class

Public Class Column
    Private ReadOnly m_sheet As Sheet
    Private m_font As Font
    Friend ReadOnly Headers As New List(Of Header)
    Private m_width As Integer = SheetData.DefaultColumnWidth
    Private m_hidden As Boolean
    Private m_enabled As Boolean = True

    Friend Sub New(sheet As Sheet)
        m_sheet = sheet
    End Sub

    Public Property Editor As CellEditor
    Public Property Tag As Object

    Public Property Width As Integer
        Get
            Return m_width
        End Get
        Set(v As Integer)
            m_width = Math.Max(0, v)
            m_sheet.Relayout()
        End Set
    End Property

    Public Property Hidden As Boolean
        Get
            Return m_hidden
        End Get
        Set(v As Boolean)
            m_hidden = v
            m_sheet.Relayout()
        End Set
    End Property

    Public Property Enabled As Boolean
        Get
            Return m_enabled
        End Get
        Set(v As Boolean)
            m_enabled = v
            m_sheet.Repaint()
        End Set
    End Property

    Public Property Font As Font
        Get
            Return If(m_font, m_sheet.Font)
        End Get
        Set(v As Font)
            m_font = v
            m_sheet.Repaint()
        End Set
    End Property

    ''' <summary>The width of the widest shown text in this column, with a small margin.</summary>
    Public ReadOnly Property MaxContentWidth As Integer
        Get
            Dim c As Integer = m_sheet.m_cols.IndexOf(Me)
            Dim w As Single = 0
            Using g As Graphics = m_sheet.CreateGraphics()
                For r As Integer = 0 To m_sheet.MaxRows - 1
                    Dim cell As Cell = m_sheet(c, r)
                    Dim t As String = cell.Editor.DisplayText(cell.Value)
                    If t.Length > 0 Then w = Math.Max(w, g.MeasureString(t, cell.Font).Width)
                Next
            End Using
            Return CInt(Math.Ceiling(w)) + 4
        End Get
    End Property
End Class

Public Class Row
    Private ReadOnly m_sheet As Sheet
    Friend ReadOnly Cells As New List(Of Cell)
    Friend ReadOnly Headers As New List(Of Header)
    Friend Index As Integer
    Private m_height As Integer = Sheet.DefaultRowHeight
    Private m_hidden As Boolean

    Friend Sub New(sheet As Sheet)
        m_sheet = sheet
    End Sub

    Public Property Tag As Object
    Public Property ForeColor As Color = Color.Empty
    Public Property DisabledForeColor As Color = Color.Empty

    Public Property Height As Integer
        Get
            Return m_height
        End Get
        Set(v As Integer)
            m_height = Math.Max(0, v)
            m_sheet.Relayout()
        End Set
    End Property

    Public Property Hidden As Boolean
        Get
            Return m_hidden
        End Get
        Set(v As Boolean)
            m_hidden = v
            m_sheet.Relayout()
        End Set
    End Property

    ''' <summary>The height of the tallest shown text in this row, with a small margin.</summary>
    Public ReadOnly Property MaxContentHeight As Integer
        Get
            Dim r As Integer = Index
            Dim h As Single = 0
            Using g As Graphics = m_sheet.CreateGraphics()
                For c As Integer = 0 To m_sheet.MaxColumns - 1
                    Dim cell As Cell = m_sheet(c, r)
                    Dim t As String = cell.Editor.DisplayText(cell.Value)
                    h = Math.Max(h, g.MeasureString(If(t.Length > 0, t, " "), cell.Font).Height)
                Next
            End Using
            Return CInt(Math.Ceiling(h)) + 4
        End Get
    End Property

    Friend Function CellAt(column As Integer) As Cell
        While Cells.Count <= column
            Cells.Add(New Cell(m_sheet, Me, Cells.Count))
        End While
        Return Cells(column)
    End Function
End Class

''' <summary>A column, row or corner header cell.</summary>
Public Class Header
    Private ReadOnly m_sheet As Sheet
    Private ReadOnly m_size As Func(Of Size)
    Private m_caption As String = ""
    Private m_font As Font

    Friend Sub New(sheet As Sheet, size As Func(Of Size))
        m_sheet = sheet
        m_size = size
    End Sub

    Public Property Caption As String
        Get
            Return m_caption
        End Get
        Set(v As String)
            m_caption = If(v, "")
            m_sheet.Repaint()
        End Set
    End Property

    Public Property Font As Font
        Get
            Return If(m_font, m_sheet.Font)
        End Get
        Set(v As Font)
            m_font = v
        End Set
    End Property

    Public Property ForeColor As Color = Color.Black
    Public Property BackColor As Color = SystemColors.Control
    Public Property AlignHorizontal As AlignHorizontal
    Public Property AlignVertical As AlignVertical

    Public ReadOnly Property Size As Size
        Get
            Return m_size()
        End Get
    End Property

    ''' <summary>Header cells have no lines of their own.</summary>
    Public Function GetBorder(side As Borders) As BorderLine
        Return New BorderLine()
    End Function
End Class

''' <summary>One header row: its height.</summary>
Public Class HeaderLine
    Private ReadOnly m_get As Func(Of Integer)
    Private ReadOnly m_set As Action(Of Integer)
    Friend Sub New(getter As Func(Of Integer), setter As Action(Of Integer))
        m_get = getter
        m_set = setter
    End Sub
    Public Property Height As Integer
        Get
            Return m_get()
        End Get
        Set(v As Integer)
            m_set(v)
        End Set
    End Property
End Class

Public Class ColumnCollection
    Private ReadOnly m_sheet As Sheet
    Friend Sub New(sheet As Sheet)
        m_sheet = sheet
    End Sub
    ''' <summary>Addressing a column past the last one adds columns up to it.</summary>
    Default Public ReadOnly Property Item(index As Integer) As Column
        Get
            If index >= m_sheet.MaxColumns Then m_sheet.MaxColumns = index + 1
            Return m_sheet.m_cols(index)
        End Get
    End Property
    Public ReadOnly Property Count As Integer
        Get
            Return m_sheet.MaxColumns
        End Get
    End Property
End Class

Public Class RowCollection
    Private ReadOnly m_sheet As Sheet
    Friend Sub New(sheet As Sheet)
        m_sheet = sheet
    End Sub
    ''' <summary>Addressing a row past the last one adds rows up to it.</summary>
    Default Public ReadOnly Property Item(index As Integer) As Row
        Get
            If index >= m_sheet.MaxRows Then m_sheet.MaxRows = index + 1
            Return m_sheet.m_rows(index)
        End Get
    End Property
    Public ReadOnly Property Count As Integer
        Get
            Return m_sheet.MaxRows
        End Get
    End Property
End Class
