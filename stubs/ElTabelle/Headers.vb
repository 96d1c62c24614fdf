' A stand-in for the GrapeCity ElTabelle grid, written from its callers:
' the column, row and corner headers of a sheet.

Public Class HeaderCollection
    Friend Enum Kind
        Columns
        Rows
        Corner
    End Enum

    Private ReadOnly m_sheet As Sheet
    Private ReadOnly m_kind As Kind
    Private m_visible As Boolean = True

    ''' <summary>Raised when the user clicks a header cell.</summary>
    Public Event HeaderClick As EventHandler(Of ClickEventArgs)

    Friend Sub New(sheet As Sheet, kind As Kind)
        m_sheet = sheet
        m_kind = kind
    End Sub

    Friend Sub RaiseHeaderClick(e As ClickEventArgs)
        RaiseEvent HeaderClick(m_sheet, e)
    End Sub

    Public Property Visible As Boolean
        Get
            Return m_visible
        End Get
        Set(v As Boolean)
            m_visible = v
            m_sheet.Relayout()
        End Set
    End Property

    Default Public ReadOnly Property Item(column As Integer, row As Integer) As Header
        Get
            Dim s As Sheet = m_sheet
            Select Case m_kind
                Case Kind.Columns
                    If row >= MaxRows Then MaxRows = row + 1
                    Dim col As Column = s.Columns(column)
                    While col.Headers.Count <= row
                        Dim hr As Integer = col.Headers.Count
                        col.Headers.Add(New Header(s, Function() New Size(col.Width, s.m_headerRowHeights(hr))))
                    End While
                    Return col.Headers(row)
                Case Kind.Rows
                    If column >= MaxColumns Then MaxColumns = column + 1
                    Dim r As Row = s.Rows(row)
                    While r.Headers.Count <= column
                        Dim hc As Integer = r.Headers.Count
                        r.Headers.Add(New Header(s, Function() New Size(s.m_rowHeaderWidths(hc), r.Height)))
                    End While
                    Return r.Headers(column)
                Case Else
                    If row >= MaxRows Then MaxRows = row + 1
                    If column >= MaxColumns Then MaxColumns = column + 1
                    Dim key As New Point(column, row)
                    If Not s.m_corner.ContainsKey(key) Then
                        s.m_corner(key) = New Header(s, Function() New Size(s.m_rowHeaderWidths(key.X), s.m_headerRowHeights(key.Y)))
                    End If
                    Return s.m_corner(key)
            End Select
        End Get
    End Property

    ''' <summary>Row headers: the header of that row; column headers: of that column, first header row.</summary>
    Default Public ReadOnly Property Item(index As Integer) As Header
        Get
            If m_kind = Kind.Rows Then Return Item(0, index)
            Return Item(index, 0)
        End Get
    End Property

    ''' <summary>Header rows of the column and corner headers; the sheet's rows for the row headers.</summary>
    Public Property MaxRows As Integer
        Get
            If m_kind = Kind.Rows Then Return m_sheet.MaxRows
            Return m_sheet.m_headerRowHeights.Count
        End Get
        Set(v As Integer)
            If m_kind = Kind.Rows Then
                m_sheet.MaxRows = v
            Else
                Resize(m_sheet.m_headerRowHeights, v, Sheet.DefaultRowHeight)
            End If
        End Set
    End Property

    ''' <summary>Header columns of the row and corner headers; the sheet's columns for the column headers.</summary>
    Public Property MaxColumns As Integer
        Get
            If m_kind = Kind.Columns Then Return m_sheet.MaxColumns
            Return m_sheet.m_rowHeaderWidths.Count
        End Get
        Set(v As Integer)
            If m_kind = Kind.Columns Then
                m_sheet.MaxColumns = v
            Else
                Resize(m_sheet.m_rowHeaderWidths, v, Sheet.DefaultRowHeaderWidth)
            End If
        End Set
    End Property

    Private Sub Resize(list As List(Of Integer), count As Integer, size As Integer)
        While list.Count < count
            list.Add(size)
        End While
        If list.Count > count Then list.RemoveRange(count, list.Count - count)
        m_sheet.Relayout()
    End Sub

    ''' <summary>A header row: its height.</summary>
    Public Function GetRow(row As Integer) As HeaderLine
        If m_kind = Kind.Rows Then
            Dim r As Row = m_sheet.Rows(row)
            Return New HeaderLine(Function() r.Height, Sub(v) r.Height = v)
        End If
        If row >= MaxRows Then MaxRows = row + 1
        Return New HeaderLine(Function() m_sheet.m_headerRowHeights(row), Sub(v)
                                                                             m_sheet.m_headerRowHeights(row) = v
                                                                             m_sheet.Relayout()
                                                                         End Sub)
    End Function

    ''' <summary>Headers are never merged here.</summary>
    Public Function GetMergeBlocks() As Range()
        Return New Range() {}
    End Function
End Class
