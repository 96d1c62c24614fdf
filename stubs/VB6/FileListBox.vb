' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.FileListBox, written from its callers
' (ExecutionManager2013 CFSelectSourceForm): a ListBox listing the names of the files in Path that match Pattern.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FileListBox
        Inherits ListBox
        Private _path As String = ""
        Private _pattern As String = "*.*"

        ''' <summary>The folder listed; setting it lists it again (a missing folder throws).</summary>
        Public Property Path As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                _path = If(value, "")
                Fill()
            End Set
        End Property

        ''' <summary>Wildcards (* and ?), several separated by ";", matched without regard to case.</summary>
        Public Property Pattern As String
            Get
                Return _pattern
            End Get
            Set(ByVal value As String)
                _pattern = If(value, "")
                Fill()
            End Set
        End Property

        Private Sub Fill()
            Items.Clear()
            If _path = "" Then Return
            Dim res = _pattern.Split(";"c).Select(Function(p) p.Trim()).Where(Function(p) p <> "").
                Select(Function(p) New Regex("^" & Regex.Escape(If(p = "*.*", "*", p)).Replace("\*", ".*").Replace("\?", ".") & "$", RegexOptions.IgnoreCase)).ToList()
            Dim names = Directory.GetFiles(_path).Select(Function(f) IO.Path.GetFileName(f)).
                Where(Function(n) res.Any(Function(r) r.IsMatch(n))).OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase)
            Items.AddRange(names.ToArray())
        End Sub
    End Class

End Namespace
