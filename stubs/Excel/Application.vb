' Stand-in for Excel, the host program, written from its callers (ExecutionManager2013 ExcelAGMForm.vb: GetObject/
' CreateObject("Excel.Application"), late bound). There is no COM under Mono: VB's CreateObject finds
' this class by its ProgId among the program's assemblies. It opens a workbook file through NPOI,
' shows it (xdg-open, else a line on stderr), sets print title rows and saves them back.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

<ProgId("Excel.Application")>
Public Class Application
    Private _visible As Boolean

    Public ReadOnly Property Workbooks As New Workbooks
    Public ReadOnly Property ActiveWindow As New Window
    Public Property WindowState As Integer

    ''' <summary>Made visible, it shows each open workbook.</summary>
    Public Property Visible As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal value As Boolean)
            If value AndAlso Not _visible Then
                For Each wb In Workbooks.Opened
                    Show(wb.FullName)
                Next
            End If
            _visible = value
        End Set
    End Property

    Private Shared Sub Show(ByVal path As String)
        Try
            Process.Start(New ProcessStartInfo("xdg-open", """" & path & """") With {.UseShellExecute = False})
        Catch ex As Exception
            Console.Error.WriteLine("Excel: " & path)
        End Try
    End Sub
End Class

Public Class Window
    Public Sub Activate()
    End Sub
End Class

Public Class Workbooks
    Friend ReadOnly Opened As New List(Of Workbook)

    Public Function Open(ByVal fileName As String) As Workbook
        Dim wb As New Workbook(fileName)
        Opened.Add(wb)
        Return wb
    End Function
End Class

Public Class Workbook
    Private ReadOnly _book As IWorkbook

    Public ReadOnly Property FullName As String
    Public ReadOnly Property Worksheets As New Sheets

    Friend Sub New(ByVal fileName As String)
        FullName = Path.GetFullPath(fileName)
        Using fs As New FileStream(FullName, FileMode.Open, FileAccess.Read)
            _book = WorkbookFactory.Create(fs)
        End Using
        For i = 0 To _book.NumberOfSheets - 1
            Worksheets.List.Add(New Worksheet(_book.GetSheetAt(i)))
        Next
    End Sub

    Public Sub Save()
        Using fs As New FileStream(FullName, FileMode.Create, FileAccess.Write)
            _book.Write(fs)
        End Using
    End Sub
End Class

Public Class Sheets
    Friend ReadOnly List As New List(Of Worksheet)

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property

    ''' <summary>1-based, as in Excel.</summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As Worksheet
        Get
            Return List(index - 1)
        End Get
    End Property
End Class

Public Class Worksheet
    Private ReadOnly _sheet As ISheet

    Public ReadOnly Property PageSetup As PageSetup

    Friend Sub New(ByVal sheet As ISheet)
        _sheet = sheet
        PageSetup = New PageSetup(sheet)
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return _sheet.SheetName
        End Get
    End Property

    ''' <summary>Whole rows, e.g. Rows("1:7").</summary>
    Public Function Rows(ByVal address As String) As Range
        Return New Range(address)
    End Function
End Class

Public Class Range
    Private ReadOnly _first, _last As Integer

    Friend Sub New(ByVal rows As String)
        Dim p = rows.Replace("$", "").Split(":"c)
        _first = CInt(p(0))
        _last = CInt(p(p.Length - 1))
    End Sub

    Public Function Address() As String
        Return String.Format("${0}:${1}", _first, _last)
    End Function
End Class

Public Class PageSetup
    Private ReadOnly _sheet As ISheet

    Friend Sub New(ByVal sheet As ISheet)
        _sheet = sheet
    End Sub

    ''' <summary>Rows repeated at the top of each printed page, as "$1:$7".</summary>
    Public Property PrintTitleRows As String
        Get
            Dim r = _sheet.RepeatingRows
            Return If(r Is Nothing, "", String.Format("${0}:${1}", r.FirstRow + 1, r.LastRow + 1))
        End Get
        Set(ByVal value As String)
            _sheet.RepeatingRows = CellRangeAddress.ValueOf(value)
        End Set
    End Property
End Class
