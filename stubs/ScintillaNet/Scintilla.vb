' Stand-in for ScintillaNET's Scintilla editor, written from its callers (ExecutionManager2013 TextEditorForErrorForm):
' a RichTextBox whose markers of symbol Background colour their lines, with an undo of whole edits.
' Mono's RichTextBox draws no back colour, so a marked line's text also takes a dark shade of it.
Imports System.ComponentModel

''' <summary>
''' A RichTextBox that keeps (line, marker) pairs and recolours those lines whenever a marker is
''' added, the handle is created or an undo runs, and that pushes the previous whole text onto a
''' stack at each text change, so Undo restores whole earlier texts rather than single edits; the
''' helper classes only forward to RichTextBox calls.
''' </summary>
Public Enum MarkerSymbol
    Background
End Enum

Public Class Marker
    Public Property BackColor As Color = Color.White
    Public Property Symbol As MarkerSymbol
End Class

Public Class Scintilla
    Inherits RichTextBox
    Implements ISupportInitialize

    Private _modified As Boolean
    Private ReadOnly _markers As New Dictionary(Of Integer, Marker)
    Private ReadOnly _marked As New List(Of KeyValuePair(Of Integer, Integer))
    Private ReadOnly _undo As New Stack(Of String)
    Private _lastText As String = ""
    Private _quiet, _undoing As Boolean

    Public ReadOnly Property UndoRedo As New UndoRedoHelper(Me)
    Public ReadOnly Property Caret As New CaretHelper(Me)
    Public ReadOnly Property Scrolling As New ScrollingHelper(Me)
    Public Shadows ReadOnly Property Clipboard As New ClipboardHelper(Me)
    Public ReadOnly Property Margins As New MarginCollection
    Public Property UseFont As Boolean

    Public Sub New()
        AcceptsTab = True
        WordWrap = False
        DetectUrls = False
    End Sub

    Public ReadOnly Property Markers(ByVal number As Integer) As Marker
        Get
            If Not _markers.ContainsKey(number) Then _markers(number) = New Marker
            Return _markers(number)
        End Get
    End Property

    Public Shadows ReadOnly Property Lines(ByVal index As Integer) As Line
        Get
            Return New Line(Me, index)
        End Get
    End Property

    ''' <summary>Any change of the text, typed or set, marks the document modified.</summary>
    Public Shadows Property Modified As Boolean
        Get
            Return _modified
        End Get
        Set(ByVal value As Boolean)
            _modified = value
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If _quiet Then Return
        If Not _undoing Then _undo.Push(_lastText)
        _lastText = Text
        _modified = True
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        ApplyMarkers()
    End Sub

    ''' <summary>Colours the marked lines (formatting takes only once the handle exists).</summary>
    Private Sub ApplyMarkers()
        If Not IsHandleCreated Then Return
        _quiet = True
        Dim selStart = SelectionStart, selLen = SelectionLength
        Dim text = CType(Me, TextBoxBase).Lines
        For Each lm In _marked
            If lm.Key < 0 OrElse lm.Key >= text.Length Then Continue For
            Dim start = GetFirstCharIndexFromLine(lm.Key)
            Dim m = Markers(lm.Value)
            [Select](start, text(lm.Key).Length)
            SelectionBackColor = m.BackColor
            SelectionColor = ControlPaint.Dark(m.BackColor)
        Next
        [Select](selStart, selLen)
        _quiet = False
    End Sub

    Public Class Line
        Private ReadOnly _owner As Scintilla
        Private ReadOnly _index As Integer

        Friend Sub New(ByVal owner As Scintilla, ByVal index As Integer)
            _owner = owner : _index = index
        End Sub

        ''' <summary>A Background marker colours the whole line.</summary>
        Public Sub AddMarker(ByVal number As Integer)
            _owner._marked.Add(New KeyValuePair(Of Integer, Integer)(_index, number))
            _owner.ApplyMarkers()
        End Sub
    End Class

    Public Class UndoRedoHelper
        Private ReadOnly _owner As Scintilla
        Friend Sub New(ByVal owner As Scintilla)
            _owner = owner
        End Sub

        ''' <summary>Puts back the text as it was before the last change.</summary>
        Public Sub Undo()
            If _owner._undo.Count = 0 Then Return
            _owner._undoing = True
            _owner.Text = _owner._undo.Pop()
            _owner._undoing = False
            _owner.ApplyMarkers()
        End Sub

        Public Sub EmptyUndoBuffer()
            _owner._undo.Clear()
            _owner._lastText = _owner.Text
        End Sub
    End Class

    Public Class CaretHelper
        Private ReadOnly _owner As Scintilla
        Friend Sub New(ByVal owner As Scintilla)
            _owner = owner
        End Sub

        ''' <summary>0-based; setting it puts the caret at the start of that line.</summary>
        Public Property LineNumber As Integer
            Get
                Return _owner.GetLineFromCharIndex(_owner.SelectionStart)
            End Get
            Set(ByVal value As Integer)
                Dim i = _owner.GetFirstCharIndexFromLine(value)
                If i < 0 Then Throw New ArgumentOutOfRangeException(NameOf(value))
                _owner.Select(i, 0)
            End Set
        End Property
    End Class

    Public Class ScrollingHelper
        Private ReadOnly _owner As Scintilla
        Friend Sub New(ByVal owner As Scintilla)
            _owner = owner
        End Sub

        Public Sub ScrollToCaret()
            _owner.ScrollToCaret()
        End Sub
    End Class

    Public Class ClipboardHelper
        Private ReadOnly _owner As Scintilla
        Friend Sub New(ByVal owner As Scintilla)
            _owner = owner
        End Sub

        Public Sub Cut()
            _owner.Cut()
        End Sub

        Public Sub Copy()
            _owner.Copy()
        End Sub

        Public Sub Paste()
            _owner.Paste()
        End Sub
    End Class

    Public Class MarginCollection
        Public ReadOnly Property Margin0 As New MarginInfo
    End Class

    Public Class MarginInfo
        ''' <summary>
        ''' Width is only stored here and changes nothing on screen, whereas in ScintillaNET it sets
        ''' how wide the margin is drawn.
        ''' </summary>
        Public Property Width As Integer
    End Class

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
